-- 002 PrineviaEasyWorkCore: the EasyTrade web catalogue (database WebCatalog): tyres, tyre makers, users,
-- baskets and customer settings (Data.WebCatalog.Dbo*, Business.Tires.TireManager).

CREATE TABLE Tires (
    EasyTradeKlantID int NOT NULL,
    InternalItemNumber int NOT NULL,
    ItemNumber nvarchar(50) NULL,
    ItemGroup int NOT NULL DEFAULT 0,
    ItemDescription nvarchar(200) NULL,
    Price float NOT NULL DEFAULT 0,
    Category nvarchar(50) NULL,
    Vendor nvarchar(50) NULL,
    Width int NOT NULL DEFAULT 0,
    Ratio int NOT NULL DEFAULT 0,
    Diameter int NOT NULL DEFAULT 0,
    Speed nvarchar(10) NULL,
    LastUpdated datetime NULL,
    PRIMARY KEY (EasyTradeKlantID, InternalItemNumber)
)
GO

CREATE TABLE TireVendors (
    id int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    VendorCode nvarchar(20) NOT NULL,
    VendorName nvarchar(100) NULL
)
GO

CREATE TABLE Users (
    ID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    EasyTradeKlantID int NOT NULL,
    EasyTradeFiliaal int NOT NULL DEFAULT 0,
    EasyTradeDebiteur int NOT NULL,
    Login nvarchar(50) NULL,
    Password nvarchar(50) NULL,
    Naam nvarchar(100) NULL,
    Accesslevel int NOT NULL DEFAULT 0,
    TestUser bit NOT NULL DEFAULT 0,
    LastLogon datetime NULL
)
GO

CREATE TABLE Basket (
    ID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    UserID int NOT NULL,
    InternalItemNumber int NOT NULL,
    ItemGroup int NOT NULL,
    ItemNumber nvarchar(50) NULL,
    ItemCount int NOT NULL,
    ItemDescription nvarchar(200) NULL,
    DateAdded datetime NULL,
    DateLastUpdated datetime NULL
)
GO

CREATE TABLE EasyTradeKlantSettings (
    EasyTradeKlantID int NOT NULL,
    Setting nvarchar(50) NOT NULL,
    Value nvarchar(200) NULL,
    PRIMARY KEY (EasyTradeKlantID, Setting)
)
GO

-- Adds to the line of this item or starts one; returns the line's ID.
CREATE PROCEDURE StoreInBasket @UserId int, @internalitemnumber int, @itemGroup int, @itemNumber nvarchar(50), @itemDescription nvarchar(200), @itemCount int AS
IF EXISTS (SELECT 1 FROM Basket WHERE UserID = @UserId AND InternalItemNumber = @internalitemnumber AND ItemGroup = @itemGroup AND ItemNumber = @itemNumber)
    UPDATE Basket SET ItemCount = @itemCount, ItemDescription = @itemDescription, DateLastUpdated = GETDATE()
    WHERE UserID = @UserId AND InternalItemNumber = @internalitemnumber AND ItemGroup = @itemGroup AND ItemNumber = @itemNumber
ELSE
    INSERT INTO Basket (UserID, InternalItemNumber, ItemGroup, ItemNumber, ItemCount, ItemDescription, DateAdded, DateLastUpdated)
    VALUES (@UserId, @internalitemnumber, @itemGroup, @itemNumber, @itemCount, @itemDescription, GETDATE(), GETDATE())
SELECT ID FROM Basket WHERE UserID = @UserId AND InternalItemNumber = @internalitemnumber AND ItemGroup = @itemGroup AND ItemNumber = @itemNumber
GO

CREATE PROCEDURE DeleteFromBasket @UserId int, @internalitemnumber int, @itemGroup int, @itemNumber nvarchar(50) AS
DELETE FROM Basket WHERE UserID = @UserId AND InternalItemNumber = @internalitemnumber AND ItemGroup = @itemGroup AND ItemNumber = @itemNumber
GO

CREATE PROCEDURE DeleteFromBasketById @id int AS
DELETE FROM Basket WHERE ID = @id
GO

CREATE PROCEDURE GetBasketItem @UserId int, @internalitemnumber int, @itemGroup int, @itemNumber nvarchar(50) AS
SELECT * FROM Basket WHERE UserID = @UserId AND InternalItemNumber = @internalitemnumber AND ItemGroup = @itemGroup AND ItemNumber = @itemNumber
GO

CREATE PROCEDURE GetBasketForUser @UserId int AS
SELECT * FROM Basket WHERE UserID = @UserId ORDER BY DateAdded, ID
GO

CREATE PROCEDURE GetBasketItemCountForUser @UserId int AS
SELECT SUM(ItemCount) AS ItemCount FROM Basket WHERE UserID = @UserId
GO

CREATE PROCEDURE CreateUser @EasyTradeKlantID int, @EasyTradeDebiteur int, @Login nvarchar(50), @Password nvarchar(50), @Naam nvarchar(100) AS
INSERT INTO Users (EasyTradeKlantID, EasyTradeDebiteur, Login, Password, Naam) VALUES (@EasyTradeKlantID, @EasyTradeDebiteur, @Login, @Password, @Naam)
GO

CREATE PROCEDURE FindByEasyTradeKlantIDAndEasyTradeDebiteur @EasyTradeKlantID int, @EasyTradeDebiteur int AS
SELECT * FROM Users WHERE EasyTradeKlantID = @EasyTradeKlantID AND EasyTradeDebiteur = @EasyTradeDebiteur ORDER BY ID
GO

CREATE PROCEDURE SetUserLastLogonTime @ID int AS
UPDATE Users SET LastLogon = GETDATE() WHERE ID = @ID
GO

CREATE PROCEDURE DeleteTiresUpdatedBefore @before datetime, @EasyTradeKlantID int AS
DELETE FROM Tires WHERE EasyTradeKlantID = @EasyTradeKlantID AND (LastUpdated IS NULL OR LastUpdated < @before)
GO

CREATE PROCEDURE GetTireVendorByVendorCode @vendor nvarchar(20) AS
SELECT * FROM TireVendors WHERE VendorCode = @vendor
GO

CREATE PROCEDURE GetEasyTradeKlantSetting @EasyTradeKlantID int, @setting nvarchar(50) AS
SELECT * FROM EasyTradeKlantSettings WHERE EasyTradeKlantID = @EasyTradeKlantID AND Setting = @setting
GO
