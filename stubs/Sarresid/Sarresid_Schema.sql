-- Stand-in for the database of the Sarresid accounting program (not that program's own schema,
-- which cannot be had): the tables, with only the columns that TaxBox's five Sarresid views read
-- (S_Store.SQL_Sarresid_Connect), for runs and tests to fill. Run it in an empty database on the
-- same server as TaxBox's, then name that database in the store form ("Sarresid_DBName").

-- Accounts; IS_SFM = 1 marks the accounts of persons (customers).
CREATE TABLE H_Sarfasl (
    Code_SF BIGINT NOT NULL PRIMARY KEY,
    Name_SF NVARCHAR(50) NULL,
    Meli_SF VARCHAR(11) NULL,
    Post_SF VARCHAR(10) NULL,
    Serial_SF VARCHAR(20) NULL,
    Mobile_SF VARCHAR(11) NULL,
    Add_1_SF NVARCHAR(150) NULL,
    IS_SFM BIT NOT NULL DEFAULT 0)
GO
-- Goods invoices; Noe_F = 21 marks a sales invoice.
CREATE TABLE A_Faktor (
    Code_F BIGINT NOT NULL PRIMARY KEY,
    Noe_F INT NOT NULL,
    Date_F VARCHAR(10) NULL,
    SN_F BIGINT NULL,
    Code_SF BIGINT NULL,
    Name_F NVARCHAR(50) NULL,
    Sharh_F NVARCHAR(200) NULL,
    Takhfif_F MONEY NULL,
    Price_Mal MONEY NULL,
    Price_Avarez MONEY NULL,
    Price_Kol MONEY NULL)
GO
-- Their lines: Code_K is the goods code (TaxBox's P_Product.Code_SR), Code_Vh the unit
-- (P_MeasurementUnits.OldCode), Num_F * Zarib the quantity, IS_Mal 1 when VAT applies.
CREATE TABLE A_Faktor_DTL (
    ID_FF BIGINT NOT NULL PRIMARY KEY,
    Code_F BIGINT NOT NULL,
    Code_K VARCHAR(30) NULL,
    Num_F DECIMAL(18,4) NULL,
    Zarib DECIMAL(18,4) NULL,
    Code_Vh VARCHAR(20) NULL,
    Price MONEY NULL,
    Takhfif MONEY NULL,
    IS_Mal INT NULL)
GO
-- Service invoices.
CREATE TABLE KH_Khadamat (
    Code_KH BIGINT NOT NULL PRIMARY KEY,
    Date_KH VARCHAR(10) NULL,
    SN_KH BIGINT NULL,
    Code_SF BIGINT NULL,
    Name_KH NVARCHAR(50) NULL,
    Sharh_KH NVARCHAR(200) NULL,
    Takhfif_KH MONEY NULL,
    Price_Mal MONEY NULL,
    Price_Avarez MONEY NULL,
    Price_Kol MONEY NULL)
GO
-- The services.
CREATE TABLE KH_T_DTL (
    Code_KHS BIGINT NOT NULL PRIMARY KEY)
GO
-- Service invoice lines.
CREATE TABLE KH_Khadamat_DTL (
    ID_KH BIGINT NOT NULL PRIMARY KEY,
    Code_KH BIGINT NOT NULL,
    Code_KHS BIGINT NOT NULL,
    Num_KH DECIMAL(18,4) NULL,
    Code_Vh VARCHAR(20) NULL,
    Price MONEY NULL,
    Takhfif MONEY NULL,
    IS_Mal INT NULL)
GO
