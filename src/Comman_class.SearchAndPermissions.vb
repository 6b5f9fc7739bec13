' Turns form control input into SQL filter fragments, reads configuration and permission rows
' through Return_DataSet and Execute_Scalar, and adjusts grids, stock figures and exports. Each
' filter builder returns either an empty string or text that begins with " and ", so callers can
' always append the result after an existing WHERE condition. LoadConfig must run before code that
' reads the shared head and group fields it fills. dsvalue is the common null-tolerant reader used
' by LoadConfig, GetGridPermissions and GetConsumerStock. Permission lookups and grid visibility
' are keyed by the shared CURRENT_USER_ID.
Imports System.Data
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports Microsoft.Office.Interop

Partial Public Class Comman_class

    ''' <summary>
    ''' Returns the current MAX of fldName as it is, without adding one. When the table or the
    ''' filter matches no rows, MAX yields NULL and the result is 1. For example, a stored maximum
    ''' of 41 returns 41. WhereSql is appended verbatim, so the caller must include the WHERE
    ''' keyword.
    ''' </summary>
    Public Function get_MaxID_WithoutIncreament(ByVal tblName As String, _
                                    ByVal fldName As String, _
                                    Optional ByVal WhereSql As String = "") As Integer
        Dim mDs As New DataSet
        mDs = New DataSet


        Dim vQry As String
        vQry = "Select max(" & fldName & ") from " & tblName & " " & WhereSql & ""
        mDs = Return_DataSet(vQry)
        ' An aggregate query returns one row even on an empty table, so the NULL branch is the one
        ' that handles "no data". If the count were zero, the function would return the Integer
        ' default 0.
        If mDs.Tables(0).Rows.Count <> 0 Then
            If IsDBNull(mDs.Tables(0).Rows(0).Item(0)) = True Then
                get_MaxID_WithoutIncreament = 1
            Else
                get_MaxID_WithoutIncreament = Convert.ToInt32(mDs.Tables(0).Rows(0).Item(0))
            End If
        End If
    End Function

    ''' <summary>
    ''' Copies the Config row for CURRENT_FINYEAR_ID into shared fields, together with the
    ''' financial-year range and the tax-type head name. The row must exist, because Rows(0) is read
    ''' without a count check.
    ''' </summary>
    Public Sub LoadConfig()
        Dim gDs As DataSet
        Dim vQuery As String = "Select c.*,fym.*,m.HeadName TaxType_Name From Config c left outer join FinancialYearMaster fym on c.FinYearID = fym.YearID  " & _
                                "left outer join SaleHeadMaster m on c.TaxType_ID_GST = m.Sno " & _
                                "Where c.FinYearID = " & CURRENT_FINYEAR_ID
        gDs = comman_cls_obj.Return_DataSet(vQuery)

        ' Group IDs and the year range are taken straight from Item, so a NULL in these columns
        ' reaches the shared field as DBNull rather than as a default.
        CASH_HEAD = gDs.Tables(0).Rows(0).Item("CashHeadID")
        YEAR_FROM = gDs.Tables(0).Rows(0).Item("YearFrom")
        YEAR_TO = gDs.Tables(0).Rows(0).Item("YearTo")
        DIRECT_EXP_GROUP = gDs.Tables(0).Rows(0).Item("grpDirectExpID")
        IN_DIRECT_EXP_GROUP = gDs.Tables(0).Rows(0).Item("grpIndExpID")
        DIRECT_INCOME_GROUP = gDs.Tables(0).Rows(0).Item("grpDirectIncome")
        IN_DIRECT_INCOMES_GROUP = gDs.Tables(0).Rows(0).Item("grpIndIncome")
        DEBTOR_GROUP = gDs.Tables(0).Rows(0).Item("grpDebtors")
        CREDITOR_GROUP = gDs.Tables(0).Rows(0).Item("grpCreditros")
        FIXED_ASSETS_GROUP = gDs.Tables(0).Rows(0).Item("grpFixedAssets")
        SALE_GROUP = gDs.Tables(0).Rows(0).Item("grpSale")
        CASH_GROUP = gDs.Tables(0).Rows(0).Item("grpCash")
        BANK_GROUP = gDs.Tables(0).Rows(0).Item("grpBank")
        PURCHASE_GROUP = gDs.Tables(0).Rows(0).Item("grpPurchase")
        CAPTITAL_GROUP = gDs.Tables(0).Rows(0).Item("grpCapital")
        SECURED_LOANS = gDs.Tables(0).Rows(0).Item("grpSecuredLoans")
        UN_SECURED_LOANS = gDs.Tables(0).Rows(0).Item("grpUnSecuredLoans")
        SUNDRY_PAYBLES = gDs.Tables(0).Rows(0).Item("grpSundryPayables")
        LOANS_AND_ADVANCES = gDs.Tables(0).Rows(0).Item("grpLoansAndAdvances")

        ' The head IDs below go through dsvalue, so a NULL column is passed through chk_Null_Value
        ' instead of being assigned as DBNull.
        CGST_SALE_HEAD_ID = dsvalue(gDs, 0, "CGSTSaleHeadID")
        SGST_SALE_HEAD_ID = dsvalue(gDs, 0, "SGSTSaleHeadID")
        IGST_SALE_HEAD_ID = dsvalue(gDs, 0, "IGSTSaleHeadID")
        BALE_CHARGES_SALE_HEAD_ID = dsvalue(gDs, 0, "BaleChargesSaleHeadID")
        LoadingCharges_SALE_HEAD_ID = dsvalue(gDs, 0, "LoadingSaleHeadID")
        TCS_SALE_HEAD_ID = dsvalue(gDs, 0, "TCSSaleHeadID")
        FreightCharges_SALE_HEAD_ID = dsvalue(gDs, 0, "FreightSaleHeadID")
        Roundoff_SALE_HEAD_ID = dsvalue(gDs, 0, "roundoffSaleHeadID_GST")

        TaxType_ID_GST = dsvalue(gDs, 0, "TaxType_ID_GST")
        TaxType_Name = dsvalue(gDs, 0, "TaxType_Name")

        CGST_PUR_HEAD_ID = dsvalue(gDs, 0, "CGSTPurHeadID")
        SGST_PUR_HEAD_ID = dsvalue(gDs, 0, "SGSTPurHeadID")
        IGST_PUR_HEAD_ID = dsvalue(gDs, 0, "IGSTPurHeadID")
        BALE_CHARGES_PUR_HEAD_ID = dsvalue(gDs, 0, "BaleChargesPurHeadID")
        LoadingCharges_PUR_HEAD_ID = dsvalue(gDs, 0, "LoadingPurHeadID")
        TCS_PUR_HEAD_ID = dsvalue(gDs, 0, "TCSPurHeadID")
        FreightCahrges_PUR_HEAD_ID = dsvalue(gDs, 0, "FreightPurHeadID")
        Roundoff_PUR_HEAD_ID = dsvalue(gDs, 0, "RoundOffPurHeadID")
        PACK_FW_FR_PUR_HEAD_ID = dsvalue(gDs, 0, "PACK_FW_FR_PurHeadID")
        DEBITNOTE_PUR_HEAD_ID = dsvalue(gDs, 0, "DebitNotePurHeadID")
        OtherCharges_PUR_HEAD_ID = dsvalue(gDs, 0, "OtherChargesPurHeadID")
        LessOtherCharges_PUR_HEAD_ID = dsvalue(gDs, 0, "LessOtherChargesPurHeadID")


    End Sub

    ''' <summary>
    ''' With blank or whitespace text, returns an empty string. Otherwise it ORs three LIKE
    ''' patterns: starts with, contains and ends with. For example, field Name with text "ab" gives
    ''' " and (Name like 'ab%' or Name like '%ab%' or Name like '%ab') ". Single quotes in the text
    ''' are doubled so they stay inside the SQL literal.
    ''' </summary>
    Public Function getWildCardSQLTextBox(ByVal vFieldName As String, _
                                       ByVal vSearchingTextBox As Windows.Forms.TextBox) As String
        Dim vN As String = ""
        Dim vSearchingText As String = ""

        With vSearchingTextBox
            If Trim(vSearchingTextBox.Text) <> "" Then
                vN = " and (" & vFieldName & " like '" & Replace(Trim(.Text), "'", "''") & "%' or " & vFieldName & " like '%" & Replace(Trim(.Text), "'", "''") & "%' or " & vFieldName & " like '%" & Replace(Trim(.Text), "'", "''") & "') "
            End If
        End With

        Return vN
    End Function

    ''' <summary>
    ''' When the check box is checked, this builds the same three-pattern clause as
    ''' getWildCardSQLTextBox. When it is unchecked, only the prefix match is used, so "ab" gives "
    ''' and (Name like 'ab%')".
    ''' </summary>
    Public Function getWildCardSQLTextBoxWithCheckBox(ByVal vFieldName As String, _
                                       ByVal vSearchingTextBox As Windows.Forms.TextBox, _
                                       ByVal vWildCardCheckBox As Windows.Forms.CheckBox) As String
        Dim vN As String = ""
        Dim vSearchingText As String = ""

        With vSearchingTextBox
            If Trim(vSearchingTextBox.Text) <> "" Then
                If vWildCardCheckBox.Checked = True Then
                    vN = " and (" & vFieldName & " like '" & Replace(Trim(.Text), "'", "''") & "%' or " & vFieldName & " like '%" & Replace(Trim(.Text), "'", "''") & "%' or " & vFieldName & " like '%" & Replace(Trim(.Text), "'", "''") & "') "
                Else
                    vN = " and (" & vFieldName & " like '" & Replace(Trim(.Text), "'", "''") & "%')"
                End If
            End If
        End With

        Return vN
    End Function


    ''' <summary>
    ''' Treats the box text as a comma-separated list and turns it into an IN filter. For example,
    ''' 1, 'a,b', x becomes " and F in(1,'a,b','x')".
    ''' </summary>
    Public Function getWildCardSqlUserControl(ByVal vFieldName As String, _
                                       ByVal vSearchingTextBox As Windows.Forms.TextBox) As String
        Dim vN As String = ""
        Dim vSearchingText As String = ""

        With vSearchingTextBox
            If Trim(vSearchingTextBox.Text) <> "" Then
                vN = " and " & vFieldName & " in(" & BuildInListValues(Trim(.Text)) & ")"
            End If
        End With

        Return vN
    End Function


    ''' <summary>
    ''' Splits the list on commas while keeping quoted items whole. The first regex alternative
    ''' matches a single-quoted item, including doubled quotes inside it and the spaces around it.
    ''' The second matches any run of non-comma characters. Commas are never matched, so they only
    ''' act as separators.
    ''' </summary>
    Private Function BuildInListValues(ByVal vList As String) As String
        Dim vItems As New List(Of String)
        For Each vMatch As System.Text.RegularExpressions.Match In System.Text.RegularExpressions.Regex.Matches(vList, "\s*'(?:[^']|'')*'\s*|[^,]+")
            Dim vToken As String = Trim(vMatch.Value)
            If vToken = "" Then Continue For
            Dim vNumber As Decimal
            ' Invariant-culture parsing makes "." the decimal point in every locale. Numbers are
            ' written back unquoted in normalized form, so " 007" becomes 7. A quoted number such
            ' as '5' does not parse and stays a string literal.
            If Decimal.TryParse(vToken, System.Globalization.NumberStyles.Number, System.Globalization.CultureInfo.InvariantCulture, vNumber) Then
                vItems.Add(vNumber.ToString(System.Globalization.CultureInfo.InvariantCulture))
            Else
                ' An item already in quotes is unwrapped and its doubled quotes collapsed. Every
                ' quote is then doubled again, so 'O''Neil' and O'Neil both end up as 'O''Neil'.
                If vToken.Length >= 2 AndAlso vToken.StartsWith("'") AndAlso vToken.EndsWith("'") Then
                    vToken = vToken.Substring(1, vToken.Length - 2).Replace("''", "'")
                End If
                vItems.Add("'" & vToken.Replace("'", "''") & "'")
            End If
        Next
        Return String.Join(",", vItems)
    End Function

    Public Sub ShowUserQueryForm(ByVal vFrm As String)

    End Sub

    ''' <summary>
    ''' Chooses the null-handling flag "N" when the value is numeric and "S" otherwise. A DBNull
    ''' value is not numeric, so it takes the "S" path. The result is a String, so numeric callers
    ''' rely on implicit conversion. An out-of-range row or an unknown column name throws.
    ''' </summary>
    Public Function dsvalue(ByVal vDS As DataSet, ByVal vRowNo As Long, ByVal vField As String, Optional ByVal vTableIndex As Integer = 0) As String
        If IsNumeric(vDS.Tables(vTableIndex).Rows(vRowNo).Item(vField)) = True Then
            dsvalue = comman_cls_obj.chk_Null_Value(vDS.Tables(vTableIndex).Rows(vRowNo).Item(vField), "N")
        Else
            dsvalue = comman_cls_obj.chk_Null_Value(vDS.Tables(vTableIndex).Rows(vRowNo).Item(vField), "S")
        End If
    End Function

    ''' <summary>
    ''' Queues Up and then Right to the focused control, in that order. In a grid, this moves the
    ''' current cell one row up and then one column right.
    ''' </summary>
    Public Sub goToNextCell()
        SendKeys.Send("{up}") : SendKeys.Send("{right}")
    End Sub

    Public Sub GridPermissions(ByVal callingForm As Form)
    End Sub

    ''' <summary>
    ''' Reads the column names this user may read on this form and grid, matched by the grid's Name.
    ''' When at least one row exists, every column is hidden and only the listed ones are shown
    ''' again. When there are no rows, the grid keeps its designed visibility.
    ''' </summary>
    Public Sub GetGridPermissions(ByVal formName As String, ByVal grd As DataGridView)

        Dim vSql As String
        vSql = "select gp.* " & _
                            "from GridPermissions gp " & _
                            " where gp.UserID = " & CURRENT_USER_ID & "" & _
                            " and gp.FormName = '" & formName & "'  and gp.GridName = '" & grd.Name & "'  and gp.[read] = 'y'  " & _
                            "order by gp.SNo"
        Dim mDs As DataSet
        mDs = comman_cls_obj.Return_DataSet(vSql)

        ' Make all grid columns hidden
        If mDs.Tables(0).Rows.Count > 0 Then
            For vCol As Integer = 0 To grd.ColumnCount - 1
                grd.Columns(vCol).Visible = False
            Next
        End If


        For vRow As Integer = 0 To mDs.Tables(0).Rows.Count - 1
            For vCol As Integer = 0 To grd.ColumnCount - 1
                ' Names are compared in upper case, so the stored case does not matter. A stored
                ' name that matches no grid column is ignored.
                If UCase(grd.Columns(vCol).Name) = UCase(comman_cls_obj.dsvalue(mDs, vRow, "columnName")) Then
                    grd.Columns(vCol).Visible = True
                    Exit For
                End If
            Next
        Next

        mDs = Nothing
        ' Enables double buffering on the grid after its visibility has changed.
        GridReflection(grd, True)
    End Sub

    ''' <summary>
    ''' Clears Tag only when the text is blank or whitespace, so a value held in Tag does not
    ''' outlive the emptied box. Non-blank text leaves Tag unchanged.
    ''' </summary>
    Public Sub ClearTag(ByVal vTextBox As TextBox)
        If Trim(vTextBox.Text) = "" Then vTextBox.Tag = ""
    End Sub

    ''' <summary>
    ''' DoubleBuffered is a protected member of Control, so it can only be set from outside through
    ''' reflection with the NonPublic and Instance flags. GetProperty on the runtime type also finds
    ''' it for subclasses of DataGridView.
    ''' </summary>
    Public Sub GridReflection(ByVal dgv As DataGridView, ByVal setting As Boolean)
        Dim t As Type = dgv.[GetType]()
        Dim p As Reflection.PropertyInfo = t.GetProperty("DoubleBuffered", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic)
        p.SetValue(dgv, setting, Nothing)
    End Sub

    ''' <summary>
    ''' Adds up column vCol over every row using Val, which reads the leading numeric part of each
    ''' value. For example, "12", "3.5" and "" sum to 15.5.
    ''' </summary>
    Public Function CalulateGridCol(ByVal vgrd As DataGridView, ByVal vCol As Integer) As Double
        Dim vCalValue As Double = 0.0
        With vgrd
            For vRow As Integer = 0 To .Rows.Count - 1
                vCalValue = vCalValue + Val(.Item(vCol, vRow).Value)
            Next
        End With
        Return vCalValue
    End Function

    ''' <summary>
    ''' Returns the closing stock for one item on vDate. That figure is the opening stock (all Pur
    ''' minus RGP, NRGP and Issue from a fixed early start date through the previous day) plus the
    ''' day's Pur, minus the day's RGP, NRGP and Issue. For example, an opening of 8 with 5
    ''' purchased and 3 issued gives 10. With no rows or on an error, the function returns 0.
    ''' </summary>
    Public Function GetConsumerStock(ByVal vItemID As Integer, ByVal vDate As DateTime) As Double
        Dim vQry As String
        Dim ds As DataSet
        Dim vTillPreviousDate As DateTime
        Try

            ' Steps back one day by working on the OLE Automation day count, which keeps the time
            ' of day. The count goes to text and back to a number through implicit conversion
            ' before the subtraction.
            vTillPreviousDate = DateTime.FromOADate(vDate.ToOADate.ToString - 1)

            ' Dates are sent in MM/dd/yyyy form. The opening-stock half runs up to the previous
            ' day and the movement half covers vDate alone, so no day is counted twice.
            vQry = " Select tbs.ItemID," & _
                " Sum(tbs.OpeningStock) as OpeningStock ,Sum(tbs.Pur) as Pur ,Sum(tbs.RGP) as RGP,Sum(tbs.NRGP) as NRGP , Sum(tbs.Issue) as Issue, " & _
                " (sum (tbs.OpeningStock) + Sum(tbs.Pur) - Sum(tbs.RGP) - Sum(tbs.NRGP) - Sum(tbs.Issue) ) as ClosingStock " & _
                " From(" & _
                " Select Date, LotID, itemid, ( Sum(Pur) - Sum(RGP) - Sum(NRGP) - Sum(Issue) ) as OpeningStock,0 Pur ,0 RGP,0 NRGP,0 Issue " & _
                " From funcConsumerStock('04/01/1900','" & Format(vTillPreviousDate, "MM/dd/yyyy") & "')" & _
                " Group by Date, LotID, ItemID " & _
                " Union all " & _
                " Select  Date, LotID, itemid, 0 ,Sum(Pur) as Pur ,Sum(RGP) as RGP,Sum(NRGP) as NRGP , Sum(Issue) as Issue " & _
                " From funcConsumerStock('" & Format(vDate, "MM/dd/yyyy") & "','" & Format(vDate, "MM/dd/yyyy") & "')" & _
                " Group by Date, LotID, ItemID " & _
                " ) tbS " & _
                " left outer join LotMaster lm on tbs.LotID = lm.LotID" & _
                " left outer join itemmaster im on tbs.ItemID = im.ItemID " & _
                " Where 1 = 1 "
            ' Filtering on a single ItemID while grouping by its code and name leaves at most one
            ' result row.
            vQry = vQry & " And tbs.ItemID = " & vItemID
            vQry = vQry & " Group by im.ItemCode, im.Itemname, tbs.ItemID "

            ds = New DataSet
            ds = comman_cls_obj.Return_DataSet(vQry)
            If ds.Tables(0).Rows.Count <> 0 Then
                GetConsumerStock = comman_cls_obj.dsvalue(ds, 0, "ClosingStock")
            End If

            vTillPreviousDate = Nothing
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Inserts a space after the second character unless the third character is already a space, so
    ''' "AB123" becomes "AB 123". A two-character code such as "AB" becomes "AB " with a trailing
    ''' space.
    ''' </summary>
    Public Function setItemCodeFormat(ByVal vItemCode As String) As String
        Dim vR As Integer
        Dim vFormat As String
        If Mid(vItemCode, 3, 1) <> " " Then
            vFormat = ""
            For vR = 1 To Len(vItemCode)
                vFormat = vFormat & Mid(vItemCode, vR, 1)
                If vR = 2 Then vFormat = vFormat & " "
            Next
            Return vFormat
        Else
            Return vItemCode
        End If
    End Function

    ''' <summary>
    ''' Text equal to the empty mask pattern "  /  /" yields an empty string. Otherwise vMoreThen
    ''' builds a "&gt;=" clause and takes precedence over vLessThen, which builds "&lt;=". With
    ''' neither flag set, the result is also empty. The box text is parsed with the current culture
    ''' and resent as MM/dd/yyyy.
    ''' </summary>
    Public Function getMaskedDateSQLTextBox(ByVal vSearchField As String, ByVal vTextBox As MaskedTextBox, Optional ByVal vMoreThen As Boolean = False, Optional ByVal vLessThen As Boolean = False) As String
        Dim vN As String = ""

        If vTextBox.Text <> "  /  /" Then
            If vMoreThen = True Then
                ' Converting the field through style 101 and back to DATETIME drops its time of
                ' day, so the comparison is by date only.
                vN = " and CAST(convert(varchar(100)," & vSearchField & ",101) AS DATETIME) >= '" & Format(Convert.ToDateTime(vTextBox.Text), "MM/dd/yyyy") & "' "
            ElseIf vLessThen = True Then
                vN = " and CAST(convert(varchar(100)," & vSearchField & ",101) AS DATETIME) <= '" & Format(Convert.ToDateTime(vTextBox.Text), "MM/dd/yyyy") & "' "
            End If
        End If
        Return vN
    End Function

    ''' <summary>
    ''' Maps ADD, EDIT or DELETE to the matching UserManagement column and allows the action only
    ''' when the stored value is exactly "Y". A missing row makes the scalar Nothing, which
    ''' Convert.ToString turns into "", so the action is denied. The denial message is shown only
    ''' when FormMsg is "Y".
    ''' </summary>
    Public Function GetFormPermission(ByVal PermissionType As String, ByVal FormName As String, Optional ByVal FormMsg As String = "N") As Boolean
        Dim vAllow As Boolean = True
        Dim vPremType As String = ""
        Dim vSql As String
        Dim vChk As String = ""
        Dim wrnMsg As String = ""

        If PermissionType = "ADD" Then
            vPremType = "AddAllow" : wrnMsg = "Add New"
        ElseIf PermissionType = "EDIT" Then
            vPremType = "EditAllow" : wrnMsg = "Edit this"
        ElseIf PermissionType = "DELETE" Then
            vPremType = "DeleteAllow" : wrnMsg = "Delete this"
        End If

        vSql = " Select isnull(" & vPremType & ",'N') as Allow from UserManagement Where FormName = '" & FormName & "' and USERID = " & CURRENT_USER_ID
        vChk = Convert.ToString(comman_cls_obj.Execute_Scalar(vSql))

        If vChk = "Y" Then
            vAllow = True
        Else
            If FormMsg = "Y" Then MsgBox("You are not allowed to " & wrnMsg & " record." & vbNewLine & "Please Contact to your Administrator.", MsgBoxStyle.Information)
            vAllow = False
        End If
        Return vAllow
    End Function

    ''' <summary>
    ''' Works like GetFormPermission but also accepts EditBeforePrint and DeleteBeforePrint. Type
    ''' names are compared case-sensitively in their mixed-case spelling.
    ''' </summary>
    Public Function GetFormPermissionWithPrint(ByVal PermissionType As String, ByVal FormName As String, Optional ByVal FormMsg As String = "N") As Boolean
        Dim vPremType As String = ""
        Dim wrnMsg As String = ""
        If PermissionType = "ADD" Then
            vPremType = "AddAllow" : wrnMsg = "Add New"
        ElseIf PermissionType = "EditBeforePrint" Then
            vPremType = "EditBeforePrintAllow" : wrnMsg = "Edit after print this"
        ElseIf PermissionType = "EDIT" Then
            vPremType = "EditAllow" : wrnMsg = "Edit this"
        ElseIf PermissionType = "DeleteBeforePrint" Then
            vPremType = "DeleteBeforePrintAllow" : wrnMsg = "Delete after print this"
        ElseIf PermissionType = "DELETE" Then
            vPremType = "DeleteAllow" : wrnMsg = "Delete this"
        End If

        ' The column alias is irrelevant
        ' because only the scalar value is used.
        Dim vSql As String = " Select isnull(" & vPremType & ",'N') as AddAllow from UserManagement Where FormName = '" & FormName & "' and USERID = " & CURRENT_USER_ID
        Dim vChk As String = Convert.ToString(comman_cls_obj.Execute_Scalar(vSql))

        If vChk = "Y" Then
            Return True
        Else
            If FormMsg = "Y" Then MsgBox("You are not allowed to " & wrnMsg & " record." & vbNewLine & "Please Contact to your Administrator.", MsgBoxStyle.Information)
            Return False
        End If
    End Function

    ''' <summary>
    ''' Writes the column names into row 1 and the data from row 2, cell by cell, on the new
    ''' workbook's active sheet. It then saves to a path built from Heading, opens the file again
    ''' and makes the application visible for the user.
    ''' </summary>
    Public Sub ExportToExcelFromDatatable(ByVal tb_excel As DataTable, ByVal Heading As String)
        Dim xl_app As Excel.Application = Nothing
        Try

            ''not a necessary part
            Dim fileSave As Boolean
            Dim HeadName As String = Heading
            ''till here

            xl_app = New Excel.Application
            Dim workbook As Excel.Workbook = xl_app.Workbooks.Add
            Dim worksheet As Excel.Worksheet = workbook.ActiveSheet
            With tb_excel
                Dim c As Integer = 0
                Dim r As Integer = 0

                For Each column As DataColumn In .Columns
                    c = c + 1
                    ' Worksheet cells are 1-based, so the counter is incremented before it is
                    ' used.
                    xl_app.Cells(1, c) = column.ColumnName
                Next

                For Each row As DataRow In .Rows
                    r = r + 1
                    c = 0
                    For Each column As DataColumn In .Columns
                        c = c + 1
                        ' r + 1 skips the header row, so the first data row lands on sheet row 2.
                        xl_app.Cells(r + 1, c) = row(column.ColumnName)
                    Next
                Next

            End With

            Dim vPath As String = "D:\" & HeadName & ".xls"

            ' Any existing file with the same name is deleted first so SaveAs writes a fresh file.
            If IO.File.Exists(vPath) Then
                IO.File.Delete(vPath)
            End If

            worksheet.Columns.AutoFit()

            fileSave = False
            Try
                ' Opens the path for writing and then deletes it as a probe. A failure is
                ' swallowed, and SaveAs is still attempted.
                Dim fs As IO.FileStream = IO.File.OpenWrite(vPath)
                fs.Close()
                IO.File.Delete(vPath)
            Catch ex As Exception
                fileSave = False
            End Try
            workbook.SaveAs(vPath)

            xl_app.Workbooks.Open(vPath)
            xl_app.Visible = True

        Catch ex As Exception
            ' Quits and releases the application only if it was never shown. Once it is visible,
            ' the user owns the workbook and it is left open.
            If xl_app IsNot Nothing Then
                Try
                    If Not xl_app.Visible Then
                        xl_app.DisplayAlerts = False
                        xl_app.Quit()
                        System.Runtime.InteropServices.Marshal.ReleaseComObject(xl_app)
                    End If
                Catch
                End Try
            End If
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
