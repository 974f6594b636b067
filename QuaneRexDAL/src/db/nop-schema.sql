-- Schema of the store database on MariaDB: the tables and columns that nopModel maps
-- (store names as in the store; ids AUTO_INCREMENT). The QuaneRex* tables come from
-- QuaneRexAttributeTables.txt, which the program runs when they are missing.
CREATE TABLE IF NOT EXISTS `Category` (
  `Id` int NOT NULL AUTO_INCREMENT,
  `LimitedToStores` tinyint(1) NOT NULL DEFAULT 0,
  `Name` varchar(400) NULL,
  `Description` longtext NULL,
  `CategoryTemplateId` int NOT NULL DEFAULT 0,
  `MetaKeywords` longtext NULL,
  `MetaDescription` longtext NULL,
  `MetaTitle` varchar(400) NULL,
  `ParentCategoryId` int NOT NULL DEFAULT 0,
  `PictureId` int NOT NULL DEFAULT 0,
  `PageSize` int NOT NULL DEFAULT 0,
  `AllowCustomersToSelectPageSize` tinyint(1) NOT NULL DEFAULT 0,
  `PageSizeOptions` longtext NULL,
  `PriceRanges` longtext NULL,
  `ShowOnHomePage` tinyint(1) NOT NULL DEFAULT 0,
  `HasDiscountsApplied` tinyint(1) NOT NULL DEFAULT 0,
  `SubjectToAcl` tinyint(1) NOT NULL DEFAULT 0,
  `Published` tinyint(1) NOT NULL DEFAULT 0,
  `Deleted` tinyint(1) NOT NULL DEFAULT 0,
  `DisplayOrder` int NOT NULL DEFAULT 0,
  `CreatedOnUtc` datetime NOT NULL,
  `UpdatedOnUtc` datetime NOT NULL,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB;
CREATE TABLE IF NOT EXISTS `CategoryTemplate` (
  `Id` int NOT NULL AUTO_INCREMENT,
  `Name` varchar(400) NULL,
  `DisplayOrder` int NOT NULL DEFAULT 0,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB;
CREATE TABLE IF NOT EXISTS `CrossSellProduct` (
  `Id` int NOT NULL AUTO_INCREMENT,
  `ProductId1` int NOT NULL DEFAULT 0,
  `ProductId2` int NOT NULL DEFAULT 0,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB;
CREATE TABLE IF NOT EXISTS `Customer` (
  `Id` int NOT NULL AUTO_INCREMENT,
  `Username` varchar(400) NULL,
  `Email` varchar(400) NULL,
  `Password` varchar(400) NULL,
  `PasswordFormatId` int NOT NULL DEFAULT 0,
  `PasswordSalt` varchar(400) NULL,
  `Active` tinyint(1) NOT NULL DEFAULT 0,
  `Deleted` tinyint(1) NOT NULL DEFAULT 0,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB;
CREATE TABLE IF NOT EXISTS `CustomerRole` (
  `Id` int NOT NULL AUTO_INCREMENT,
  `Name` varchar(400) NULL,
  `Active` tinyint(1) NOT NULL DEFAULT 0,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB;
CREATE TABLE IF NOT EXISTS `DeliveryDate` (
  `Id` int NOT NULL AUTO_INCREMENT,
  `Name` varchar(400) NULL,
  `DisplayOrder` int NOT NULL DEFAULT 0,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB;
CREATE TABLE IF NOT EXISTS `Discount` (
  `Id` int NOT NULL AUTO_INCREMENT,
  `Name` varchar(400) NULL,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB;
CREATE TABLE IF NOT EXISTS `Download` (
  `Id` int NOT NULL AUTO_INCREMENT,
  `UseDownloadUrl` tinyint(1) NOT NULL DEFAULT 0,
  `DownloadUrl` longtext NULL,
  `DownloadBinary` longblob NULL,
  `ContentType` varchar(400) NULL,
  `Filename` varchar(400) NULL,
  `Extension` varchar(400) NULL,
  `IsNew` tinyint(1) NOT NULL DEFAULT 0,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB;
CREATE TABLE IF NOT EXISTS `Language` (
  `Id` int NOT NULL AUTO_INCREMENT,
  `Name` varchar(400) NULL,
  `Published` tinyint(1) NOT NULL DEFAULT 0,
  `DisplayOrder` int NOT NULL DEFAULT 0,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB;
CREATE TABLE IF NOT EXISTS `LocalizedProperty` (
  `Id` int NOT NULL AUTO_INCREMENT,
  `EntityId` int NOT NULL DEFAULT 0,
  `LanguageId` int NOT NULL DEFAULT 0,
  `LocaleKeyGroup` varchar(400) NULL,
  `LocaleKey` varchar(400) NULL,
  `LocaleValue` longtext NULL,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB;
CREATE TABLE IF NOT EXISTS `Manufacturer` (
  `Id` int NOT NULL AUTO_INCREMENT,
  `Name` varchar(400) NULL,
  `Description` longtext NULL,
  `ManufacturerTemplateId` int NOT NULL DEFAULT 0,
  `MetaKeywords` longtext NULL,
  `MetaDescription` longtext NULL,
  `MetaTitle` varchar(400) NULL,
  `PictureId` int NOT NULL DEFAULT 0,
  `PageSize` int NOT NULL DEFAULT 0,
  `AllowCustomersToSelectPageSize` tinyint(1) NOT NULL DEFAULT 0,
  `PageSizeOptions` longtext NULL,
  `PriceRanges` longtext NULL,
  `LimitedToStores` tinyint(1) NOT NULL DEFAULT 0,
  `Published` tinyint(1) NOT NULL DEFAULT 0,
  `Deleted` tinyint(1) NOT NULL DEFAULT 0,
  `DisplayOrder` int NOT NULL DEFAULT 0,
  `CreatedOnUtc` datetime NOT NULL,
  `UpdatedOnUtc` datetime NOT NULL,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB;
CREATE TABLE IF NOT EXISTS `ManufacturerTemplate` (
  `Id` int NOT NULL AUTO_INCREMENT,
  `Name` varchar(400) NULL,
  `DisplayOrder` int NOT NULL DEFAULT 0,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB;
CREATE TABLE IF NOT EXISTS `MeasureWeight` (
  `Id` int NOT NULL AUTO_INCREMENT,
  `Name` varchar(400) NULL,
  `DisplayOrder` int NOT NULL DEFAULT 0,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB;
CREATE TABLE IF NOT EXISTS `Picture` (
  `Id` int NOT NULL AUTO_INCREMENT,
  `PictureBinary` longblob NULL,
  `MimeType` varchar(400) NULL,
  `SeoFilename` varchar(400) NULL,
  `AltAttribute` varchar(400) NULL,
  `TitleAttribute` varchar(400) NULL,
  `IsNew` tinyint(1) NOT NULL DEFAULT 0,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB;
CREATE TABLE IF NOT EXISTS `Product` (
  `Id` int NOT NULL AUTO_INCREMENT,
  `ProductTypeId` int NOT NULL DEFAULT 0,
  `ParentGroupedProductId` int NOT NULL DEFAULT 0,
  `VisibleIndividually` tinyint(1) NOT NULL DEFAULT 0,
  `Name` varchar(400) NULL,
  `ShortDescription` longtext NULL,
  `FullDescription` longtext NULL,
  `AdminComment` longtext NULL,
  `ProductTemplateId` int NOT NULL DEFAULT 0,
  `VendorId` int NOT NULL DEFAULT 0,
  `ShowOnHomePage` tinyint(1) NOT NULL DEFAULT 0,
  `MetaKeywords` longtext NULL,
  `MetaDescription` longtext NULL,
  `MetaTitle` varchar(400) NULL,
  `AllowCustomerReviews` tinyint(1) NOT NULL DEFAULT 0,
  `ApprovedRatingSum` int NOT NULL DEFAULT 0,
  `NotApprovedRatingSum` int NOT NULL DEFAULT 0,
  `ApprovedTotalReviews` int NOT NULL DEFAULT 0,
  `NotApprovedTotalReviews` int NOT NULL DEFAULT 0,
  `SubjectToAcl` tinyint(1) NOT NULL DEFAULT 0,
  `LimitedToStores` tinyint(1) NOT NULL DEFAULT 0,
  `Sku` varchar(400) NULL,
  `ManufacturerPartNumber` varchar(400) NULL,
  `Gtin` varchar(400) NULL,
  `IsGiftCard` tinyint(1) NOT NULL DEFAULT 0,
  `GiftCardTypeId` int NOT NULL DEFAULT 0,
  `OverriddenGiftCardAmount` decimal(18,4) NULL,
  `RequireOtherProducts` tinyint(1) NOT NULL DEFAULT 0,
  `RequiredProductIds` longtext NULL,
  `AutomaticallyAddRequiredProducts` tinyint(1) NOT NULL DEFAULT 0,
  `IsDownload` tinyint(1) NOT NULL DEFAULT 0,
  `DownloadId` int NOT NULL DEFAULT 0,
  `UnlimitedDownloads` tinyint(1) NOT NULL DEFAULT 0,
  `MaxNumberOfDownloads` int NOT NULL DEFAULT 0,
  `DownloadExpirationDays` int NULL,
  `DownloadActivationTypeId` int NOT NULL DEFAULT 0,
  `HasSampleDownload` tinyint(1) NOT NULL DEFAULT 0,
  `SampleDownloadId` int NOT NULL DEFAULT 0,
  `HasUserAgreement` tinyint(1) NOT NULL DEFAULT 0,
  `UserAgreementText` longtext NULL,
  `IsRecurring` tinyint(1) NOT NULL DEFAULT 0,
  `RecurringCycleLength` int NOT NULL DEFAULT 0,
  `RecurringCyclePeriodId` int NOT NULL DEFAULT 0,
  `RecurringTotalCycles` int NOT NULL DEFAULT 0,
  `IsRental` tinyint(1) NOT NULL DEFAULT 0,
  `RentalPriceLength` int NOT NULL DEFAULT 0,
  `RentalPricePeriodId` int NOT NULL DEFAULT 0,
  `IsShipEnabled` tinyint(1) NOT NULL DEFAULT 0,
  `IsFreeShipping` tinyint(1) NOT NULL DEFAULT 0,
  `ShipSeparately` tinyint(1) NOT NULL DEFAULT 0,
  `AdditionalShippingCharge` decimal(18,4) NOT NULL DEFAULT 0,
  `DeliveryDateId` int NOT NULL DEFAULT 0,
  `IsTaxExempt` tinyint(1) NOT NULL DEFAULT 0,
  `TaxCategoryId` int NOT NULL DEFAULT 0,
  `IsTelecommunicationsOrBroadcastingOrElectronicServices` tinyint(1) NOT NULL DEFAULT 0,
  `ManageInventoryMethodId` int NOT NULL DEFAULT 0,
  `UseMultipleWarehouses` tinyint(1) NOT NULL DEFAULT 0,
  `WarehouseId` int NOT NULL DEFAULT 0,
  `StockQuantity` int NOT NULL DEFAULT 0,
  `DisplayStockAvailability` tinyint(1) NOT NULL DEFAULT 0,
  `DisplayStockQuantity` tinyint(1) NOT NULL DEFAULT 0,
  `MinStockQuantity` int NOT NULL DEFAULT 0,
  `LowStockActivityId` int NOT NULL DEFAULT 0,
  `NotifyAdminForQuantityBelow` int NOT NULL DEFAULT 0,
  `BackorderModeId` int NOT NULL DEFAULT 0,
  `AllowBackInStockSubscriptions` tinyint(1) NOT NULL DEFAULT 0,
  `OrderMinimumQuantity` int NOT NULL DEFAULT 0,
  `OrderMaximumQuantity` int NOT NULL DEFAULT 0,
  `AllowedQuantities` longtext NULL,
  `AllowAddingOnlyExistingAttributeCombinations` tinyint(1) NOT NULL DEFAULT 0,
  `DisableBuyButton` tinyint(1) NOT NULL DEFAULT 0,
  `DisableWishlistButton` tinyint(1) NOT NULL DEFAULT 0,
  `AvailableForPreOrder` tinyint(1) NOT NULL DEFAULT 0,
  `PreOrderAvailabilityStartDateTimeUtc` datetime NULL,
  `CallForPrice` tinyint(1) NOT NULL DEFAULT 0,
  `Price` decimal(18,4) NOT NULL DEFAULT 0,
  `OldPrice` decimal(18,4) NOT NULL DEFAULT 0,
  `ProductCost` decimal(18,4) NOT NULL DEFAULT 0,
  `SpecialPrice` decimal(18,4) NULL,
  `SpecialPriceStartDateTimeUtc` datetime NULL,
  `SpecialPriceEndDateTimeUtc` datetime NULL,
  `CustomerEntersPrice` tinyint(1) NOT NULL DEFAULT 0,
  `MinimumCustomerEnteredPrice` decimal(18,4) NOT NULL DEFAULT 0,
  `MaximumCustomerEnteredPrice` decimal(18,4) NOT NULL DEFAULT 0,
  `BasepriceEnabled` tinyint(1) NOT NULL DEFAULT 0,
  `BasepriceAmount` decimal(18,4) NOT NULL DEFAULT 0,
  `BasepriceUnitId` int NOT NULL DEFAULT 0,
  `BasepriceBaseAmount` decimal(18,4) NOT NULL DEFAULT 0,
  `BasepriceBaseUnitId` int NOT NULL DEFAULT 0,
  `MarkAsNew` tinyint(1) NOT NULL DEFAULT 0,
  `MarkAsNewStartDateTimeUtc` datetime NULL,
  `MarkAsNewEndDateTimeUtc` datetime NULL,
  `HasTierPrices` tinyint(1) NOT NULL DEFAULT 0,
  `HasDiscountsApplied` tinyint(1) NOT NULL DEFAULT 0,
  `Weight` decimal(18,4) NOT NULL DEFAULT 0,
  `Length` decimal(18,4) NOT NULL DEFAULT 0,
  `Width` decimal(18,4) NOT NULL DEFAULT 0,
  `Height` decimal(18,4) NOT NULL DEFAULT 0,
  `AvailableStartDateTimeUtc` datetime NULL,
  `AvailableEndDateTimeUtc` datetime NULL,
  `DisplayOrder` int NOT NULL DEFAULT 0,
  `Published` tinyint(1) NOT NULL DEFAULT 0,
  `Deleted` tinyint(1) NOT NULL DEFAULT 0,
  `CreatedOnUtc` datetime NOT NULL,
  `UpdatedOnUtc` datetime NOT NULL,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB;
CREATE TABLE IF NOT EXISTS `Product_Category_Mapping` (
  `Id` int NOT NULL AUTO_INCREMENT,
  `ProductId` int NOT NULL DEFAULT 0,
  `CategoryId` int NOT NULL DEFAULT 0,
  `IsFeaturedProduct` tinyint(1) NOT NULL DEFAULT 0,
  `DisplayOrder` int NOT NULL DEFAULT 0,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB;
CREATE TABLE IF NOT EXISTS `Product_Manufacturer_Mapping` (
  `Id` int NOT NULL AUTO_INCREMENT,
  `ProductId` int NOT NULL DEFAULT 0,
  `ManufacturerId` int NOT NULL DEFAULT 0,
  `IsFeaturedProduct` tinyint(1) NOT NULL DEFAULT 0,
  `DisplayOrder` int NOT NULL DEFAULT 0,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB;
CREATE TABLE IF NOT EXISTS `Product_Picture_Mapping` (
  `Id` int NOT NULL AUTO_INCREMENT,
  `ProductId` int NOT NULL DEFAULT 0,
  `PictureId` int NOT NULL DEFAULT 0,
  `DisplayOrder` int NOT NULL DEFAULT 0,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB;
CREATE TABLE IF NOT EXISTS `Product_ProductAttribute_Mapping` (
  `Id` int NOT NULL AUTO_INCREMENT,
  `ProductId` int NOT NULL DEFAULT 0,
  `ProductAttributeId` int NOT NULL DEFAULT 0,
  `TextPrompt` longtext NULL,
  `IsRequired` tinyint(1) NOT NULL DEFAULT 0,
  `AttributeControlTypeId` int NOT NULL DEFAULT 0,
  `DisplayOrder` int NOT NULL DEFAULT 0,
  `ValidationMinLength` int NULL,
  `ValidationMaxLength` int NULL,
  `ValidationFileAllowedExtensions` longtext NULL,
  `ValidationFileMaximumSize` int NULL,
  `DefaultValue` longtext NULL,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB;
CREATE TABLE IF NOT EXISTS `Product_SpecificationAttribute_Mapping` (
  `Id` int NOT NULL AUTO_INCREMENT,
  `ProductId` int NOT NULL DEFAULT 0,
  `AttributeTypeId` int NOT NULL DEFAULT 0,
  `SpecificationAttributeOptionId` int NOT NULL DEFAULT 0,
  `CustomValue` longtext NULL,
  `AllowFiltering` tinyint(1) NOT NULL DEFAULT 0,
  `ShowOnProductPage` tinyint(1) NOT NULL DEFAULT 0,
  `DisplayOrder` int NOT NULL DEFAULT 0,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB;
CREATE TABLE IF NOT EXISTS `ProductAttribute` (
  `Id` int NOT NULL AUTO_INCREMENT,
  `Name` varchar(400) NULL,
  `Description` longtext NULL,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB;
CREATE TABLE IF NOT EXISTS `ProductAttributeValue` (
  `Id` int NOT NULL AUTO_INCREMENT,
  `ProductAttributeMappingId` int NOT NULL DEFAULT 0,
  `AttributeValueTypeId` int NOT NULL DEFAULT 0,
  `AssociatedProductId` int NOT NULL DEFAULT 0,
  `Name` varchar(400) NULL,
  `ColorSquaresRgb` varchar(400) NULL,
  `PriceAdjustment` decimal(18,4) NOT NULL DEFAULT 0,
  `WeightAdjustment` decimal(18,4) NOT NULL DEFAULT 0,
  `Cost` decimal(18,4) NOT NULL DEFAULT 0,
  `Quantity` int NOT NULL DEFAULT 0,
  `IsPreSelected` tinyint(1) NOT NULL DEFAULT 0,
  `DisplayOrder` int NOT NULL DEFAULT 0,
  `PictureId` int NOT NULL DEFAULT 0,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB;
CREATE TABLE IF NOT EXISTS `ProductAttributeCombination` (
  `Id` int NOT NULL AUTO_INCREMENT,
  `ProductId` int NOT NULL DEFAULT 0,
  `AttributesXml` longtext NULL,
  `StockQuantity` int NOT NULL DEFAULT 0,
  `AllowOutOfStockOrders` tinyint(1) NOT NULL DEFAULT 0,
  `Sku` varchar(400) NULL,
  `ManufacturerPartNumber` varchar(400) NULL,
  `Gtin` varchar(400) NULL,
  `OverriddenPrice` decimal(18,4) NULL,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB;
CREATE TABLE IF NOT EXISTS `ProductTemplate` (
  `Id` int NOT NULL AUTO_INCREMENT,
  `Name` varchar(400) NULL,
  `DisplayOrder` int NOT NULL DEFAULT 0,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB;
CREATE TABLE IF NOT EXISTS `RelatedProduct` (
  `Id` int NOT NULL AUTO_INCREMENT,
  `ProductId1` int NOT NULL DEFAULT 0,
  `ProductId2` int NOT NULL DEFAULT 0,
  `DisplayOrder` int NOT NULL DEFAULT 0,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB;
CREATE TABLE IF NOT EXISTS `Setting` (
  `Id` int NOT NULL AUTO_INCREMENT,
  `Name` varchar(400) NULL,
  `Value` longtext NULL,
  `StoreId` int NOT NULL DEFAULT 0,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB;
CREATE TABLE IF NOT EXISTS `SpecificationAttribute` (
  `Id` int NOT NULL AUTO_INCREMENT,
  `Name` varchar(400) NULL,
  `DisplayOrder` int NOT NULL DEFAULT 0,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB;
CREATE TABLE IF NOT EXISTS `SpecificationAttributeOption` (
  `Id` int NOT NULL AUTO_INCREMENT,
  `SpecificationAttributeId` int NOT NULL DEFAULT 0,
  `Name` varchar(400) NULL,
  `DisplayOrder` int NOT NULL DEFAULT 0,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB;
CREATE TABLE IF NOT EXISTS `Store` (
  `Id` int NOT NULL AUTO_INCREMENT,
  `Name` varchar(400) NULL,
  `Url` varchar(400) NULL,
  `SslEnabled` tinyint(1) NOT NULL DEFAULT 0,
  `SecureUrl` varchar(400) NULL,
  `Hosts` longtext NULL,
  `DisplayOrder` int NOT NULL DEFAULT 0,
  `CompanyName` varchar(400) NULL,
  `CompanyAddress` longtext NULL,
  `CompanyPhoneNumber` varchar(400) NULL,
  `CompanyVat` varchar(400) NULL,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB;
CREATE TABLE IF NOT EXISTS `StoreMapping` (
  `Id` int NOT NULL AUTO_INCREMENT,
  `EntityId` int NOT NULL DEFAULT 0,
  `EntityName` varchar(400) NULL,
  `StoreId` int NOT NULL DEFAULT 0,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB;
CREATE TABLE IF NOT EXISTS `TaxCategory` (
  `Id` int NOT NULL AUTO_INCREMENT,
  `Name` varchar(400) NULL,
  `DisplayOrder` int NOT NULL DEFAULT 0,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB;
CREATE TABLE IF NOT EXISTS `TierPrice` (
  `Id` int NOT NULL AUTO_INCREMENT,
  `ProductId` int NOT NULL DEFAULT 0,
  `StoreId` int NOT NULL DEFAULT 0,
  `CustomerRoleId` int NULL,
  `Quantity` int NOT NULL DEFAULT 0,
  `Price` decimal(18,4) NOT NULL DEFAULT 0,
  `ProductVariantId` int NOT NULL DEFAULT 0,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB;
CREATE TABLE IF NOT EXISTS `UrlRecord` (
  `Id` int NOT NULL AUTO_INCREMENT,
  `EntityId` int NOT NULL DEFAULT 0,
  `EntityName` varchar(400) NULL,
  `Slug` varchar(400) NULL,
  `IsActive` tinyint(1) NOT NULL DEFAULT 0,
  `LanguageId` int NOT NULL DEFAULT 0,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB;
CREATE TABLE IF NOT EXISTS `Vendor` (
  `Id` int NOT NULL AUTO_INCREMENT,
  `Name` varchar(400) NULL,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB;
CREATE TABLE IF NOT EXISTS `Warehouse` (
  `Id` int NOT NULL AUTO_INCREMENT,
  `Name` varchar(400) NULL,
  `AddressId` int NOT NULL DEFAULT 0,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB;
CREATE TABLE IF NOT EXISTS `ProductVariant` (
  `Id` int NOT NULL AUTO_INCREMENT,
  `ProductId` int NOT NULL DEFAULT 0,
  `Name` varchar(400) NULL,
  `Sku` varchar(400) NULL,
  `Description` longtext NULL,
  `AdminComment` longtext NULL,
  `ManufacturerPartNumber` varchar(400) NULL,
  `Gtin` varchar(400) NULL,
  `IsGiftCard` tinyint(1) NOT NULL DEFAULT 0,
  `GiftCardTypeId` int NOT NULL DEFAULT 0,
  `IsDownload` tinyint(1) NOT NULL DEFAULT 0,
  `DownloadId` int NOT NULL DEFAULT 0,
  `UnlimitedDownloads` tinyint(1) NOT NULL DEFAULT 0,
  `MaxNumberOfDownloads` int NOT NULL DEFAULT 0,
  `DownloadExpirationDays` int NULL,
  `DownloadActivationTypeId` int NOT NULL DEFAULT 0,
  `HasSampleDownload` tinyint(1) NOT NULL DEFAULT 0,
  `SampleDownloadId` int NOT NULL DEFAULT 0,
  `HasUserAgreement` tinyint(1) NOT NULL DEFAULT 0,
  `UserAgreementText` longtext NULL,
  `IsRecurring` tinyint(1) NOT NULL DEFAULT 0,
  `RecurringCycleLength` int NOT NULL DEFAULT 0,
  `RecurringCyclePeriodId` int NOT NULL DEFAULT 0,
  `RecurringTotalCycles` int NOT NULL DEFAULT 0,
  `IsShipEnabled` tinyint(1) NOT NULL DEFAULT 0,
  `IsFreeShipping` tinyint(1) NOT NULL DEFAULT 0,
  `AdditionalShippingCharge` decimal(18,4) NOT NULL DEFAULT 0,
  `IsTaxExempt` tinyint(1) NOT NULL DEFAULT 0,
  `TaxCategoryId` int NOT NULL DEFAULT 0,
  `ManageInventoryMethodId` int NOT NULL DEFAULT 0,
  `StockQuantity` int NOT NULL DEFAULT 0,
  `DisplayStockAvailability` tinyint(1) NOT NULL DEFAULT 0,
  `DisplayStockQuantity` tinyint(1) NOT NULL DEFAULT 0,
  `MinStockQuantity` int NOT NULL DEFAULT 0,
  `LowStockActivityId` int NOT NULL DEFAULT 0,
  `NotifyAdminForQuantityBelow` int NOT NULL DEFAULT 0,
  `BackorderModeId` int NOT NULL DEFAULT 0,
  `OrderMinimumQuantity` int NOT NULL DEFAULT 0,
  `OrderMaximumQuantity` int NOT NULL DEFAULT 0,
  `AllowedQuantities` longtext NULL,
  `DisableBuyButton` tinyint(1) NOT NULL DEFAULT 0,
  `AvailableForPreOrder` tinyint(1) NOT NULL DEFAULT 0,
  `CallForPrice` tinyint(1) NOT NULL DEFAULT 0,
  `Price` decimal(18,4) NOT NULL DEFAULT 0,
  `OldPrice` decimal(18,4) NOT NULL DEFAULT 0,
  `ProductCost` decimal(18,4) NOT NULL DEFAULT 0,
  `CustomerEntersPrice` tinyint(1) NOT NULL DEFAULT 0,
  `MinimumCustomerEnteredPrice` decimal(18,4) NOT NULL DEFAULT 0,
  `MaximumCustomerEnteredPrice` decimal(18,4) NOT NULL DEFAULT 0,
  `HasTierPrices` tinyint(1) NOT NULL DEFAULT 0,
  `HasDiscountsApplied` tinyint(1) NOT NULL DEFAULT 0,
  `DisableWishlistButton` tinyint(1) NOT NULL DEFAULT 0,
  `Weight` decimal(18,4) NOT NULL DEFAULT 0,
  `Length` decimal(18,4) NOT NULL DEFAULT 0,
  `Width` decimal(18,4) NOT NULL DEFAULT 0,
  `Height` decimal(18,4) NOT NULL DEFAULT 0,
  `PictureId` int NOT NULL DEFAULT 0,
  `AvailableStartDateTimeUtc` datetime NULL,
  `AvailableEndDateTimeUtc` datetime NULL,
  `Published` tinyint(1) NOT NULL DEFAULT 0,
  `Deleted` tinyint(1) NOT NULL DEFAULT 0,
  `DisplayOrder` int NOT NULL DEFAULT 0,
  `CreatedOnUtc` datetime NOT NULL,
  `UpdatedOnUtc` datetime NOT NULL,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB;
CREATE TABLE IF NOT EXISTS `ProductVariant_ProductAttribute_Mapping` (
  `Id` int NOT NULL AUTO_INCREMENT,
  `ProductVariantId` int NOT NULL DEFAULT 0,
  `ProductAttributeId` int NOT NULL DEFAULT 0,
  `TextPrompt` longtext NULL,
  `IsRequired` tinyint(1) NOT NULL DEFAULT 0,
  `AttributeControlTypeId` int NOT NULL DEFAULT 0,
  `DisplayOrder` int NOT NULL DEFAULT 0,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB;
CREATE TABLE IF NOT EXISTS `ProductVariantAttributeValue` (
  `Id` int NOT NULL AUTO_INCREMENT,
  `ProductVariantAttributeId` int NOT NULL DEFAULT 0,
  `Name` varchar(400) NULL,
  `PriceAdjustment` decimal(18,4) NOT NULL DEFAULT 0,
  `WeightAdjustment` decimal(18,4) NOT NULL DEFAULT 0,
  `IsPreSelected` tinyint(1) NOT NULL DEFAULT 0,
  `DisplayOrder` int NOT NULL DEFAULT 0,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB;
CREATE TABLE IF NOT EXISTS `ProductVariantAttributeCombination` (
  `Id` int NOT NULL AUTO_INCREMENT,
  `ProductVariantId` int NOT NULL DEFAULT 0,
  `AttributesXml` longtext NULL,
  `StockQuantity` int NOT NULL DEFAULT 0,
  `AllowOutOfStockOrders` tinyint(1) NOT NULL DEFAULT 0,
  `ERPItem` varchar(400) NULL,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB;
CREATE TABLE IF NOT EXISTS `Discount_AppliedToProducts` (
  `Product_Id` int NOT NULL,
  `Discount_Id` int NOT NULL,
  PRIMARY KEY (`Product_Id`, `Discount_Id`)
) ENGINE=InnoDB;
CREATE TABLE IF NOT EXISTS `Discount_AppliedToCategories` (
  `Category_Id` int NOT NULL,
  `Discount_Id` int NOT NULL,
  PRIMARY KEY (`Category_Id`, `Discount_Id`)
) ENGINE=InnoDB;
CREATE TABLE IF NOT EXISTS `Discount_AppliedToProductVariants` (
  `ProductVariant_Id` int NOT NULL,
  `Discount_Id` int NOT NULL,
  PRIMARY KEY (`ProductVariant_Id`, `Discount_Id`)
) ENGINE=InnoDB;
CREATE TABLE IF NOT EXISTS `Customer_CustomerRole_Mapping` (
  `Customer_Id` int NOT NULL,
  `CustomerRole_Id` int NOT NULL,
  PRIMARY KEY (`Customer_Id`, `CustomerRole_Id`)
) ENGINE=InnoDB;
