-- AdventureWorksLT: the table and columns the parts use.
CREATE TABLE Product (ProductID INTEGER PRIMARY KEY, Name nvarchar(50) NOT NULL, ProductNumber nvarchar(25) NOT NULL, Color nvarchar(15),
  StandardCost money NOT NULL, ListPrice money NOT NULL, Size nvarchar(5), Weight decimal(8,2), ProductCategoryID int, ProductModelID int,
  SellStartDate datetime NOT NULL, SellEndDate datetime, DiscontinuedDate datetime, ThumbNailPhoto varbinary, ThumbnailPhotoFileName nvarchar(50),
  rowguid uniqueidentifier NOT NULL, ModifiedDate datetime NOT NULL);
INSERT INTO Product VALUES (680, 'HL Road Frame - Black, 58', 'FR-R92B-58', 'Black', 1059.31, 1431.5, '58', 1016.04, 18, 6, '2002-06-01 00:00:00', NULL, NULL, NULL, 'no_image_available_small.gif', '43dd68d6-14a4-461f-9069-55309d90ea7e', '2004-03-11 10:01:36');
INSERT INTO Product VALUES (706, 'HL Road Frame - Red, 58', 'FR-R92R-58', 'Red', 1059.31, 1431.5, '58', 1016.04, 18, 6, '2002-06-01 00:00:00', NULL, NULL, NULL, 'no_image_available_small.gif', '9540ff17-2712-4c90-a3d1-8ce5568b2462', '2004-03-11 10:01:36');
INSERT INTO Product VALUES (707, 'Sport-100 Helmet, Red', 'HL-U509-R', 'Red', 13.0863, 34.99, NULL, NULL, 35, 33, '2005-07-01 00:00:00', NULL, NULL, NULL, 'no_image_available_small.gif', '2e1ef41a-c08a-4ff6-8ada-bde58b64a712', '2004-03-11 10:01:36');
INSERT INTO Product VALUES (708, 'Sport-100 Helmet, Black', 'HL-U509', 'Black', 13.0863, 34.99, NULL, NULL, 35, 33, '2005-07-01 00:00:00', NULL, NULL, NULL, 'no_image_available_small.gif', 'a25a44fb-c2de-4268-958f-110b8d7621e2', '2004-03-11 10:01:36');
INSERT INTO Product VALUES (711, 'Sport-100 Helmet, Blue', 'HL-U509-B', 'Blue', 13.0863, 34.99, NULL, NULL, 35, 33, '2005-07-01 00:00:00', NULL, NULL, NULL, 'no_image_available_small.gif', '00fe6d96-ec8e-4a1e-ae6e-8d0d2a8ab0cf', '2004-03-11 10:01:36');
INSERT INTO Product VALUES (780, 'Mountain-200 Silver, 42', 'BK-M68S-42', 'Silver', 1265.6195, 2319.99, '42', 10591.33, 5, 20, '2006-07-01 00:00:00', NULL, NULL, NULL, 'no_image_available_small.gif', '3d1f2c0a-3c70-4a0c-bc22-1d8a1c0a5e4b', '2004-03-11 10:01:36');
INSERT INTO Product VALUES (873, 'Patch Kit/8 Patches', 'PK-7098', NULL, 0.8565, 2.29, NULL, NULL, 37, 114, '2005-07-01 00:00:00', NULL, NULL, NULL, 'no_image_available_small.gif', '9b5a3f2d-4f7e-4c1a-8b62-5a7d1e0c9f11', '2004-03-11 10:01:36');
