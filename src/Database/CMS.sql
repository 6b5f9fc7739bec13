/*
    CMS.sql - database script of ReturnManagement (tables, stored procedures, seed rows).

    Run it in an empty database named CMS, the database the program connects to
    (Initial Catalog CMS): create the database once on the server, then run this file
    in it, for example with sqlcmd -S . -d CMS -i CMS.sql

    The script does not create or switch databases itself: it runs inside the current
    database. Batches are separated by GO lines.

    Conventions the program relies on:
      - Keys are int IDENTITY(1,1). Most tables call their key SNo, the others are
        MenuMaster.MenuMasterID, DepartmentMaster.ID, FinancialYearMaster.YearID and
        InvoiceDetails.DetailID.
      - A datetime in year 2099 means no date on the screens, and so does 1900-01-01
        (an empty string converted by ISNULL).
      - Rights and flags are Y or N in varchar(1) columns.
    Sign in with user name admin, password admin (user type SUPERADMIN).
*/

/* ===================================================================== */
/* Users, departments, years                                             */
/* ===================================================================== */

CREATE TABLE DepartmentMaster (
    ID int IDENTITY(1,1) PRIMARY KEY,
    DepName varchar(100) NULL
);
GO

CREATE TABLE Users (
    SNo int IDENTITY(1,1) PRIMARY KEY,
    UserName varchar(100) NULL,
    Password varchar(100) NULL,
    description varchar(500) NULL,
    UserID int NULL DEFAULT 0,
    DepID int NULL DEFAULT 0,
    xyz varchar(100) NULL,
    DeActivate int NOT NULL DEFAULT 0,
    LocationID int NULL DEFAULT 0,
    PasswordExpired int NULL DEFAULT 0,
    MailID varchar(200) NULL,
    UserFullName varchar(200) NULL,
    ContactNo varchar(100) NULL,
    OnlineMessanger varchar(100) NULL,
    AppSkinType varchar(100) NULL,
    IpAddress varchar(100) NULL,
    exeVersion varchar(50) NULL,
    SystemName varchar(100) NULL,
    LastLogonDate datetime NULL,
    NeberoIp varchar(100) NULL,
    MailFooter varchar(1000) NULL,
    PasswordChangedDate datetime NULL DEFAULT '2099-11-11',
    UserType varchar(50) NULL,
    TestingAllow varchar(1) NULL DEFAULT 'N'
);
GO

CREATE TABLE FinancialYearMaster (
    YearID int IDENTITY(1,1) PRIMARY KEY,
    YearFrom datetime NOT NULL,
    YearTo datetime NOT NULL
);
GO

/* ===================================================================== */
/* Menu tree, rights, favorites, grid layout                             */
/* ===================================================================== */

CREATE TABLE MenuMaster (
    MenuMasterID int IDENTITY(1,1) PRIMARY KEY,
    MenuName varchar(200) NULL,
    ObjectName varchar(200) NULL,
    ParentID int NOT NULL DEFAULT 0,
    ObjectLevel int NOT NULL DEFAULT 0,
    ObjectIndex int NOT NULL DEFAULT 0
);
GO

CREATE TABLE UserManagement (
    Sno int IDENTITY(1,1) PRIMARY KEY,
    UserID int NULL,
    FormCaption varchar(200) NULL,
    AddAllow varchar(1) NULL DEFAULT 'N',
    EditAllow varchar(1) NULL DEFAULT 'N',
    EditBeforePrintAllow varchar(1) NULL DEFAULT 'N',
    DeleteAllow varchar(1) NULL DEFAULT 'N',
    DeleteBeforePrintAllow varchar(1) NULL DEFAULT 'N',
    DisplayAllow varchar(1) NULL DEFAULT 'N',
    FormName varchar(200) NULL,
    AllowUserID int NULL,
    MenuMasterID int NULL
);
GO

CREATE TABLE SpecialPermissionsMaster (
    Sno int IDENTITY(1,1) PRIMARY KEY,
    MenuMasterID int NULL,
    Tag varchar(100) NULL,
    Description varchar(500) NULL
);
GO

CREATE TABLE SpecialPermissionsAllowed (
    Sno int IDENTITY(1,1) PRIMARY KEY,
    UserID int NULL,
    PermissionID int NULL
);
GO

CREATE TABLE MenuFavorites (
    SNo int IDENTITY(1,1) PRIMARY KEY,
    galMenuID int NULL,
    UserID int NULL
);
GO

/* Saved column widths per form, grid and user (Comman_class.GetGridSettings / SaveGridSettings). */
CREATE TABLE GridSettings (
    SNo int IDENTITY(1,1) PRIMARY KEY,
    FormName varchar(200) NULL,
    GridControlName varchar(200) NULL,
    ColNumber int NULL,
    ColWidth int NULL,
    UserID int NULL,
    ColName varchar(200) NULL
);
GO

/* Column visibility per user and grid (Comman_class.GetGridPermissions), no rows = all
   columns shown. The column named read needs brackets: T-SQL does not take READ as a bare name. */
CREATE TABLE GridPermissions (
    SNo int IDENTITY(1,1) PRIMARY KEY,
    UserID int NULL,
    FormName varchar(200) NULL,
    GridName varchar(200) NULL,
    columnName varchar(200) NULL,
    [read] varchar(1) NULL DEFAULT 'Y'
);
GO

/* ===================================================================== */
/* Masters                                                               */
/* ===================================================================== */

CREATE TABLE AccountantMaster (
    SNo int IDENTITY(1,1) PRIMARY KEY,
    Name varchar(200) NULL,
    Address varchar(500) NULL,
    City varchar(100) NULL,
    EmailID varchar(200) NULL,
    PhoneNo varchar(100) NULL,
    EnterByUserID int NULL DEFAULT 0,
    EnteredON datetime NULL DEFAULT '2099-11-11',
    LastModifiedByUserID int NULL DEFAULT 0,
    LastModifiedON datetime NULL DEFAULT '2099-11-11'
);
GO

CREATE TABLE AdvocateMaster (
    SNo int IDENTITY(1,1) PRIMARY KEY,
    Name varchar(200) NULL,
    Address varchar(500) NULL,
    City varchar(100) NULL,
    EmailID varchar(200) NULL,
    PhoneNo varchar(100) NULL,
    EnterByUserID int NULL DEFAULT 0,
    EnteredON datetime NULL DEFAULT '2099-11-11',
    LastModifiedByUserID int NULL DEFAULT 0,
    LastModifiedON datetime NULL DEFAULT '2099-11-11'
);
GO

CREATE TABLE ChartedAccountantMaster (
    SNo int IDENTITY(1,1) PRIMARY KEY,
    Name varchar(200) NULL,
    Address varchar(500) NULL,
    City varchar(100) NULL,
    EmailID varchar(200) NULL,
    PhoneNo varchar(100) NULL,
    MembershipNo varchar(100) NULL,
    FirmRegistrationNo varchar(100) NULL,
    EnterByUserID int NULL DEFAULT 0,
    EnteredON datetime NULL DEFAULT '2099-11-11',
    LastModifiedByUserID int NULL DEFAULT 0,
    LastModifiedON datetime NULL DEFAULT '2099-11-11'
);
GO

CREATE TABLE BankMaster (
    SNo int IDENTITY(1,1) PRIMARY KEY,
    Name varchar(200) NULL,
    BankSite varchar(500) NULL,
    IDTag varchar(200) NULL,
    PasswordTag varchar(200) NULL,
    LoginTag varchar(200) NULL,
    EnterByUserID int NULL DEFAULT 0,
    EnteredON datetime NULL DEFAULT '2099-11-11',
    LastModifiedByUserID int NULL DEFAULT 0,
    LastModifiedON datetime NULL DEFAULT '2099-11-11'
);
GO

CREATE TABLE CompanyGroupMaster (
    SNo int IDENTITY(1,1) PRIMARY KEY,
    Name varchar(200) NULL,
    EnterByUserID int NULL DEFAULT 0,
    EnteredON datetime NULL DEFAULT '2099-11-11',
    LastModifiedByUserID int NULL DEFAULT 0,
    LastModifiedON datetime NULL DEFAULT '2099-11-11'
);
GO

CREATE TABLE ReturnTypeMaster (
    SNo int IDENTITY(1,1) PRIMARY KEY,
    ReturnName varchar(200) NULL,
    DueDate datetime NULL DEFAULT '1900-01-01',
    ReturnType varchar(50) NULL,
    Fees decimal(18,2) NULL DEFAULT 0,
    EnterByUserID int NULL DEFAULT 0,
    EnteredON datetime NULL DEFAULT '2099-11-11',
    LastModifiedByUserID int NULL DEFAULT 0,
    LastModifiedON datetime NULL DEFAULT '2099-11-11'
);
GO

/* The assessees (client companies). */
CREATE TABLE CompanyMaster (
    SNo int IDENTITY(1,1) PRIMARY KEY,
    GroupID int NULL DEFAULT 0,
    CAID int NULL DEFAULT 0,
    AdvocateID int NULL DEFAULT 0,
    AccountantID int NULL DEFAULT 0,
    PersonName varchar(200) NULL,
    CompanyName varchar(200) NULL,
    Address varchar(500) NULL,
    City varchar(100) NULL,
    State varchar(100) NULL,
    FatherName varchar(200) NULL,
    HusbandName varchar(200) NULL,
    Phone varchar(100) NULL,
    AdharCardNo varchar(50) NULL,
    Pan varchar(50) NULL,
    Tan varchar(50) NULL,
    Gstin varchar(50) NULL,
    Email varchar(200) NULL,
    EnterByUserID int NULL DEFAULT 0,
    EnteredON datetime NULL DEFAULT '2099-11-11',
    LastModifiedByUserID int NULL DEFAULT 0,
    LastModifiedON datetime NULL DEFAULT '2099-11-11',
    BankName varchar(200) NULL,
    BankAddress varchar(500) NULL,
    BankIFSCCode varchar(50) NULL,
    BankAccountNo varchar(50) NULL,
    BankAccountType varchar(50) NULL,
    DOB datetime NULL,
    AuditCase int NULL DEFAULT 0,
    Gender varchar(1) NULL,
    Type varchar(50) NULL,
    BankUserID varchar(100) NULL,
    BankPassword varchar(100) NULL,
    BankID int NULL DEFAULT 0,
    DeActivate int NOT NULL DEFAULT 0
);
GO

/* The return schedule of each assessee: one row per return and due date. A row
   is billed once InvoiceID / InvoiceDetailID point at a sale invoice (0 = unbilled),
   and filed once AcknowladgeNo is not empty. */
CREATE TABLE CompanyReturnDetails (
    SNo int IDENTITY(1,1) PRIMARY KEY,
    CompID int NULL,
    ReturnName varchar(200) NULL,
    DueDate datetime NULL,
    ReturnType varchar(50) NULL,
    Amount decimal(18,2) NULL DEFAULT 0,
    ReturnTypeID int NULL,
    Remarks varchar(500) NULL DEFAULT '',
    AcknowladgeNo varchar(100) NOT NULL DEFAULT '',
    AcknowladgeDate datetime NULL DEFAULT '2099-11-11',
    InvoiceID int NOT NULL DEFAULT 0,
    InvoiceDetailID int NOT NULL DEFAULT 0
);
GO

/* Left-joined on CompanyID by the pending lists, nothing in the program writes it. */
CREATE TABLE ReturnDetails (
    SNo int IDENTITY(1,1) PRIMARY KEY,
    CompanyID int NULL
);
GO

/* The address list of the F2 picker of the e-mail sender (frmListofValues on Accounts, field Email):
   the e-mail addresses of the assessees. */
CREATE VIEW Accounts AS
    SELECT Email FROM CompanyMaster WHERE ISNULL(Email, '') <> '';
GO

/* ===================================================================== */
/* Entries                                                               */
/* ===================================================================== */

CREATE TABLE AdvanceTaxDetails (
    SNo int IDENTITY(1,1) PRIMARY KEY,
    CompanyID int NULL,
    YearID int NULL,
    Sale decimal(18,2) NULL DEFAULT 0,
    GrossProfit decimal(18,2) NULL DEFAULT 0,
    NetProfit decimal(18,2) NULL DEFAULT 0,
    GPPerc decimal(18,2) NULL DEFAULT 0,
    NPPerc decimal(18,2) NULL DEFAULT 0,
    AdvanceTax decimal(18,2) NULL DEFAULT 0,
    Q1Perc decimal(18,2) NULL DEFAULT 0,
    Q1Amount decimal(18,2) NULL DEFAULT 0,
    Q1Deposite decimal(18,2) NULL DEFAULT 0,
    Q1BSRCode varchar(20) NULL,
    Q1Date datetime NULL,
    Q2Perc decimal(18,2) NULL DEFAULT 0,
    Q2Amount decimal(18,2) NULL DEFAULT 0,
    Q2Deposite decimal(18,2) NULL DEFAULT 0,
    Q2BSRCode varchar(20) NULL,
    Q2Date datetime NULL,
    Q3Perc decimal(18,2) NULL DEFAULT 0,
    Q3Amount decimal(18,2) NULL DEFAULT 0,
    Q3Deposite decimal(18,2) NULL DEFAULT 0,
    Q3BSRCode varchar(20) NULL,
    Q3Date datetime NULL,
    Q4Perc decimal(18,2) NULL DEFAULT 0,
    Q4Amount decimal(18,2) NULL DEFAULT 0,
    Q4Deposite decimal(18,2) NULL DEFAULT 0,
    Q4BSRCode varchar(20) NULL,
    Q4Date datetime NULL,
    Pending decimal(18,2) NULL DEFAULT 0,
    EnterByUserID int NULL DEFAULT 0,
    EnteredON datetime NULL DEFAULT '2099-11-11',
    LastModifiedByUserID int NULL DEFAULT 0,
    LastModifiedON datetime NULL DEFAULT '2099-11-11'
);
GO

CREATE TABLE InvoiceMaster (
    SNo int IDENTITY(1,1) PRIMARY KEY,
    InvoiceNo int NULL,
    InvoiceDate datetime NULL,
    CompID int NULL,
    GroupID int NULL,
    SubTotal decimal(18,2) NULL DEFAULT 0,
    TaxPerc decimal(18,2) NULL DEFAULT 0,
    TaxAmt decimal(18,2) NULL DEFAULT 0,
    GrandTotal decimal(18,2) NULL DEFAULT 0,
    EnterByUserID int NULL DEFAULT 0,
    EnteredON datetime NULL DEFAULT '2099-11-11',
    LastModifiedByUserID int NULL DEFAULT 0,
    LastModifiedON datetime NULL DEFAULT '2099-11-11'
);
GO

/* Invoice lines: SNo is the InvoiceMaster key, DetailID the key of the line. */
CREATE TABLE InvoiceDetails (
    DetailID int IDENTITY(1,1) PRIMARY KEY,
    SNo int NULL,
    CompID int NULL,
    GroupID int NULL,
    ReturnTypeID int NULL,
    ReturnDetailSno int NULL,
    DueDate datetime NULL,
    Amount decimal(18,2) NULL DEFAULT 0
);
GO

CREATE TABLE ReceiptMaster (
    SNo int IDENTITY(1,1) PRIMARY KEY,
    VoucherNo int NULL,
    VoucherDate datetime NULL,
    CompID int NULL,
    GroupID int NULL,
    Type varchar(1) NULL,
    CashAmount decimal(18,2) NULL DEFAULT 0,
    ChequeNo varchar(50) NULL,
    ChequeDate datetime NULL,
    ChequeAmount decimal(18,2) NULL DEFAULT 0,
    Narration varchar(500) NULL,
    EnterByUserID int NULL DEFAULT 0,
    EnteredON datetime NULL DEFAULT '2099-11-11',
    LastModifiedByUserID int NULL DEFAULT 0,
    LastModifiedON datetime NULL DEFAULT '2099-11-11'
);
GO

/* ===================================================================== */
/* Stored procedures                                                     */
/* ===================================================================== */

/* frmAdvanceTaxEntry.cmdSave_Click, key 0 for a company with no row for the year. */
CREATE PROCEDURE AdvanceTaxDetails_InsertUpdate
    @Sno int,
    @CompanyID int,
    @YearID int,
    @Sale decimal(18,2),
    @GrossProfit decimal(18,2),
    @NetProfit decimal(18,2),
    @GPPerc decimal(18,2),
    @NPPerc decimal(18,2),
    @AdvanceTAx decimal(18,2),
    @Q1Perc decimal(18,2),
    @Q1Amount decimal(18,2),
    @Q1Deposite decimal(18,2),
    @Q1BSRCode varchar(20),
    @Q1Date datetime,
    @Q2Perc decimal(18,2),
    @Q2Amount decimal(18,2),
    @Q2Deposite decimal(18,2),
    @Q2BSRCode varchar(20),
    @Q2Date datetime,
    @Q3Perc decimal(18,2),
    @Q3Amount decimal(18,2),
    @Q3Deposite decimal(18,2),
    @Q3BSRCode varchar(20),
    @Q3Date datetime,
    @Q4Perc decimal(18,2),
    @Q4Amount decimal(18,2),
    @Q4Deposite decimal(18,2),
    @Q4BSRCode varchar(20),
    @Q4Date datetime,
    @Pending decimal(18,2),
    @EnterByUserID int,
    @LastModifiedByUserID int,
    @EnteredON datetime,
    @LastModifiedON datetime
AS
BEGIN
    SET NOCOUNT ON;
    IF EXISTS (SELECT 1 FROM AdvanceTaxDetails WHERE SNo = @Sno)
    BEGIN
        UPDATE AdvanceTaxDetails SET
            CompanyID = @CompanyID,
            YearID = @YearID,
            Sale = @Sale,
            GrossProfit = @GrossProfit,
            NetProfit = @NetProfit,
            GPPerc = @GPPerc,
            NPPerc = @NPPerc,
            AdvanceTax = @AdvanceTAx,
            Q1Perc = @Q1Perc,
            Q1Amount = @Q1Amount,
            Q1Deposite = @Q1Deposite,
            Q1BSRCode = @Q1BSRCode,
            Q1Date = @Q1Date,
            Q2Perc = @Q2Perc,
            Q2Amount = @Q2Amount,
            Q2Deposite = @Q2Deposite,
            Q2BSRCode = @Q2BSRCode,
            Q2Date = @Q2Date,
            Q3Perc = @Q3Perc,
            Q3Amount = @Q3Amount,
            Q3Deposite = @Q3Deposite,
            Q3BSRCode = @Q3BSRCode,
            Q3Date = @Q3Date,
            Q4Perc = @Q4Perc,
            Q4Amount = @Q4Amount,
            Q4Deposite = @Q4Deposite,
            Q4BSRCode = @Q4BSRCode,
            Q4Date = @Q4Date,
            Pending = @Pending,
            LastModifiedByUserID = @LastModifiedByUserID,
            LastModifiedON = @LastModifiedON
        WHERE SNo = @Sno;
    END
    ELSE
    BEGIN
        INSERT INTO AdvanceTaxDetails (CompanyID, YearID, Sale, GrossProfit, NetProfit, GPPerc, NPPerc, AdvanceTax,
            Q1Perc, Q1Amount, Q1Deposite, Q1BSRCode, Q1Date,
            Q2Perc, Q2Amount, Q2Deposite, Q2BSRCode, Q2Date,
            Q3Perc, Q3Amount, Q3Deposite, Q3BSRCode, Q3Date,
            Q4Perc, Q4Amount, Q4Deposite, Q4BSRCode, Q4Date,
            Pending, EnterByUserID, EnteredON, LastModifiedByUserID, LastModifiedON)
        VALUES (@CompanyID, @YearID, @Sale, @GrossProfit, @NetProfit, @GPPerc, @NPPerc, @AdvanceTAx,
            @Q1Perc, @Q1Amount, @Q1Deposite, @Q1BSRCode, @Q1Date,
            @Q2Perc, @Q2Amount, @Q2Deposite, @Q2BSRCode, @Q2Date,
            @Q3Perc, @Q3Amount, @Q3Deposite, @Q3BSRCode, @Q3Date,
            @Q4Perc, @Q4Amount, @Q4Deposite, @Q4BSRCode, @Q4Date,
            @Pending, @EnterByUserID, @EnteredON, @LastModifiedByUserID, @LastModifiedON);
    END
END
GO

/* frmBankMaster.cmdSave_Click, key 0 inserts. */
CREATE PROCEDURE BankMaster_InsertUpdate
    @Sno int,
    @Name varchar(200),
    @BankSite varchar(500),
    @IDTag varchar(200),
    @PasswordTag varchar(200),
    @LoginTag varchar(200),
    @EnterByUserID int,
    @LastModifiedByUserID int,
    @EnteredON datetime,
    @LastModifiedON datetime,
    @ScopeID int OUTPUT
AS
BEGIN
    SET NOCOUNT ON;
    IF EXISTS (SELECT 1 FROM BankMaster WHERE SNo = @Sno)
    BEGIN
        UPDATE BankMaster SET
            Name = @Name,
            BankSite = @BankSite,
            IDTag = @IDTag,
            PasswordTag = @PasswordTag,
            LoginTag = @LoginTag,
            LastModifiedByUserID = @LastModifiedByUserID,
            LastModifiedON = @LastModifiedON
        WHERE SNo = @Sno;
        SET @ScopeID = @Sno;
    END
    ELSE
    BEGIN
        INSERT INTO BankMaster (Name, BankSite, IDTag, PasswordTag, LoginTag,
            EnterByUserID, EnteredON, LastModifiedByUserID, LastModifiedON)
        VALUES (@Name, @BankSite, @IDTag, @PasswordTag, @LoginTag,
            @EnterByUserID, @EnteredON, @LastModifiedByUserID, @LastModifiedON);
        SET @ScopeID = SCOPE_IDENTITY();
    END
END
GO

/* frmCompanyMaster.cmdSave_Click, key 0 inserts. */
CREATE PROCEDURE CompanyMaster_InsertUpdate
    @Sno int,
    @GroupID int,
    @CAID int,
    @AdvocateID int,
    @AccountantID int,
    @PersonName varchar(200),
    @CompanyName varchar(200),
    @Address varchar(500),
    @City varchar(100),
    @State varchar(100),
    @FatherName varchar(200),
    @HusbandName varchar(200),
    @Phone varchar(100),
    @AdharCardNo varchar(50),
    @Pan varchar(50),
    @Tan varchar(50),
    @Gstin varchar(50),
    @Email varchar(200),
    @EnterByUserID int,
    @LastModifiedByUserID int,
    @EnteredON datetime,
    @LastModifiedON datetime,
    @BankName varchar(200),
    @BankAddress varchar(500),
    @BankIFSCCode varchar(50),
    @BankAccountNo varchar(50),
    @BankAccountType varchar(50),
    @DOB datetime,
    @AuditCase int,
    @Gender varchar(1) = NULL,
    @Type varchar(50),
    @BankUserID varchar(100),
    @BankPassword varchar(100),
    @BankID int,
    @DeActivate int,
    @ScopeID int OUTPUT
AS
BEGIN
    SET NOCOUNT ON;
    IF EXISTS (SELECT 1 FROM CompanyMaster WHERE SNo = @Sno)
    BEGIN
        UPDATE CompanyMaster SET
            GroupID = @GroupID,
            CAID = @CAID,
            AdvocateID = @AdvocateID,
            AccountantID = @AccountantID,
            PersonName = @PersonName,
            CompanyName = @CompanyName,
            Address = @Address,
            City = @City,
            State = @State,
            FatherName = @FatherName,
            HusbandName = @HusbandName,
            Phone = @Phone,
            AdharCardNo = @AdharCardNo,
            Pan = @Pan,
            Tan = @Tan,
            Gstin = @Gstin,
            Email = @Email,
            LastModifiedByUserID = @LastModifiedByUserID,
            LastModifiedON = @LastModifiedON,
            BankName = @BankName,
            BankAddress = @BankAddress,
            BankIFSCCode = @BankIFSCCode,
            BankAccountNo = @BankAccountNo,
            BankAccountType = @BankAccountType,
            DOB = @DOB,
            AuditCase = @AuditCase,
            Gender = @Gender,
            Type = @Type,
            BankUserID = @BankUserID,
            BankPassword = @BankPassword,
            BankID = @BankID,
            DeActivate = @DeActivate
        WHERE SNo = @Sno;
        SET @ScopeID = @Sno;
    END
    ELSE
    BEGIN
        INSERT INTO CompanyMaster (GroupID, CAID, AdvocateID, AccountantID, PersonName, CompanyName,
            Address, City, State, FatherName, HusbandName, Phone, AdharCardNo, Pan, Tan, Gstin, Email,
            EnterByUserID, EnteredON, LastModifiedByUserID, LastModifiedON,
            BankName, BankAddress, BankIFSCCode, BankAccountNo, BankAccountType,
            DOB, AuditCase, Gender, Type, BankUserID, BankPassword, BankID, DeActivate)
        VALUES (@GroupID, @CAID, @AdvocateID, @AccountantID, @PersonName, @CompanyName,
            @Address, @City, @State, @FatherName, @HusbandName, @Phone, @AdharCardNo, @Pan, @Tan, @Gstin, @Email,
            @EnterByUserID, @EnteredON, @LastModifiedByUserID, @LastModifiedON,
            @BankName, @BankAddress, @BankIFSCCode, @BankAccountNo, @BankAccountType,
            @DOB, @AuditCase, @Gender, @Type, @BankUserID, @BankPassword, @BankID, @DeActivate);
        SET @ScopeID = SCOPE_IDENTITY();
    END
END
GO

/* frmCompanyMaster.cmdSave_Click (one call per ticked return, key of the row or 0)
   and frmPendingList.grd_CellMouseClick (row of the next period, key 0). The billing
   columns InvoiceID / InvoiceDetailID are set only by the sale invoice. */
CREATE PROCEDURE CompanyReturnDetails_InsertUpdate
    @Sno int,
    @CompID int,
    @ReturnName varchar(200) = NULL,
    @DueDate datetime,
    @ReturnType varchar(50) = NULL,
    @Amount decimal(18,2) = 0,
    @ReturnTypeID int,
    @Remarks varchar(500) = NULL,
    @AcknowladgeNO varchar(100) = NULL,
    @AcknowladgeDate datetime = NULL
AS
BEGIN
    SET NOCOUNT ON;
    IF EXISTS (SELECT 1 FROM CompanyReturnDetails WHERE SNo = @Sno)
    BEGIN
        UPDATE CompanyReturnDetails SET
            CompID = @CompID,
            ReturnName = @ReturnName,
            DueDate = @DueDate,
            ReturnType = @ReturnType,
            Amount = ISNULL(@Amount, 0),
            ReturnTypeID = @ReturnTypeID,
            Remarks = ISNULL(@Remarks, ''),
            AcknowladgeNo = ISNULL(@AcknowladgeNO, ''),
            AcknowladgeDate = ISNULL(@AcknowladgeDate, '2099-11-11')
        WHERE SNo = @Sno;
    END
    ELSE
    BEGIN
        INSERT INTO CompanyReturnDetails (CompID, ReturnName, DueDate, ReturnType, Amount, ReturnTypeID,
            Remarks, AcknowladgeNo, AcknowladgeDate, InvoiceID, InvoiceDetailID)
        VALUES (@CompID, @ReturnName, @DueDate, @ReturnType, ISNULL(@Amount, 0), @ReturnTypeID,
            ISNULL(@Remarks, ''), ISNULL(@AcknowladgeNO, ''), ISNULL(@AcknowladgeDate, '2099-11-11'), 0, 0);
    END
END
GO

/* frmSaleInvoice.cmdSave_Click through cls_InvoiceMaster.Insert_Update, key 0 inserts,
   ScopeID returns the key of the invoice. */
CREATE PROCEDURE InvoiceMaster_InsertUpdate
    @SNo int,
    @InvoiceNo int,
    @InvoiceDate datetime,
    @CompID int,
    @GroupID int,
    @SubTotal decimal(18,2),
    @TaxPerc decimal(18,2),
    @TaxAmt decimal(18,2),
    @GrandTotal decimal(18,2),
    @EnterByUserID int,
    @LastModifiedByUserID int,
    @EnteredON datetime,
    @LastModifiedON datetime,
    @ScopeID int OUTPUT
AS
BEGIN
    SET NOCOUNT ON;
    IF EXISTS (SELECT 1 FROM InvoiceMaster WHERE SNo = @SNo)
    BEGIN
        UPDATE InvoiceMaster SET
            InvoiceNo = @InvoiceNo,
            InvoiceDate = @InvoiceDate,
            CompID = @CompID,
            GroupID = @GroupID,
            SubTotal = @SubTotal,
            TaxPerc = @TaxPerc,
            TaxAmt = @TaxAmt,
            GrandTotal = @GrandTotal,
            LastModifiedByUserID = @LastModifiedByUserID,
            LastModifiedON = @LastModifiedON
        WHERE SNo = @SNo;
        SET @ScopeID = @SNo;
    END
    ELSE
    BEGIN
        INSERT INTO InvoiceMaster (InvoiceNo, InvoiceDate, CompID, GroupID, SubTotal, TaxPerc, TaxAmt, GrandTotal,
            EnterByUserID, EnteredON, LastModifiedByUserID, LastModifiedON)
        VALUES (@InvoiceNo, @InvoiceDate, @CompID, @GroupID, @SubTotal, @TaxPerc, @TaxAmt, @GrandTotal,
            @EnterByUserID, @EnteredON, @LastModifiedByUserID, @LastModifiedON);
        SET @ScopeID = SCOPE_IDENTITY();
    END
END
GO

/* frmSaleInvoice.cmdSave_Click through cls_InvoiceDetails.Insert_Update, once per line with
   DetailID 0, ScopeID returns the DetailID of the new line. */
CREATE PROCEDURE InvoiceDetails_InsertUpdate
    @SNo int,
    @CompID int,
    @GroupID int,
    @ReturnTypeID int,
    @ReturnDetailSno int,
    @DueDate datetime,
    @Amount decimal(18,2),
    @DetailID int,
    @ScopeID int OUTPUT
AS
BEGIN
    SET NOCOUNT ON;
    IF EXISTS (SELECT 1 FROM InvoiceDetails WHERE DetailID = @DetailID)
    BEGIN
        UPDATE InvoiceDetails SET
            SNo = @SNo,
            CompID = @CompID,
            GroupID = @GroupID,
            ReturnTypeID = @ReturnTypeID,
            ReturnDetailSno = @ReturnDetailSno,
            DueDate = @DueDate,
            Amount = @Amount
        WHERE DetailID = @DetailID;
        SET @ScopeID = @DetailID;
    END
    ELSE
    BEGIN
        INSERT INTO InvoiceDetails (SNo, CompID, GroupID, ReturnTypeID, ReturnDetailSno, DueDate, Amount)
        VALUES (@SNo, @CompID, @GroupID, @ReturnTypeID, @ReturnDetailSno, @DueDate, @Amount);
        SET @ScopeID = SCOPE_IDENTITY();
    END
END
GO

/* frmReceiptVoucher.cmdSave_Click through cls_ReceiptVoucher.Insert_Update, key 0 inserts. */
CREATE PROCEDURE ReceiptMaster_InsertUpdate
    @SNo int,
    @VoucherNo int,
    @VoucherDate datetime,
    @CompID int,
    @GroupID int,
    @Type varchar(1) = NULL,
    @CashAmount decimal(18,2),
    @ChequeNo varchar(50) = NULL,
    @ChequeDate datetime,
    @ChequeAmount decimal(18,2),
    @Narration varchar(500) = NULL,
    @EnterByUserID int,
    @EnteredON datetime,
    @LastModifiedByUserID int,
    @LastModifiedON datetime,
    @ScopeID int OUTPUT
AS
BEGIN
    SET NOCOUNT ON;
    IF EXISTS (SELECT 1 FROM ReceiptMaster WHERE SNo = @SNo)
    BEGIN
        UPDATE ReceiptMaster SET
            VoucherNo = @VoucherNo,
            VoucherDate = @VoucherDate,
            CompID = @CompID,
            GroupID = @GroupID,
            Type = @Type,
            CashAmount = @CashAmount,
            ChequeNo = @ChequeNo,
            ChequeDate = @ChequeDate,
            ChequeAmount = @ChequeAmount,
            Narration = @Narration,
            LastModifiedByUserID = @LastModifiedByUserID,
            LastModifiedON = @LastModifiedON
        WHERE SNo = @SNo;
        SET @ScopeID = @SNo;
    END
    ELSE
    BEGIN
        INSERT INTO ReceiptMaster (VoucherNo, VoucherDate, CompID, GroupID, Type, CashAmount, ChequeNo, ChequeDate,
            ChequeAmount, Narration, EnterByUserID, EnteredON, LastModifiedByUserID, LastModifiedON)
        VALUES (@VoucherNo, @VoucherDate, @CompID, @GroupID, @Type, @CashAmount, @ChequeNo, @ChequeDate,
            @ChequeAmount, @Narration, @EnterByUserID, @EnteredON, @LastModifiedByUserID, @LastModifiedON);
        SET @ScopeID = SCOPE_IDENTITY();
    END
END
GO

/* frmReturnTypeMaster.cmdSave_Click, key 0 inserts. */
CREATE PROCEDURE ReturnTypeMaster_InsertUpdate
    @Sno int,
    @ReturnName varchar(200),
    @DueDate datetime,
    @ReturnType varchar(50),
    @Fees decimal(18,2),
    @EnterByUserID int,
    @LastModifiedByUserID int,
    @EnteredON datetime,
    @LastModifiedON datetime
AS
BEGIN
    SET NOCOUNT ON;
    IF EXISTS (SELECT 1 FROM ReturnTypeMaster WHERE SNo = @Sno)
    BEGIN
        UPDATE ReturnTypeMaster SET
            ReturnName = @ReturnName,
            DueDate = @DueDate,
            ReturnType = @ReturnType,
            Fees = @Fees,
            LastModifiedByUserID = @LastModifiedByUserID,
            LastModifiedON = @LastModifiedON
        WHERE SNo = @Sno;
    END
    ELSE
    BEGIN
        INSERT INTO ReturnTypeMaster (ReturnName, DueDate, ReturnType, Fees,
            EnterByUserID, EnteredON, LastModifiedByUserID, LastModifiedON)
        VALUES (@ReturnName, @DueDate, @ReturnType, @Fees,
            @EnterByUserID, @EnteredON, @LastModifiedByUserID, @LastModifiedON);
    END
END
GO

/* frmUserMaster.cmdSave_Click through cls_users.Insert_Update (no key parameter for a new user). */
CREATE PROCEDURE Users_Insert
    @UserName varchar(100),
    @Password varchar(100),
    @description varchar(500) = NULL,
    @UserID int,
    @DepID int,
    @xyz varchar(100) = NULL,
    @DeActivate int,
    @LocationID int,
    @PasswordExpired int,
    @MailID varchar(200) = NULL,
    @UserFullName varchar(200) = NULL,
    @ContactNo varchar(100) = NULL,
    @OnlineMessanger varchar(100) = NULL,
    @AppSkinType varchar(100) = NULL,
    @IpAddress varchar(100) = NULL,
    @exeVersion varchar(50) = NULL,
    @SystemName varchar(100) = NULL,
    @LastLogonDate datetime,
    @NeberoIp varchar(100) = NULL,
    @MailFooter varchar(1000) = NULL,
    @PasswordChangedDate datetime,
    @UserType varchar(50),
    @TestingAllow varchar(1) = NULL
AS
BEGIN
    SET NOCOUNT ON;
    INSERT INTO Users (UserName, Password, description, UserID, DepID, xyz, DeActivate, LocationID,
        PasswordExpired, MailID, UserFullName, ContactNo, OnlineMessanger, AppSkinType, IpAddress,
        exeVersion, SystemName, LastLogonDate, NeberoIp, MailFooter, PasswordChangedDate, UserType, TestingAllow)
    VALUES (@UserName, @Password, @description, @UserID, @DepID, @xyz, @DeActivate, @LocationID,
        @PasswordExpired, @MailID, @UserFullName, @ContactNo, @OnlineMessanger, @AppSkinType, @IpAddress,
        @exeVersion, @SystemName, @LastLogonDate, @NeberoIp, @MailFooter, @PasswordChangedDate, @UserType, @TestingAllow);
END
GO

/* frmUserMaster.cmdSave_Click through cls_users.Insert_Update for an existing user. */
CREATE PROCEDURE Users_Update
    @SNo int,
    @UserName varchar(100),
    @Password varchar(100),
    @description varchar(500) = NULL,
    @UserID int,
    @DepID int,
    @xyz varchar(100) = NULL,
    @DeActivate int,
    @LocationID int,
    @PasswordExpired int,
    @MailID varchar(200) = NULL,
    @UserFullName varchar(200) = NULL,
    @ContactNo varchar(100) = NULL,
    @OnlineMessanger varchar(100) = NULL,
    @AppSkinType varchar(100) = NULL,
    @IpAddress varchar(100) = NULL,
    @exeVersion varchar(50) = NULL,
    @SystemName varchar(100) = NULL,
    @LastLogonDate datetime,
    @NeberoIp varchar(100) = NULL,
    @MailFooter varchar(1000) = NULL,
    @PasswordChangedDate datetime,
    @UserType varchar(50),
    @TestingAllow varchar(1) = NULL
AS
BEGIN
    SET NOCOUNT ON;
    UPDATE Users SET
        UserName = @UserName,
        Password = @Password,
        description = @description,
        UserID = @UserID,
        DepID = @DepID,
        xyz = @xyz,
        DeActivate = @DeActivate,
        LocationID = @LocationID,
        PasswordExpired = @PasswordExpired,
        MailID = @MailID,
        UserFullName = @UserFullName,
        ContactNo = @ContactNo,
        OnlineMessanger = @OnlineMessanger,
        AppSkinType = @AppSkinType,
        IpAddress = @IpAddress,
        exeVersion = @exeVersion,
        SystemName = @SystemName,
        LastLogonDate = @LastLogonDate,
        NeberoIp = @NeberoIp,
        MailFooter = @MailFooter,
        PasswordChangedDate = @PasswordChangedDate,
        UserType = @UserType,
        TestingAllow = @TestingAllow
    WHERE SNo = @SNo;
END
GO

/* frmUserManagement.Menu_Save_Update through cls_galUserManagement.Insert. */
CREATE PROCEDURE UserManagement_Insert
    @UserID int,
    @FormCaption varchar(200) = NULL,
    @AddAllow varchar(1) = NULL,
    @EditAllow varchar(1) = NULL,
    @EditBeforePrintAllow varchar(1) = NULL,
    @DeleteAllow varchar(1) = NULL,
    @DeleteBeforePrintAllow varchar(1) = NULL,
    @DisplayAllow varchar(1) = NULL,
    @FormName varchar(200) = NULL,
    @AllowUserID int,
    @MenuMasterID int
AS
BEGIN
    SET NOCOUNT ON;
    INSERT INTO UserManagement (UserID, FormCaption, AddAllow, EditAllow, EditBeforePrintAllow, DeleteAllow,
        DeleteBeforePrintAllow, DisplayAllow, FormName, AllowUserID, MenuMasterID)
    VALUES (@UserID, @FormCaption, ISNULL(@AddAllow, 'N'), ISNULL(@EditAllow, 'N'), ISNULL(@EditBeforePrintAllow, 'N'),
        ISNULL(@DeleteAllow, 'N'), ISNULL(@DeleteBeforePrintAllow, 'N'), ISNULL(@DisplayAllow, 'N'),
        @FormName, @AllowUserID, @MenuMasterID);
END
GO

/* frmUserManagement.Menu_Save_Update through cls_galUserManagement.Update. */
CREATE PROCEDURE UserManagement_Update
    @Sno int,
    @UserID int,
    @FormCaption varchar(200) = NULL,
    @AddAllow varchar(1) = NULL,
    @EditAllow varchar(1) = NULL,
    @EditBeforePrintAllow varchar(1) = NULL,
    @DeleteAllow varchar(1) = NULL,
    @DeleteBeforePrintAllow varchar(1) = NULL,
    @DisplayAllow varchar(1) = NULL,
    @FormName varchar(200) = NULL,
    @AllowUserID int,
    @MenuMasterID int
AS
BEGIN
    SET NOCOUNT ON;
    UPDATE UserManagement SET
        UserID = @UserID,
        FormCaption = @FormCaption,
        AddAllow = ISNULL(@AddAllow, 'N'),
        EditAllow = ISNULL(@EditAllow, 'N'),
        EditBeforePrintAllow = ISNULL(@EditBeforePrintAllow, 'N'),
        DeleteAllow = ISNULL(@DeleteAllow, 'N'),
        DeleteBeforePrintAllow = ISNULL(@DeleteBeforePrintAllow, 'N'),
        DisplayAllow = ISNULL(@DisplayAllow, 'N'),
        FormName = @FormName,
        AllowUserID = @AllowUserID,
        MenuMasterID = @MenuMasterID
    WHERE Sno = @Sno;
END
GO

/* cls_galUserManagement.Delete: removes one UserManagement row (the rows that class
   inserts and updates). */
CREATE PROCEDURE galUserManagement_Delete
    @Sno int
AS
BEGIN
    SET NOCOUNT ON;
    DELETE FROM UserManagement WHERE Sno = @Sno;
END
GO

/* ===================================================================== */
/* Seed rows                                                             */
/* ===================================================================== */

/* Department 1: the user master requires a department. */
INSERT INTO DepartmentMaster (DepName) VALUES ('ADMINISTRATION');

/* User 1 (ADMIN_USER_ID): sign in with admin / admin. */
INSERT INTO Users (UserName, Password, description, UserID, DepID, xyz, DeActivate, LocationID,
    PasswordExpired, MailID, UserFullName, ContactNo, OnlineMessanger, AppSkinType, IpAddress,
    exeVersion, SystemName, LastLogonDate, NeberoIp, MailFooter, PasswordChangedDate, UserType, TestingAllow)
VALUES ('admin', 'admin', 'Administrator', 1, 1, '', 0, 0,
    0, '', 'Administrator', '', '', '', '',
    '', '', GETDATE(), '', '', GETDATE(), 'SUPERADMIN', 'N');

/* Financial year 1: April 2026 to March 2027 (covers 2026-12-14). */
INSERT INTO FinancialYearMaster (YearFrom, YearTo) VALUES ('2026-04-01', '2027-03-31');
GO

/* Menu tree. On an empty table the identity gives the areas MenuMasterID 1 to 4
   (ParentID 0, ObjectLevel 0) and the screens 5 to 28 (ObjectLevel 1). ObjectName is the
   class name of the form: mdiNew opens ReturnManagement.ObjectName by reflection. */
INSERT INTO MenuMaster (MenuName, ObjectName, ParentID, ObjectLevel, ObjectIndex) VALUES ('Masters', '', 0, 0, 0);
INSERT INTO MenuMaster (MenuName, ObjectName, ParentID, ObjectLevel, ObjectIndex) VALUES ('Lists', '', 0, 0, 1);
INSERT INTO MenuMaster (MenuName, ObjectName, ParentID, ObjectLevel, ObjectIndex) VALUES ('Entries', '', 0, 0, 2);
INSERT INTO MenuMaster (MenuName, ObjectName, ParentID, ObjectLevel, ObjectIndex) VALUES ('Tools', '', 0, 0, 3);

/* Masters (5 to 14) */
INSERT INTO MenuMaster (MenuName, ObjectName, ParentID, ObjectLevel, ObjectIndex) VALUES ('Accountant Master', 'frmAccountantMaster', 1, 1, 0);
INSERT INTO MenuMaster (MenuName, ObjectName, ParentID, ObjectLevel, ObjectIndex) VALUES ('Advocate Master', 'frmAdvocateMaster', 1, 1, 1);
INSERT INTO MenuMaster (MenuName, ObjectName, ParentID, ObjectLevel, ObjectIndex) VALUES ('Bank Master', 'frmBankMaster', 1, 1, 2);
INSERT INTO MenuMaster (MenuName, ObjectName, ParentID, ObjectLevel, ObjectIndex) VALUES ('Chartered Accountant Master', 'frmChartedAccountant', 1, 1, 3);
INSERT INTO MenuMaster (MenuName, ObjectName, ParentID, ObjectLevel, ObjectIndex) VALUES ('Group Master', 'frmGroupMaster', 1, 1, 4);
INSERT INTO MenuMaster (MenuName, ObjectName, ParentID, ObjectLevel, ObjectIndex) VALUES ('Return Type Master', 'frmReturnTypeMaster', 1, 1, 5);
INSERT INTO MenuMaster (MenuName, ObjectName, ParentID, ObjectLevel, ObjectIndex) VALUES ('Company Master', 'frmCompanyMaster', 1, 1, 6);
INSERT INTO MenuMaster (MenuName, ObjectName, ParentID, ObjectLevel, ObjectIndex) VALUES ('User Master', 'frmUserMaster', 1, 1, 7);
INSERT INTO MenuMaster (MenuName, ObjectName, ParentID, ObjectLevel, ObjectIndex) VALUES ('Menu Master', 'frmMenuMaster', 1, 1, 8);
INSERT INTO MenuMaster (MenuName, ObjectName, ParentID, ObjectLevel, ObjectIndex) VALUES ('User Management', 'frmUserManagement', 1, 1, 9);

/* Lists (15 to 22) */
INSERT INTO MenuMaster (MenuName, ObjectName, ParentID, ObjectLevel, ObjectIndex) VALUES ('Company Panel', 'frmPanelCompanyMaster', 2, 1, 0);
INSERT INTO MenuMaster (MenuName, ObjectName, ParentID, ObjectLevel, ObjectIndex) VALUES ('Company Dashboard', 'frmCompanyMasterDashboard', 2, 1, 1);
INSERT INTO MenuMaster (MenuName, ObjectName, ParentID, ObjectLevel, ObjectIndex) VALUES ('Users Panel', 'frmPanelUsers', 2, 1, 2);
INSERT INTO MenuMaster (MenuName, ObjectName, ParentID, ObjectLevel, ObjectIndex) VALUES ('Pending List', 'frmPendingList', 2, 1, 3);
INSERT INTO MenuMaster (MenuName, ObjectName, ParentID, ObjectLevel, ObjectIndex) VALUES ('Pending Amount List', 'frmPendingAmountList', 2, 1, 4);
INSERT INTO MenuMaster (MenuName, ObjectName, ParentID, ObjectLevel, ObjectIndex) VALUES ('Advance Tax List', 'frmAdvanceTaxList', 2, 1, 5);
INSERT INTO MenuMaster (MenuName, ObjectName, ParentID, ObjectLevel, ObjectIndex) VALUES ('Invoice List', 'frmInvoiceList', 2, 1, 6);
INSERT INTO MenuMaster (MenuName, ObjectName, ParentID, ObjectLevel, ObjectIndex) VALUES ('Record List', 'frmRecordList', 2, 1, 7);

/* Entries (23 to 25) */
INSERT INTO MenuMaster (MenuName, ObjectName, ParentID, ObjectLevel, ObjectIndex) VALUES ('Advance Tax Entry', 'frmAdvanceTaxEntry', 3, 1, 0);
INSERT INTO MenuMaster (MenuName, ObjectName, ParentID, ObjectLevel, ObjectIndex) VALUES ('Sale Invoice', 'frmSaleInvoice', 3, 1, 1);
INSERT INTO MenuMaster (MenuName, ObjectName, ParentID, ObjectLevel, ObjectIndex) VALUES ('Receipt Voucher', 'frmReceiptVoucher', 3, 1, 2);

/* Tools (26 to 28) */
INSERT INTO MenuMaster (MenuName, ObjectName, ParentID, ObjectLevel, ObjectIndex) VALUES ('Procedure Utility', 'frmProcedureUtility', 4, 1, 0);
INSERT INTO MenuMaster (MenuName, ObjectName, ParentID, ObjectLevel, ObjectIndex) VALUES ('Email Sender', 'frmEmailSender', 4, 1, 1);
INSERT INTO MenuMaster (MenuName, ObjectName, ParentID, ObjectLevel, ObjectIndex) VALUES ('Scan Documents', 'frmScanDocuments', 4, 1, 2);
GO

/* Every right on every menu row for user 1. FormName is what FormPermissions and
   GetFormPermission look up (the Name of the form), the menu search box and the trees of
   other users read DisplayAllow. */
INSERT INTO UserManagement (UserID, FormCaption, AddAllow, EditAllow, EditBeforePrintAllow, DeleteAllow, DeleteBeforePrintAllow, DisplayAllow, FormName, AllowUserID, MenuMasterID) VALUES (1, 'Masters', 'Y', 'Y', 'Y', 'Y', 'Y', 'Y', '', 1, 1);
INSERT INTO UserManagement (UserID, FormCaption, AddAllow, EditAllow, EditBeforePrintAllow, DeleteAllow, DeleteBeforePrintAllow, DisplayAllow, FormName, AllowUserID, MenuMasterID) VALUES (1, 'Lists', 'Y', 'Y', 'Y', 'Y', 'Y', 'Y', '', 1, 2);
INSERT INTO UserManagement (UserID, FormCaption, AddAllow, EditAllow, EditBeforePrintAllow, DeleteAllow, DeleteBeforePrintAllow, DisplayAllow, FormName, AllowUserID, MenuMasterID) VALUES (1, 'Entries', 'Y', 'Y', 'Y', 'Y', 'Y', 'Y', '', 1, 3);
INSERT INTO UserManagement (UserID, FormCaption, AddAllow, EditAllow, EditBeforePrintAllow, DeleteAllow, DeleteBeforePrintAllow, DisplayAllow, FormName, AllowUserID, MenuMasterID) VALUES (1, 'Tools', 'Y', 'Y', 'Y', 'Y', 'Y', 'Y', '', 1, 4);
INSERT INTO UserManagement (UserID, FormCaption, AddAllow, EditAllow, EditBeforePrintAllow, DeleteAllow, DeleteBeforePrintAllow, DisplayAllow, FormName, AllowUserID, MenuMasterID) VALUES (1, 'Accountant Master', 'Y', 'Y', 'Y', 'Y', 'Y', 'Y', 'frmAccountantMaster', 1, 5);
INSERT INTO UserManagement (UserID, FormCaption, AddAllow, EditAllow, EditBeforePrintAllow, DeleteAllow, DeleteBeforePrintAllow, DisplayAllow, FormName, AllowUserID, MenuMasterID) VALUES (1, 'Advocate Master', 'Y', 'Y', 'Y', 'Y', 'Y', 'Y', 'frmAdvocateMaster', 1, 6);
INSERT INTO UserManagement (UserID, FormCaption, AddAllow, EditAllow, EditBeforePrintAllow, DeleteAllow, DeleteBeforePrintAllow, DisplayAllow, FormName, AllowUserID, MenuMasterID) VALUES (1, 'Bank Master', 'Y', 'Y', 'Y', 'Y', 'Y', 'Y', 'frmBankMaster', 1, 7);
INSERT INTO UserManagement (UserID, FormCaption, AddAllow, EditAllow, EditBeforePrintAllow, DeleteAllow, DeleteBeforePrintAllow, DisplayAllow, FormName, AllowUserID, MenuMasterID) VALUES (1, 'Chartered Accountant Master', 'Y', 'Y', 'Y', 'Y', 'Y', 'Y', 'frmChartedAccountant', 1, 8);
INSERT INTO UserManagement (UserID, FormCaption, AddAllow, EditAllow, EditBeforePrintAllow, DeleteAllow, DeleteBeforePrintAllow, DisplayAllow, FormName, AllowUserID, MenuMasterID) VALUES (1, 'Group Master', 'Y', 'Y', 'Y', 'Y', 'Y', 'Y', 'frmGroupMaster', 1, 9);
INSERT INTO UserManagement (UserID, FormCaption, AddAllow, EditAllow, EditBeforePrintAllow, DeleteAllow, DeleteBeforePrintAllow, DisplayAllow, FormName, AllowUserID, MenuMasterID) VALUES (1, 'Return Type Master', 'Y', 'Y', 'Y', 'Y', 'Y', 'Y', 'frmReturnTypeMaster', 1, 10);
INSERT INTO UserManagement (UserID, FormCaption, AddAllow, EditAllow, EditBeforePrintAllow, DeleteAllow, DeleteBeforePrintAllow, DisplayAllow, FormName, AllowUserID, MenuMasterID) VALUES (1, 'Company Master', 'Y', 'Y', 'Y', 'Y', 'Y', 'Y', 'frmCompanyMaster', 1, 11);
INSERT INTO UserManagement (UserID, FormCaption, AddAllow, EditAllow, EditBeforePrintAllow, DeleteAllow, DeleteBeforePrintAllow, DisplayAllow, FormName, AllowUserID, MenuMasterID) VALUES (1, 'User Master', 'Y', 'Y', 'Y', 'Y', 'Y', 'Y', 'frmUserMaster', 1, 12);
INSERT INTO UserManagement (UserID, FormCaption, AddAllow, EditAllow, EditBeforePrintAllow, DeleteAllow, DeleteBeforePrintAllow, DisplayAllow, FormName, AllowUserID, MenuMasterID) VALUES (1, 'Menu Master', 'Y', 'Y', 'Y', 'Y', 'Y', 'Y', 'frmMenuMaster', 1, 13);
INSERT INTO UserManagement (UserID, FormCaption, AddAllow, EditAllow, EditBeforePrintAllow, DeleteAllow, DeleteBeforePrintAllow, DisplayAllow, FormName, AllowUserID, MenuMasterID) VALUES (1, 'User Management', 'Y', 'Y', 'Y', 'Y', 'Y', 'Y', 'frmUserManagement', 1, 14);
INSERT INTO UserManagement (UserID, FormCaption, AddAllow, EditAllow, EditBeforePrintAllow, DeleteAllow, DeleteBeforePrintAllow, DisplayAllow, FormName, AllowUserID, MenuMasterID) VALUES (1, 'Company Panel', 'Y', 'Y', 'Y', 'Y', 'Y', 'Y', 'frmPanelCompanyMaster', 1, 15);
INSERT INTO UserManagement (UserID, FormCaption, AddAllow, EditAllow, EditBeforePrintAllow, DeleteAllow, DeleteBeforePrintAllow, DisplayAllow, FormName, AllowUserID, MenuMasterID) VALUES (1, 'Company Dashboard', 'Y', 'Y', 'Y', 'Y', 'Y', 'Y', 'frmCompanyMasterDashboard', 1, 16);
INSERT INTO UserManagement (UserID, FormCaption, AddAllow, EditAllow, EditBeforePrintAllow, DeleteAllow, DeleteBeforePrintAllow, DisplayAllow, FormName, AllowUserID, MenuMasterID) VALUES (1, 'Users Panel', 'Y', 'Y', 'Y', 'Y', 'Y', 'Y', 'frmPanelUsers', 1, 17);
INSERT INTO UserManagement (UserID, FormCaption, AddAllow, EditAllow, EditBeforePrintAllow, DeleteAllow, DeleteBeforePrintAllow, DisplayAllow, FormName, AllowUserID, MenuMasterID) VALUES (1, 'Pending List', 'Y', 'Y', 'Y', 'Y', 'Y', 'Y', 'frmPendingList', 1, 18);
INSERT INTO UserManagement (UserID, FormCaption, AddAllow, EditAllow, EditBeforePrintAllow, DeleteAllow, DeleteBeforePrintAllow, DisplayAllow, FormName, AllowUserID, MenuMasterID) VALUES (1, 'Pending Amount List', 'Y', 'Y', 'Y', 'Y', 'Y', 'Y', 'frmPendingAmountList', 1, 19);
INSERT INTO UserManagement (UserID, FormCaption, AddAllow, EditAllow, EditBeforePrintAllow, DeleteAllow, DeleteBeforePrintAllow, DisplayAllow, FormName, AllowUserID, MenuMasterID) VALUES (1, 'Advance Tax List', 'Y', 'Y', 'Y', 'Y', 'Y', 'Y', 'frmAdvanceTaxList', 1, 20);
INSERT INTO UserManagement (UserID, FormCaption, AddAllow, EditAllow, EditBeforePrintAllow, DeleteAllow, DeleteBeforePrintAllow, DisplayAllow, FormName, AllowUserID, MenuMasterID) VALUES (1, 'Invoice List', 'Y', 'Y', 'Y', 'Y', 'Y', 'Y', 'frmInvoiceList', 1, 21);
INSERT INTO UserManagement (UserID, FormCaption, AddAllow, EditAllow, EditBeforePrintAllow, DeleteAllow, DeleteBeforePrintAllow, DisplayAllow, FormName, AllowUserID, MenuMasterID) VALUES (1, 'Record List', 'Y', 'Y', 'Y', 'Y', 'Y', 'Y', 'frmRecordList', 1, 22);
INSERT INTO UserManagement (UserID, FormCaption, AddAllow, EditAllow, EditBeforePrintAllow, DeleteAllow, DeleteBeforePrintAllow, DisplayAllow, FormName, AllowUserID, MenuMasterID) VALUES (1, 'Advance Tax Entry', 'Y', 'Y', 'Y', 'Y', 'Y', 'Y', 'frmAdvanceTaxEntry', 1, 23);
INSERT INTO UserManagement (UserID, FormCaption, AddAllow, EditAllow, EditBeforePrintAllow, DeleteAllow, DeleteBeforePrintAllow, DisplayAllow, FormName, AllowUserID, MenuMasterID) VALUES (1, 'Sale Invoice', 'Y', 'Y', 'Y', 'Y', 'Y', 'Y', 'frmSaleInvoice', 1, 24);
INSERT INTO UserManagement (UserID, FormCaption, AddAllow, EditAllow, EditBeforePrintAllow, DeleteAllow, DeleteBeforePrintAllow, DisplayAllow, FormName, AllowUserID, MenuMasterID) VALUES (1, 'Receipt Voucher', 'Y', 'Y', 'Y', 'Y', 'Y', 'Y', 'frmReceiptVoucher', 1, 25);
INSERT INTO UserManagement (UserID, FormCaption, AddAllow, EditAllow, EditBeforePrintAllow, DeleteAllow, DeleteBeforePrintAllow, DisplayAllow, FormName, AllowUserID, MenuMasterID) VALUES (1, 'Procedure Utility', 'Y', 'Y', 'Y', 'Y', 'Y', 'Y', 'frmProcedureUtility', 1, 26);
INSERT INTO UserManagement (UserID, FormCaption, AddAllow, EditAllow, EditBeforePrintAllow, DeleteAllow, DeleteBeforePrintAllow, DisplayAllow, FormName, AllowUserID, MenuMasterID) VALUES (1, 'Email Sender', 'Y', 'Y', 'Y', 'Y', 'Y', 'Y', 'frmEmailSender', 1, 27);
INSERT INTO UserManagement (UserID, FormCaption, AddAllow, EditAllow, EditBeforePrintAllow, DeleteAllow, DeleteBeforePrintAllow, DisplayAllow, FormName, AllowUserID, MenuMasterID) VALUES (1, 'Scan Documents', 'Y', 'Y', 'Y', 'Y', 'Y', 'Y', 'frmScanDocuments', 1, 28);
GO
