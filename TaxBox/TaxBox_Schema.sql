-- TaxBox database, as it stood before the steps of Public_Update.vb (version 1.2023.04.008): the
-- program's first start finds S_Version empty and brings it up to date through its own upgrade.
-- Run it in a new, empty database, for example with sqlcmd:
--   sqlcmd -S <server> -Q "CREATE DATABASE TaxBox"
--   sqlcmd -S <server> -d TaxBox -i TaxBox_Schema.sql

-- Users, log, settings, versions, pictures ------------------------------------------------------

CREATE TABLE S_User_Setting (
    Code_User BIGINT NOT NULL CONSTRAINT PK_S_User_Setting PRIMARY KEY,
    GUID_User VARCHAR(50) NULL,
    User_Name NVARCHAR(50) NOT NULL,
    Name_User NVARCHAR(50) NULL,
    Fame_User NVARCHAR(50) NULL,
    Internal_User VARCHAR(11) NULL,
    Mobile_User VARCHAR(11) NULL,
    Email_User NVARCHAR(50) NULL,
    Pic_User VARBINARY(MAX) NULL,
    Pass NVARCHAR(MAX) NULL,
    ID_S NVARCHAR(MAX) NULL,
    En_C NVARCHAR(MAX) NULL,
    PLW NVARCHAR(MAX) NULL,
    LVU NVARCHAR(MAX) NULL,
    Level_U TINYINT NULL,
    Code_Store BIGINT NULL,
    Code_Cashier BIGINT NULL,
    Status TINYINT NOT NULL CONSTRAINT DF_S_User_Setting_Status DEFAULT (1),
    Code_User_Save BIGINT NULL,
    Date_Create DATETIME NULL,
    Date_Update DATETIME NULL,
    Save_Setting VARCHAR(50) NULL
)
GO
CREATE TABLE S_User_Log (
    Code_User_Log BIGINT IDENTITY(1,1) NOT NULL CONSTRAINT PK_S_User_Log PRIMARY KEY,
    LogType TINYINT NOT NULL,
    Code_User BIGINT NULL,
    Name_Version VARCHAR(20) NULL,
    IP_Log VARCHAR(50) NULL,
    PC_Name NVARCHAR(100) NULL,
    Code_Data FLOAT NULL,
    Date_Update DATETIME NULL,
    ShortDescription NVARCHAR(MAX) NULL
)
GO
CREATE TABLE S_Setting_Shop (
    Code_Setting_Shop BIGINT IDENTITY(1,1) NOT NULL CONSTRAINT PK_S_Setting_Shop PRIMARY KEY
)
GO
CREATE TABLE S_Version (
    Code_Version BIGINT IDENTITY(1,1) NOT NULL CONSTRAINT PK_S_Version PRIMARY KEY,
    Name_Version VARCHAR(20) NOT NULL,
    ISCritical BIT NOT NULL CONSTRAINT DF_S_Version_ISCritical DEFAULT (0),
    Date_Update DATETIME NULL
)
GO
CREATE TABLE S_Picture (
    Code_S_Picture BIGINT IDENTITY(1,1) NOT NULL CONSTRAINT PK_S_Picture PRIMARY KEY,
    Name_S_Picture NVARCHAR(200) NULL,
    PictureData VARBINARY(MAX) NULL,
    MimeType VARCHAR(50) NULL,
    TitleAttribute NVARCHAR(200) NULL,
    AltAttribute NVARCHAR(200) NULL,
    Date_Update DATETIME NULL
)
GO

-- Places, stores, banks, cashiers, points of sale ------------------------------------------------

CREATE TABLE S_Country (
    Code_S_Country BIGINT IDENTITY(1,1) NOT NULL CONSTRAINT PK_S_Country PRIMARY KEY,
    Name_S_Country NVARCHAR(100) NOT NULL,
    Name_EN VARCHAR(100) NULL,
    TwoLetterIsoCode VARCHAR(2) NULL,
    ThreeLetterIsoCode VARCHAR(3) NULL,
    NumericIsoCode VARCHAR(5) NULL,
    Status TINYINT NOT NULL CONSTRAINT DF_S_Country_Status DEFAULT (1),
    Code_User BIGINT NULL,
    Date_Create DATETIME NULL CONSTRAINT DF_S_Country_Date_Create DEFAULT (GETDATE()),
    Date_Update DATETIME NULL,
    Save_Setting VARCHAR(50) NULL
)
GO
CREATE TABLE S_City (
    Code_S_City BIGINT IDENTITY(1,1) NOT NULL CONSTRAINT PK_S_City PRIMARY KEY,
    Name_S_City NVARCHAR(100) NOT NULL,
    Name_EN VARCHAR(100) NULL,
    ThreeLetterIsoCode VARCHAR(3) NULL,
    Code_S_Country BIGINT NULL,
    Status TINYINT NOT NULL CONSTRAINT DF_S_City_Status DEFAULT (1),
    Code_User BIGINT NULL,
    Date_Create DATETIME NULL CONSTRAINT DF_S_City_Date_Create DEFAULT (GETDATE()),
    Date_Update DATETIME NULL,
    Save_Setting VARCHAR(50) NULL
)
GO
CREATE TABLE S_Store (
    Code_Store BIGINT IDENTITY(1,1) NOT NULL CONSTRAINT PK_S_Store PRIMARY KEY,
    Name_Store NVARCHAR(50) NOT NULL,
    TaxID VARCHAR(6) NULL,
    Code_Posti VARCHAR(15) NULL,
    Code_Meli VARCHAR(15) NULL,
    Code_Eghtesadi VARCHAR(15) NULL,
    Code_Shobe VARCHAR(10) NULL,
    Name_Rais NVARCHAR(50) NULL,
    Mobile_Store VARCHAR(11) NULL,
    Tel1_Store VARCHAR(11) NULL,
    Tel2_Store VARCHAR(11) NULL,
    Fax_Store VARCHAR(11) NULL,
    Code_S_City BIGINT NULL,
    ShortDescription NVARCHAR(200) NULL,
    Code_Picture BIGINT NULL,
    ADD_Store NVARCHAR(150) NULL,
    PrivateKey VARCHAR(MAX) NULL,
    TaxServerURL VARCHAR(200) NULL,
    Status TINYINT NOT NULL CONSTRAINT DF_S_Store_Status DEFAULT (1),
    Date_Create DATETIME NULL,
    Date_Update DATETIME NULL,
    Code_User BIGINT NULL,
    Save_Setting VARCHAR(50) NULL
)
GO
CREATE TABLE S_Bank (
    Code_Bank BIGINT IDENTITY(1,1) NOT NULL CONSTRAINT PK_S_Bank PRIMARY KEY,
    SN_Bank VARCHAR(50) NULL,
    Name_Bank NVARCHAR(50) NOT NULL,
    ShortDescription NVARCHAR(2000) NULL,
    Code_Store BIGINT NULL,
    Status TINYINT NOT NULL CONSTRAINT DF_S_Bank_Status DEFAULT (1),
    Code_User BIGINT NULL,
    Date_Create DATETIME NULL,
    Date_Update DATETIME NULL,
    Save_Setting VARCHAR(50) NULL
)
GO
CREATE TABLE S_Cashier (
    Code_Cashier BIGINT IDENTITY(1,1) NOT NULL CONSTRAINT PK_S_Cashier PRIMARY KEY,
    Name_Cashier NVARCHAR(50) NOT NULL,
    Fame_Cashier NVARCHAR(50) NULL,
    Price_Min FLOAT NULL,
    Price_Max FLOAT NULL,
    Code_Store BIGINT NULL,
    Status TINYINT NOT NULL CONSTRAINT DF_S_Cashier_Status DEFAULT (1),
    Code_User BIGINT NULL,
    Date_Create DATETIME NULL,
    Date_Update DATETIME NULL,
    Save_Setting VARCHAR(50) NULL
)
GO
CREATE TABLE S_POS (
    Code_POS BIGINT IDENTITY(1,1) NOT NULL CONSTRAINT PK_S_POS PRIMARY KEY,
    Name_POS NVARCHAR(100) NOT NULL,
    TerminalID NVARCHAR(15) NULL,
    Code_Bank BIGINT NULL,
    Code_Store BIGINT NULL,
    ShortDescription NVARCHAR(500) NULL,
    Status INT NOT NULL CONSTRAINT DF_S_POS_Status DEFAULT (1),
    Date_Create DATETIME NULL,
    Date_Update DATETIME NULL,
    Code_User BIGINT NULL,
    Save_Setting NVARCHAR(50) NULL
)
GO

-- Customers and providers -----------------------------------------------------------------------

CREATE TABLE S_Customer (
    Code_Customer BIGINT IDENTITY(1,1) NOT NULL CONSTRAINT PK_S_Customer PRIMARY KEY,
    CustomerType TINYINT NOT NULL CONSTRAINT DF_S_Customer_CustomerType DEFAULT (0),
    CustomerName NVARCHAR(50) NOT NULL,
    Mobile VARCHAR(11) NULL,
    Code_S_City BIGINT NULL,
    ADD_Customer NVARCHAR(150) NULL,
    PostalCode VARCHAR(12) NULL,
    NationalCode VARCHAR(10) NULL,
    Shobe_CS VARCHAR(10) NULL,
    EconomicalNumber VARCHAR(14) NULL,
    Description NVARCHAR(MAX) NULL,
    Code_Store BIGINT NOT NULL CONSTRAINT DF_S_Customer_Code_Store DEFAULT (1),
    Status TINYINT NOT NULL CONSTRAINT DF_S_Customer_Status DEFAULT (1),
    Date_Create DATETIME NULL,
    Date_Update DATETIME NULL,
    Code_User BIGINT NULL,
    Save_Setting VARCHAR(50) NULL
)
GO
CREATE TABLE W_Provider (
    Code_Provider INT IDENTITY(1,1) NOT NULL CONSTRAINT PK_W_Provider PRIMARY KEY,
    Name_Provider NVARCHAR(100) NOT NULL,
    CustomerType INT NULL,
    PostalCode VARCHAR(12) NULL,
    NationalCode VARCHAR(10) NULL,
    Shobe_CS VARCHAR(10) NULL,
    EconomicalNumber VARCHAR(10) NULL,
    ShortDescription NVARCHAR(MAX) NULL,
    Status BIT NOT NULL CONSTRAINT DF_W_Provider_Status DEFAULT (1),
    Date_Create DATETIME NULL,
    Date_Update DATETIME NULL,
    Code_User BIGINT NULL,
    Save_Setting NVARCHAR(50) NULL
)
GO

-- Products ---------------------------------------------------------------------------------------

CREATE TABLE P_Category (
    Code_P_Category BIGINT IDENTITY(1,1) NOT NULL CONSTRAINT PK_P_Category PRIMARY KEY,
    Code_Category_Parent BIGINT NULL,
    Name_P_Category NVARCHAR(50) NOT NULL,
    Description NVARCHAR(150) NULL,
    Status TINYINT NOT NULL CONSTRAINT DF_P_Category_Status DEFAULT (1),
    Code_User BIGINT NULL,
    Date_Create DATETIME NULL,
    Date_Update DATETIME NULL,
    Save_Setting VARCHAR(50) NULL
)
GO
CREATE TABLE P_TaxCategory (
    Code_P_TaxCategory BIGINT IDENTITY(1,1) NOT NULL CONSTRAINT PK_P_TaxCategory PRIMARY KEY,
    Name_P_TaxCategory NVARCHAR(100) NOT NULL,
    Percentage FLOAT NULL,
    Code_Country BIGINT NULL,
    Status TINYINT NOT NULL CONSTRAINT DF_P_TaxCategory_Status DEFAULT (1),
    Code_User BIGINT NULL,
    Date_Create DATETIME NULL,
    Date_Update DATETIME NULL,
    Save_Setting VARCHAR(50) NULL
)
GO
-- The column order matters: the upgrade to .013 inserts units without a column list.
CREATE TABLE P_MeasurementUnits (
    Code_P_MeasurementUnits BIGINT IDENTITY(1,1) NOT NULL CONSTRAINT PK_P_MeasurementUnits PRIMARY KEY,
    Name_P_MeasurementUnits NVARCHAR(100) NOT NULL,
    SN_MU VARCHAR(10) NULL,
    Status TINYINT NOT NULL CONSTRAINT DF_P_MeasurementUnits_Status DEFAULT (1),
    Date_Create DATETIME NULL,
    Date_Update DATETIME NULL,
    Code_User BIGINT NULL,
    Save_Setting VARCHAR(50) NULL
)
GO
CREATE TABLE P_Product (
    Code_Product BIGINT NOT NULL CONSTRAINT PK_P_Product PRIMARY KEY,
    ProductTypeId INT NULL CONSTRAINT DF_P_Product_ProductTypeId DEFAULT (0),
    Name_Product NVARCHAR(150) NOT NULL,
    Name_EN NVARCHAR(100) NULL,
    Sku NVARCHAR(100) NULL,
    Gtin NVARCHAR(100) NULL,
    Price FLOAT NULL,
    Code_P_TaxCategory BIGINT NULL CONSTRAINT DF_P_Product_Code_P_TaxCategory DEFAULT (1),
    Code_P_Category BIGINT NULL,
    Code_P_MeasurementUnits BIGINT NULL,
    StockQuantity INT NULL,
    LowStockNum INT NULL,
    Status TINYINT NOT NULL CONSTRAINT DF_P_Product_Status DEFAULT (1),
    Date_Create DATETIME NULL,
    Date_Update DATETIME NULL,
    Code_User BIGINT NULL,
    Save_Setting NVARCHAR(50) NULL
)
GO

-- Sales invoices ---------------------------------------------------------------------------------

CREATE TABLE W_Faktor (
    Code_W_Faktor BIGINT IDENTITY(1,1) NOT NULL CONSTRAINT PK_W_Faktor PRIMARY KEY,
    NEWID_Faktor DECIMAL(28,0) NULL,
    SN_Factor BIGINT NULL,
    FaktorType TINYINT NULL,
    Date_W_Faktor VARCHAR(10) NULL,
    Date_W_Create VARCHAR(10) NULL,
    Code_Store BIGINT NULL,
    Code_S_Customer BIGINT NULL,
    Olgo TINYINT NULL,
    CustomerType TINYINT NULL,
    CustomerName NVARCHAR(50) NULL,
    NationalCode VARCHAR(15) NULL,
    PostalCode VARCHAR(15) NULL,
    EconomicalNumber VARCHAR(15) NULL,
    Shobe_CS VARCHAR(10) NULL,
    Passport VARCHAR(20) NULL,
    PeymanCode VARCHAR(20) NULL,
    GomrokParvane VARCHAR(20) NULL,
    GomrokCode VARCHAR(20) NULL,
    PaymentType TINYINT NULL,
    ParvazType TINYINT NULL,
    Tax17 MONEY NULL,
    ShortDescription NVARCHAR(MAX) NULL,
    SUM_BeforeDis MONEY NULL,
    SUM_Dis MONEY NULL,
    SUM_AfterDis MONEY NULL,
    SUM_TaxA MONEY NULL,
    SUM_TaxOther MONEY NULL,
    SUM_End MONEY NULL,
    SUM_Naghd_Tax MONEY NULL,
    SUM_Naghd MONEY NULL,
    SUM_Nesie MONEY NULL,
    Send_Serial VARCHAR(25) NULL,
    Send_Peygiry VARCHAR(30) NULL,
    Send_Status TINYINT NOT NULL CONSTRAINT DF_W_Faktor_Send_Status DEFAULT (0),
    Status TINYINT NOT NULL CONSTRAINT DF_W_Faktor_Status DEFAULT (1),
    Date_Create DATETIME NULL,
    Date_Update DATETIME NULL,
    Code_User BIGINT NULL,
    Save_Setting VARCHAR(50) NULL
)
GO
CREATE TABLE W_Faktor_Items (
    ID_Faktor BIGINT IDENTITY(1,1) NOT NULL CONSTRAINT PK_W_Faktor_Items PRIMARY KEY,
    NEWID_Faktor DECIMAL(28,0) NULL,
    Code_W_Faktor BIGINT NOT NULL CONSTRAINT FK_W_Faktor_Items_W_Faktor REFERENCES W_Faktor (Code_W_Faktor) ON DELETE CASCADE,
    Code_Product BIGINT NOT NULL,
    Num_Factor DECIMAL(18,4) NULL,
    Code_P_MeasurementUnits BIGINT NULL,
    Price MONEY NULL,
    Price_Dis MONEY NULL,
    Tax_Rate DECIMAL(5,2) NULL,
    Tax_Price MONEY NULL,
    SUM_Price MONEY NULL,
    Price_Naghd MONEY NULL,
    Price_Naghd_Tax MONEY NULL,
    Price_Arz MONEY NULL,
    Price_ArzTabdil MONEY NULL,
    Arz_type VARCHAR(20) NULL,
    Tax_Type_Other1 VARCHAR(20) NULL,
    Tax_Rate_Other1 DECIMAL(18,4) NULL,
    Tax_Price_Other1 MONEY NULL,
    Tax_Type_Other2 VARCHAR(20) NULL,
    Tax_Rate_Other2 DECIMAL(18,4) NULL,
    Tax_Price_Other2 MONEY NULL,
    Price_Ojrat MONEY NULL,
    Price_Sod MONEY NULL,
    Price_Hagh MONEY NULL,
    Price_Ojrat_SUM MONEY NULL,
    PeymanCode VARCHAR(20) NULL,
    Date_Update DATETIME NULL
)
GO
-- The lines of the invoice open in the form; NEWID_Faktor is the form's key.
CREATE TABLE W_Faktor_Items_TMP (
    ID_Faktor BIGINT IDENTITY(1,1) NOT NULL CONSTRAINT PK_W_Faktor_Items_TMP PRIMARY KEY,
    NEWID_Faktor DECIMAL(28,0) NULL,
    Code_W_Faktor BIGINT NULL,
    Code_Product BIGINT NULL,
    Num_Factor DECIMAL(18,4) NULL,
    Code_P_MeasurementUnits BIGINT NULL,
    Price MONEY NULL,
    Price_Dis MONEY NULL,
    Tax_Rate DECIMAL(5,2) NULL,
    Tax_Price MONEY NULL,
    SUM_Price MONEY NULL,
    Price_Naghd MONEY NULL,
    Price_Naghd_Tax MONEY NULL,
    Price_Arz MONEY NULL,
    Price_ArzTabdil MONEY NULL,
    Arz_type VARCHAR(20) NULL,
    Tax_Type_Other1 VARCHAR(20) NULL,
    Tax_Rate_Other1 DECIMAL(18,4) NULL,
    Tax_Price_Other1 MONEY NULL,
    Tax_Type_Other2 VARCHAR(20) NULL,
    Tax_Rate_Other2 DECIMAL(18,4) NULL,
    Tax_Price_Other2 MONEY NULL,
    Price_Ojrat MONEY NULL,
    Price_Sod MONEY NULL,
    Price_Hagh MONEY NULL,
    Price_Ojrat_SUM MONEY NULL,
    PeymanCode VARCHAR(20) NULL,
    Date_Update DATETIME NULL
)
GO

-- Warehouse receipts and returns -----------------------------------------------------------------

CREATE TABLE W_Input (
    Code_W_Input BIGINT IDENTITY(1,1) NOT NULL CONSTRAINT PK_W_Input PRIMARY KEY,
    NEWID_Faktor DECIMAL(28,0) NULL,
    ShortDescription NVARCHAR(1000) NULL,
    Date_W_Input VARCHAR(10) NULL,
    Code_Factor NVARCHAR(100) NULL,
    DateClearance VARCHAR(10) NULL,
    CodeClearance NVARCHAR(100) NULL,
    Code_Provider BIGINT NULL,
    Code_User_Transferee BIGINT NULL,
    Code_Store BIGINT NULL,
    Code_Picture BIGINT NULL,
    Status TINYINT NOT NULL CONSTRAINT DF_W_Input_Status DEFAULT (1),
    Code_User BIGINT NULL,
    Date_Create DATETIME NULL,
    Date_Update DATETIME NULL,
    Save_Setting VARCHAR(50) NULL
)
GO
CREATE TABLE W_Input_Items (
    ID_W_Input BIGINT IDENTITY(1,1) NOT NULL CONSTRAINT PK_W_Input_Items PRIMARY KEY,
    NEWID_Faktor DECIMAL(28,0) NULL,
    Code_W_Input BIGINT NOT NULL CONSTRAINT FK_W_Input_Items_W_Input REFERENCES W_Input (Code_W_Input) ON DELETE CASCADE,
    Code_Product BIGINT NOT NULL,
    Num_Factor DECIMAL(18,4) NULL,
    Price MONEY NULL,
    Date_Update DATETIME NULL
)
GO
CREATE TABLE W_Input_Items_TMP (
    ID_W_Input BIGINT IDENTITY(1,1) NOT NULL CONSTRAINT PK_W_Input_Items_TMP PRIMARY KEY,
    NEWID_Faktor DECIMAL(28,0) NULL,
    Code_W_Input BIGINT NULL,
    Code_Product BIGINT NULL,
    Num_Factor DECIMAL(18,4) NULL,
    Price MONEY NULL,
    Date_Update DATETIME NULL
)
GO
CREATE TABLE W_Return (
    Code_W_Return BIGINT IDENTITY(1,1) NOT NULL CONSTRAINT PK_W_Return PRIMARY KEY,
    Code_Picture BIGINT NULL,
    Date_W_Return VARCHAR(10) NULL,
    DateClearance VARCHAR(10) NULL,
    Code_Store_2 BIGINT NULL,
    NEWID_Faktor DECIMAL(28,0) NULL,
    ShortDescription NVARCHAR(MAX) NULL,
    Status TINYINT NOT NULL CONSTRAINT DF_W_Return_Status DEFAULT (1),
    Code_Store BIGINT NULL,
    Date_Create DATETIME NULL,
    Date_Update DATETIME NULL,
    Code_User BIGINT NULL,
    Save_Setting VARCHAR(50) NULL
)
GO
CREATE TABLE W_Return_Items (
    ID_W_Return BIGINT IDENTITY(1,1) NOT NULL CONSTRAINT PK_W_Return_Items PRIMARY KEY,
    NEWID_Faktor DECIMAL(28,0) NULL,
    Code_W_Return BIGINT NOT NULL CONSTRAINT FK_W_Return_Items_W_Return REFERENCES W_Return (Code_W_Return) ON DELETE CASCADE,
    Code_Product BIGINT NOT NULL,
    Num_Factor DECIMAL(18,4) NULL,
    Num_Recive DECIMAL(18,4) NULL,
    Serial NVARCHAR(100) NULL,
    Date_Update DATETIME NULL
)
GO
CREATE TABLE W_Return_Items_TMP (
    ID_W_Return BIGINT IDENTITY(1,1) NOT NULL CONSTRAINT PK_W_Return_Items_TMP PRIMARY KEY,
    NEWID_Faktor DECIMAL(28,0) NULL,
    Code_W_Return BIGINT NULL,
    Code_Product BIGINT NULL,
    Num_Factor DECIMAL(18,4) NULL,
    Num_Recive DECIMAL(18,4) NULL,
    Serial NVARCHAR(100) NULL,
    Date_Update DATETIME NULL
)
GO

-- The shop's sales, read by the "not sold" product report ---------------------------------------

CREATE TABLE SH_Order (
    Code_Order BIGINT IDENTITY(1,1) NOT NULL CONSTRAINT PK_SH_Order PRIMARY KEY,
    NEWID_Faktor DECIMAL(28,0) NULL,
    Date_SH_Order VARCHAR(10) NULL,
    Code_Store BIGINT NULL,
    Code_Checkout BIGINT NULL,
    Mobile VARCHAR(11) NULL,
    Description NVARCHAR(500) NULL,
    OrderSubtotal MONEY NULL,
    OrderSubTotalDiscount MONEY NULL,
    OrderDiscount MONEY NULL,
    OrderTotal MONEY NULL,
    DiscountCard MONEY NULL,
    PaymentCash MONEY NULL,
    PaymentPOS MONEY NULL,
    Date_Create DATETIME NULL,
    Code_User BIGINT NULL
)
GO
CREATE TABLE SH_Order_Items (
    ID_Order BIGINT IDENTITY(1,1) NOT NULL CONSTRAINT PK_SH_Order_Items PRIMARY KEY,
    Code_Order BIGINT NOT NULL,
    Code_Product BIGINT NOT NULL,
    Quantity DECIMAL(18,4) NULL,
    UnitPrice MONEY NULL,
    Discount MONEY NULL,
    ExtraDiscount MONEY NULL,
    PriceAmount MONEY NULL,
    Discount_Description NVARCHAR(200) NULL
)
GO

-- Stock: every movement of goods, and the quantities that the product list sums ------------------

CREATE VIEW V_In_Out AS
    SELECT CAST(0 AS BIGINT) AS Code_Sanad, CAST(NULL AS VARCHAR(16)) AS Date_Sanad, N'موجودی اول دوره' AS Noe_Sanad,
           Code_Product, CAST(ISNULL(StockQuantity, 0) AS DECIMAL(18,4)) AS Input, CAST(0 AS DECIMAL(18,4)) AS OutPut,
           CAST(NULL AS NVARCHAR(MAX)) AS ShortDescription, Code_User, CAST(NULL AS BIGINT) AS Code_Store
    FROM P_Product
    UNION ALL
    SELECT I.Code_W_Input, I.Date_W_Input, N'رسید انبار', II.Code_Product, II.Num_Factor, 0, I.ShortDescription, I.Code_User, I.Code_Store
    FROM W_Input_Items II INNER JOIN W_Input I ON II.Code_W_Input = I.Code_W_Input
    UNION ALL
    SELECT R.Code_W_Return, R.Date_W_Return, N'برگشت از فروشگاه', RI.Code_Product, RI.Num_Factor, 0, R.ShortDescription, R.Code_User, R.Code_Store
    FROM W_Return_Items RI INNER JOIN W_Return R ON RI.Code_W_Return = R.Code_W_Return
    UNION ALL
    SELECT F.Code_W_Faktor, F.Date_W_Faktor, N'فاکتور فروش', FI.Code_Product, 0, FI.Num_Factor, F.ShortDescription, F.Code_User, F.Code_Store
    FROM W_Faktor_Items FI INNER JOIN W_Faktor F ON FI.Code_W_Faktor = F.Code_W_Faktor
GO
CREATE VIEW V_Quantity AS
    SELECT Code_Product, Input, OutPut FROM V_In_Out
GO

-- The views of the linked accounting database (Sarresid): empty until a store names that
-- database; saving the store (or the upgrade to .045) makes them read it.
CREATE VIEW V_Sarrsid_Faktor AS
    SELECT CAST(NULL AS BIGINT) AS Code_W_Faktor, CAST(NULL AS VARCHAR(10)) AS Date_W_Faktor, CAST(NULL AS BIGINT) AS SN_Factor,
           CAST(NULL AS BIGINT) AS Code_S_Customer, CAST(NULL AS NVARCHAR(50)) AS CustomerName, CAST(NULL AS VARCHAR(11)) AS NationalCode,
           CAST(NULL AS VARCHAR(10)) AS PostalCode, CAST(NULL AS VARCHAR(20)) AS EconomicalNumber, CAST(NULL AS NVARCHAR(200)) AS ShortDescription,
           CAST(NULL AS MONEY) AS SUM_Dis, CAST(NULL AS MONEY) AS SUM_TaxA, CAST(NULL AS MONEY) AS SUM_End, 0 AS FaktorType, 0 AS CustomerType
    WHERE 1 = 0
GO
CREATE VIEW V_Sarrsid_Khadamat AS
    SELECT CAST(NULL AS BIGINT) AS Code_W_Faktor, CAST(NULL AS VARCHAR(10)) AS Date_W_Faktor, CAST(NULL AS BIGINT) AS SN_Factor,
           CAST(NULL AS BIGINT) AS Code_S_Customer, CAST(NULL AS NVARCHAR(50)) AS CustomerName, CAST(NULL AS VARCHAR(11)) AS NationalCode,
           CAST(NULL AS VARCHAR(10)) AS PostalCode, CAST(NULL AS VARCHAR(20)) AS EconomicalNumber, CAST(NULL AS NVARCHAR(200)) AS ShortDescription,
           CAST(NULL AS MONEY) AS SUM_Dis, CAST(NULL AS MONEY) AS SUM_TaxA, CAST(NULL AS MONEY) AS SUM_End, 0 AS FaktorType, 0 AS CustomerType
    WHERE 1 = 0
GO
CREATE VIEW V_Sarrsid_FaktorItems AS
    SELECT CAST(NULL AS BIGINT) AS ID_Faktor, CAST(NULL AS BIGINT) AS Code_W_Faktor, CAST(NULL AS BIGINT) AS Code_Product,
           CAST(NULL AS DECIMAL(18,4)) AS Num_Factor, CAST(NULL AS BIGINT) AS Code_P_MeasurementUnits, CAST(NULL AS MONEY) AS Price,
           CAST(NULL AS MONEY) AS Price_Dis, CAST(NULL AS DECIMAL(5,2)) AS Tax_Rate
    WHERE 1 = 0
GO
CREATE VIEW V_Sarrsid_KhadamatItems AS
    SELECT CAST(NULL AS BIGINT) AS ID_Faktor, CAST(NULL AS BIGINT) AS Code_W_Faktor, CAST(NULL AS BIGINT) AS Code_Product,
           CAST(NULL AS DECIMAL(18,4)) AS Num_Factor, CAST(NULL AS BIGINT) AS Code_P_MeasurementUnits, CAST(NULL AS MONEY) AS Price,
           CAST(NULL AS MONEY) AS Price_Dis, CAST(NULL AS DECIMAL(5,2)) AS Tax_Rate
    WHERE 1 = 0
GO
CREATE VIEW V_Sarresid_Sarfasl AS
    SELECT CAST(NULL AS BIGINT) AS Code_Customer, 1 AS CustomerType, CAST(NULL AS NVARCHAR(50)) AS CustomerName, CAST(NULL AS VARCHAR(11)) AS Mobile,
           CAST(NULL AS NVARCHAR(150)) AS ADD_Customer, CAST(NULL AS VARCHAR(10)) AS PostalCode, CAST(NULL AS VARCHAR(11)) AS NationalCode,
           CAST(NULL AS VARCHAR(11)) AS EconomicalNumber, CAST(NULL AS BIGINT) AS Code_SF
    WHERE 1 = 0
GO

-- Functions --------------------------------------------------------------------------------------

-- The product of a scanned barcode (its Gtin), 0 when none has it.
CREATE FUNCTION dbo.FN_GET_Barcode (@Barcode VARCHAR(100)) RETURNS BIGINT AS
BEGIN
    RETURN ISNULL((SELECT TOP 1 Code_Product FROM P_Product WHERE Gtin = @Barcode ORDER BY Code_Product), 0)
END
GO
-- The barcode (Gtin) of the product with this name.
CREATE FUNCTION dbo.FN_Barcode_By_Name (@Name_Product NVARCHAR(150)) RETURNS NVARCHAR(100) AS
BEGIN
    RETURN (SELECT TOP 1 Gtin FROM P_Product WHERE Name_Product = @Name_Product ORDER BY Code_Product)
END
GO
-- A category with all the categories below it.
CREATE FUNCTION dbo.FN_List_Category (@Code_P_Category BIGINT) RETURNS TABLE AS
RETURN (
    WITH Tree AS (
        SELECT Code_P_Category FROM P_Category WHERE Code_P_Category = @Code_P_Category
        UNION ALL
        SELECT C.Code_P_Category FROM P_Category C INNER JOIN Tree T ON C.Code_Category_Parent = T.Code_P_Category
    )
    SELECT Code_P_Category FROM Tree
)
GO

-- Pictures ---------------------------------------------------------------------------------------

CREATE PROCEDURE SP_S_Picture_Load @Code_S_Picture BIGINT AS
BEGIN
    SET NOCOUNT ON
    SELECT Code_S_Picture, Name_S_Picture, PictureData, MimeType, TitleAttribute, AltAttribute, Date_Update
    FROM S_Picture WHERE Code_S_Picture = @Code_S_Picture
END
GO
-- Saves a picture: a new row when the code is 0 or unknown. Returns the picture's code.
CREATE PROCEDURE SP_S_Picture_Save @Code_S_Picture BIGINT, @PictureData VARBINARY(MAX), @Name_S_Picture NVARCHAR(200) = NULL,
    @MimeType VARCHAR(50) = NULL, @TitleAttribute NVARCHAR(200) = NULL, @AltAttribute NVARCHAR(200) = NULL, @Date_Update DATETIME = NULL AS
BEGIN
    SET NOCOUNT ON
    IF EXISTS (SELECT 1 FROM S_Picture WHERE Code_S_Picture = @Code_S_Picture)
    BEGIN
        UPDATE S_Picture SET PictureData = @PictureData, Name_S_Picture = @Name_S_Picture, MimeType = @MimeType,
            TitleAttribute = @TitleAttribute, AltAttribute = @AltAttribute, Date_Update = ISNULL(@Date_Update, GETDATE())
        WHERE Code_S_Picture = @Code_S_Picture
        SELECT @Code_S_Picture
    END
    ELSE
    BEGIN
        INSERT INTO S_Picture (PictureData, Name_S_Picture, MimeType, TitleAttribute, AltAttribute, Date_Update)
        VALUES (@PictureData, @Name_S_Picture, @MimeType, @TitleAttribute, @AltAttribute, ISNULL(@Date_Update, GETDATE()))
        SELECT SCOPE_IDENTITY()
    END
END
GO

-- The rows the program assumes -------------------------------------------------------------------

SET IDENTITY_INSERT S_Country ON
INSERT INTO S_Country (Code_S_Country, Name_S_Country, Name_EN, TwoLetterIsoCode, ThreeLetterIsoCode, NumericIsoCode, Status, Code_User, Date_Create, Date_Update, Save_Setting)
VALUES (1, N'ایران', 'Iran', 'IR', 'IRN', '364', 1, 1, GETDATE(), GETDATE(), 'Save_Setting')
SET IDENTITY_INSERT S_Country OFF
SET IDENTITY_INSERT S_City ON
INSERT INTO S_City (Code_S_City, Name_S_City, Name_EN, ThreeLetterIsoCode, Code_S_Country, Status, Code_User, Date_Create, Date_Update, Save_Setting)
VALUES (1, N'تهران', 'Tehran', 'THR', 1, 1, 1, GETDATE(), GETDATE(), 'Save_Setting')
SET IDENTITY_INSERT S_City OFF
SET IDENTITY_INSERT S_Store ON
INSERT INTO S_Store (Code_Store, Name_Store, Code_S_City, Status, Date_Create, Date_Update, Code_User, Save_Setting)
VALUES (1, N'فروشگاه مرکزی', 1, 1, GETDATE(), GETDATE(), 1, 'Save_Setting')
SET IDENTITY_INSERT S_Store OFF
SET IDENTITY_INSERT P_TaxCategory ON
INSERT INTO P_TaxCategory (Code_P_TaxCategory, Name_P_TaxCategory, Percentage, Code_Country, Status, Code_User, Date_Create, Date_Update, Save_Setting)
VALUES (1, N'مالیات بر ارزش افزوده', 10, 1, 1, 1, GETDATE(), GETDATE(), 'Save_Setting')
SET IDENTITY_INSERT P_TaxCategory OFF
INSERT INTO S_Setting_Shop DEFAULT VALUES
-- The administrator: user admin, password admin. ID_S is Get_Hash of the password and En_C the
-- rights to every screen (levels 1 to 5 of each table type), encrypted with PM_EncryptStr under
-- User_Hash, as the user form stores them.
INSERT INTO S_User_Setting (Code_User, GUID_User, User_Name, Name_User, Fame_User, ID_S, En_C, Level_U, Status, Code_User_Save, Date_Create, Date_Update, Save_Setting)
VALUES (1, NEWID(), N'admin', N'مدیر', N'سیستم', '8C6976E5B5410415BDE908BD4DEE15DFB167A9C873FC4BB8A81F6F2AB448A918',
'UUKy2sUn7feZI57jNRHsOeJD0pstBhSBeOz+erZ3/LbeotI1d1xM1phUVaXEVNPHp6A4spApUpLo5Zf12kQkl9AN7MLS/CDuBdGcGdEhqnhhXmQRURQ/J3iiuWlJDLrXe3g4k5ReI/M+8FPt18RCEpf7b0vy0LolzXaRKUzu1vpgeGZsFAUOHouiRBKnc05OTlp4gRVwpSkrZOHcSYdwE3jWhUV8qlxIho/amNqOz9rBR+J+oSDE0OzCxvC1ysyd5Obt43tgjQxZ4Xt6qSRXDNDhJF0GQ5eQEX7cHkz7k6wL508vPX1ZZj/yjIaTU7U7k/2keu1yvcSKVNUfmKcJtYYiJM4SmkxwmU4wUpSGg7u0Moka+CrdcuQwPdG3VSa5Q8Oii+g9yfiHwzyt81FQ4smysjDZYQez6Ud1GwBmLzYd7v/N0tnWMRStGPgnxl7NMVJBQCpedxvgHBZevxLAoX12q47StuddhbSyLydwimlKfJZjYhK4AoUJ8S6P+C0XFjguk9HFcYcfc/wyS4dxsgCxCPZPI6fo0pFFg6eK3sDg5Gxgrf5wVgvX0KFchA+uTuKyxDebZXWJ6IUEDG626XSZhOBhBbMa22HUil7qS2vOatv4Nu5iJZ5yjafZto43KEvuE4j9QPsY9+rY488R5XRF1Wn+s+9g5ZmoHknpYe6xat2qWWCvCRdjpp7476+sWbi4Onq7cd5Eamfpfo4HchxRe506+Kh1m4l4aSO6vmP/fkwtvBHy0V594V3pHgc5klr+5oofzGyvZ5IslYF5jBUTIGje677sic+GehoB5+nSndtxIoIJ/ORQoQNxdG1HSQPVSFGMUZ2LFXahvmSHB7M6LxZQCXGDnnvlCtYRoEa9mHplZzuHFuTnCpCjJdSeJLAh/ApphCK3W9qufzFxpX5kqT5AQoEq6LHIl7ApzBY7QSvfm3gGMugwflS0yFYq1+bhnlbU9XZdeo/xsSiZO3maUDxFv6r99s3iWLrSblcrHHlS8G01s7Mph+IgeXUfEp+ljWKP4xvHHD6zy7aNE2hCxUVtiQrWP9N0sE2hG38l172dz7577LBbWfSLZLOLSWsP1DCnXnB8Cioxf7xh/40bA0N8SFrci2/W6FN+fMEDwnSFZujBVXfwX+b7dp9uXZaDvlXcAMz7gLC/Q8FFmiDynudYsdfQrMFNnFmJLU3vu2D30DbZYzfl8HX+BpspwTmZxO6A7u0uO7k6mSuHWrzu0+oZHbVlTNEv/rMR8VThq3gJ3VCroDbedEJTNgAPnI/y9kWOrvzM6dLsB5K+0Olmdb9jKfy14Ix4kiolUajbuHF2tqT4jzjv9L2B9femK828qAYIkfzfL3n5ES8DLvU5MBPdCrnCGINLEyOJJJx6G0VQZ3PBjsdxvNPFmWSd0nCGIZy/DqKYOSfmjO5PGelst91ptMtyzdG/b60O98XIRLwyNz+m1YO8MWv91h1D',
1, 1, 1, GETDATE(), GETDATE(), 'Save_Setting')
GO
