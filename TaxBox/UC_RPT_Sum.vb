Imports ERP.Public.EMVC
Imports TaxBox.Z_Models

''' <summary>
''' A user control with paired range inputs, each enabled by its own checkbox, and two functions
''' that turn the checked ranges into SQL condition text.
''' </summary>
Public Class UC_RPT_Sum

    ''' <summary>
    ''' Defaults are applied only while the first date picker is empty, so a value it already holds
    ''' is kept and none of the four pickers is reset.
    ''' </summary>
    Private Sub UC_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        If UC_Date1.Value = "" Then
            UC_Date1.Reset_Date(0, -1)
            UC_Date2.Reset_Date(0, 0)
            UC_Date3.Reset_Date(0, -1)
            UC_Date4.Reset_Date(0, 0)
        End If

    End Sub


    ''' <summary>
    ''' One handler serves every checkbox and picks the target by the sender's name. Because sender
    ''' is typed Object, sender.value is resolved late-bound at run time. Each checkbox's value is
    ''' copied to Enabled on its pair of inputs, except the store checkbox, which drives the single
    ''' store list.
    ''' </summary>
    Private Sub CHB_CheckedChanged(sender As Object, e As EventArgs) Handles CHB_Color.CheckedChanged, CHB_Diff.CheckedChanged, CHB_Date.CheckedChanged, CHB_Date2.CheckedChanged, CHB_Quanity.CheckedChanged, CHB_Unit_Max.CheckedChanged, CHB_Unit_Min.CheckedChanged, CHB_Disc_Max.CheckedChanged, CHB_Disc_Min.CheckedChanged, CHB_Extra_Max.CheckedChanged, CHB_Extra_Min.CheckedChanged, CHB_DA_Max.CheckedChanged, CHB_DA_Min.CheckedChanged, CHB_Price_Max.CheckedChanged, CHB_Price_Min.CheckedChanged, CHB_Store.CheckedChanged

        Select Case sender.Name

            Case CHB_Date.Name
                UC_Date1.Enabled = sender.value
                UC_Date2.Enabled = sender.value

            Case CHB_Date2.Name
                UC_Date3.Enabled = sender.value
                UC_Date4.Enabled = sender.value

            Case CHB_Quanity.Name
                Quanity1.Enabled = sender.value
                Quanity2.Enabled = sender.value

            Case CHB_Unit_Min.Name
                Unit_Min1.Enabled = sender.value
                Unit_Min2.Enabled = sender.value

            Case CHB_Unit_Max.Name
                Unit_Max1.Enabled = sender.value
                Unit_Max2.Enabled = sender.value

            Case CHB_Disc_Min.Name
                Disc_Min1.Enabled = sender.value
                Disc_Min2.Enabled = sender.value

            Case CHB_Disc_Max.Name
                Disc_Max1.Enabled = sender.value
                Disc_Max2.Enabled = sender.value

            Case CHB_Extra_Min.Name
                Extra_Min1.Enabled = sender.value
                Extra_Min2.Enabled = sender.value

            Case CHB_Extra_Max.Name
                Extra_Max1.Enabled = sender.value
                Extra_Max2.Enabled = sender.value

            Case CHB_DA_Min.Name
                DA_Min1.Enabled = sender.value
                DA_Min2.Enabled = sender.value

            Case CHB_DA_Max.Name
                DA_Max1.Enabled = sender.value
                DA_Max2.Enabled = sender.value


            Case CHB_Price_Min.Name
                Price_Min1.Enabled = sender.value
                Price_Min2.Enabled = sender.value

            Case CHB_Price_Max.Name
                Price_Max1.Enabled = sender.value
                Price_Max2.Enabled = sender.value

            Case CHB_Diff.Name
                Diff1.Enabled = sender.value
                Diff2.Enabled = sender.value

            Case CHB_Store.Name
                List_Store.Enabled = sender.value
        End Select

    End Sub


    ''' <summary>
    ''' Each checked range adds one " AND ..." condition on an aggregate (Min, Max or SUM). SQL
    ''' accepts such conditions after grouping, in a HAVING clause. Every fragment starts with AND,
    ''' so the caller must put it after an existing condition. If no box is checked the result is
    ''' Nothing.
    ''' </summary>
    Function Report_SQL() As String

        ' These instances are used only to read column names through DB_Name.
        Dim SH_Order As New SH_Order
        Dim SH_Order_Items As New SH_Order_Items
        Dim SQL As String = Nothing

        ' Min of the order date puts the earliest order of each group between the first two
        ' pickers. Date values are wrapped in quotes, while the numeric ranges below are inserted
        ' bare.
        If CHB_Date.Checked = True Then
            SQL &= String.Format("  AND Min({0}) Between '{1}' And '{2}' ", SH_Order.Date_SH_Order.DB_Name, UC_Date1.Value, UC_Date2.Value)
        End If

        ' Max on the same date column tests the latest order of the group instead, using the
        ' second pair of pickers.
        If CHB_Date2.Checked = True Then
            SQL &= String.Format(" AND Max({0}) Between '{1}' And '{2}' ", SH_Order.Date_SH_Order.DB_Name, UC_Date3.Value, UC_Date4.Value)
        End If

        If CHB_Quanity.Checked = True Then
            ' With Quanity1 = 5 and Quanity2 = 10 this appends " And SUM(col) Between 5 And 10 ",
            ' where col is the quantity column name. BETWEEN includes both ends.
            SQL &= String.Format(" And SUM({0}) Between {1} And {2} ", SH_Order_Items.Quantity.DB_Name, Quanity1.Value, Quanity2.Value)
        End If

        If CHB_Unit_Min.Checked = True Then
            SQL &= String.Format(" And Min({0}) Between {1} And {2} ", SH_Order_Items.UnitPrice.DB_Name, Unit_Min1.Value, Unit_Min2.Value)
        End If

        If CHB_Unit_Max.Checked = True Then
            SQL &= String.Format(" AND Max({0}) Between {1} And {2} ", SH_Order_Items.UnitPrice.DB_Name, Unit_Max1.Value, Unit_Max2.Value)
        End If


        If CHB_Disc_Min.Checked = True Then
            SQL &= String.Format(" And Min({0}) Between {1} And {2} ", SH_Order_Items.Discount.DB_Name, Disc_Min1.Value, Disc_Min2.Value)
        End If

        If CHB_Disc_Max.Checked = True Then
            SQL &= String.Format(" AND Max({0}) Between {1} And {2} ", SH_Order_Items.Discount.DB_Name, Disc_Max1.Value, Disc_Max2.Value)
        End If

        If CHB_Extra_Min.Checked = True Then
            SQL &= String.Format(" And Min({0}) Between {1} And {2} ", SH_Order_Items.ExtraDiscount.DB_Name, Extra_Min1.Value, Extra_Min2.Value)
        End If

        If CHB_Extra_Max.Checked = True Then
            SQL &= String.Format(" AND Max({0}) Between {1} And {2} ", SH_Order_Items.ExtraDiscount.DB_Name, Extra_Max1.Value, Extra_Max2.Value)
        End If

        If CHB_DA_Min.Checked = True Then
            ' Discount and extra discount are added per row before Min is taken. A row with 3 and
            ' 2 counts as 5, so this can differ from the separate discount filters.
            SQL &= String.Format(" And Min({0}+{1}) Between {2} And {3} ", SH_Order_Items.Discount.DB_Name, SH_Order_Items.ExtraDiscount.DB_Name, DA_Min1.Value, DA_Min2.Value)
        End If

        If CHB_DA_Max.Checked = True Then
            SQL &= String.Format(" AND Max({0}+{1}) Between {2} And {3} ", SH_Order_Items.Discount.DB_Name, SH_Order_Items.ExtraDiscount.DB_Name, DA_Max1.Value, DA_Max2.Value)
        End If


        If CHB_Price_Min.Checked = True Then
            SQL &= String.Format(" And Min({0}) Between {1} And {2} ", SH_Order_Items.PriceAmount.DB_Name, Price_Min1.Value, Price_Min2.Value)
        End If

        If CHB_Price_Max.Checked = True Then
            SQL &= String.Format(" AND Max({0}) Between {1} And {2} ", SH_Order_Items.PriceAmount.DB_Name, Price_Max1.Value, Price_Max2.Value)
        End If

        If CHB_Diff.Checked = True Then
            ' This keeps groups whose price spread fits the range. For example, a highest price of
            ' 120 and a lowest of 100 give 20, which passes for Diff1 = 10 and Diff2 = 30.
            SQL &= String.Format(" And Max({0})-Min({1}) Between {2} And {3} ", SH_Order_Items.PriceAmount.DB_Name, SH_Order_Items.PriceAmount.DB_Name, Diff1.Value, Diff2.Value)
        End If

        Return SQL

    End Function

    ''' <summary>
    ''' List_Store.Value is placed verbatim inside the IN parentheses, so it must already be a
    ''' comma-separated list in SQL form. If the store box is unchecked, Nothing is returned.
    ''' </summary>
    Function Report_SQL_Store() As String

        Dim SH_Order As New SH_Order
        Dim SQL As String = Nothing

        If CHB_Store.Checked = True Then
            SQL = String.Format(" And {0} in ({1})", SH_Order.Code_Store.DB_Name, List_Store.Value)
        End If

        Return SQL

    End Function


End Class
