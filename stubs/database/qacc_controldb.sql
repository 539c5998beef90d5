-- Stand-in data for the qacc_controldb database.
CREATE TABLE company (id INT PRIMARY KEY, name VARCHAR(50));
INSERT INTO company VALUES (1, 'Head office'), (2, 'Branch 1');
