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
