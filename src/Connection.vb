Imports System.Data.SqlClient
''' <summary>
''' Module-level public fields hold the application-wide session state: the logged-in user, the
''' company, the financial year, ledger head IDs and the e-mail attachment details. Any form reads
''' or writes them directly, so a value set by one screen is seen by every later caller until it is
''' overwritten.
''' </summary>
Module Connection
    ''' <summary>
    ''' Output actions for a report. ShowReportWithDataSet resets vWhatShouldIDo to DONOTHING, shows
    ''' frmPrintOptions modally, and then branches on whatever value vWhatShouldIDo holds after the
    ''' dialog closes.
    ''' </summary>
    Public Enum vCRType
        DONOTHING
        View
        Print
        Excel
        MAIL
        PDF
        WORD
        EXCEL_ONLY_DATA
    End Enum

    ''' <summary>
    ''' Each member has an explicit integer, so reordering or inserting members does not change the
    ''' numbers that existing members already stand for.
    ''' </summary>
    Public Enum ImageIndex
        ParentNode = 0
        ChildNode = 1
        ElririoLogoMini = 2
        Search = 3
        Print = 4
        Delete = 5
        Edit = 6
        Exclamation = 7
        Refresh = 8
        Save = 9
        user = 10
        Clear = 11
        Circle = 12
        SmallCircle = 13
        DeActivate = 14
        WebBrowser = 15

    End Enum
    ''' <summary>
    ''' Grid_Standered_Setting compares against these members one by one. Numbering starts at 1, so
    ''' an unset variable of this type (value 0) matches none of its branches.
    ''' </summary>
    Public Enum GridRowStyleColor
        Panels = 1
        Master = 2
        Reports = 3
        Funky = 4
        Others = 5
        Normal = 6
    End Enum

    Public ADMIN_USER_ID As Integer = 1
 
    ''' <summary>
    ''' These are custom numeric formats with a leading '#', so a zero integer part is dropped. For
    ''' example, 0.5 formatted with DEC_POINTS_2 gives ".50", and 12.345 formatted with DEC_POINTS_1
    ''' gives "12.3".
    ''' </summary>
    Public DEC_POINTS_1 As String = "#.0"
    Public DEC_POINTS_2 As String = "#.00"
    Public DEC_POINTS_3 As String = "#.000"
    Public DEC_POINTS_4 As String = "#.0000"
    Public DEC_POINTS_5 As String = "#.00000"
    Public DEC_POINTS_6 As String = "#.000000"
    Public DD_MM_YYYY As String = "dd/MM/yyyy"
    Public DD_MMM_YY As String = "dd-MMM-yy"
    ''' <summary>
    ''' The module holds two separate Comman_class instances. AddlistData opens the shared
    ''' connection through comman_cls_obj, not through this module's own connectionString sub.
    ''' </summary>
    Public comman_cls_obj As New Comman_class
    Public cc As New Comman_class
    ''' <summary>
    ''' One shared connection object. connectionString below fills in its text and opens it on first
    ''' use, and AddlistData reuses it for every list it loads.
    ''' </summary>
    Public conn As New SqlClient.SqlConnection
    Public MinDate As String = "01/01/1900 12:00:00 AM"
    ''' <summary>
    ''' The pattern is unanchored, so it matches a date anywhere inside longer text. Day 01-31 and
    ''' month 01-12 are matched independently; the separator may be '-', space, '/' or '.'; the year
    ''' must begin with 19 or 20.
    ''' </summary>
    Public Reg_Exp_Date As New Text.RegularExpressions.Regex("(0[1-9]|[12][0-9]|3[01])[- /.](0[1-9]|1[012])[- /.](19|20)\d\d")
    ''' <summary>
    ''' The pattern is anchored at both ends. The hour is 0-23 with an optional leading digit,
    ''' followed by one or two ":mm" groups, so "7:05" and "23:59:59" match while "24:00" and "7" do
    ''' not.
    ''' </summary>
    Public Reg_Exp_Time As New Text.RegularExpressions.Regex("^([0-1]?\d|2[0-3])(:[0-5]\d){1,2}$")
    ''' <summary>
    ''' connectionString does not read this field; it assigns its own literal text when the
    ''' connection has none.
    ''' </summary>
    Public ConnString As String = "Data Source=.;Initial Catalog=CMS;Persist Security Info=True;User ID=sa;Password=YOUR_PASSWORD"

    Public RESTRICTED_MESSAGE_ADD As String = "You are not allowed to Add New record." & vbNewLine & " Please Contact with your Administrator."
    Public RESTRICTED_MESSAGE_EDIT As String = "You are not allowed to Edit existing record." & vbNewLine & " Please Contact with your Administrator."
    Public RESTRICTED_MESSAGE_DELETE As String = "You are not allowed to Delete this record." & vbNewLine & " Please Contact with your Administrator."
    Public CURRENT_USER_ID As Integer
    Public CURRENT_USER_NAME As String
    Public CURRENT_USER_FILE_UPDATE_PATH As String
    Public CURRENT_USER_EMAILID As String
    Public CURRENT_USER_EPASSWORD As String
    Public CURRENT_USER_MAILSERVER As String
    Public CURRENT_USER_APPROVAL_LEVEL As String
    ''' <summary>
    ''' ShowReportWithDataSet and Email_Predefine_Text fill these attachment fields, and they stay
    ''' set for the e-mail form opened in the MAIL branch.
    ''' </summary>
    Public ATTCHMENT_FILE_NAME As String
    Public ATTCHMENT_SUBJECT_EMAIL As String
    Public ATTCHMENT_EMAILID As String
    Public ATTCHMENT_PARAGRAPH_TEXT As String
    Public WHAT_SHUOLD_I_DO_REPORT_NAME As String
    ''' <summary>
    ''' This field is reset to DONOTHING before every print-options dialog, so an earlier choice
    ''' never carries over into the next report.
    ''' </summary>
    Public vWhatShouldIDo As vCRType

    Public Current_Scan_Account_Details As String
    Public Current_Scan_Account_Path As String
    Public SERVER_NAME As String
    Public SERVER_FOLDER_ADDRESS As String
    Public COMPUTER_NAME As String
    ''' <summary>
    ''' The version is read once, when the module is first initialised.
    ''' </summary>
    Public EXE_VERSION As String = Application.ProductVersion
    Public cmd As SqlClient.SqlCommand
    Public Trans As SqlTransaction
    Public SelectedDate As DateTime
    Public CGST_SALE_HEAD_ID, SGST_SALE_HEAD_ID, IGST_SALE_HEAD_ID, BALE_CHARGES_SALE_HEAD_ID, LoadingCharges_SALE_HEAD_ID, TCS_SALE_HEAD_ID, FreightCharges_SALE_HEAD_ID, Roundoff_SALE_HEAD_ID As Integer
    Public CGST_PUR_HEAD_ID, SGST_PUR_HEAD_ID, IGST_PUR_HEAD_ID, BALE_CHARGES_PUR_HEAD_ID, LoadingCharges_PUR_HEAD_ID, TCS_PUR_HEAD_ID, FreightCahrges_PUR_HEAD_ID, Roundoff_PUR_HEAD_ID, PACK_FW_FR_PUR_HEAD_ID, DEBITNOTE_PUR_HEAD_ID, OtherCharges_PUR_HEAD_ID, LessOtherCharges_PUR_HEAD_ID As Integer
    ''' <summary>
    ''' Single-letter codes that separate sale tax heads from purchase tax heads.
    ''' </summary>
    Public TaxTypeSale As String = "S"
    Public TaxTypePur As String = "P"
    Public TaxType_ID_GST As Integer
    Public TaxType_Name As String
    Public YearIDForLovLot As Integer

    Public IsConectionOpen As Boolean
    Public ServerAddress As String
    Public ServerName As String
    Public SYSTEM_NAME As String
    Public IP_ADDRESS As String
    Public CURRENT_SERVER_LOGIN_CLUE As String
    Public CURRENT_COMP_PREFIX As String
    Public CURRENT_COMP_GSTIN As String
    Public CURRENT_COMP_CIN As String
    Public CURRENT_COMP_ID As Integer
    Public CURRENT_COMP_NAME As String
    Public CURRENT_COMP_ADDRESS As String
    Public CURRENT_FINYEAR_ID As Integer

    Public PREVIOUS_FINYEAR_ID As Integer
    Public CURRENT_COMP_PHONENO As String
    Public CURRENT_USER_PASSWORD As String
    Public CURRENT_USER_TYPE As String
    Public CURRENT_USER_FIELD As String
    Public CURRENT_PLANTGROUP As String
    Public CURRENT_COMP_PAN_NO As String
    Public CURRENT_USER_LOCATION As String
    Public CURRENT_USER_LOCATION_ID As Integer
    Public CURRENT_USER_DEPARTMENT As String
    Public CURRENT_USER_DEPARTMENT_ID As Integer
    Public CURRENT_USER_MAIL_ID As String


    Public Const LOCATION_ID_KANGANWAL_3 As Integer = 1
    Public Const LOCATION_ID_PADDI As Integer = 2
    Public Const LOCATION_ID_BATHINDA As Integer = 3
    Public Const LOCATION_ID_KANGANWAL_4 As Integer = 4
    Public Const LOCATION_ID_KANGANWAL_5 As Integer = 5
    Public Const LOCATION_ID_KANGANWAL_JL As Integer = 6
    Public Const LOCATION_ID_MERCHENT_EXPORT As Integer = 8
    Public Const LOCATION_ID_BATHINDA_U2 As Integer = 9

    Public CASH_HEAD As Long
    Public DECIMAL_PLACES As String
    Public YEAR_FROM As Date
    Public YEAR_TO As Date
    Public Display_Option_Name_Code As String
    Public DIRECT_EXP_GROUP As String
    Public IN_DIRECT_EXP_GROUP As String
    Public DIRECT_INCOME_GROUP As String
    Public IN_DIRECT_INCOMES_GROUP As String
    Public DEBTOR_GROUP As String
    Public CREDITOR_GROUP As String
    Public FIXED_ASSETS_GROUP As String
    Public SALE_GROUP As String
    Public CASH_GROUP As String
    Public BANK_GROUP As String
    Public PURCHASE_GROUP As String
    Public CAPTITAL_GROUP As String
    Public SECURED_LOANS As String
    Public UN_SECURED_LOANS As String
    Public SUNDRY_PAYBLES As String
    Public LOANS_AND_ADVANCES As String
    Public INVESTMENTS As String
    Public CHEQUE_ISSUED As String
    Public CHEQUE_DEPOSITED As String
    Public CURRENT_LIABILITIES As String
    Public CURRENT_ASSETS As String
    ''' <summary>
    ''' The header colour is applied to grid column headers. The light colour serves as grid
    ''' background, alternating row colour and the back colour set by ChangeCellFont.
    ''' </summary>
    Public Software_Hadder_Color As Color = Color.FromArgb(173, 197, 219)
    Public Software_Dark_Color As Color = Color.FromArgb(254, 240, 158)
    Public Software_Light_Color As Color = Color.FromArgb(234, 241, 246)
    Public Software_Focus_Color As Color = Color.FromArgb(255, 202, 5)
    Public ListOfValueItem As String
    Public ListOfValueItemID As Long
    Public ListOfValueItemIDMulti As String

    ''' <summary>
    ''' Each path ends with a backslash, so callers append a bare file name. ShowReportWithDataSet
    ''' creates a folder only when an export needs it.
    ''' </summary>
    Public tempPathForPdf As String = Application.StartupPath & "\Pdf\"
    Public tempPathForExcel As String = Application.StartupPath & "\Excel\"
    Public tempPathForWord As String = Application.StartupPath & "\Word\"

    ''' <summary>
    ''' The ByRef parameter shadows the module-level conn, so whichever connection the caller passes
    ''' is the one set up. On the first call it assigns the connection text and opens the
    ''' connection; the second check then finds it open and skips. Only the Closed state triggers a
    ''' reopen, so other states are left as they are. Any exception is shown in a message box and
    ''' swallowed, and the caller continues with whatever state the connection is in.
    ''' </summary>
    Public Sub connectionString(ByRef conn As SqlClient.SqlConnection)
        Dim packetsize As String = ""
        Try
            If conn.ConnectionString = "" Then
                conn.ConnectionString = "Data Source=.;Initial Catalog=CMS;Persist Security Info=True;User ID=sa;Password=YOUR_PASSWORD"
                conn.Open()
            End If
            If conn.State = ConnectionState.Closed Then
                conn.Open()
            End If

        Catch ex As Exception
            MsgBox("Connection does not a build", MsgBoxStyle.Critical)
        End Try
    End Sub
    ''' <summary>
    ''' The caller's command is reused, so its Connection and Transaction apply to this statement.
    ''' CommandText is overwritten, and exceptions from execution reach the caller unhandled.
    ''' </summary>
    Public Sub ExecuteWithCommand(ByVal vString As String, vcmd As SqlClient.SqlCommand)
        vcmd.CommandText = vString
        vcmd.CommandType = CommandType.Text
        vcmd.ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' vWhere is appended after a single space, so it must carry its own WHERE keyword or be empty.
    ''' For example, table "T", field "ID" and where "WHERE Y=1" produce " SELECT ISNULL(MAX (ID),0)
    ''' iSNO FROM T WHERE Y=1". ISNULL makes an empty match return 0 instead of DBNull. The caller's
    ''' command text is replaced and is not restored afterwards.
    ''' </summary>
    Public Function GET_MAX_ID_CMD(ByVal vTableName As String, ByVal vFieldNAme As String, ByVal vWhere As String, vcmd As SqlClient.SqlCommand) As Long
        Dim ds As DataSet
        Dim da As SqlDataAdapter
        Dim sql As String
        Dim vMaxID As Long = 0
        sql = " SELECT ISNULL(MAX (" & vFieldNAme & "),0) iSNO FROM " & vTableName & " " & vWhere
        vcmd.CommandText = sql
        vcmd.CommandType = CommandType.Text
        ds = New DataSet()
        ds = Return_DataSet(vcmd)
        ' The alias is iSNO but the lookup uses "iSNo". DataTable column lookup falls back to a
        ' case-insensitive match, so this still finds the column.
        vMaxID = ds.Tables(0).Rows(0)("iSNo")
        da = Nothing
        ds = Nothing
        Return vMaxID
    End Function

    ''' <summary>
    ''' The adapter opens the command's connection if it is closed and closes it again after Fill;
    ''' an already open connection stays open. The DataSet gets one table for each result set the
    ''' command returns.
    ''' </summary>
    Public Function Return_DataSet(ByVal cmd As SqlCommand) As DataSet
        Dim vDataSet As DataSet = New DataSet
        vDataSet = New DataSet
        Dim vSqlDataAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(cmd)
        vSqlDataAdapter.Fill(vDataSet)
        Return vDataSet
    End Function

    ''' <summary>
    ''' The style only picks vColColor here. The settings below are the same for every style.
    ''' </summary>
    Public Sub Grid_Standered_Setting(vform As Form, vgrd As DataGridView, Style As GridRowStyleColor)
        Dim vColColor As Color
        If Style = GridRowStyleColor.Master Then
            vColColor = Color.FromArgb(251, 237, 164)
        ElseIf Style = GridRowStyleColor.Panels Then
            vColColor = Color.FromArgb(217, 229, 243)
        ElseIf Style = GridRowStyleColor.Reports Then
            vColColor = Color.FromArgb(223, 235, 245)
        ElseIf Style = GridRowStyleColor.Funky Then
            vColColor = Color.FromArgb(156, 232, 207)
        ElseIf Style = GridRowStyleColor.Others Then
            vColColor = Color.PowderBlue
        ElseIf Style = GridRowStyleColor.Normal Then
            vColColor = Color.White
        End If

        vgrd.Font = New Font("Open Sans", 8.5, FontStyle.Regular)
        vgrd.CellBorderStyle = DataGridViewCellBorderStyle.SingleVertical
        vgrd.DefaultCellStyle.Font = New Font("Open Sans", 8.5, FontStyle.Regular)
        ' With automatic columns turned off, binding a DataSource creates no columns, so columns
        ' must already be defined, for example through AddGridCol.
        vgrd.AutoGenerateColumns = False
        vgrd.ColumnHeadersDefaultCellStyle.BackColor = Software_Hadder_Color
        vgrd.ColumnHeadersDefaultCellStyle.Font = New Font("Open Sans", 8, FontStyle.Bold)
        vgrd.DefaultCellStyle.SelectionForeColor = Color.Black
        vgrd.BackgroundColor = Software_Light_Color
        vgrd.AlternatingRowsDefaultCellStyle.BackColor = Software_Light_Color
    End Sub


    ''' <summary>
    ''' The query is "SELECT ItemData,ItemName FROM TableName WHERE". WHERE must include its own
    ''' keyword, and ItemData and ItemName must be the column names returned, because they become
    ''' ValueMember and DisplayMember. The list is bound to the filled table before any "select all"
    ''' row is added.
    ''' </summary>
    Public Sub AddlistData(ByVal ListBoxNAme As CheckedListBox, ByVal TableName As String, ByVal ItemData As String, ByVal ItemName As String, ByVal WHERE As String, ByVal vSelectAll As Boolean, ByVal vOrderBy As String, Optional ByVal vAllChecked As Boolean = False, Optional ByVal DataBase As String = "")

        comman_cls_obj.connectionString(conn)
        Dim vSQL As String

        vSQL = "SELECT " & ItemData & "," & ItemName & " FROM " & TableName & " " & WHERE
        If vOrderBy <> "" Then
            vSQL = vSQL & " ORDER BY " & vOrderBy
        End If

        Dim ds As New DataSet
        Dim da As New SqlClient.SqlDataAdapter(vSQL, conn)
        da.Fill(ds)

        ListBoxNAme.DataSource = ds.Tables(0)
        ListBoxNAme.ValueMember = ItemData
        ListBoxNAme.DisplayMember = ItemName

        ' The inserted row goes into the bound table at index 0 with value -1. The "-1" text is
        ' converted to the first column's type, so that column must accept -1.
        If vSelectAll = True Then
            Dim r As DataRow
            r = ds.Tables(0).NewRow
            r(0) = "-1"
            r(1) = "--SELECT ALL--"
            ds.Tables(0).Rows.InsertAt(r, 0)
            ListBoxNAme.DataBindings.Add("DataSource", ds, ds.Tables(0).TableName)
            ListBoxNAme.DataBindings.Clear()
        End If
        ListBoxNAme.Refresh()

        ' Every item is checked, including the "--SELECT ALL--" row when vSelectAll added it.
        If vAllChecked = True Then
            For man As Integer = 0 To ListBoxNAme.Items.Count - 1
                ListBoxNAme.SetItemChecked(man, vAllChecked)
            Next
        ElseIf vAllChecked = False Then
        End If
        da = Nothing
        ds = Nothing
    End Sub
    ''' <summary>
    ''' Each checked item must be a DataRowView, which holds when the list is bound to a DataTable
    ''' as AddlistData does. The IDs are joined as ",1,5,9" and the leading comma is then cut off to
    ''' give "1,5,9". With nothing checked the result is "". A checked "SELECT ALL" row adds -1 to
    ''' the list. The output has the shape that the IN (...) fragments built from a TextBox Tag
    ''' expect.
    ''' </summary>
    Public Function MakeStringFromListBox(ByVal lst As CheckedListBox) As String
        Dim iter As Integer
        Dim vWord As String = ""
        Dim ii As Integer
        For iter = 0 To lst.CheckedItems.Count - 1
            Dim row As DataRowView
            Dim tag As String
            Dim tagID As String
            row = lst.CheckedItems.Item(iter)
            tag = row.Row.Item(lst.DisplayMember).ToString
            tagID = row.Row.Item(lst.ValueMember).ToString
            vWord = vWord + "," + tagID
        Next iter
        If vWord <> "" Then
            ii = vWord.ToString.Length
            vWord = vWord.ToString.Substring(1, ii - 1)
        End If
        Return vWord
    End Function

    ''' <summary>
    ''' A short typed value is expanded into day/month/year text. The day comes from the first two
    ''' characters, the month from the rest or from the current month, and the year is always the
    ''' current year. Traces: "" or "00" (Val 0) gives day "01"; "5" gives "05"; "123" gives day
    ''' "12" and month "03"; "1204" gives day "12" and month "04".
    ''' </summary>
    Public Function ReturnFullDate(vdt As String) As String
        Dim varDOB, varMonth, vReturnDate, varYear As String
        If Val(vdt) = 0 Then
            varDOB = "01"
            ' DateTime.Now.Month is not padded, so when the month is taken from the clock a month
            ' like 3 appears as "3" in the result.
            varMonth = DateTime.Now.Month
            varYear = DateTime.Now.Year
        ElseIf vdt.ToString.Length = 1 Then
            varDOB = "0" & vdt
            varMonth = DateTime.Now.Month
            varYear = DateTime.Now.Year
        ElseIf vdt.ToString.Length = 2 Then
            If Val(vdt) > 31 Then
                varDOB = Left(vdt, 2)
            Else
                varDOB = Left(vdt, 2)
            End If
            varMonth = DateTime.Now.Month
            varYear = DateTime.Now.Year
        ElseIf vdt.ToString.Length = 3 Then
            If Val(Left(vdt, 2)) > 31 Then
                varDOB = Left(vdt, 2)
            Else
                varDOB = Left(vdt, 2)
            End If
            If Val(Right(vdt, 1)) = 0 Then
                varMonth = "0" & Microsoft.VisualBasic.Right(vdt, 1)
            Else
                varMonth = "0" & Microsoft.VisualBasic.Right(vdt, 1)
            End If
            varYear = DateTime.Now.Year
        ElseIf vdt.ToString.Length = 4 Then
            If Val(Left(vdt, 2)) > 31 Then
                varDOB = Left(vdt, 2)
            Else
                varDOB = Left(vdt, 2)
            End If
            If Val(Right(vdt, 2)) = 0 Then
                varMonth = Microsoft.VisualBasic.Right(vdt, 2)
            ElseIf Val(Right(vdt, 2)) > 12 Then
                varMonth = Microsoft.VisualBasic.Right(vdt, 2)
            Else
                varMonth = Microsoft.VisualBasic.Right(vdt, 2)
            End If
            varYear = DateTime.Now.Year
        ElseIf vdt.ToString.Length > 4 Then
            vdt = vdt.ToString.Substring(0, vdt.ToString.Length - 1)
            If Val(Left(vdt, 2)) > 31 Then
                varDOB = Left(vdt, 2)
            Else
                varDOB = Left(vdt, 2)
            End If
            If Val(Right(vdt, 2)) = 0 Then
                varMonth = Microsoft.VisualBasic.Right(vdt, 2)
            ElseIf Val(Right(vdt, 2)) > 12 Then
                varMonth = Microsoft.VisualBasic.Right(vdt, 2)
            Else
                varMonth = Microsoft.VisualBasic.Right(vdt, 2)
            End If
            varYear = DateTime.Now.Year
        End If
        ' A day above 31 or a month above 12 shows "Wrong Input.." and returns "". Non-numeric
        ' text has Val 0 and was already treated as empty above.
        If Val(varDOB) > 31 Then
            MsgBox("Wrong Input..", MsgBoxStyle.Critical, "Invalid Date")
            vReturnDate = ""
        ElseIf Val(varMonth) > 12 Then
            MsgBox("Wrong Input..", MsgBoxStyle.Critical, "Invalid Date")
            vReturnDate = ""
        Else
            vReturnDate = varDOB & "/" & varMonth & "/" & varYear
        End If
        If vReturnDate <> "" Then
            ' IsDate parses with the current culture. A day-month combination that does not exist,
            ' such as day 31 in month 04, shows "Invalid Date." and returns "".
            If Not IsDate(vReturnDate) Then
                MsgBox("Invalid Date.", MsgBoxStyle.Critical, "Invalid Date")
                vReturnDate = ""
            End If
        End If
        Return vReturnDate
    End Function


    ''' <summary>
    ''' Three column kinds are built, and a checkbox takes priority over an image. Only the plain
    ''' text branch applies vVisible, vAlignment and vColumnStyle; the default alignment is
    ''' BottomLeft.
    ''' </summary>
    Public Sub AddGridCol(vgrd As DataGridView, vColName As String, vColHadder As String, vcolWidth As Long, vReadOnly As Boolean, vSortMode As DataGridViewColumnSortMode, vVisible As Boolean, vCheckBox As Boolean, Optional vAlignment As DataGridViewContentAlignment = DataGridViewContentAlignment.BottomLeft, Optional vColumnStyle As FontStyle = FontStyle.Regular, Optional isPictureColumn As Boolean = False, Optional vImage As System.Drawing.Image = Nothing, Optional vImageTolTipText As String = "")
        If vCheckBox Then
            Dim vChkCol As DataGridViewCheckBoxColumn
            vChkCol = New DataGridViewCheckBoxColumn()
            vChkCol.Width = vcolWidth
            vChkCol.ReadOnly = vReadOnly
            vChkCol.SortMode = vSortMode
            vChkCol.HeaderText = vColHadder
            vChkCol.Name = vColName
            vgrd.Columns.Add(vChkCol)
        ElseIf isPictureColumn Then
            Dim imageCol As DataGridViewImageColumn
            imageCol = New DataGridViewImageColumn()
            imageCol.Width = vcolWidth
            imageCol.ReadOnly = vReadOnly
            imageCol.SortMode = vSortMode
            imageCol.HeaderText = vColHadder
            imageCol.Name = vColName
            imageCol.Image = vImage
            ' A white selection background keeps a selected image cell from being filled with the
            ' highlight colour.
            imageCol.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.White
            imageCol.ToolTipText = vImageTolTipText
            vgrd.Columns.Add(imageCol)
        Else
            ' Columns.Add(name, header) creates a text column, and the lines that follow look it
            ' up again by vColName.
            vgrd.Columns.Add(vColName, vColHadder)
            vgrd.Columns(vColName).Width = vcolWidth
            vgrd.Columns(vColName).ReadOnly = vReadOnly
            vgrd.Columns(vColName).SortMode = vSortMode
            vgrd.Columns(vColName).Visible = vVisible
            vgrd.Columns(vColName).DefaultCellStyle.Alignment = vAlignment
            ' Underline gives blue, underlined 9pt text and Bold gives bold 9pt. Any other style
            ' leaves the grid's default font.
            If vColumnStyle = FontStyle.Underline Then
                vgrd.Columns(vColName).DefaultCellStyle.ForeColor = Color.Blue
                vgrd.Columns(vColName).DefaultCellStyle.Font = New Font("Open Sans", 9, FontStyle.Underline)
            ElseIf vColumnStyle = FontStyle.Bold Then
                vgrd.Columns(vColName).DefaultCellStyle.Font = New Font("Open Sans", 9, FontStyle.Bold)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The cell is set to black, bold 8.5pt, with the light background. Row and column are
    ''' zero-based indexes, and an index outside the grid throws.
    ''' </summary>
    Public Sub ChangeCellFont(grd As DataGridView, vRow As Integer, vcol As Integer, Optional vAlignment As DataGridViewContentAlignment = DataGridViewContentAlignment.MiddleLeft, Optional vUnderLine As Char = "N")
        With grd
            .Rows(vRow).Cells(vcol).Style.ForeColor = Color.Black
            .Rows(vRow).Cells(vcol).Style.Font = New Font("Open Sans", 8.5, FontStyle.Bold)
            .Rows(vRow).Cells(vcol).Style.Alignment = vAlignment
            .Rows(vRow).Cells(vcol).Style.BackColor = Software_Light_Color
            ' "Y" replaces the bold font with an italic copy of the grid's own font, so the cell
            ' ends up italic rather than bold or underlined.
            If vUnderLine = "Y" Then
                .Rows(vRow).Cells(vcol).Style.Font = New Font(grd.Font, FontStyle.Italic)
            End If
        End With
    End Sub
    Public Sub ChangeCellColour(grd As DataGridView, vRow As Integer, vcol As Integer, vBackColor As Color, vForeColour As Color, Optional vFontStyle As FontStyle = FontStyle.Bold)
        With grd
            .Rows(vRow).Cells(vcol).Style.ForeColor = vForeColour
            .Rows(vRow).Cells(vcol).Style.BackColor = vBackColor
        End With
    End Sub

    ''' <summary>
    ''' A row's DefaultCellStyle overrides the column defaults but not a style set on an individual
    ''' cell, for example one from ChangeCellColour.
    ''' </summary>
    Public Sub ChangeRowcolour(grd As DataGridView, vRow As Integer, vColor As Color, vForeColour As Color, Optional vFontStyle As FontStyle = FontStyle.Bold)
        With grd
            .Rows(vRow).DefaultCellStyle.BackColor = vColor
            .Rows(vRow).DefaultCellStyle.ForeColor = vForeColour
            vColor = If(vColor = Color.Pink, Color.SkyBlue, Color.Pink)
            .Rows(vRow).DefaultCellStyle.Font = New Font("Open Sans", 8.5, vFontStyle)
        End With
    End Sub

    ''' <summary>
    ''' In DataGridView precedence, column defaults rank below row and cell styles. Rows coloured by
    ''' ChangeRowcolour or cells by ChangeCellColour keep their own colours.
    ''' </summary>
    Public Sub ChangeColoumncolour(grd As DataGridView, vCol As Integer, vColor As Color, vForeColour As Color)
        With grd
            .Columns(vCol).DefaultCellStyle.BackColor = vColor
            .Columns(vCol).DefaultCellStyle.ForeColor = vForeColour
            vColor = If(vColor = Color.Pink, Color.SkyBlue, Color.Pink)
        End With
    End Sub

    ''' <summary>
    ''' Day, month, year, hour, minute, second and millisecond are appended with no separators and
    ''' no padding. For example, day 1 with month 12 and day 11 with month 2 both contribute "112".
    ''' </summary>
    Public Function GetTempName(ByVal vName As String) As String
        Return vName & "" & DateTime.Now.Day & "" & DateTime.Now.Month & "" & DateTime.Now.Year & "" & DateTime.Now.Hour & "" & DateTime.Now.Minute & "" & DateTime.Now.Second & "" & DateTime.Now.Millisecond
    End Function


    ''' <summary>
    ''' The Tag is expected to hold a comma-separated ID list such as MakeStringFromListBox returns.
    ''' That list is placed inside IN (...) after trimming. Every fragment in this family starts
    ''' with " and ", so it is appended after an existing WHERE condition. An empty or unset Tag
    ''' gives "".
    ''' </summary>
    Public Function getSQLTag(ByVal vFieldName As String, ByVal vSearchingTextBox As TextBox) As String
        Dim vSQL As String = ""
        Dim vTestVal As String = ""

        With vSearchingTextBox
            If Trim(vSearchingTextBox.Tag) <> "" Then
                vSQL = " and " & vFieldName & " IN (" & Trim(.Tag) & ")"
            End If
        End With
        Return vSQL
    End Function
    ''' <summary>
    ''' This is an exact-match filter on the trimmed text. Single quotes are doubled for the SQL
    ''' literal, so it's becomes 'it''s'.
    ''' </summary>
    Public Function getSQL(ByVal vFieldName As String, ByVal vSearchingTextBox As TextBox) As String
        Dim vSQL As String = ""
        Dim vTestVal As String = ""

        With vSearchingTextBox
            If Trim(vSearchingTextBox.Text) <> "" Then
                vSQL = " and " & vFieldName & " = '" & Replace(Trim(.Text), "'", "''") & "' "
            End If
        End With
        Return vSQL
    End Function
    Public Function getSQL(ByVal vFieldName As String, ByVal vSearchingComboBox As ComboBox) As String
        Dim vSQL As String = ""
        Dim vTestVal As String = ""

        With vSearchingComboBox
            If Trim(vSearchingComboBox.Text) <> "" Then
                vSQL = " and " & vFieldName & " = '" & Replace(Trim(.Text), "'", "''") & "' "
            End If
        End With
        Return vSQL
    End Function
    ''' <summary>
    ''' The three LIKE forms test prefix, contains and suffix, so any row whose field contains the
    ''' text matches. With both flags left at "Y", text "ab" on field Name gives " and  (Name like
    ''' 'ab%' or Name like '%ab%' or Name like '%ab')  OR ", and the caller must follow it with
    ''' another condition. Only an exact "Y" turns each connector on. A % or _ typed by the user
    ''' acts as a LIKE wildcard.
    ''' </summary>
    Public Function getWildCardSQL(ByVal vFieldName As String, ByVal vSearchingTextBox As TextBox, Optional vUseANDBeforeSql As String = "Y", Optional vUseORBeforeSql As String = "Y") As String
        Dim vSQL As String = ""
        Dim vTestVal As String = ""

        With vSearchingTextBox
            If Trim(vSearchingTextBox.Text) <> "" Then
                If vUseANDBeforeSql = "Y" Then vSQL = " and "
                vSQL = vSQL & " (" & vFieldName & " like '" & Replace(Trim(.Text), "'", "''") & "%' or " & vFieldName & " like '%" & Replace(Trim(.Text), "'", "''") & "%' or " & vFieldName & " like '%" & Replace(Trim(.Text), "'", "''") & "') "
                If vUseORBeforeSql = "Y" Then vSQL = vSQL & " OR "
            End If
        End With
        Return vSQL
    End Function
    ''' <summary>
    ''' A ticked checkbox gives the same contains-style match as getWildCardSQL. An unticked one
    ''' keeps only the prefix form, so "ab" produces " and (F like 'ab%')".
    ''' </summary>
    Public Function getWildCardSQLTextBoxWithCheckBox(ByVal vFieldName As String, ByVal vSearchingTextBox As TextBox, ByVal vWildCardCheckBox As CheckBox) As String
        Dim vSQL As String = ""
        Dim vTestVal As String = ""

        With vSearchingTextBox
            If Trim(vSearchingTextBox.Text) <> "" Then
                If vWildCardCheckBox.Checked Then
                    vSQL = " and (" & vFieldName & " like '" & Replace(Trim(.Text), "'", "''") & "%' or " & vFieldName & " like '%" & Replace(Trim(.Text), "'", "''") & "%' or " & vFieldName & " like '%" & Replace(Trim(.Text), "'", "''") & "') "
                Else
                    vSQL = " and (" & vFieldName & " like '" & Replace(Trim(.Text), "'", "''") & "%')"
                End If
            End If
        End With
        Return vSQL
    End Function
    ''' <summary>
    ''' A call with just two arguments binds to this overload, because VB prefers the candidate that
    ''' needs no optional parameters. The defaults of the four-argument overload, including its
    ''' trailing " OR ", apply only when at least three arguments are passed.
    ''' </summary>
    Public Function getWildCardSQL(ByVal vFieldName As String, ByVal vSearchingTextBox As TextBox) As String
        Dim vSQL As String = ""
        Dim vTestVal As String = ""

        With vSearchingTextBox
            If Trim(vSearchingTextBox.Text) <> "" Then
                vSQL = " and (" & vFieldName & " like '" & Replace(Trim(.Text), "'", "''") & "%' or " & vFieldName & " like '%" & Replace(Trim(.Text), "'", "''") & "%' or " & vFieldName & " like '%" & Replace(Trim(.Text), "'", "''") & "') "
            End If
        End With
        Return vSQL
    End Function

    ''' <summary>
    ''' This matches getSQLTag, except that the Tag is inserted untrimmed; the trim only decides
    ''' whether a fragment is produced.
    ''' </summary>
    Public Function getTagSQL(ByVal vFieldName As String, ByVal vSearchingTextBox As TextBox) As String
        Dim vSQL As String = ""
        Dim vTestVal As String = ""

        With vSearchingTextBox
            If Trim(vSearchingTextBox.Tag) <> "" Then
                vSQL = " and " & vFieldName & " IN (" & vSearchingTextBox.Tag & ")"
            End If
        End With
        Return vSQL
    End Function

    ''' <summary>
    ''' A selection stored in the Tag takes priority: when it is present, the ID field is filtered
    ''' by IN and the typed text is ignored. A Tag of Nothing compares equal to "" in VB, so it
    ''' falls through to the wildcard match on the name field.
    ''' </summary>
    Public Function getWildCardSQL_Tag_Value(ByVal vFieldName As String, ByVal vFieldID As String, ByVal vSearchingTextBox As TextBox) As String
        Dim vSQL As String = ""
        Dim vTestVal As String = ""

        With vSearchingTextBox
            If vSearchingTextBox.Tag <> "" Then
                vSQL = " AND " & vFieldID & "  IN (" & vSearchingTextBox.Tag & ")"
            ElseIf Trim(vSearchingTextBox.Text) <> "" Then
                vSQL = " and (" & vFieldName & " like '" & Replace(Trim(.Text), "'", "''") & "%' or " & vFieldName & " like '%" & Replace(Trim(.Text), "'", "''") & "%' or " & vFieldName & " like '%" & Replace(Trim(.Text), "'", "''") & "') "
            End If
        End With
        Return vSQL
    End Function
    ''' <summary>
    ''' The text is tab-separated, so it pastes into spreadsheet columns. It has a title block
    ''' (report header, company, period, optional search line), then the visible column headers,
    ''' then one line per row. The clipboard is cleared first, so a failure part-way leaves it
    ''' empty, and the error is shown with Err.Number as the message box title.
    ''' </summary>
    Public Sub CopyGridDataToClipBoard(grd As DataGridView, ReportHadder As String, vDateFrom As Date, vDateTo As Date, Optional vSearchingParameters As String = "")
        On Error GoTo L0
        Clipboard.Clear()
        Dim I As Integer
        Dim J As Integer
        Dim Text As String

        Text = vbNewLine & vbTab & ReportHadder & vbNewLine
        Text = Text & vbNewLine & vbTab & "( " & CURRENT_COMP_NAME & " ) " & vbNewLine
        Text = Text & vbNewLine & vbTab & "FROM : " & vbTab & vDateFrom & vbTab & vbTab & "TO :" & vbTab & vDateTo & vbNewLine
        If vSearchingParameters <> "" Then
            Text = Text & vbTab & vSearchingParameters & vbNewLine
        End If
        With grd
            For I = 0 To .Columns.Count - 1
                If .Columns(I).Visible Then
                    Text = Text & .Columns(I).HeaderText & vbTab
                End If
            Next I
            Text = Text & vbNewLine
            For J = 0 To .Rows.Count - 1
                ' Only rows taller than 15 pixels are copied, so rows shrunk to 15 or less are
                ' left out of the output.
                If .Rows(J).Height > 15 Then
                    For I = 0 To .Columns.Count - 1
                        If .Columns(I).Visible Then
                            Text = Text & .Item(I, J).Value & vbTab
                        End If
                    Next I
                    Text = Text & vbNewLine
                End If
            Next J
            Clipboard.SetText(Text)
        End With
        Exit Sub
L0:
        MsgBox(Err.Description, MsgBoxStyle.Critical, Err.Number)
    End Sub
    ''' <summary>
    ''' The report file is loaded and the main table bound, plus a named subreport when one is
    ''' given. The print-options dialog is shown modally, and the result decides the output. Every
    ''' path except View closes and disposes the report and viewer; View keeps them alive because
    ''' the viewer form stays open without blocking. An error jumps to L0, which only shows a
    ''' message box.
    ''' </summary>
    Public Sub ShowReportWithDataSet(ByVal vReportName As String, ByVal vDT As DataTable, ByVal vExportFileName As String, Optional vSubReportName As String = "", Optional vSubDT As DataTable = Nothing)
        On Error GoTo L0
        Dim FR As New frmViewer
        Dim cryRpt As New CrystalDecisions.CrystalReports.Engine.ReportDocument
        cryRpt.Load(vReportName)
        cryRpt.SetDataSource(vDT)
        FR.CR.ReportSource = cryRpt
        If vSubReportName <> "" Then
            cryRpt.OpenSubreport(vSubReportName).SetDataSource(vSubDT)
        End If
        ' Both values are cleared before the dialog, so a closed dialog that sets nothing leads to
        ' the DONOTHING exit and no stale attachment name survives.
        vWhatShouldIDo = vCRType.DONOTHING
        ATTCHMENT_FILE_NAME = ""

        With frmPrintOptions
            .Activate()
            .ShowDialog()
            .Close()
        End With
        If vWhatShouldIDo = vCRType.DONOTHING Then
            cryRpt.Close()
            cryRpt.Dispose()
            FR.Dispose()
            Exit Sub
        End If
        Dim vFileName As String
        vFileName = vExportFileName
        If vWhatShouldIDo = vCRType.View Then
            FR.CR.Refresh()
            FR.Show()
        ElseIf vWhatShouldIDo = vCRType.Print Then
            FR.CR.Refresh()
            FR.CR.PrintReport()
        ElseIf vWhatShouldIDo = vCRType.Excel Then
            If IO.Directory.Exists(tempPathForExcel) = False Then IO.Directory.CreateDirectory(tempPathForExcel)
            cryRpt.ExportToDisk(CrystalDecisions.[Shared].ExportFormatType.Excel, tempPathForExcel & "" & vFileName & ".xls")
            Process.Start(tempPathForExcel & "" & vFileName & ".xls")
        ElseIf vWhatShouldIDo = vCRType.EXCEL_ONLY_DATA Then
            If IO.Directory.Exists(tempPathForExcel) = False Then IO.Directory.CreateDirectory(tempPathForExcel)
            cryRpt.ExportToDisk(CrystalDecisions.[Shared].ExportFormatType.ExcelRecord, tempPathForExcel & "" & vFileName & ".xls")
            Process.Start(tempPathForExcel & "" & vFileName & ".xls")
        ElseIf vWhatShouldIDo = vCRType.MAIL Then
            If IO.Directory.Exists(tempPathForPdf) = False Then IO.Directory.CreateDirectory(tempPathForPdf)
            cryRpt.ExportToDisk(CrystalDecisions.[Shared].ExportFormatType.PortableDocFormat, tempPathForPdf & "" & vFileName & ".pdf")
            ' The attachment path is written with ".Pdf" while the export used ".pdf". Windows
            ' paths ignore case, so both name the same file.
            ATTCHMENT_FILE_NAME = tempPathForPdf & "" & vFileName & ".Pdf"
            ' A subject the caller set beforehand through Email_Predefine_Text is kept. Otherwise
            ' the export name becomes the document type, and with all other arguments empty the
            ' generic template "<name> <company>" is used. An unset field (Nothing) compares equal
            ' to "" here.
            If ATTCHMENT_SUBJECT_EMAIL = "" Then
                Email_Predefine_Text(vExportFileName, "", "", "", "", "", "")
            End If
            Dim vObjEmailSMS As New frmEmailSender
            With vObjEmailSMS
                .Show()
                .Activate()
            End With
        ElseIf vWhatShouldIDo = vCRType.PDF Then
            If IO.Directory.Exists(tempPathForPdf) = False Then IO.Directory.CreateDirectory(tempPathForPdf)
            cryRpt.ExportToDisk(CrystalDecisions.[Shared].ExportFormatType.PortableDocFormat, tempPathForPdf & "" & vFileName & ".pdf")
            Process.Start(tempPathForPdf & "" & vFileName & ".pdf")
        ElseIf vWhatShouldIDo = vCRType.WORD Then
            If IO.Directory.Exists(tempPathForWord) = False Then IO.Directory.CreateDirectory(tempPathForWord)
            cryRpt.ExportToDisk(CrystalDecisions.[Shared].ExportFormatType.WordForWindows, tempPathForWord & "" & vFileName & ".Doc")
            Process.Start(tempPathForWord & "" & vFileName & ".Doc")
        End If
        If vWhatShouldIDo <> vCRType.View Then
            cryRpt.Close()
            cryRpt.Dispose()
            FR.Dispose()
        End If
        Exit Sub
L0:
        MsgBox(Err.Description, MsgBoxStyle.Critical, Err.Number)
    End Sub

    ''' <summary>
    ''' Subject and body are cleared, and then one template is chosen by priority. A voucher number
    ''' gives the reference template, a start date gives the period template, and anything else
    ''' gives the generic one. For example, type "Invoice", voucher "15" and date "x" give "Invoice
    ''' -REF- 15 -DT- x BY " followed by the company name. The recipient is set from vEmailIDAddress
    ''' in every branch.
    ''' </summary>
    Public Sub Email_Predefine_Text(ByVal vType As String, ByVal vAccName As String, ByVal vVoucherNo As String, ByVal vVoucherDate As String, ByVal vDateFrom As String, ByVal vDateto As String, ByVal vEmailIDAddress As String)
        ATTCHMENT_SUBJECT_EMAIL = ""
        ATTCHMENT_PARAGRAPH_TEXT = ""
        If vVoucherNo <> "" Then
            ATTCHMENT_EMAILID = vEmailIDAddress
            ATTCHMENT_SUBJECT_EMAIL = vType & " -REF- " & vVoucherNo & " -DT- " & vVoucherDate & " BY " & CURRENT_COMP_NAME
            ATTCHMENT_PARAGRAPH_TEXT = "Dear, " & vAccName & vbNewLine & _
            "Thank you for your BUSINESS." & vbNewLine & vbNewLine & "Your " & vType & _
            " -REF- " & vVoucherNo & " can be viewed, Printed or download as PDF file from the attchment" & vbNewLine & vbNewLine & "We look forward to doing more business with you." & vbNewLine & vbNewLine & vbNewLine & "Regards" & vbNewLine & CURRENT_COMP_NAME & vbNewLine & CURRENT_COMP_ADDRESS & vbNewLine & CURRENT_COMP_PHONENO
        ElseIf vDateFrom <> "" Then
            ATTCHMENT_EMAILID = vEmailIDAddress
            ATTCHMENT_SUBJECT_EMAIL = vType & " FROM: " & vDateFrom & " TO: " & vDateto & " " & CURRENT_COMP_NAME
            ATTCHMENT_PARAGRAPH_TEXT = "Dear, " & vAccName & vbNewLine & _
            "Its been a great experience working with you." & vbNewLine & vbNewLine & "Attched " & vType & " can be viewed, Printed or download as PDF file." & vbNewLine & vbNewLine & "For the period between " & vDateFrom & " to " & vDateto & " " & vbNewLine & "If you have any question, just drop us an email or call us." & vbNewLine & vbNewLine & vbNewLine & "Regards" & vbNewLine & CURRENT_COMP_NAME & vbNewLine & CURRENT_COMP_ADDRESS & vbNewLine & CURRENT_COMP_PHONENO
        Else
            ATTCHMENT_EMAILID = vEmailIDAddress
            ATTCHMENT_SUBJECT_EMAIL = vType & " " & CURRENT_COMP_NAME
            ATTCHMENT_PARAGRAPH_TEXT = "Dear, " & vAccName & vbNewLine & vbNewLine & "Attched " & vType & " can be viewed, Printed or download as PDF file." & vbNewLine & vbNewLine & "Regards" & vbNewLine & CURRENT_COMP_NAME & vbNewLine & CURRENT_COMP_ADDRESS & vbNewLine & CURRENT_COMP_PHONENO
        End If
    End Sub

    ''' <summary>
    ''' The order is year, month, day, hour, minute, second, unpadded and without milliseconds, so
    ''' two calls within the same second return the same text.
    ''' </summary>
    Public Function GetCurrentDateTimeWithoutSpace() As String
        Return DateTime.Now.Year & DateTime.Now.Month & DateTime.Now.Day & DateTime.Now.Hour & DateTime.Now.Minute & DateTime.Now.Second 'This will retive current date and time without Spaces
    End Function

End Module
