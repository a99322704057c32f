-- AdventureWorks (2005 schema): the tables and columns the parts use.
CREATE TABLE Contact (ContactID INTEGER PRIMARY KEY, FirstName nvarchar(50), LastName nvarchar(50));
INSERT INTO Contact (FirstName, LastName) VALUES ('Gustavo', 'Achong');
INSERT INTO Contact (FirstName, LastName) VALUES ('Catherine', 'Abel');
INSERT INTO Contact (FirstName, LastName) VALUES ('Kim', 'Zimmerman');
INSERT INTO Contact (FirstName, LastName) VALUES ('Humberto', 'Acevedo');
INSERT INTO Contact (FirstName, LastName) VALUES ('Pilar', 'Ackerman');
