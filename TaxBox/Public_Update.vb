''' <summary>
''' Brings a database schema forward from the version given in Max_Version by running, in ascending
''' version order, each block whose version string is greater than Max_Version. Each block sends SQL
''' through WS_Data.WS_Data_Data_PR; for most statements a False result stops the function and
''' returns False. Steps that already ran in that call stay applied, because nothing here rolls them
''' back. Later blocks depend on earlier ones: the S_Store column added first is read by the last
''' block, and column widths set early are reset later. True comes back only after every block has
''' run without a checked failure.
''' </summary>
Module Public_Update
    Public Function Public_Update_Master(Max_Version As String) As Boolean

        ' Versions are compared as strings, character by character, so the order is right only
        ' while every segment keeps the same width. For example, "1.2023.04.009" < "1.2023.04.010"
        ' because the first difference is '0' < '1'. A Nothing Max_Version compares as an empty
        ' string, which is less than every literal here, so every block runs.
        If Max_Version < "1.2023.04.009" Then
            ' This adds the S_Store.Sarresid_DBName column that the final block reads for each
            ' store.
            If WS_Data.WS_Data_Data_PR("ALTER TABLE S_Store ADD Sarresid_DBName VARCHAR(150) NULL") = False Then Return False
        End If
        If Max_Version < "1.2023.04.010" Then
            ' These four statements create views that select a single constant column. Their
            ' results are not checked, so the update goes on whether or not the views are created,
            ' for example when one already exists.
            WS_Data.WS_Data_Data_PR("CREATE VIEW V_Sarrsid_Faktor AS SELECT 1 AS [F]")
            WS_Data.WS_Data_Data_PR("CREATE VIEW V_Sarrsid_FaktorItems AS SELECT 1 AS [F]")
            WS_Data.WS_Data_Data_PR("CREATE VIEW V_Sarrsid_Khadamat AS SELECT 1 AS [F]")
            WS_Data.WS_Data_Data_PR("CREATE VIEW V_Sarrsid_KhadamatItems AS SELECT 1 AS [F]")
        End If
        If Max_Version < "1.2023.04.011" Then
            ' One ALTER adds several nullable columns at once. If any one of them fails, the call
            ' returns False and the next two ALTERs are not run.
            If WS_Data.WS_Data_Data_PR("ALTER Table W_Faktor ADD GomrokKotazh  VarChar(20) Null ,GomrokDate  VarChar(10) Null ,SUM_torv  Money Null ,SUM_tocv  Money Null ,SUM_Vazn  Decimal(10, 2)  Null ") = False Then Return False
            If WS_Data.WS_Data_Data_PR("ALTER Table W_Faktor_Items ADD Vazn  Decimal(10,2)  Null ,Price_ArzSSRV  Money Null ,Price_ArzSSCV  Money Null ") = False Then Return False
            If WS_Data.WS_Data_Data_PR("ALTER Table W_Faktor_Items_TMP ADD Vazn  Decimal(10,2) Null ,Price_ArzSSRV  Money Null ,Price_ArzSSCV  Money Null ") = False Then Return False
        End If
        If Max_Version < "1.2023.04.012" Then
            ' Both date columns of W_Faktor are widened to 16 characters, the same width
            ' W_Revoke.Date_W_Faktor gets as Char(16) later.
            If WS_Data.WS_Data_Data_PR("ALTER TABLE W_Faktor ALTER COLUMN Date_W_Faktor VARCHAR(16)") = False Then Return False
            If WS_Data.WS_Data_Data_PR("ALTER TABLE W_Faktor ALTER COLUMN Date_W_Create VARCHAR(16)") = False Then Return False
        End If
        If Max_Version < "1.2023.04.013" Then
            ' This block clears invoice items, invoices, products and measurement units in that
            ' order, with item rows before invoice rows and products before units. If a foreign
            ' key runs from the first table of each pair to the second, the reverse order would be
            ' rejected.
            If WS_Data.WS_Data_Data_PR("DELETE FROM W_Faktor_Items  ") = False Then Return False
            If WS_Data.WS_Data_Data_PR("DELETE FROM W_Faktor ") = False Then Return False
            If WS_Data.WS_Data_Data_PR("DELETE FROM P_Product") = False Then Return False
            If WS_Data.WS_Data_Data_PR("DELETE FROM P_MeasurementUnits") = False Then Return False
            ' All unit rows go in a single batch call. Each INSERT lists no columns, so its seven
            ' values must match the table's column order positionally. After block .015 adds
            ' OldCode, these statements fit only the table as it was before that block.
            If WS_Data.WS_Data_Data_PR("INSERT INTO P_MeasurementUnits  VALUES ('لنگه','1611',1,GETDATE(),GETDATE(),1,'Convert')
                    INSERT INTO P_MeasurementUnits  VALUES ('ثوب','1689',1,GETDATE(),GETDATE(),1,'Convert')
                    INSERT INTO P_MeasurementUnits  VALUES ('عدل','1612',1,GETDATE(),GETDATE(),1,'Convert')
                    INSERT INTO P_MeasurementUnits  VALUES ('نیم دوجین','1690',1,GETDATE(),GETDATE(),1,'Convert')
                    INSERT INTO P_MeasurementUnits  VALUES ('جعبه','1613',1,GETDATE(),GETDATE(),1,'Convert')
                    INSERT INTO P_MeasurementUnits  VALUES ('قرقره','1635',1,GETDATE(),GETDATE(),1,'Convert')
                    INSERT INTO P_MeasurementUnits  VALUES ('توپ','1618',1,GETDATE(),GETDATE(),1,'Convert')
                    INSERT INTO P_MeasurementUnits  VALUES ('کیلوگرم','164',1,GETDATE(),GETDATE(),1,'Convert')
                    INSERT INTO P_MeasurementUnits  VALUES ('ست','1619',1,GETDATE(),GETDATE(),1,'Convert')
                    INSERT INTO P_MeasurementUnits  VALUES ('بطری','1638',1,GETDATE(),GETDATE(),1,'Convert')
                    INSERT INTO P_MeasurementUnits  VALUES ('دست','1620',1,GETDATE(),GETDATE(),1,'Convert')
                    INSERT INTO P_MeasurementUnits  VALUES ('برگ','161',1,GETDATE(),GETDATE(),1,'Convert')
                    INSERT INTO P_MeasurementUnits  VALUES ('کارتن','1624',1,GETDATE(),GETDATE(),1,'Convert')
                    INSERT INTO P_MeasurementUnits  VALUES ('سطل','1625',1,GETDATE(),GETDATE(),1,'Convert')
                    INSERT INTO P_MeasurementUnits  VALUES ('عدد','1627',1,GETDATE(),GETDATE(),1,'Convert')
                    INSERT INTO P_MeasurementUnits  VALUES ('ورق','1654',1,GETDATE(),GETDATE(),1,'Convert')
                    INSERT INTO P_MeasurementUnits  VALUES ('بسته','1628',1,GETDATE(),GETDATE(),1,'Convert')
                    INSERT INTO P_MeasurementUnits  VALUES ('شاخه','1646',1,GETDATE(),GETDATE(),1,'Convert')
                    INSERT INTO P_MeasurementUnits  VALUES ('پاکت','1629',1,GETDATE(),GETDATE(),1,'Convert')
                    INSERT INTO P_MeasurementUnits  VALUES ('قوطی','1644',1,GETDATE(),GETDATE(),1,'Convert')
                    INSERT INTO P_MeasurementUnits  VALUES ('دستگاه','1631',1,GETDATE(),GETDATE(),1,'Convert')
                    INSERT INTO P_MeasurementUnits  VALUES ('جلد','1617',1,GETDATE(),GETDATE(),1,'Convert')
                    INSERT INTO P_MeasurementUnits  VALUES ('تخته','1640',1,GETDATE(),GETDATE(),1,'Convert')
                    INSERT INTO P_MeasurementUnits  VALUES ('تیوب','162',1,GETDATE(),GETDATE(),1,'Convert')
                    INSERT INTO P_MeasurementUnits  VALUES ('رول','1641',1,GETDATE(),GETDATE(),1,'Convert')
                    INSERT INTO P_MeasurementUnits  VALUES ('متر','165',1,GETDATE(),GETDATE(),1,'Convert')
                    INSERT INTO P_MeasurementUnits  VALUES ('طاقه','1642',1,GETDATE(),GETDATE(),1,'Convert')
                    INSERT INTO P_MeasurementUnits  VALUES ('کالف','1610',1,GETDATE(),GETDATE(),1,'Convert')
                    INSERT INTO P_MeasurementUnits  VALUES ('جفت','1643',1,GETDATE(),GETDATE(),1,'Convert')
                    INSERT INTO P_MeasurementUnits  VALUES ('کیسه','1615',1,GETDATE(),GETDATE(),1,'Convert')
                    INSERT INTO P_MeasurementUnits  VALUES ('متر مربع','1645',1,GETDATE(),GETDATE(),1,'Convert')
                    INSERT INTO P_MeasurementUnits  VALUES ('طغرا','1680',1,GETDATE(),GETDATE(),1,'Convert')
                    INSERT INTO P_MeasurementUnits  VALUES ('پالت','1649',1,GETDATE(),GETDATE(),1,'Convert')
                    INSERT INTO P_MeasurementUnits  VALUES ('بشکه','1639',1,GETDATE(),GETDATE(),1,'Convert')
                    INSERT INTO P_MeasurementUnits  VALUES ('دوجین','1661',1,GETDATE(),GETDATE(),1,'Convert')
                    INSERT INTO P_MeasurementUnits  VALUES ('گالن','1614',1,GETDATE(),GETDATE(),1,'Convert')
                    INSERT INTO P_MeasurementUnits  VALUES (')رینگ(حلقه','1668',1,GETDATE(),GETDATE(),1,'Convert')
                    INSERT INTO P_MeasurementUnits  VALUES ('فاقد بسته بندی','1687',1,GETDATE(),GETDATE(),1,'Convert')
                    INSERT INTO P_MeasurementUnits  VALUES ('قراص','1673',1,GETDATE(),GETDATE(),1,'Convert')
                    INSERT INTO P_MeasurementUnits  VALUES ('کارتن )case master )','1693',1,GETDATE(),GETDATE(),1,'Convert')
                    INSERT INTO P_MeasurementUnits  VALUES ('قراصه )bundle )','1694',1,GETDATE(),GETDATE(),1,'Convert')
                    INSERT INTO P_MeasurementUnits  VALUES ('صفحه','166',1,GETDATE(),GETDATE(),1,'Convert')
                    INSERT INTO P_MeasurementUnits  VALUES ('لیتر','1637',1,GETDATE(),GETDATE(),1,'Convert')
                    INSERT INTO P_MeasurementUnits  VALUES ('مخزن','1666',1,GETDATE(),GETDATE(),1,'Convert')
                    INSERT INTO P_MeasurementUnits  VALUES ('ساشه','1650',1,GETDATE(),GETDATE(),1,'Convert')
                    INSERT INTO P_MeasurementUnits  VALUES ('تانکر','1626',1,GETDATE(),GETDATE(),1,'Convert')
                    INSERT INTO P_MeasurementUnits  VALUES ('کپسول','1683',1,GETDATE(),GETDATE(),1,'Convert')
                    INSERT INTO P_MeasurementUnits  VALUES ('دبه','1648',1,GETDATE(),GETDATE(),1,'Convert')
                    INSERT INTO P_MeasurementUnits  VALUES ('بندیل','1656',1,GETDATE(),GETDATE(),1,'Convert')
                    INSERT INTO P_MeasurementUnits  VALUES ('سبد','1684',1,GETDATE(),GETDATE(),1,'Convert')
                    INSERT INTO P_MeasurementUnits  VALUES (')رول(حلقه','1630',1,GETDATE(),GETDATE(),1,'Convert')
                    INSERT INTO P_MeasurementUnits  VALUES ('تن','169',1,GETDATE(),GETDATE(),1,'Convert')
                    INSERT INTO P_MeasurementUnits  VALUES ('قالب','163',1,GETDATE(),GETDATE(),1,'Convert')
                    INSERT INTO P_MeasurementUnits  VALUES ('بانکه','1651',1,GETDATE(),GETDATE(),1,'Convert')
                    INSERT INTO P_MeasurementUnits  VALUES ('شانه','1660',1,GETDATE(),GETDATE(),1,'Convert')
                    INSERT INTO P_MeasurementUnits  VALUES ('سیلندر','1633',1,GETDATE(),GETDATE(),1,'Convert')
                    INSERT INTO P_MeasurementUnits  VALUES ('متر مکعب','1647',1,GETDATE(),GETDATE(),1,'Convert')
                    INSERT INTO P_MeasurementUnits  VALUES ('فوت مربع','1679',1,GETDATE(),GETDATE(),1,'Convert')
                    INSERT INTO P_MeasurementUnits  VALUES ('حلب','168',1,GETDATE(),GETDATE(),1,'Convert')
                    INSERT INTO P_MeasurementUnits  VALUES ('قیراط','1678',1,GETDATE(),GETDATE(),1,'Convert')
                    INSERT INTO P_MeasurementUnits  VALUES ('شیت','1665',1,GETDATE(),GETDATE(),1,'Convert')
                    INSERT INTO P_MeasurementUnits  VALUES ('میلی لیتر','16100',1,GETDATE(),GETDATE(),1,'Convert')
                    INSERT INTO P_MeasurementUnits  VALUES ('چلیک','1659',1,GETDATE(),GETDATE(),1,'Convert')
                    INSERT INTO P_MeasurementUnits  VALUES ('میلی متر','16101',1,GETDATE(),GETDATE(),1,'Convert')
                    INSERT INTO P_MeasurementUnits  VALUES ('جام','1636',1,GETDATE(),GETDATE(),1,'Convert')
                    INSERT INTO P_MeasurementUnits  VALUES ('میلی گرم','16102',1,GETDATE(),GETDATE(),1,'Convert')
                    INSERT INTO P_MeasurementUnits  VALUES ('گرم','1622',1,GETDATE(),GETDATE(),1,'Convert')
                    INSERT INTO P_MeasurementUnits  VALUES ('ساعت','16103',1,GETDATE(),GETDATE(),1,'Convert')
                    INSERT INTO P_MeasurementUnits  VALUES ('نخ','1616',1,GETDATE(),GETDATE(),1,'Convert')
                    INSERT INTO P_MeasurementUnits  VALUES ('روز','16104',1,GETDATE(),GETDATE(),1,'Convert')
                    INSERT INTO P_MeasurementUnits  VALUES ('شعله','1652',1,GETDATE(),GETDATE(),1,'Convert')
                    INSERT INTO P_MeasurementUnits  VALUES ('تن کیلومتر','16105',1,GETDATE(),GETDATE(),1,'Convert')
               ") = False Then Return False
        End If
        If Max_Version < "1.2023.04.015" Then
            ' OldCode is added after the unit list has been reloaded, so every row inserted by the
            ' previous block starts with OldCode as NULL.
            If WS_Data.WS_Data_Data_PR("ALTER TABLE P_MeasurementUnits ADD OldCode VARCHAR(10)") = False Then Return False
        End If
        If Max_Version < "1.2023.06.017" Then
            ' Because of the default, existing W_Faktor rows get 0 for Dpvb, so the NOT NULL
            ' column can be added to a non-empty table.
            If WS_Data.WS_Data_Data_PR("ALTER TABLE W_Faktor ADD Dpvb BIT NOT NULL DEFAULT(0)") = False Then Return False
        End If
        If Max_Version < "1.2023.09.021" Then
            ' Block .034 later sets NationalCode to VARCHAR(11). A database below .021 therefore
            ' passes through width 15 and ends at 11, while one at .025 skips this step and goes
            ' straight to 11.
            If WS_Data.WS_Data_Data_PR("ALTER TABLE S_Customer ALTER COLUMN NationalCode VARCHAR(15)") = False Then Return False
            If WS_Data.WS_Data_Data_PR("ALTER TABLE W_Faktor ALTER COLUMN Send_Peygiry VARCHAR(40) NULL") = False Then Return False
        End If
        If Max_Version < "1.2023.09.027" Then
            ' Code_SF is nullable, so existing customers keep NULL until something else fills it.
            If WS_Data.WS_Data_Data_PR("ALTER TABLE S_Customer ADD Code_SF BIGINT NULL") = False Then Return False
        End If
        If Max_Version < "1.2023.09.028" Then
            ' Both Reject columns are added in one ALTER with no explicit nullability.
            If WS_Data.WS_Data_Data_PR("ALTER TABLE W_Faktor ADD Reject_Serial VARCHAR(25),Reject_Peygiry VARCHAR(50) ") = False Then Return False
        End If
        If Max_Version < "1.2023.09.029" Then
            ' Like the earlier views, this view's creation result is ignored and does not stop the
            ' update.
            WS_Data.WS_Data_Data_PR("CREATE VIEW V_Sarresid_Sarfasl AS SELECT 1 AS [F]")
        End If
        If Max_Version < "1.2024.01.032" Then
            ' Block .034 repeats this same ALTER, so a database below .032 runs it twice.
            If WS_Data.WS_Data_Data_PR("ALTER TABLE S_Customer ALTER COLUMN EconomicalNumber VARCHAR(11)") = False Then Return False
        End If
        If Max_Version < "1.2024.01.033" Then
            ' The NOT NULL change fails if any existing product has a NULL name, and that failure
            ' returns False.
            If WS_Data.WS_Data_Data_PR("ALTER TABLE P_Product ALTER COLUMN Name_Product VARCHAR(150) NOT NULL") = False Then Return False
        End If
        If Max_Version < "1.2024.01.034" Then
            ' Send_Peygiry was set to 40 characters in block .021; here it becomes 50, the same
            ' width W_Revoke.Send_Peygiry gets below.
            If WS_Data.WS_Data_Data_PR("ALTER TABLE W_Faktor ALTER COLUMN  Send_Peygiry VarChar(50)") = False Then Return False
            If WS_Data.WS_Data_Data_PR("ALTER TABLE S_Customer  ALTER COLUMN NationalCode VARCHAR(11)") = False Then Return False
            If WS_Data.WS_Data_Data_PR("ALTER TABLE S_Customer  ALTER COLUMN EconomicalNumber VARCHAR(11)") = False Then Return False
        End If
        If Max_Version < "1.2024.01.036" Then
            ' The table is created first so that the primary key and foreign keys in the next
            ' three statements have something to attach to. Code_W_Revoke is an identity column
            ' starting at 1.
            If WS_Data.WS_Data_Data_PR("Create Table W_Revoke (Code_W_Revoke  BigInt Not Null IDENTITY(1,1) ,FaktorType  TinyInt Not Null ,Date_W_Faktor  Char(16) Not Null ,Code_Store  BigInt Not Null ,Olgo  TinyInt Not Null ,Serial_For_Revoke  VarChar(25) Null ,Send_Serial  VarChar(25) Null ,Send_Peygiry  VarChar(50) Null ,Send_Status  TinyInt Not Null ,Status  TinyInt Not Null ,Date_Create  DateTime Not Null ,Date_Update  DateTime Not Null ,Code_User  BigInt Not Null ,Save_Setting  VarChar(50) Not Null )") = False Then Return False
            ' The primary key is added before the foreign keys. Since this runs as a separate
            ' statement, a failure here leaves the new table in place without a key.
            If WS_Data.WS_Data_Data_PR("ALTER TABLE W_Revoke ADD CONSTRAINT PK_W_Revoke PRIMARY KEY CLUSTERED (Code_W_Revoke) ON [PRIMARY]") = False Then Return False
            ' Each revoke row's Code_Store must exist in S_Store, and with NO ACTION a referenced
            ' store cannot be deleted while revoke rows point to it.
            If WS_Data.WS_Data_Data_PR("ALTER TABLE W_Revoke ADD CONSTRAINT FK_W_Revoke_Code_Store FOREIGN KEY (Code_Store) REFERENCES S_Store (Code_Store) ON UPDATE  NO ACTION ON DELETE  NO ACTION ") = False Then Return False
            If WS_Data.WS_Data_Data_PR("ALTER TABLE W_Revoke ADD CONSTRAINT FK_W_Revoke_Code_User FOREIGN KEY (Code_User) REFERENCES S_User_Setting (Code_User) ON UPDATE  NO ACTION ON DELETE  NO ACTION ") = False Then Return False
        End If
        If Max_Version < "1.2024.01.039" Then
            ' Code_SR has to exist before the next statement can fill it, which is why the two
            ' statements run in this order.
            If WS_Data.WS_Data_Data_PR("ALTER TABLE P_Product ADD Code_SR VARCHAR(30) NULL") = False Then Return False
            ' Only rows whose Code_SR is still NULL are copied from Code_Product, so values that
            ' are already set are left alone.
            If WS_Data.WS_Data_Data_PR("UPDATE P_Product SET Code_SR = Code_Product WHERE Code_SR IS NULL") = False Then Return False
        End If
        If Max_Version < "1.2026.01.045" Then
            Dim tabStore As New Z_Models.S_Store
            Dim dtb As New DataTable
            ' The store rows are read into dtb through the S_Store model. If this read returns
            ' False, the whole block is skipped and the function still goes on to return True.
            If WS_Data.WS_Data_Table_Open_Class(tabStore, dtb, 0) = True Then
                For i As Integer = 0 To dtb.Rows.Count - 1
                    ' The column is looked up by the name the model holds for Sarresid_DBName, the
                    ' column block .009 added.
                    Dim DB_Name As String = PM_Null_Data(dtb.Rows(i)(tabStore.Sarresid_DBName.DB_Name))
                    ' In Visual Basic, comparing a String with Nothing treats Nothing as an empty
                    ' string, so both a missing name and an empty name skip the store.
                    If DB_Name <> Nothing Then
                        ' The model builds the list of SQL statements for this store's database
                        ' name, and they are run in list order.
                        Dim SQLs As List(Of String) = tabStore.SQL_Sarresid_Connect(DB_Name)
                        For j As Integer = 0 To SQLs.Count - 1
                            ' These statements go through Data_Data_PR rather than WS_Data, and
                            ' their results are ignored, so one failing statement neither stops
                            ' the loop nor changes the return value.
                            Data_Data_PR(SQLs(j))
                        Next
                    End If
                Next
            End If
        End If
        ' The function gets here only when no checked statement returned False.
        Return True
    End Function
End Module
