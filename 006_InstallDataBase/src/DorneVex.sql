-- DorneVex database: tables, procedures and the rows the program needs to start.
-- Run by InstallDataBase (SQLHelper.AppendData) batch by batch, split on GO, into the
-- database named by its DataBaseName setting. Plain T-SQL for SQL Server.
-- Amounts are whole NT$ (decimal(12,0)), prices and quantities decimal(12,2), dates datetime.

CREATE TABLE Users (
	UserID varchar(10) NOT NULL,
	UserName varchar(20) NULL,
	PasswordCode varchar(10) NULL,
	IsAdmin bit NOT NULL DEFAULT 0,
	CONSTRAINT PK_Users PRIMARY KEY (UserID)
)
GO
-- Menu groups: one-character codes, group '1' opens first (jalroNex.Common.UserAuth).
CREATE TABLE ModuleGroup (
	GroupCode varchar(1) NOT NULL,
	GroupName nvarchar(20) NULL,
	CONSTRAINT PK_ModuleGroup PRIMARY KEY (GroupCode)
)
GO
-- A program belongs to the module named by the first two characters of its ProgramID.
CREATE TABLE Modules (
	ModuleID varchar(10) NOT NULL,
	ModuleName varchar(30) NULL,
	SequenceNo varchar(2) NULL,
	GroupCode varchar(1) NULL,
	CONSTRAINT PK_Modules PRIMARY KEY (ModuleID)
)
GO
CREATE TABLE Programs (
	ProgramID varchar(10) NOT NULL,
	ProgramName nvarchar(50) NULL,
	CONSTRAINT PK_Programs PRIMARY KEY (ProgramID)
)
GO
CREATE TABLE UserAuthority (
	UserID varchar(10) NOT NULL,
	ProgramID varchar(10) NOT NULL,
	Running bit NOT NULL DEFAULT 0,
	CONSTRAINT PK_UserAuthority PRIMARY KEY (UserID, ProgramID),
	CONSTRAINT FK_UserAuthority_Users FOREIGN KEY (UserID) REFERENCES Users (UserID) ON DELETE CASCADE ON UPDATE CASCADE
)
GO
-- Exactly one row. CompanyName and RegisterCode are set only by SY150.
CREATE TABLE CompanyData (
	CompanyName nvarchar(100) NULL,
	AttribName nvarchar(100) NULL,
	UnifyNo varchar(8) NULL,
	Address nvarchar(100) NULL,
	TaxNo varchar(13) NULL,
	Tel varchar(20) NULL,
	Fax varchar(20) NULL,
	IndustryID varchar(8) NULL,
	Boss nvarchar(20) NULL,
	Email varchar(50) NULL,
	Site varchar(50) NULL,
	UseHyperWeb bit NOT NULL DEFAULT 0,
	RegisterCode varchar(20) NULL
)
GO
-- Parameter store: SetParameter.GetCompanyData reads it, sp_ParamUpdate writes it.
CREATE TABLE SysParameter (
	ParName varchar(20) NOT NULL,
	ParValue varchar(200) NULL,
	CONSTRAINT PK_SysParameter PRIMARY KEY (ParName)
)
GO
CREATE TABLE SetIndustry (
	IndustryID varchar(8) NOT NULL,
	IndustryName nvarchar(50) NULL,
	CONSTRAINT PK_SetIndustry PRIMARY KEY (IndustryID)
)
GO
CREATE TABLE DorneVexNews (
	News_ID int IDENTITY(1,1) NOT NULL,
	News_Description nvarchar(200) NULL,
	News_LinkUrl varchar(255) NULL,
	News_Date datetime NULL,
	News_LinkType varchar(1) NOT NULL DEFAULT '1',
	News_Closed bit NOT NULL DEFAULT 0,
	CONSTRAINT PK_DorneVexNews PRIMARY KEY (News_ID)
)
GO
CREATE TABLE SalesMan (
	SalesManID varchar(8) NOT NULL,
	ChineseName varchar(8) NOT NULL,
	EnglishName varchar(15) NULL,
	ContactPhone varchar(20) NULL,
	MobilePhone varchar(10) NULL,
	ContactAddress varchar(50) NULL,
	EMail varchar(30) NULL,
	CONSTRAINT PK_SalesMan PRIMARY KEY (SalesManID)
)
GO
CREATE TABLE Customer (
	CustomerID varchar(8) NOT NULL,
	CustomerAttribName nvarchar(20) NULL,
	CustomerName nvarchar(60) NULL,
	InvoiceNo varchar(8) NULL,
	Owner varchar(8) NULL,
	RocID varchar(10) NULL,
	ContactMan1 varchar(10) NULL,
	ContactMan2 varchar(10) NULL,
	ContactPhone1 varchar(20) NULL,
	ContactPhone2 varchar(20) NULL,
	Fax varchar(20) NULL,
	SalesManID varchar(8) NULL,
	CustomerAddress nvarchar(60) NULL,
	DeliveryAddress nvarchar(60) NULL,
	InvoiceAddress nvarchar(60) NULL,
	PayDays decimal(3,0) NULL DEFAULT 0,
	CreditLine decimal(12,0) NULL DEFAULT 0,
	CreditBalance decimal(12,0) NULL DEFAULT 0,
	LastDeliveryDate datetime NULL,
	Advance decimal(12,0) NULL DEFAULT 0,
	Notes varchar(100) NULL,
	CONSTRAINT PK_Customer PRIMARY KEY (CustomerID)
)
GO
CREATE TABLE Supplier (
	SupplierID varchar(8) NOT NULL,
	SupplierAttribName nvarchar(20) NULL,
	SupplierName nvarchar(60) NULL,
	InvoiceNo varchar(8) NULL,
	Owner varchar(8) NULL,
	RocID varchar(10) NULL,
	Phone1 varchar(20) NULL,
	Phone2 varchar(20) NULL,
	Fax varchar(20) NULL,
	ContactName1 varchar(8) NULL,
	ContactName2 varchar(8) NULL,
	CompanyAddress nvarchar(60) NULL,
	DeliveryAddress nvarchar(60) NULL,
	InvoiceAddress nvarchar(60) NULL,
	LastPurchaseDate datetime NULL,
	PayDays decimal(3,0) NULL DEFAULT 0,
	Prepaid decimal(12,0) NULL DEFAULT 0,
	Notes varchar(100) NULL,
	CONSTRAINT PK_Supplier PRIMARY KEY (SupplierID)
)
GO
-- HProductID / HItemSpec: the item's code and spec in the HyperWeb shop ('' = not linked).
CREATE TABLE Product (
	ProductID varchar(20) NOT NULL,
	ProductName nvarchar(60) NULL,
	Unit nvarchar(6) NULL,
	Price decimal(12,2) NULL DEFAULT 0,
	Quantity decimal(12,2) NULL DEFAULT 0,
	SafeStock decimal(12,2) NULL DEFAULT 0,
	LastPurchaseDate datetime NULL,
	LastDeliveryDate datetime NULL,
	Notes nvarchar(50) NULL,
	HProductID varchar(50) NULL DEFAULT '',
	HItemSpec nvarchar(100) NULL DEFAULT '',
	CONSTRAINT PK_Product PRIMARY KEY (ProductID)
)
GO
CREATE TABLE Bank (
	BankID varchar(8) NOT NULL,
	BankAttribName varchar(50) NULL,
	BankName varchar(50) NULL,
	AccItemID varchar(10) NULL DEFAULT '',
	CONSTRAINT PK_Bank PRIMARY KEY (BankID)
)
GO
-- DeliveryProperty '1' 銷貨, '2' 銷貨退回/折讓.
CREATE TABLE DeliveryMaster (
	DeliveryID varchar(10) NOT NULL,
	DeliveryDate datetime NULL,
	CustomerID varchar(8) NULL,
	SalesManID varchar(8) NULL,
	DeliveryProperty varchar(1) NULL,
	DeliveryAddress nvarchar(60) NULL,
	CDAddress nvarchar(60) NULL,
	InvoiceNo varchar(10) NULL,
	InvoiceDate datetime NULL,
	CustomerOrderNo varchar(20) NULL,
	SubTotal decimal(12,0) NOT NULL DEFAULT 0,
	ValueAddTax decimal(12,0) NOT NULL DEFAULT 0,
	Amount decimal(12,0) NOT NULL DEFAULT 0,
	AccountReceivable decimal(12,0) NOT NULL DEFAULT 0,
	Received decimal(12,0) NOT NULL DEFAULT 0,
	LimitDate datetime NULL,
	VoucID varchar(10) NULL,
	TaxType varchar(1) NULL,
	InvType varchar(3) NULL,
	UserNo varchar(10) NULL,
	ModUser varchar(10) NULL,
	Notes nvarchar(100) NULL,
	CONSTRAINT PK_DeliveryMaster PRIMARY KEY (DeliveryID)
)
GO
-- MAvgCost / YAvgCost: the line's cost by monthly / yearly weighted average (CS100).
CREATE TABLE DeliveryDetail (
	DeliveryID varchar(10) NOT NULL,
	SEQ int NOT NULL,
	ProductID varchar(20) NULL,
	SalesQuantity decimal(12,2) NOT NULL DEFAULT 0,
	SalesUnitPrice decimal(12,2) NOT NULL DEFAULT 0,
	DiscountRate decimal(4,2) NOT NULL DEFAULT 10,
	SalesAmount decimal(12,0) NOT NULL DEFAULT 0,
	Notes nvarchar(100) NULL,
	UserNo varchar(10) NULL,
	ModUser varchar(10) NULL,
	MAvgCost decimal(14,2) NOT NULL DEFAULT 0,
	YAvgCost decimal(14,2) NOT NULL DEFAULT 0,
	CONSTRAINT PK_DeliveryDetail PRIMARY KEY (DeliveryID, SEQ)
)
GO
-- PurchaseProperty '1' 進貨, '2' 進貨退出/折讓, '4' 盤點調整.
CREATE TABLE PurchaseMaster (
	PurchaseID varchar(10) NOT NULL,
	PurchaseDate datetime NULL,
	SupplierID varchar(8) NULL,
	PurchaseProperty varchar(1) NULL,
	EmployeeID varchar(8) NULL,
	InvoiceNo varchar(10) NULL,
	InvoiceDate datetime NULL,
	SubTotal decimal(12,0) NOT NULL DEFAULT 0,
	ValueAddTax decimal(12,0) NOT NULL DEFAULT 0,
	Amount decimal(12,0) NOT NULL DEFAULT 0,
	AccountPayable decimal(12,0) NOT NULL DEFAULT 0,
	Paid decimal(12,0) NOT NULL DEFAULT 0,
	LimitDate datetime NULL,
	UserNo varchar(10) NULL,
	ModUser varchar(10) NULL,
	TaxType varchar(1) NULL,
	Notes nvarchar(50) NULL,
	VoucID varchar(10) NULL,
	CONSTRAINT PK_PurchaseMaster PRIMARY KEY (PurchaseID)
)
GO
CREATE TABLE PurchaseDetail (
	PurchaseID varchar(10) NOT NULL,
	SEQ int NOT NULL,
	ProductID varchar(20) NULL,
	PurchaseQuantity decimal(12,2) NOT NULL DEFAULT 0,
	Unit nvarchar(6) NULL,
	PurchaseUnitPrice decimal(12,2) NOT NULL DEFAULT 0,
	PurchaseAmount decimal(12,0) NOT NULL DEFAULT 0,
	DiscountRate decimal(4,2) NOT NULL DEFAULT 10,
	Notes nvarchar(50) NULL,
	UserNo varchar(10) NULL,
	ModUser varchar(10) NULL,
	MAvgCost decimal(14,2) NOT NULL DEFAULT 0,
	YAvgCost decimal(14,2) NOT NULL DEFAULT 0,
	CONSTRAINT PK_PurchaseDetail PRIMARY KEY (PurchaseID, SEQ)
)
GO
-- ReceiveType '0' 本次預收款, '1' 取用預收款.
CREATE TABLE AccountReceivableMaster (
	ReceiveID varchar(10) NOT NULL,
	ReceiveDate datetime NULL,
	CustomerID varchar(8) NULL,
	ReceiveCash decimal(12,0) NOT NULL DEFAULT 0,
	ReceiveCheck decimal(12,0) NOT NULL DEFAULT 0,
	NoteNo varchar(10) NULL,
	DueDate datetime NULL,
	BankID varchar(8) NULL,
	AccountNo varchar(10) NULL,
	Discount decimal(12,0) NOT NULL DEFAULT 0,
	Remittance decimal(12,0) NOT NULL DEFAULT 0,
	Advance decimal(12,0) NOT NULL DEFAULT 0,
	Others decimal(12,0) NOT NULL DEFAULT 0,
	ReceiveAmount decimal(12,0) NOT NULL DEFAULT 0,
	TotalBalance decimal(12,0) NOT NULL DEFAULT 0,
	VoucID varchar(10) NULL,
	ReceiveType varchar(1) NULL,
	Notes varchar(100) NULL,
	CONSTRAINT PK_AccountReceivableMaster PRIMARY KEY (ReceiveID)
)
GO
-- Balance: the amount of the delivery written off by this receipt.
CREATE TABLE AccountReceivableDetail (
	ReceiveID varchar(10) NOT NULL,
	DeliveryID varchar(10) NOT NULL,
	Balance decimal(12,0) NOT NULL DEFAULT 0,
	CONSTRAINT PK_AccountReceivableDetail PRIMARY KEY (ReceiveID, DeliveryID)
)
GO
-- PrepaidType '0' 本次預付款, '1' 取用預付款.
CREATE TABLE AccountPayableMaster (
	PaymentID varchar(10) NOT NULL,
	PayDate datetime NULL,
	SupplierID varchar(8) NULL,
	PayCash decimal(12,0) NOT NULL DEFAULT 0,
	PayCheck decimal(12,0) NOT NULL DEFAULT 0,
	NoteNo varchar(10) NULL,
	DueDate datetime NULL,
	BankID varchar(8) NULL,
	AccountNo varchar(10) NULL,
	Discount decimal(12,0) NOT NULL DEFAULT 0,
	Remittance decimal(12,0) NOT NULL DEFAULT 0,
	Prepaid decimal(12,0) NOT NULL DEFAULT 0,
	Others decimal(12,0) NOT NULL DEFAULT 0,
	PayAmount decimal(12,0) NOT NULL DEFAULT 0,
	TotalBalance decimal(12,0) NOT NULL DEFAULT 0,
	PrepaidType varchar(1) NULL,
	VoucID varchar(10) NULL,
	Notes varchar(100) NULL,
	CONSTRAINT PK_AccountPayableMaster PRIMARY KEY (PaymentID)
)
GO
CREATE TABLE AccountPayableDetail (
	PaymentID varchar(10) NOT NULL,
	PurchaseID varchar(10) NOT NULL,
	Balance decimal(12,0) NOT NULL DEFAULT 0,
	CONSTRAINT PK_AccountPayableDetail PRIMARY KEY (PaymentID, PurchaseID)
)
GO
-- Stocktake: FinalQTY/FinalCost from the books, AdjustQTY/AdjustCost counted.
CREATE TABLE AdjustMaster (
	AdjustNo varchar(10) NOT NULL,
	AdjustDate datetime NULL,
	Notes nvarchar(50) NULL,
	CONSTRAINT PK_AdjustMaster PRIMARY KEY (AdjustNo)
)
GO
CREATE TABLE AdjustDetail (
	AdjustNo varchar(10) NOT NULL,
	ProductID varchar(20) NOT NULL,
	FinalQTY decimal(12,2) NOT NULL DEFAULT 0,
	FinalCost decimal(12,0) NOT NULL DEFAULT 0,
	AdjustQTY decimal(12,2) NOT NULL DEFAULT 0,
	AdjustCost decimal(12,0) NOT NULL DEFAULT 0,
	Notes nvarchar(50) NULL,
	CONSTRAINT PK_AdjustDetail PRIMARY KEY (AdjustNo, ProductID)
)
GO
-- DeliveryID: the delivery it was turned into (NULL = not yet).
CREATE TABLE QuotationMaster (
	QuotationNo varchar(12) NOT NULL,
	QuotationDate datetime NULL,
	ProjectName varchar(100) NULL,
	CustomerID varchar(8) NULL,
	DeliveryID varchar(10) NULL,
	DeliveryAddress varchar(50) NULL,
	DeliveryDate datetime NULL,
	ValidPeriod datetime NULL,
	PayMode varchar(50) NULL,
	SalesManID varchar(8) NULL,
	InvType varchar(3) NULL,
	TaxType varchar(1) NULL,
	SumSaleAMT decimal(13,0) NOT NULL DEFAULT 0,
	SumTax decimal(13,0) NOT NULL DEFAULT 0,
	SumAMT decimal(13,0) NOT NULL DEFAULT 0,
	Notes varchar(1000) NULL,
	CONSTRAINT PK_QuotationMaster PRIMARY KEY (QuotationNo)
)
GO
CREATE TABLE QuotationDetail (
	QuotationNo varchar(12) NOT NULL,
	SEQ int NOT NULL,
	ProductID varchar(20) NULL,
	Price decimal(13,2) NOT NULL DEFAULT 0,
	QTY decimal(13,0) NOT NULL DEFAULT 0,
	DiscountRate decimal(5,2) NOT NULL DEFAULT 10,
	SaleAMT decimal(13,0) NOT NULL DEFAULT 0,
	Notes varchar(200) NULL,
	CONSTRAINT PK_QuotationDetail PRIMARY KEY (QuotationNo, SEQ)
)
GO
-- DBType '2' purchase (SupplierID), '3' sales (CustomerID).
CREATE TABLE InvoiceMaster (
	InvoiceBill varchar(12) NOT NULL,
	InvoiceNo varchar(10) NULL,
	DBType varchar(1) NULL,
	InvoiceDate datetime NULL,
	InvoiceType varchar(3) NULL,
	CustomerID varchar(8) NULL,
	SupplierID varchar(8) NULL,
	TaxType varchar(1) NULL,
	SumSaleAMT decimal(13,0) NOT NULL DEFAULT 0,
	SumTax decimal(13,0) NOT NULL DEFAULT 0,
	SumAMT decimal(13,0) NOT NULL DEFAULT 0,
	Notes nvarchar(100) NULL,
	CONSTRAINT PK_InvoiceMaster PRIMARY KEY (InvoiceBill)
)
GO
CREATE TABLE InvoiceDetail (
	InvoiceBill varchar(12) NOT NULL,
	SEQ int NOT NULL,
	ProductID varchar(20) NULL,
	QTY decimal(13,0) NOT NULL DEFAULT 0,
	Unit nvarchar(50) NULL,
	Price decimal(13,2) NOT NULL DEFAULT 0,
	SaleAMT decimal(13,0) NOT NULL DEFAULT 0,
	Notes nvarchar(50) NULL,
	CONSTRAINT PK_InvoiceDetail PRIMARY KEY (InvoiceBill, SEQ)
)
GO
-- Accounting vouchers made by AutoVouc: one row per account line; VoucID yyyyMMddNN.
CREATE TABLE Voucher (
	VoucID varchar(10) NOT NULL,
	SEQ int NOT NULL,
	VoucDate datetime NOT NULL,
	SourceID varchar(10) NULL,
	AccItemName nvarchar(20) NOT NULL,
	Debit decimal(13,0) NOT NULL DEFAULT 0,
	Credit decimal(13,0) NOT NULL DEFAULT 0,
	CONSTRAINT PK_Voucher PRIMARY KEY (VoucID, SEQ)
)
GO
-- Stores a parameter: updates its row or adds it. No SET NOCOUNT ON: callers take
-- ExecuteNonQuery >= 1 as success.
CREATE PROCEDURE sp_ParamUpdate
	@ParName varchar(20),
	@ParValue varchar(200)
AS
IF EXISTS (SELECT ParName FROM SysParameter WHERE ParName = @ParName)
	UPDATE SysParameter SET ParValue = @ParValue WHERE ParName = @ParName
ELSE
	INSERT INTO SysParameter (ParName, ParValue) VALUES (@ParName, @ParValue)
GO
-- sp_INVCheck*: how many rows already use the value (0 = free).
CREATE PROCEDURE sp_INVCheckCustomerID
	@CustomerID varchar(8)
AS
SELECT COUNT(*) FROM Customer WHERE CustomerID = @CustomerID
GO
CREATE PROCEDURE sp_INVCheckCustomerUnifyNo
	@UnifyNo varchar(8)
AS
SELECT COUNT(*) FROM Customer WHERE InvoiceNo = @UnifyNo
GO
CREATE PROCEDURE sp_INVCheckSupplierID
	@SupplierID varchar(8)
AS
SELECT COUNT(*) FROM Supplier WHERE SupplierID = @SupplierID
GO
CREATE PROCEDURE sp_INVCheckSupplierUnifyNo
	@UnifyNo varchar(8)
AS
SELECT COUNT(*) FROM Supplier WHERE InvoiceNo = @UnifyNo
GO
CREATE PROCEDURE sp_INVCheckSalesManID
	@SalesManID varchar(8)
AS
SELECT COUNT(*) FROM SalesMan WHERE SalesManID = @SalesManID
GO
CREATE PROCEDURE sp_INVCheckReceiveID
	@ReceiveID varchar(10)
AS
SELECT COUNT(*) FROM AccountReceivableMaster WHERE ReceiveID = @ReceiveID
GO
CREATE PROCEDURE sp_INVCheckPaymentID
	@PaymentID varchar(10)
AS
SELECT COUNT(*) FROM AccountPayableMaster WHERE PaymentID = @PaymentID
GO
CREATE PROCEDURE sp_INVCheckInvoiceNo
	@InvoiceNo varchar(10)
AS
SELECT COUNT(*) FROM InvoiceMaster WHERE InvoiceNo = @InvoiceNo
GO
CREATE PROCEDURE sp_INVCheckQuotationNo
	@QuotationNo varchar(12)
AS
SELECT COUNT(*) FROM QuotationMaster WHERE QuotationNo = @QuotationNo
GO
CREATE PROCEDURE sp_INVCheckUserID
	@UserID varchar(10)
AS
SELECT COUNT(*) FROM Users WHERE UserID = @UserID
GO
CREATE PROCEDURE sp_INVCheckPurchaseID
	@PurchaseID varchar(10)
AS
SELECT COUNT(*) FROM PurchaseMaster WHERE PurchaseID = @PurchaseID
GO
CREATE PROCEDURE sp_INVCheckDeliveryID
	@DeliveryID varchar(10)
AS
SELECT COUNT(*) FROM DeliveryMaster WHERE DeliveryID = @DeliveryID
GO
CREATE PROCEDURE sp_INVCheckProductID
	@ProductID varchar(20)
AS
SELECT COUNT(*) FROM Product WHERE ProductID = @ProductID
GO
CREATE PROCEDURE sp_INVCheckBankID
	@BankID varchar(8)
AS
SELECT COUNT(*) FROM Bank WHERE BankID = @BankID
GO
-- sp_Get*Date: the earliest (@MinMax = 'Min') or latest date as yyyy/mm/dd, '' when there
-- are no rows (callers then use their own default).
CREATE PROCEDURE sp_GetDeliveryDate
	@MinMax varchar(10)
AS
SELECT ISNULL(CONVERT(varchar, CASE WHEN @MinMax = 'Min' THEN MIN(DeliveryDate) ELSE MAX(DeliveryDate) END, 111), '')
FROM DeliveryMaster
GO
CREATE PROCEDURE sp_GetReceiveDate
	@MinMax varchar(10)
AS
SELECT ISNULL(CONVERT(varchar, CASE WHEN @MinMax = 'Min' THEN MIN(ReceiveDate) ELSE MAX(ReceiveDate) END, 111), '')
FROM AccountReceivableMaster
GO
CREATE PROCEDURE sp_GetPayDate
	@MinMax varchar(10)
AS
SELECT ISNULL(CONVERT(varchar, CASE WHEN @MinMax = 'Min' THEN MIN(PayDate) ELSE MAX(PayDate) END, 111), '')
FROM AccountPayableMaster
GO
-- Purchases and returns; stocktake adjustments ('4') have their own procedure.
CREATE PROCEDURE sp_GetPurchaseDate
	@MinMax varchar(10)
AS
SELECT ISNULL(CONVERT(varchar, CASE WHEN @MinMax = 'Min' THEN MIN(PurchaseDate) ELSE MAX(PurchaseDate) END, 111), '')
FROM PurchaseMaster WHERE PurchaseProperty < '4'
GO
CREATE PROCEDURE sp_GetPurchaseAdjustDate
	@MinMax varchar(10)
AS
SELECT ISNULL(CONVERT(varchar, CASE WHEN @MinMax = 'Min' THEN MIN(PurchaseDate) ELSE MAX(PurchaseDate) END, 111), '')
FROM PurchaseMaster WHERE PurchaseProperty = '4'
GO
-- The costing range: deliveries and purchases of every kind together.
CREATE PROCEDURE sp_GetCost2Date
	@MinMax varchar(10)
AS
SELECT ISNULL(CONVERT(varchar, CASE WHEN @MinMax = 'Min' THEN MIN(DocDate) ELSE MAX(DocDate) END, 111), '')
FROM (SELECT DeliveryDate AS DocDate FROM DeliveryMaster
	UNION ALL SELECT PurchaseDate FROM PurchaseMaster) AS Docs
GO
-- Start-up rows. The administrator: UserID admin, password admin.
INSERT INTO Users (UserID, UserName, PasswordCode, IsAdmin) VALUES ('admin', '系統管理者', 'admin', 1)
GO
-- One menu group per module, in menu order; group '1' opens first.
INSERT INTO ModuleGroup (GroupCode, GroupName) VALUES ('1', N'基本資料')
INSERT INTO ModuleGroup (GroupCode, GroupName) VALUES ('2', N'採購管理')
INSERT INTO ModuleGroup (GroupCode, GroupName) VALUES ('3', N'應付帳款')
INSERT INTO ModuleGroup (GroupCode, GroupName) VALUES ('4', N'銷貨管理')
INSERT INTO ModuleGroup (GroupCode, GroupName) VALUES ('5', N'應收帳款')
INSERT INTO ModuleGroup (GroupCode, GroupName) VALUES ('6', N'進銷調整')
INSERT INTO ModuleGroup (GroupCode, GroupName) VALUES ('7', N'成本計價')
INSERT INTO ModuleGroup (GroupCode, GroupName) VALUES ('8', N'簿冊設定')
INSERT INTO ModuleGroup (GroupCode, GroupName) VALUES ('9', N'系統資料維護')
INSERT INTO Modules (ModuleID, ModuleName, SequenceNo, GroupCode) VALUES ('BA', N'基本資料', '01', '1')
INSERT INTO Modules (ModuleID, ModuleName, SequenceNo, GroupCode) VALUES ('PR', N'採購管理', '02', '2')
INSERT INTO Modules (ModuleID, ModuleName, SequenceNo, GroupCode) VALUES ('AP', N'應付帳款', '03', '3')
INSERT INTO Modules (ModuleID, ModuleName, SequenceNo, GroupCode) VALUES ('DL', N'銷貨管理', '04', '4')
INSERT INTO Modules (ModuleID, ModuleName, SequenceNo, GroupCode) VALUES ('AR', N'應收帳款', '05', '5')
INSERT INTO Modules (ModuleID, ModuleName, SequenceNo, GroupCode) VALUES ('AD', N'進銷調整', '06', '6')
INSERT INTO Modules (ModuleID, ModuleName, SequenceNo, GroupCode) VALUES ('CS', N'成本計價', '07', '7')
INSERT INTO Modules (ModuleID, ModuleName, SequenceNo, GroupCode) VALUES ('TL', N'簿冊設定', '08', '8')
INSERT INTO Modules (ModuleID, ModuleName, SequenceNo, GroupCode) VALUES ('SY', N'系統資料維護', '09', '9')
GO
-- Every menu code; the node text is ProgramID, a space and ProgramName.
INSERT INTO Programs (ProgramID, ProgramName) VALUES ('BA110', N'業務員資料維護')
INSERT INTO Programs (ProgramID, ProgramName) VALUES ('BA120', N'客戶資料維護')
INSERT INTO Programs (ProgramID, ProgramName) VALUES ('BA130', N'廠商資料維護')
INSERT INTO Programs (ProgramID, ProgramName) VALUES ('BA140', N'品名資料維護')
INSERT INTO Programs (ProgramID, ProgramName) VALUES ('BA150', N'銀行資料維護')
INSERT INTO Programs (ProgramID, ProgramName) VALUES ('BA210', N'業務員基本資料表')
INSERT INTO Programs (ProgramID, ProgramName) VALUES ('BA220', N'客戶基本資料表')
INSERT INTO Programs (ProgramID, ProgramName) VALUES ('BA230', N'廠商基本資料表')
INSERT INTO Programs (ProgramID, ProgramName) VALUES ('BA240', N'品名基本資料表')
INSERT INTO Programs (ProgramID, ProgramName) VALUES ('BA250', N'銀行編號對照表')
INSERT INTO Programs (ProgramID, ProgramName) VALUES ('PR110', N'進貨單維護')
INSERT INTO Programs (ProgramID, ProgramName) VALUES ('PR200', N'進貨單列印')
INSERT INTO Programs (ProgramID, ProgramName) VALUES ('PR210', N'進貨簿')
INSERT INTO Programs (ProgramID, ProgramName) VALUES ('PR220', N'進貨統計表')
INSERT INTO Programs (ProgramID, ProgramName) VALUES ('PR230', N'廠商進貨排行榜')
INSERT INTO Programs (ProgramID, ProgramName) VALUES ('PR240', N'進貨年統計表')
INSERT INTO Programs (ProgramID, ProgramName) VALUES ('PR250', N'進貨日報表')
INSERT INTO Programs (ProgramID, ProgramName) VALUES ('AP110', N'付款沖帳主檔')
INSERT INTO Programs (ProgramID, ProgramName) VALUES ('AP210', N'付款日報表')
INSERT INTO Programs (ProgramID, ProgramName) VALUES ('AP220', N'付款對帳單')
INSERT INTO Programs (ProgramID, ProgramName) VALUES ('AP230', N'應付帳款統計表')
INSERT INTO Programs (ProgramID, ProgramName) VALUES ('AP240', N'廠商預付款統計表')
INSERT INTO Programs (ProgramID, ProgramName) VALUES ('AP280', N'應付帳款總表')
INSERT INTO Programs (ProgramID, ProgramName) VALUES ('DL100', N'報價單維護')
INSERT INTO Programs (ProgramID, ProgramName) VALUES ('DL110', N'銷貨單維護')
INSERT INTO Programs (ProgramID, ProgramName) VALUES ('DL200', N'列印銷貨單')
INSERT INTO Programs (ProgramID, ProgramName) VALUES ('DL210', N'銷貨簿')
INSERT INTO Programs (ProgramID, ProgramName) VALUES ('DL220', N'客戶銷貨統計表')
INSERT INTO Programs (ProgramID, ProgramName) VALUES ('DL230', N'客戶銷貨排行榜')
INSERT INTO Programs (ProgramID, ProgramName) VALUES ('DL240', N'銷貨年統計表')
INSERT INTO Programs (ProgramID, ProgramName) VALUES ('DL250', N'銷貨日報表')
INSERT INTO Programs (ProgramID, ProgramName) VALUES ('AR110', N'收款沖帳主檔')
INSERT INTO Programs (ProgramID, ProgramName) VALUES ('AR210', N'收款日報表')
INSERT INTO Programs (ProgramID, ProgramName) VALUES ('AR220', N'請款單')
INSERT INTO Programs (ProgramID, ProgramName) VALUES ('AR230', N'應收帳款統計表')
INSERT INTO Programs (ProgramID, ProgramName) VALUES ('AR240', N'客戶預收款統計表')
INSERT INTO Programs (ProgramID, ProgramName) VALUES ('AR250', N'應收帳款帳齡分析表')
INSERT INTO Programs (ProgramID, ProgramName) VALUES ('AR280', N'應收帳款總表')
INSERT INTO Programs (ProgramID, ProgramName) VALUES ('AR290', N'信用額度超限明細表')
INSERT INTO Programs (ProgramID, ProgramName) VALUES ('AD100', N'盤點表')
INSERT INTO Programs (ProgramID, ProgramName) VALUES ('AD101', N'盤點處理作業')
INSERT INTO Programs (ProgramID, ProgramName) VALUES ('AD110', N'盤點單維護')
INSERT INTO Programs (ProgramID, ProgramName) VALUES ('AD210', N'盤點單一覽表')
INSERT INTO Programs (ProgramID, ProgramName) VALUES ('CS100', N'成本計算處理作業')
INSERT INTO Programs (ProgramID, ProgramName) VALUES ('CS210', N'期末存貨明細表')
INSERT INTO Programs (ProgramID, ProgramName) VALUES ('CS220', N'成本明細帳')
INSERT INTO Programs (ProgramID, ProgramName) VALUES ('CS230', N'品名銷貨利潤分析表')
INSERT INTO Programs (ProgramID, ProgramName) VALUES ('CS240', N'銷貨毛利計算表')
INSERT INTO Programs (ProgramID, ProgramName) VALUES ('CS300', N'年底結轉作業')
INSERT INTO Programs (ProgramID, ProgramName) VALUES ('TL100', N'參數設定')
INSERT INTO Programs (ProgramID, ProgramName) VALUES ('TL200', N'資料檢查')
INSERT INTO Programs (ProgramID, ProgramName) VALUES ('TL300', N'資料備份')
INSERT INTO Programs (ProgramID, ProgramName) VALUES ('TL301', N'資料還原')
INSERT INTO Programs (ProgramID, ProgramName) VALUES ('TL400', N'電子商務大師轉檔')
INSERT INTO Programs (ProgramID, ProgramName) VALUES ('TL500', N'轉開會計傳票')
INSERT INTO Programs (ProgramID, ProgramName) VALUES ('SY110', N'使用者資料維護')
INSERT INTO Programs (ProgramID, ProgramName) VALUES ('SY118', N'程式模組維護')
INSERT INTO Programs (ProgramID, ProgramName) VALUES ('SY130', N'使用者權限設定')
INSERT INTO Programs (ProgramID, ProgramName) VALUES ('SY140', N'使用者密碼變更')
INSERT INTO Programs (ProgramID, ProgramName) VALUES ('SY150', N'產品啟動')
GO
INSERT INTO UserAuthority (UserID, ProgramID, Running) SELECT 'admin', ProgramID, 1 FROM Programs
GO
-- The one company row; SY150 sets CompanyName and RegisterCode, TL100 the rest.
INSERT INTO CompanyData (CompanyName, AttribName, UnifyNo, Address, TaxNo, Tel, Fax, IndustryID, Boss, Email, Site, UseHyperWeb, RegisterCode) VALUES (N'', N'', '', N'', '', '', '', '', N'', '', '', 0, '')
GO
-- Parameters read through SetParameter.GetCompanyData ('' = the default).
INSERT INTO SysParameter (ParName, ParValue) VALUES ('comCostType', '0')
INSERT INTO SysParameter (ParName, ParValue) VALUES ('comPrintSize', '0')
INSERT INTO SysParameter (ParName, ParValue) VALUES ('comIsShowLimitDate', 'True')
INSERT INTO SysParameter (ParName, ParValue) VALUES ('comAddressType', '0')
INSERT INTO SysParameter (ParName, ParValue) VALUES ('comReceiverType', '0')
INSERT INTO SysParameter (ParName, ParValue) VALUES ('comLabelSize', '0')
INSERT INTO SysParameter (ParName, ParValue) VALUES ('comReceiverName', '')
INSERT INTO SysParameter (ParName, ParValue) VALUES ('comAR220Type', '0')
INSERT INTO SysParameter (ParName, ParValue) VALUES ('sysLastBackDB', '')
INSERT INTO SysParameter (ParName, ParValue) VALUES ('sysLastBackPath', '')
INSERT INTO SysParameter (ParName, ParValue) VALUES ('HyperWebString', '')
GO
-- Industry codes for TL100.
INSERT INTO SetIndustry (IndustryID, IndustryName) VALUES ('01', N'製造業')
INSERT INTO SetIndustry (IndustryID, IndustryName) VALUES ('02', N'批發業')
INSERT INTO SetIndustry (IndustryID, IndustryName) VALUES ('03', N'零售業')
INSERT INTO SetIndustry (IndustryID, IndustryName) VALUES ('04', N'服務業')
INSERT INTO SetIndustry (IndustryID, IndustryName) VALUES ('05', N'營造業')
INSERT INTO SetIndustry (IndustryID, IndustryName) VALUES ('06', N'資訊業')
INSERT INTO SetIndustry (IndustryID, IndustryName) VALUES ('07', N'餐飲業')
INSERT INTO SetIndustry (IndustryID, IndustryName) VALUES ('99', N'其他')
GO
-- ==== Costing (CS100, 002 CostProcess), cost reports (CS210-CS240, AD100) and quotations ====
-- Every stock movement line: QTY and its stock value signed (+ in, - out). Purchases '1' add
-- their amount, returns '2' take it off; stock-count slips '4' carry the cost CS100 gave them
-- (MAvgCost/YAvgCost), or their own amount while not yet costed; sales '1' take off the cost
-- CS100 wrote to them, sales returns '2' add it back. Amount: the line's money amount.
CREATE VIEW vwCostMove AS
SELECT PurchaseDetail.ProductID, PurchaseMaster.PurchaseDate AS MoveDate, 'P' AS DocKind,
	PurchaseMaster.PurchaseProperty AS Property, PurchaseDetail.PurchaseID AS DocID, PurchaseDetail.SEQ,
	CASE WHEN PurchaseMaster.PurchaseProperty = '2' THEN -PurchaseDetail.PurchaseQuantity ELSE PurchaseDetail.PurchaseQuantity END AS QTY,
	PurchaseDetail.PurchaseAmount AS Amount,
	CASE PurchaseMaster.PurchaseProperty WHEN '2' THEN -PurchaseDetail.PurchaseAmount
		WHEN '4' THEN CASE WHEN PurchaseDetail.MAvgCost = 0 THEN PurchaseDetail.PurchaseAmount ELSE PurchaseDetail.MAvgCost END
		ELSE PurchaseDetail.PurchaseAmount END AS MAmt,
	CASE PurchaseMaster.PurchaseProperty WHEN '2' THEN -PurchaseDetail.PurchaseAmount
		WHEN '4' THEN CASE WHEN PurchaseDetail.YAvgCost = 0 THEN PurchaseDetail.PurchaseAmount ELSE PurchaseDetail.YAvgCost END
		ELSE PurchaseDetail.PurchaseAmount END AS YAmt
FROM PurchaseDetail INNER JOIN PurchaseMaster ON PurchaseDetail.PurchaseID = PurchaseMaster.PurchaseID
UNION ALL
SELECT DeliveryDetail.ProductID, DeliveryMaster.DeliveryDate, 'D', DeliveryMaster.DeliveryProperty,
	DeliveryDetail.DeliveryID, DeliveryDetail.SEQ,
	CASE WHEN DeliveryMaster.DeliveryProperty = '2' THEN DeliveryDetail.SalesQuantity ELSE -DeliveryDetail.SalesQuantity END,
	DeliveryDetail.SalesAmount,
	CASE WHEN DeliveryMaster.DeliveryProperty = '2' THEN DeliveryDetail.MAvgCost ELSE -DeliveryDetail.MAvgCost END,
	CASE WHEN DeliveryMaster.DeliveryProperty = '2' THEN DeliveryDetail.YAvgCost ELSE -DeliveryDetail.YAvgCost END
FROM DeliveryDetail INNER JOIN DeliveryMaster ON DeliveryDetail.DeliveryID = DeliveryMaster.DeliveryID
GO
-- The products with any movement in the period.
CREATE PROCEDURE sp_CostAllProduct
	@BegDate smalldatetime, @EndDate smalldatetime, @BegProductID varchar(20), @EndProductID varchar(20)
AS
SELECT DISTINCT ProductID FROM vwCostMove
WHERE MoveDate >= @BegDate AND MoveDate <= @EndDate AND ProductID >= @BegProductID AND ProductID <= @EndProductID
ORDER BY ProductID
GO
-- Opening stock: quantity and value (monthly and yearly chain) of everything before @BegDate,
-- so that the last period's closing value opens this one.
CREATE PROCEDURE sp_CostBegin
	@BegDate smalldatetime, @BegProductID varchar(20), @EndProductID varchar(20)
AS
SELECT ProductID, SUM(QTY) AS BegQTY, SUM(MAmt) AS MAvgCost, SUM(YAmt) AS YAvgCost FROM vwCostMove
WHERE MoveDate < @BegDate AND ProductID >= @BegProductID AND ProductID <= @EndProductID
GROUP BY ProductID ORDER BY ProductID
GO
-- The period's purchases less returns (@IsFirst = 1), or with its costed stock-count slips (0).
CREATE PROCEDURE sp_CostPurchaseAvg
	@BegDate smalldatetime, @EndDate smalldatetime, @BegProductID varchar(20), @EndProductID varchar(20),
	@IsFirst bit, @CurrAvgCost varchar(10)
AS
SELECT ProductID, SUM(QTY) AS PurQTY, SUM(MAmt) AS MAvgCost, SUM(YAmt) AS YAvgCost FROM vwCostMove
WHERE DocKind = 'P' AND (Property < '4' OR @IsFirst = 0) AND MoveDate >= @BegDate AND MoveDate <= @EndDate
	AND ProductID >= @BegProductID AND ProductID <= @EndProductID
GROUP BY ProductID ORDER BY ProductID
GO
-- The period's stock-count slip lines, quantity signed.
CREATE PROCEDURE sp_CostAdjust
	@BegDate smalldatetime, @EndDate smalldatetime, @BegProductID varchar(20), @EndProductID varchar(20)
AS
SELECT ProductID, DocID AS PurchaseID, SEQ, QTY AS PurchaseQuantity FROM vwCostMove
WHERE DocKind = 'P' AND Property = '4' AND MoveDate >= @BegDate AND MoveDate <= @EndDate
	AND ProductID >= @BegProductID AND ProductID <= @EndProductID
ORDER BY ProductID, DocID, SEQ
GO
-- Costs a stock-count slip line at the period average, then totals its slip again.
CREATE PROCEDURE sp_CostUpDateAdjustCost
	@PurchaseID varchar(10), @SEQ int, @PurchaseAmount decimal(18,6), @PurchaseUnitPrice decimal(18,6), @CurrAvgCost varchar(10)
AS
IF @CurrAvgCost = 'YAvgCost'
	UPDATE PurchaseDetail SET YAvgCost = ROUND(@PurchaseAmount, 2), PurchaseAmount = ROUND(@PurchaseAmount, 0),
		PurchaseUnitPrice = ROUND(@PurchaseUnitPrice, 2) WHERE PurchaseID = @PurchaseID AND SEQ = @SEQ
ELSE
	UPDATE PurchaseDetail SET MAvgCost = ROUND(@PurchaseAmount, 2), PurchaseAmount = ROUND(@PurchaseAmount, 0),
		PurchaseUnitPrice = ROUND(@PurchaseUnitPrice, 2) WHERE PurchaseID = @PurchaseID AND SEQ = @SEQ
UPDATE PurchaseMaster SET SubTotal = (SELECT SUM(PurchaseAmount) FROM PurchaseDetail WHERE PurchaseID = @PurchaseID),
	Amount = (SELECT SUM(PurchaseAmount) FROM PurchaseDetail WHERE PurchaseID = @PurchaseID) WHERE PurchaseID = @PurchaseID
GO
-- The period's average unit cost per product: opening stock, purchases and costed slips.
CREATE PROCEDURE sp_CostRecAvg
	@BegDate smalldatetime, @EndDate smalldatetime, @BegProductID varchar(20), @EndProductID varchar(20), @CurrAvgCost varchar(10)
AS
SELECT ProductID, SUM(QTY) AS QTY, CASE WHEN SUM(QTY) = 0 THEN 0
	ELSE ROUND(SUM(CASE WHEN @CurrAvgCost = 'YAvgCost' THEN YAmt ELSE MAmt END) / SUM(QTY), 2) END AS AvgCost
FROM vwCostMove WHERE (MoveDate < @BegDate OR (DocKind = 'P' AND MoveDate <= @EndDate))
	AND ProductID >= @BegProductID AND ProductID <= @EndProductID
GROUP BY ProductID ORDER BY ProductID
GO
-- Net quantity sold in the period (sales less sales returns).
CREATE PROCEDURE sp_CostDeliveryQTY
	@BegDate smalldatetime, @EndDate smalldatetime, @BegProductID varchar(20), @EndProductID varchar(20)
AS
SELECT ProductID, -SUM(QTY) AS dDelQTY FROM vwCostMove
WHERE DocKind = 'D' AND MoveDate >= @BegDate AND MoveDate <= @EndDate AND ProductID >= @BegProductID AND ProductID <= @EndProductID
GROUP BY ProductID ORDER BY ProductID
GO
-- The period's sales lines; returns with a negative quantity.
CREATE PROCEDURE sp_CostDelivery
	@BegDate smalldatetime, @EndDate smalldatetime, @BegProductID varchar(20), @EndProductID varchar(20)
AS
SELECT ProductID, DocID AS DeliveryID, SEQ, -QTY AS SalesQuantity FROM vwCostMove
WHERE DocKind = 'D' AND MoveDate >= @BegDate AND MoveDate <= @EndDate AND ProductID >= @BegProductID AND ProductID <= @EndProductID
ORDER BY ProductID, MoveDate, DocID, SEQ
GO
-- Writes a sales line's cost; the caller takes 0 rows as failure.
CREATE PROCEDURE sp_CostUpDateDelivery
	@DeliveryID varchar(10), @SEQ int, @CostAMT decimal(18,2), @CurrAvgCost varchar(10)
AS
IF @CurrAvgCost = 'YAvgCost'
	UPDATE DeliveryDetail SET YAvgCost = @CostAMT WHERE DeliveryID = @DeliveryID AND SEQ = @SEQ
ELSE
	UPDATE DeliveryDetail SET MAvgCost = @CostAMT WHERE DeliveryID = @DeliveryID AND SEQ = @SEQ
GO
-- CS210 期末存貨明細表 / AD100: each product's stock at @EndDate, its value and unit cost.
CREATE PROCEDURE sp_CostData
	@EndDate smalldatetime, @BegProductID varchar(20), @EndProductID varchar(20), @AvgCost varchar(10)
AS
SELECT Product.ProductID, Product.ProductName, Product.Unit, ISNULL(s.QTY, 0) AS QTY,
	CASE WHEN ISNULL(s.QTY, 0) = 0 THEN 0 ELSE ROUND(s.Amount / s.QTY, 2) END AS AvgCost, ISNULL(s.Amount, 0) AS Amount
FROM Product LEFT JOIN (SELECT ProductID, SUM(QTY) AS QTY, SUM(CASE WHEN @AvgCost = 'YAvgCost' THEN YAmt ELSE MAmt END) AS Amount
	FROM vwCostMove WHERE MoveDate <= @EndDate GROUP BY ProductID) s ON Product.ProductID = s.ProductID
WHERE Product.ProductID >= @BegProductID AND Product.ProductID <= @EndProductID
ORDER BY Product.ProductID
GO
-- CS220 成本明細帳: per product its opening line, then each movement of the period with the
-- quantity and stock value it moved (+ in, - out).
CREATE PROCEDURE sp_CostLedger
	@BegDate smalldatetime, @EndDate smalldatetime, @BegProductID varchar(20), @EndProductID varchar(20), @AvgCost varchar(10)
AS
SELECT ProductID, ProductName, MoveDate, BillNo, SEQ, BillType, QTY, Amount FROM (
SELECT vwCostMove.ProductID, Product.ProductName, CONVERT(varchar, @BegDate, 111) AS MoveDate, '' AS BillNo, 0 AS SEQ,
	N'期初' AS BillType, SUM(CASE WHEN MoveDate < @BegDate THEN QTY ELSE 0 END) AS QTY,
	SUM(CASE WHEN MoveDate >= @BegDate THEN 0 WHEN @AvgCost = 'YAvgCost' THEN YAmt ELSE MAmt END) AS Amount, 0 AS SortNo
FROM vwCostMove LEFT JOIN Product ON vwCostMove.ProductID = Product.ProductID
WHERE MoveDate <= @EndDate AND vwCostMove.ProductID >= @BegProductID AND vwCostMove.ProductID <= @EndProductID
GROUP BY vwCostMove.ProductID, Product.ProductName
UNION ALL
SELECT vwCostMove.ProductID, Product.ProductName, CONVERT(varchar, MoveDate, 111), DocID, SEQ,
	CASE WHEN DocKind = 'D' THEN CASE WHEN Property = '2' THEN N'銷退' ELSE N'銷貨' END
		WHEN Property = '2' THEN N'進退' WHEN Property = '4' THEN N'盤點' ELSE N'進貨' END,
	QTY, CASE WHEN @AvgCost = 'YAvgCost' THEN YAmt ELSE MAmt END, 1
FROM vwCostMove LEFT JOIN Product ON vwCostMove.ProductID = Product.ProductID
WHERE MoveDate >= @BegDate AND MoveDate <= @EndDate AND vwCostMove.ProductID >= @BegProductID AND vwCostMove.ProductID <= @EndProductID
) AS Ledger
ORDER BY ProductID, SortNo, MoveDate, BillNo, SEQ
GO
-- CS230 品名銷貨利潤分析表: per product the net quantity and amount sold, its cost, the profit
-- and the margin in per cent of the sales amount.
CREATE PROCEDURE sp_CostProfit
	@BegDate smalldatetime, @EndDate smalldatetime, @BegProductID varchar(20), @EndProductID varchar(20), @AvgCost varchar(10)
AS
SELECT s.ProductID, Product.ProductName, Product.Unit, s.QTY, s.SalesAMT, s.CostAMT, s.SalesAMT - s.CostAMT AS Profit,
	CASE WHEN s.SalesAMT = 0 THEN 0 ELSE ROUND((s.SalesAMT - s.CostAMT) * 100 / s.SalesAMT, 2) END AS Rate
FROM (SELECT ProductID, -SUM(QTY) AS QTY, SUM(CASE WHEN Property = '2' THEN -Amount ELSE Amount END) AS SalesAMT,
	-SUM(CASE WHEN @AvgCost = 'YAvgCost' THEN YAmt ELSE MAmt END) AS CostAMT
	FROM vwCostMove WHERE DocKind = 'D' AND MoveDate >= @BegDate AND MoveDate <= @EndDate
		AND ProductID >= @BegProductID AND ProductID <= @EndProductID GROUP BY ProductID) AS s
	LEFT JOIN Product ON s.ProductID = Product.ProductID
ORDER BY s.ProductID
GO
-- CS240 銷貨毛利計算表: sales, the cost of sales from opening stock + purchases - returns
-- + stock-count slips - closing stock, the gross profit and its rate (one row).
CREATE PROCEDURE sp_CostCalProfit
	@BegDate smalldatetime, @EndDate smalldatetime, @AvgCost varchar(10)
AS
SELECT SalesAMT, SalesReturnAMT, SalesAMT - SalesReturnAMT AS NetSalesAMT, BegAMT, PurAMT, PurReturnAMT, AdjustAMT, EndAMT,
	BegAMT + PurAMT - PurReturnAMT + AdjustAMT - EndAMT AS CostAMT,
	SalesAMT - SalesReturnAMT - (BegAMT + PurAMT - PurReturnAMT + AdjustAMT - EndAMT) AS GrossProfit,
	CASE WHEN SalesAMT - SalesReturnAMT = 0 THEN 0 ELSE ROUND((SalesAMT - SalesReturnAMT - (BegAMT + PurAMT - PurReturnAMT + AdjustAMT - EndAMT)) * 100 / (SalesAMT - SalesReturnAMT), 2) END AS Rate
FROM (SELECT
	ISNULL(SUM(CASE WHEN DocKind = 'D' AND Property <> '2' AND MoveDate >= @BegDate THEN Amount ELSE 0 END), 0) AS SalesAMT,
	ISNULL(SUM(CASE WHEN DocKind = 'D' AND Property = '2' AND MoveDate >= @BegDate THEN Amount ELSE 0 END), 0) AS SalesReturnAMT,
	ISNULL(SUM(CASE WHEN MoveDate >= @BegDate THEN 0 WHEN @AvgCost = 'YAvgCost' THEN YAmt ELSE MAmt END), 0) AS BegAMT,
	ISNULL(SUM(CASE WHEN DocKind = 'P' AND Property NOT IN ('2', '4') AND MoveDate >= @BegDate THEN Amount ELSE 0 END), 0) AS PurAMT,
	ISNULL(SUM(CASE WHEN DocKind = 'P' AND Property = '2' AND MoveDate >= @BegDate THEN Amount ELSE 0 END), 0) AS PurReturnAMT,
	ISNULL(SUM(CASE WHEN DocKind = 'P' AND Property = '4' AND MoveDate >= @BegDate THEN CASE WHEN @AvgCost = 'YAvgCost' THEN YAmt ELSE MAmt END ELSE 0 END), 0) AS AdjustAMT,
	ISNULL(SUM(CASE WHEN @AvgCost = 'YAvgCost' THEN YAmt ELSE MAmt END), 0) AS EndAMT
	FROM vwCostMove WHERE MoveDate <= @EndDate) AS t
GO
-- A quotation's lines, for copying into another quotation.
CREATE PROCEDURE sp_SelectQuotationDetail
	@QuotationNo varchar(12)
AS
SELECT SEQ, ProductID, QTY, Price, DiscountRate, SaleAMT, Notes FROM QuotationDetail
WHERE QuotationNo = @QuotationNo ORDER BY SEQ
GO
-- Turns a quotation not yet converted into the sales document @DeliveryID (dated on the
-- quotation's delivery date, else today) and marks the quotation with it. Nothing is counted
-- (the caller's failure) when the quotation is missing or already converted.
CREATE PROCEDURE sp_ShiftDelivery
	@QuotationNo varchar(12), @DeliveryID varchar(10), @UserNo varchar(10)
AS
DECLARE @DeliveryDate datetime
IF NOT EXISTS (SELECT QuotationNo FROM QuotationMaster WHERE QuotationNo = @QuotationNo AND ISNULL(DeliveryID, '') = '')
	RETURN
SELECT @DeliveryDate = ISNULL(DeliveryDate, CONVERT(varchar, GETDATE(), 111)) FROM QuotationMaster WHERE QuotationNo = @QuotationNo
INSERT INTO DeliveryMaster (DeliveryID, DeliveryDate, CustomerID, SalesManID, DeliveryProperty, DeliveryAddress, InvoiceDate,
	SubTotal, ValueAddTax, Amount, AccountReceivable, Received, LimitDate, TaxType, InvType, UserNo, ModUser, Notes)
SELECT @DeliveryID, @DeliveryDate, QuotationMaster.CustomerID, QuotationMaster.SalesManID, '1', QuotationMaster.DeliveryAddress, @DeliveryDate,
	SumSaleAMT, SumTax, SumAMT, SumAMT, 0, DATEADD(day, ISNULL(Customer.PayDays, 0), @DeliveryDate), QuotationMaster.TaxType,
	QuotationMaster.InvType, @UserNo, @UserNo, LEFT(QuotationMaster.Notes, 100)
FROM QuotationMaster LEFT JOIN Customer ON QuotationMaster.CustomerID = Customer.CustomerID
WHERE QuotationNo = @QuotationNo
INSERT INTO DeliveryDetail (DeliveryID, SEQ, ProductID, SalesQuantity, SalesUnitPrice, DiscountRate, SalesAmount, Notes, UserNo, ModUser)
SELECT @DeliveryID, SEQ, ProductID, QTY, Price, DiscountRate, SaleAMT, LEFT(Notes, 100), @UserNo, @UserNo
FROM QuotationDetail WHERE QuotationNo = @QuotationNo
UPDATE QuotationMaster SET DeliveryID = @DeliveryID WHERE QuotationNo = @QuotationNo
GO
-- ---- Payables and receivables (AP110, AR110) ----
-- The balances a payment or receipt moves, recomputed for one supplier / customer after each
-- write of AccountPayable / AccountReceiveable: the purchases' Paid and the sales' Received are
-- the offsets written against them; Supplier.Prepaid and Customer.Advance are the prepayments
-- made ('0') less those drawn ('1'); Customer.CreditBalance is what the customer still owes.
CREATE PROCEDURE sp_APBalance
	@SupplierID varchar(8)
AS
UPDATE PurchaseMaster SET Paid = ISNULL((SELECT SUM(Balance) FROM AccountPayableDetail
	WHERE AccountPayableDetail.PurchaseID = PurchaseMaster.PurchaseID), 0)
WHERE SupplierID = @SupplierID
UPDATE Supplier SET Prepaid = ISNULL((SELECT SUM(CASE WHEN PrepaidType = '1' THEN -Prepaid ELSE Prepaid END)
	FROM AccountPayableMaster WHERE AccountPayableMaster.SupplierID = @SupplierID), 0)
WHERE SupplierID = @SupplierID
GO
CREATE PROCEDURE sp_ARBalance
	@CustomerID varchar(8)
AS
UPDATE DeliveryMaster SET Received = ISNULL((SELECT SUM(Balance) FROM AccountReceivableDetail
	WHERE AccountReceivableDetail.DeliveryID = DeliveryMaster.DeliveryID), 0)
WHERE CustomerID = @CustomerID
UPDATE Customer SET Advance = ISNULL((SELECT SUM(CASE WHEN ReceiveType = '1' THEN -Advance ELSE Advance END)
	FROM AccountReceivableMaster WHERE AccountReceivableMaster.CustomerID = @CustomerID), 0),
	CreditBalance = ISNULL((SELECT SUM(AccountReceivable - Received) FROM DeliveryMaster
	WHERE DeliveryMaster.CustomerID = @CustomerID), 0)
WHERE CustomerID = @CustomerID
GO
