-- Stand-in data for the mysqllic database.
CREATE TABLE licence (id INT PRIMARY KEY, seats INT);
INSERT INTO licence VALUES (1, 0);
