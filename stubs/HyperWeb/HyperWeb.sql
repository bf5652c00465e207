-- Stand-in for the HyperWeb e-commerce database (HyperWebECDB), another program's database that
-- MidaTo.TL400 exchanges data with. It holds only the tables and columns TL400 reads and writes.
-- Create it as a second database on the SQL Server stand-in and run this script in it.
CREATE TABLE ModelList (
    modellistid int NOT NULL PRIMARY KEY,
    pageTitle nvarchar(50) NOT NULL
)
GO
CREATE TABLE ItemSpec (
    ItemSpec nvarchar(100) NOT NULL PRIMARY KEY
)
GO
CREATE TABLE Products (
    ProductID varchar(50) NOT NULL PRIMARY KEY,
    ProductName nvarchar(60) NULL,
    ItemSpec nvarchar(100) NULL,
    Unit nvarchar(6) NULL,
    Price decimal(12,2) NULL,
    modellistid int NULL,
    IsShow bit NOT NULL DEFAULT 0
)
GO
CREATE TABLE StockIn (
    StockInNo varchar(10) NOT NULL PRIMARY KEY,
    StockInDate datetime NULL,
    SupplierID varchar(8) NULL,
    Notes nvarchar(50) NULL
)
GO
CREATE TABLE StockInDetail (
    StockInNo varchar(10) NOT NULL,
    SEQ int NOT NULL,
    ProductID varchar(50) NULL,
    Quantity decimal(12,2) NULL,
    Price decimal(12,2) NULL,
    PRIMARY KEY (StockInNo, SEQ)
)
GO
CREATE TABLE Orders (
    OrderNo varchar(20) NOT NULL PRIMARY KEY,
    OrderDate datetime NOT NULL,
    CustomerID varchar(8) NULL,
    ShipAddress nvarchar(60) NULL,
    Notes nvarchar(100) NULL
)
GO
CREATE TABLE OrderDetail (
    OrderNo varchar(20) NOT NULL,
    SEQ int NOT NULL,
    ProductID varchar(50) NOT NULL,
    Quantity decimal(12,2) NOT NULL,
    Price decimal(12,2) NOT NULL,
    PRIMARY KEY (OrderNo, SEQ)
)
GO
