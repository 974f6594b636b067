-- Stand-in data for the store's database: a small sample store for a first start.
-- Loaded by start-db.sh into a new database `nop` after QuaneRexDAL/src/db/nop-schema.sql.
-- Administrator login: e-mail admin@example.com, password admin (hashed format 1: SHA1 of password + salt).
INSERT INTO `Store` (`Id`, `Name`, `Url`, `SslEnabled`, `Hosts`, `DisplayOrder`, `CompanyName`)
VALUES (1, 'Sample Store', 'http://localhost/', 0, 'localhost', 1, 'Sample Store');

INSERT INTO `Setting` (`Name`, `Value`, `StoreId`) VALUES
 ('customersettings.usernamesenabled', 'False', 0),
 ('customersettings.hashedpasswordformat', 'SHA1', 0),
 ('securitysettings.encryptionkey', '2731540891647354', 0),
 ('storeinformationsettings.currentversion', '2.70', 0),
 ('storeinformationsettings.storeurl', 'http://localhost/', 0),
 ('Common.StoreName', 'Sample Store', 0),
 ('Media.Images.StoreInDB', 'True', 0);

INSERT INTO `CustomerRole` (`Id`, `Name`, `Active`) VALUES (1, 'Administrators', 1), (2, 'Registered', 1);
INSERT INTO `Customer` (`Id`, `Username`, `Email`, `Password`, `PasswordFormatId`, `PasswordSalt`, `Active`, `Deleted`)
VALUES (1, 'admin', 'admin@example.com', 'D4B9789EC1CD36387F2107DDF1B7E330C6A07791', 1, 'c3FYc2FsdA==', 1, 0);
INSERT INTO `Customer_CustomerRole_Mapping` (`Customer_Id`, `CustomerRole_Id`) VALUES (1, 1), (1, 2);

INSERT INTO `Language` (`Id`, `Name`, `Published`, `DisplayOrder`) VALUES (1, 'English', 1, 1);
INSERT INTO `CategoryTemplate` (`Id`, `Name`, `DisplayOrder`) VALUES (1, 'Products in Grid or Lines', 1), (2, 'Products in Lines', 2);
INSERT INTO `ManufacturerTemplate` (`Id`, `Name`, `DisplayOrder`) VALUES (1, 'Products in Grid or Lines', 1), (2, 'Products in Lines', 2);
INSERT INTO `ProductTemplate` (`Id`, `Name`, `DisplayOrder`) VALUES (1, 'Simple product', 1);
INSERT INTO `TaxCategory` (`Id`, `Name`, `DisplayOrder`) VALUES (1, 'Books', 1), (2, 'Electronics', 2), (3, 'Apparel', 3);
