-- Stand-in data for the qacc_db001 database.
CREATE TABLE account (code VARCHAR(10) PRIMARY KEY, name VARCHAR(50));
INSERT INTO account VALUES ('1000', 'Cash'), ('2000', 'Payables'), ('4000', 'Sales');
