-- Stand-in data for the qacc_template database.
CREATE TABLE account (code VARCHAR(10) PRIMARY KEY, name VARCHAR(50));
INSERT INTO account VALUES ('1000', 'Cash'), ('4000', 'Sales');
