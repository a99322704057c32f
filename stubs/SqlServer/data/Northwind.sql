-- Dateien: NORTHWND.MDF
-- Northwind: the tables and columns the parts use.
CREATE TABLE Categories (CategoryID INTEGER PRIMARY KEY, CategoryName nvarchar(15) NOT NULL, Description ntext);
INSERT INTO Categories VALUES (1, 'Beverages', 'Soft drinks, coffees, teas, beers, and ales');
INSERT INTO Categories VALUES (2, 'Condiments', 'Sweet and savory sauces, relishes, spreads, and seasonings');
INSERT INTO Categories VALUES (3, 'Confections', 'Desserts, candies, and sweet breads');
CREATE TABLE Suppliers (SupplierID INTEGER PRIMARY KEY, CompanyName nvarchar(40) NOT NULL);
INSERT INTO Suppliers VALUES (1, 'Exotic Liquids');
INSERT INTO Suppliers VALUES (2, 'New Orleans Cajun Delights');
CREATE TABLE Products (ProductID INTEGER PRIMARY KEY, ProductName nvarchar(40) NOT NULL, SupplierID int, CategoryID int,
  QuantityPerUnit nvarchar(20), UnitPrice money, UnitsInStock smallint, UnitsOnOrder smallint, ReorderLevel smallint, Discontinued bit NOT NULL);
INSERT INTO Products VALUES (1, 'Chai', 1, 1, '10 boxes x 20 bags', 18, 39, 0, 10, 0);
INSERT INTO Products VALUES (2, 'Chang', 1, 1, '24 - 12 oz bottles', 19, 17, 40, 25, 0);
INSERT INTO Products VALUES (3, 'Aniseed Syrup', 1, 2, '12 - 550 ml bottles', 10, 13, 70, 25, 0);
INSERT INTO Products VALUES (4, 'Chef Anton''s Cajun Seasoning', 2, 2, '48 - 6 oz jars', 22, 53, 0, 0, 0);
INSERT INTO Products VALUES (5, 'Chef Anton''s Gumbo Mix', 2, 2, '36 boxes', 21.35, 0, 0, 0, 1);
CREATE TABLE Employees (EmployeeID INTEGER PRIMARY KEY, LastName nvarchar(20) NOT NULL, FirstName nvarchar(10) NOT NULL,
  Title nvarchar(30), TitleOfCourtesy nvarchar(25), BirthDate datetime, HireDate datetime, Address nvarchar(60), City nvarchar(15),
  Region nvarchar(15), PostalCode nvarchar(10), Country nvarchar(15), HomePhone nvarchar(24), Extension nvarchar(4), Photo image,
  Notes ntext, ReportsTo int, PhotoPath nvarchar(255));
INSERT INTO Employees VALUES (1, 'Davolio', 'Nancy', 'Sales Representative', 'Ms.', '1948-12-08 00:00:00', '1992-05-01 00:00:00', '507 - 20th Ave. E. Apt. 2A', 'Seattle', 'WA', '98122', 'USA', '(206) 555-9857', '5467', NULL, 'Education includes a BA in psychology.', 2, 'http://accweb/emmployees/davolio.bmp');
INSERT INTO Employees VALUES (2, 'Fuller', 'Andrew', 'Vice President, Sales', 'Dr.', '1952-02-19 00:00:00', '1992-08-14 00:00:00', '908 W. Capital Way', 'Tacoma', 'WA', '98401', 'USA', '(206) 555-9482', '3457', NULL, 'Andrew received his BTS commercial.', NULL, 'http://accweb/emmployees/fuller.bmp');
INSERT INTO Employees VALUES (3, 'Leverling', 'Janet', 'Sales Representative', 'Ms.', '1963-08-30 00:00:00', '1992-04-01 00:00:00', '722 Moss Bay Blvd.', 'Kirkland', 'WA', '98033', 'USA', '(206) 555-3412', '3355', NULL, 'Janet has a BS degree in chemistry.', 2, 'http://accweb/emmployees/leverling.bmp');
