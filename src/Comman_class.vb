' Shared helpers for a Windows Forms program on SQL Server: key-press filters, employee lookup by
' code, date and text helpers, duplicate and next-ID checks built as SQL text, grid column setup
' with per-user saved widths, combo filling from a table, and input checks that show a message box
' and focus the control. Most database calls go through Return_DataSet, Execute_Scalar and
' ExecuteNonQuery, which call connectionString on the shared conn before running, while the _Conn
' variants run on a command the caller supplies. getEmpDetailOnCodeTextChange returns nothing and
' writes its result into the public employee fields, so callers set IS_RESALL first and read those
' fields afterwards. GetGridSettings, SaveGridSettings and ResetGridColumnsWidth all work on the
' GridSettings rows keyed by form name, grid name and CURRENT_USER_ID.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Collections
Imports System.Math
Partial Public Class Comman_class
    ''' <summary>
    ''' Filled by getEmpDetailOnCodeTextChange; set to "" or 0 when no row matches, and left
    ''' unchanged when the code is empty or not six characters long.
    ''' </summary>
    Public Emp_ID, EMP_NAME, FATHERNAME As String, DEPT_NAME, DESIG_NAME, UNIT As String
    ''' <summary>
    ''' When False, the employee lookup also excludes resigned, hidden and category 'N' rows; set it
    ''' to True before the lookup to search every employee.
    ''' </summary>
    Public DESIG_ID, DEPT_ID, UNIT_ID As Integer, IS_RESALL As Boolean
    ''' <summary>
    ''' Call from a KeyPress handler: digits 48 to 57 pass, Delete (127), Backspace (8) and Enter
    ''' (13) are let through, and every other key is suppressed.
    ''' </summary>
    Sub IntegerOnly(ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' The empty branch leaves Handled as it came in, which is False for a fresh key press, so
        ' these control keys still act.
        If Asc(e.KeyChar) = 127 Or Asc(e.KeyChar) = 8 Or Asc(e.KeyChar) = 13 Then

        ElseIf (Asc(e.KeyChar) > 47) And ((Asc(e.KeyChar) < 58)) Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Lets through a to z (97 to 122), A to Z (65 to 90), space, Backspace and Delete; VB binds
    ''' And tighter than Or, so the two letter ranges are tested separately. Enter is suppressed
    ''' here, unlike in IntegerOnly, and accented letters fall outside both ranges.
    ''' </summary>
    Sub AlphabaticOnly(ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If Asc(e.KeyChar) = 127 Or Asc(e.KeyChar) = 8 Or Asc(e.KeyChar) = 32 Then
        ElseIf (Asc(e.KeyChar) > 96) And (Asc(e.KeyChar) < 123) Or (Asc(e.KeyChar) > 64 And Asc(e.KeyChar) < 91) Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Suppresses only the apostrophe (39); every other key, control keys included, is let through.
    ''' </summary>
    Sub AvoidSingleQuote(ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If Asc(e.KeyChar) = 39 Then
            e.Handled = True
        Else
            e.Handled = False
        End If
    End Sub
    Sub getEmpDetailOnCodeTextChange(ByVal strCode As String)
        ' Exact length is required: a five-character code such as "00012" returns with every
        ' employee field keeping its old value.
        If strCode = "" Then Exit Sub

        If strCode.Length = 6 Then
            Dim vsql As String, rsEmp As DataSet
            vsql = "" : rsEmp = New DataSet
            ' Doubling any quote keeps the code inside the SQL string literal.
            vsql = "SELECT * FROM VW_EMPDETAIL WHERE EMP_CODE = '" & Replace(strCode, "'", "''") & "'"

            ' Appended after the closing quote of the code, so it needs its leading space.
            If IS_RESALL = False Then vsql = vsql & " and IS_RESIGNED = 'N' AND IS_HIDE = 'N' AND EMP_CATEGORY <> 'N' "

            rsEmp = comman_cls_obj.Return_DataSet(vsql)
            ' Only the first row is read when several match.
            If rsEmp.Tables(0).Rows.Count > 0 Then
                ' Emp_ID is a String but the "N" type returns 0 on NULL, so a NULL EMP_ID leaves
                ' Emp_ID as "0" rather than "".
                Emp_ID = comman_cls_obj.chk_Null_Value(rsEmp.Tables(0).Rows(0).Item("EMP_ID"), "N")
                EMP_NAME = comman_cls_obj.chk_Null_Value(rsEmp.Tables(0).Rows(0).Item("EMP_NAME"), "S")

                ' A non-empty HUSBANDNAME takes precedence; FATHERNAME is used only when
                ' HUSBANDNAME is NULL or empty.
                If comman_cls_obj.chk_Null_Value(rsEmp.Tables(0).Rows(0).Item("HUSBANDNAME"), "S") <> "" Then
                    FATHERNAME = comman_cls_obj.chk_Null_Value(rsEmp.Tables(0).Rows(0).Item("HUSBANDNAME"), "S")
                Else
                    FATHERNAME = comman_cls_obj.chk_Null_Value(rsEmp.Tables(0).Rows(0).Item("FATHERNAME"), "S")
                End If

                DEPT_NAME = comman_cls_obj.chk_Null_Value(rsEmp.Tables(0).Rows(0).Item("DEPT_NAME"), "S")
                DESIG_NAME = comman_cls_obj.chk_Null_Value(rsEmp.Tables(0).Rows(0).Item("DESIG_NAME"), "S")
                UNIT = comman_cls_obj.chk_Null_Value(rsEmp.Tables(0).Rows(0).Item("CMP_UNITNAME"), "S")

                DEPT_ID = comman_cls_obj.chk_Null_Value(rsEmp.Tables(0).Rows(0).Item("DEPT_ID"), "N")
                DESIG_ID = comman_cls_obj.chk_Null_Value(rsEmp.Tables(0).Rows(0).Item("DESIG_ID"), "N")
                UNIT_ID = comman_cls_obj.chk_Null_Value(rsEmp.Tables(0).Rows(0).Item("CMP_UNIT_ID"), "N")
            Else
                ' No matching row clears every field, so callers can test Emp_ID = "" to detect an
                ' unknown code.
                Emp_ID = "" : EMP_NAME = "" : FATHERNAME = ""
                DEPT_NAME = "" : DESIG_NAME = "" : UNIT = ""
                DEPT_ID = 0 : DESIG_ID = 0 : UNIT_ID = 0
            End If
        End If
    End Sub
    ''' <summary>
    ''' Builds a date in year 1 only to format its month with the current culture, so 3 gives
    ''' "March" under an English culture. A month outside 1 to 12 makes the DateTime constructor
    ''' throw, and the Catch returns "".
    ''' </summary>
    Function GetMonthName(ByVal monthNum As Integer) As String
        Try
            Dim thisDate As New DateTime(1, monthNum, 1)
            Return thisDate.ToString("MMMM")
        Catch ex As Exception
            Return ""
        End Try

    End Function
    ''' <summary>
    ''' Joins the parts as day/month/year text and parses it with Convert.ToDateTime, which follows
    ''' the current culture, so the result depends on that culture reading the day first. For
    ''' example, month 3 and DAY 7 become "07/03/" plus the year, which is 7 March in a day-first
    ''' culture. An impossible day such as 31 in month 4 makes the parse throw to the caller.
    ''' </summary>
    Public Function get_DateFromYearAndMonth(ByVal month As Integer, ByVal year As Integer, ByVal DAY As Integer) As Date
        Dim date_as_string As String, dateVal As Date
        Dim totalDaysInMonth As Integer = 0


        Dim strMonth, strYear, strDay As String
        ' Implicit Integer to String conversion, so the length checks below count digits.
        strMonth = month
        strYear = year
        strDay = DAY
        If strMonth.ToString.Length < 2 Then
            strMonth = "0" + strMonth
        End If


        If strDay.ToString.Length < 2 Then
            strDay = "0" + strDay
        End If

        date_as_string = strDay & "/" & strMonth & "/" & strYear
        dateVal = Convert.ToDateTime(date_as_string)


        Return dateVal
    End Function
    ''' <summary>
    ''' Drops only the ASCII space; tabs and other whitespace stay, so "a b\tc" becomes "ab\tc", and
    ''' an empty input returns "".
    ''' </summary>
    Function RemoveAllSpaces(ByVal InputString As String) As String
        Dim MaxLenght As Long, LoopVir As Long
        Dim GetIndvidualChar As String, OutputStr As String
        MaxLenght = Len(InputString)
        OutputStr = ""
        For LoopVir = 1 To MaxLenght
            GetIndvidualChar = Mid(InputString, LoopVir, 1)
            If GetIndvidualChar <> " " Then
                OutputStr = OutputStr & GetIndvidualChar
            End If
        Next LoopVir
        Return OutputStr
    End Function
    Private Function ToSqlNumber(ByVal value As String) As String
        ' Reading with the invariant culture and writing back means only numeric text reaches the
        ' SQL. "12.50" stays "12.50" because Decimal keeps its scale, and "1e3" becomes "1000".
        ' Text with a comma or a letter throws FormatException.
        Return Decimal.Parse(value, System.Globalization.NumberStyles.Float, System.Globalization.CultureInfo.InvariantCulture).ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function
    Public Function chk_Duplicate(ByVal tblName As String, ByVal fld_Name As String, ByVal MatchValue As String, ByVal Datatype As String) As Boolean ' Type N - NUMBER , S - String
        ' The table and field names are inserted as given, so they must come from the calling
        ' code.
        Dim strSql As String = "Select count(*) from " + tblName + " Where " : Dim intCount As Integer
        ' "S" quotes the value with quotes doubled, "N" writes it through ToSqlNumber, and the
        ' result is True when COUNT(*) is at least one.
        If Datatype = "S" Then
            strSql = strSql & "" & fld_Name & "='" & Replace(MatchValue, "'", "''") & "'"
        ElseIf Datatype = "N" Then
            strSql = strSql & "" & fld_Name & "=" & ToSqlNumber(MatchValue)
        End If
        intCount = Convert.ToInt32(comman_cls_obj.Execute_Scalar(strSql))
        If intCount > 0 Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Used when editing. A positive PrimaryKeyValue_or_ID excludes the record being edited, so ID
    ''' 5 adds " and &lt;PrimaryKeyFieldName&gt; &lt;&gt; 5", while 0 or less checks every row, as
    ''' for a new record. vWHERE is appended with no separator, so it must be "" or start with "
    ''' AND".
    ''' </summary>
    Public Function chk_Duplicate(ByVal tblName As String, ByVal fld_Name As String, ByVal MatchValue As String, ByVal Datatype As String, ByVal PrimaryKeyValue_or_ID As Integer, PrimaryKeyFieldName As String, vWHERE As String) As Boolean ' Type N - NUMBER , S - String
        Dim strSql As String = "Select count(*) from " + tblName + " Where " : Dim intCount As Integer
        If Datatype = "S" Then
            strSql = strSql & "" & fld_Name & "='" & Replace(MatchValue, "'", "''") & "'"
        ElseIf Datatype = "N" Then
            strSql = strSql & "" & fld_Name & "=" & ToSqlNumber(MatchValue)
        End If
        If PrimaryKeyValue_or_ID > 0 Then
            strSql = strSql & " and " & PrimaryKeyFieldName & " <> " & PrimaryKeyValue_or_ID
        End If
        strSql &= vWHERE
        intCount = Convert.ToInt32(comman_cls_obj.Execute_Scalar(strSql))
        If intCount > 0 Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Reads the database server's clock through getDate(), not the local machine's, so all clients
    ''' share one time source.
    ''' </summary>
    Public Function get_ServerDate() As DateTime
        Dim strSql As String = "Select getDate()"
        Return Convert.ToDateTime(comman_cls_obj.Execute_Scalar(strSql))
    End Function
    ''' <summary>
    ''' Runs on the caller's command, so it takes part in that command's connection and transaction;
    ''' it overwrites the command's CommandText and CommandType.
    ''' </summary>
    Public Function get_ServerDate_Conn(ByVal cmd As SqlCommand) As DateTime
        Dim strSql As String = "Select getDate()"
        Return Convert.ToDateTime(comman_cls_obj.Execute_Scalar_Conn(cmd, strSql))
    End Function
    'Function To get Complete Round Up by 1 if Value is Greter Then 0
    Public Function get_CompleteRoundOff(ByVal decimalValue As String) As Integer
        ' Works on the text, so the separator must be "." and the value is truncated, not rounded.
        ' "12.01" gives 13, "12.00" gives 12 because Val("00") is 0, "12" gives 12, and "12,5"
        ' gives 12 because Val stops at the comma.
        Dim arrDecimalPoint() As String = decimalValue.Split(".")
        If arrDecimalPoint.Length > 1 Then
            If Val(arrDecimalPoint(1)) > 0 Then
                Return CInt(Val(arrDecimalPoint(0)) + 1)
            Else
                Return CInt(Val(arrDecimalPoint(0)))
            End If
        Else
            Return CInt(Val(arrDecimalPoint(0)))
        End If
    End Function
    Public Function returnDatasetWithSp(ByVal slist As SortedList, ByVal SpName As String) As DataSet
        Dim ds As DataSet = Nothing
        Try
            Dim Cmd As New SqlCommand
            Dim i As Integer = 0, ent As DictionaryEntry
            Cmd.CommandText = SpName
            Cmd.CommandType = CommandType.StoredProcedure
            ' Uses the shared conn without calling connectionString first, so conn must already be
            ' set up; Fill opens a closed connection itself and closes it again.
            Cmd.Connection = conn
            Cmd.Parameters.Clear()
            For Each ent In slist
                ' A Nothing value makes ToString throw, which lands in the Catch.
                Cmd.Parameters.AddWithValue(ent.Key.ToString, ent.Value.ToString)
            Next
            ds = New DataSet
            Dim da As New SqlDataAdapter(Cmd)
            da.Fill(ds)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Return ds
    End Function
    ''' <summary>
    ''' vcolWidth is Long and is narrowed to the column's Integer width. The check-box path ignores
    ''' vAlignment and vBackColor, and only the text path applies them.
    ''' </summary>
    Public Sub AddGridCol(ByVal vgrd As DataGridView, ByVal vColName As String, ByVal vColHadder As String, ByVal vcolWidth As Long, ByVal vReadOnly As Boolean, _
                     Optional ByVal vSortMode As DataGridViewColumnSortMode = DataGridViewColumnSortMode.Automatic, Optional ByVal vVisible As Boolean = True, Optional ByVal vCheckBox As Boolean = False, _
                     Optional ByVal vAlignment As DataGridViewContentAlignment = DataGridViewContentAlignment.BottomLeft, _
                     Optional ByVal vBackColor As System.Drawing.Color = Nothing)

        'if Checkbox = True when do not supply  vAlignment, vBackColor,
        If vCheckBox Then
            Dim Col As DataGridViewCheckBoxColumn = New DataGridViewCheckBoxColumn

            Col.Width = vcolWidth
            Col.ReadOnly = vReadOnly
            Col.SortMode = vSortMode
            Col.HeaderText = vColHadder
            Col.Name = vColName
            Col.Visible = vVisible
            vgrd.Columns.Add(Col)
        Else
            ' This overload creates a text box column named vColName, which the lines below look
            ' up by that name.
            vgrd.Columns.Add(vColName, vColHadder)
            ' .NET raises a width under MinimumWidth to the minimum; Mono throws, so the minimum is given here.
            vgrd.Columns(vColName).Width = Math.Max(vcolWidth, vgrd.Columns(vColName).MinimumWidth)
            vgrd.Columns(vColName).ReadOnly = vReadOnly
            vgrd.Columns(vColName).SortMode = vSortMode
            vgrd.Columns(vColName).Visible = vVisible
            vgrd.Columns(vColName).DefaultCellStyle.Alignment = vAlignment
            ' Color.Empty, the default, keeps the grid's own back colour.
            If vBackColor <> Nothing Then
                vgrd.Columns(vColName).DefaultCellStyle.BackColor = vBackColor
            End If
        End If
    End Sub
    ''' <summary>
    ''' Removing the saved rows means the next GetGridSettings finds nothing and the designed widths
    ''' stay.
    ''' </summary>
    Public Sub ResetGridColumnsWidth(ByVal f As Form, ByVal GRD As DataGridView)
        Dim Query As String
        Query = "DELETE FROM GridSettings WHERE FormName = '" & f.Name & "' " _
                & " AND GridControlName = '" & GRD.Name & "' " _
                & " AND UserID = " & CURRENT_USER_ID

        ExecuteNonQuery(Query)
    End Sub
    ''' <summary>
    ''' Call after the columns exist. Saved rows are matched to columns by name, not by ColNumber,
    ''' so reordered columns still get their own width, and rows naming a column that no longer
    ''' exists are skipped.
    ''' </summary>
    Public Sub GetGridSettings(ByVal vForm As Form, ByVal vGrid As DataGridView)
        comman_cls_obj.connectionString(conn)
        Dim strSQL As String = "SELECT * FROM GridSettings WHERE FormName = '" & vForm.Name & "'" _
                                & " AND GridControlName = '" & vGrid.Name & "'" _
                                & " AND UserID = " & CURRENT_USER_ID _
                                & " ORDER BY ColNumber"
        Dim ds As New DataSet
        Dim da As New SqlDataAdapter(strSQL, conn)
        da.Fill(ds)

        For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
            For j As Integer = 0 To vGrid.Columns.Count - 1
                If vGrid.Columns(j).Name = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(i).Item("ColName"), "S") Then
                    ' Stops at the first column with that name.
                    vGrid.Columns(j).Width = ds.Tables(0).Rows(i).Item("ColWidth")
                    Exit For
                End If
            Next j
        Next i

        da = Nothing : ds = Nothing
    End Sub
    ''' <summary>
    ''' Replaces the user's saved layout: it deletes the old rows, then inserts one row per column,
    ''' hidden ones included, with its index, width and name.
    ''' </summary>
    Public Sub SaveGridSettings(ByVal vForm As Form, ByVal vGrid As DataGridView)
        ' On any error the remaining statements are skipped and a message box is shown. The DELETE
        ' is not rolled back, so a failure partway leaves only the columns inserted before it.
        On Error GoTo SaveGridError
        comman_cls_obj.connectionString(conn)

        Dim i As Integer, strSQL As String

        strSQL = "DELETE FROM GridSettings WHERE FormName = '" & vForm.Name & "'" _
                & " AND GridControlName = '" & vGrid.Name & "'" _
                & " AND UserID = " & CURRENT_USER_ID
        ExecuteNonQuery(strSQL)

        With vGrid
            For i = 0 To .ColumnCount - 1
                strSQL = "INSERT INTO GridSettings (FormName, GridControlName, ColNumber, ColWidth, UserID, ColName)" _
                        & " VALUES ('" & vForm.Name & "', '" & vGrid.Name & "', " _
                        & i & ", " & .Columns(i).Width & ", " & CURRENT_USER_ID _
                        & ", '" & vGrid.Columns(i).Name & "') "
                ExecuteNonQuery(strSQL)
            Next i
        End With

        Exit Sub
SaveGridError:
        MsgBox(Err.Description, MsgBoxStyle.Critical, Err.Number)
    End Sub
    ''' <summary>
    ''' WHERE is appended after one space exactly as given, so it must include the WHERE keyword
    ''' itself, while vOrderBY gets ORDER BY added here. ItemName is shown and ItemData becomes the
    ''' SelectedValue.
    ''' </summary>
    Public Sub AddComboData(ByVal ComboName As ComboBox, ByVal TableName As String, ByVal ItemName As String, ByVal ItemData As String, _
                       ByVal WHERE As String, ByVal vSelectAll As Boolean, ByVal vDistinctRecord As Boolean, ByVal vOrderBY As String, _
                       Optional ByVal vAddBlank As Boolean = False)
        Try
            Dim ds As DataSet, strSQL As String, drAll As DataRow, drBlank As DataRow

            strSQL = "SELECT " & IIf(vDistinctRecord, " DISTINCT ", " ") & "" & ItemName & ", " _
                    & ItemData & " FROM " & TableName

            If WHERE <> "" Then strSQL = strSQL & " " & WHERE
            If vOrderBY <> "" Then strSQL = strSQL & " ORDER BY " & vOrderBY

            ds = comman_cls_obj.Return_DataSet(strSQL)

            ComboName.DataSource = ds.Tables(0)
            ComboName.ValueMember = ItemData
            ComboName.DisplayMember = ItemName

            ' The "--SELECT ALL--" row with value 0 goes at index 0 and wins over vAddBlank;
            ' otherwise vAddBlank adds an empty row with value 0. Both require the ItemData column
            ' to accept 0.
            If vSelectAll Then
                drAll = ds.Tables(0).NewRow()
                drAll(ItemData) = 0
                drAll(ItemName) = "--SELECT ALL--"
                ds.Tables(0).Rows.InsertAt(drAll, 0)

                ComboName.DataBindings.Add("DataSource", ds, ds.Tables(0).TableName)
                ComboName.DataBindings.Clear()
            ElseIf vAddBlank Then
                drBlank = ds.Tables(0).NewRow()
                drBlank(ItemData) = 0
                drBlank(ItemName) = ""
                ds.Tables(0).Rows.InsertAt(drBlank, 0)

                ComboName.DataBindings.Add("DataSource", ds, ds.Tables(0).TableName)
                ComboName.DataBindings.Clear()
            End If
            ComboName.Refresh()
            ComboName.ItemHeight = 4
        Catch ex As Exception


            MsgBox(ex.Message)

        End Try
        ' Runs even after an error, selecting the first item, which is the added select-all or
        ' blank row when one was requested.
        If ComboName.Items.Count > 0 Then ComboName.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' Does nothing when frm is Nothing; otherwise the new tab page is given the form's Name.
    ''' </summary>
    Public Sub AddFormTab(ByVal frm As System.Windows.Forms.Form)
        If Not IsNothing(frm) Then
            mdiNew.tabForms.TabPages.Add(frm)
            mdiNew.tabForms.TabPages(frm).Name = frm.Name
        End If
    End Sub
    ''' <summary>
    ''' True when another row already holds vValue in vFieldName. The value is always compared as
    ''' quoted text, and the row whose vID_FieldName equals vSkipSerialNo is ignored, so pass the
    ''' edited record's ID, or 0 for a new record when IDs start at 1, as get_MaxID gives. vWhereSQL
    ''' follows a space and must start with AND.
    ''' </summary>
    Public Function isDuplicate(ByVal vTableName As String, ByVal vFieldName As String, ByVal vValue As String, _
                           ByVal vID_FieldName As String, ByVal vSkipSerialNo As Long, Optional ByVal vWhereSQL As String = "", _
                           Optional ByVal vMsg As String = "") As Boolean

        Dim strSQL As String, ds As DataSet, vReturn As Boolean
        strSQL = "select " & vFieldName & " from " & vTableName & " where " & vFieldName & " = '" & Replace(vValue, "'", "''") & "' and " _
                & vID_FieldName & " <> " & vSkipSerialNo & " " & vWhereSQL
        ds = comman_cls_obj.Return_DataSet(strSQL)

        If ds.Tables(0).Rows.Count > 0 Then
            vReturn = True
            ' The message is shown only when vMsg is given, so a caller can check silently.
            If vMsg <> "" Then MsgBox(vMsg, MsgBoxStyle.Critical, "Duplicate")
        Else
            vReturn = False
        End If

        Return vReturn
    End Function
    ''' <summary>
    ''' Copies the check box's state into column vCOL of every row.
    ''' </summary>
    Public Sub SelectAllGridCheckBoxes(ByVal vGrd As DataGridView, ByVal chkBox As CheckBox, ByVal vCOL As Short)
        Dim I As Integer
        With vGrd
            For I = 0 To .Rows.Count - 1
                If chkBox.Checked = True Then
                    .Item(vCOL, I).Value = True
                Else
                    .Item(vCOL, I).Value = False
                End If
            Next
        End With
    End Sub
    ''' <summary>
    ''' Whitespace-only text counts as blank. The return is False on failure, so callers stop when
    ''' it returns False.
    ''' </summary>
    Public Function checkBlankTextBox(ByVal vBox As TextBox, ByVal vMsg As String) As Boolean
        If Trim(vBox.Text) = "" Then
            MsgBox(vMsg, MsgBoxStyle.Critical, "Blank")
            vBox.Focus()
            Return False
        Else
            Return True
        End If
    End Function
    Public Function checkBlankTextBoxTag(ByVal vBox As TextBox, ByVal vMsg As String) As Boolean
        ' Val of a Tag of "" or "0" is 0, so a box emptied by clear_all fails this check until a
        ' lookup stores a non-zero ID in its Tag.
        If Val(vBox.Tag) = 0 Then
            MsgBox(vMsg, MsgBoxStyle.Critical, "Blank")
            vBox.Focus()
            Return False
        Else
            Return True
        End If
    End Function
    Public Function checkComboSelection(ByVal vBox As ComboBox, ByVal vMsg As String) As Boolean
        ' -1 is the state clear_all leaves, while the select-all or blank row added by
        ' AddComboData is index 0 and passes.
        If vBox.SelectedIndex = -1 Then
            MsgBox(vMsg, MsgBoxStyle.Critical, "Blank")
            vBox.Focus()
            Return False
        Else
            Return True
        End If
    End Function
    ''' <summary>
    ''' True as soon as one row's cell in column cOlNo equals True; only when none does is the
    ''' message shown and the grid focused.
    ''' </summary>
    Public Function isCheckedBoxInGrid(ByVal vGrd As DataGridView, ByVal cOlNo As Short, ByVal vMSG As String) As Boolean
        Dim i As Short
        isCheckedBoxInGrid = False
        For i = 0 To vGrd.Rows.Count - 1
            If vGrd(cOlNo, i).Value = True Then
                isCheckedBoxInGrid = True
                Exit For
            End If
        Next
        If isCheckedBoxInGrid = False Then
            MsgBox(vMSG, MsgBoxStyle.Critical, "Invalid")
            vGrd.Focus()
        End If
    End Function
    ''' <summary>
    ''' Passes when at least one row, not every row, has a value: "S" needs a non-empty cell and "N"
    ''' needs Val to be non-zero, so a column holding only "0" fails. Any other type string always
    ''' fails with the message.
    ''' </summary>
    Public Function checkBlankGridCell(ByVal vGrd As DataGridView, ByVal cOlNo As Short, ByVal vMSG As String, ByVal Type_S_or_N As String) As Boolean
        Dim i As Short
        checkBlankGridCell = False
        ' For As String Datatype
        If Type_S_or_N = "S" Then
            For i = 0 To vGrd.Rows.Count - 1
                If vGrd(cOlNo, i).Value <> "" Then
                    checkBlankGridCell = True
                    Exit For
                End If
            Next


            ' For As Double DataType
        ElseIf Type_S_or_N = "N" Then
            For i = 0 To vGrd.Rows.Count - 1
                If Val(vGrd(cOlNo, i).Value) <> 0 Then
                    checkBlankGridCell = True
                    Exit For
                End If
            Next
        End If

        If checkBlankGridCell = False Then
            MsgBox(vMSG, MsgBoxStyle.Critical, "Invalid")
            vGrd.Focus()
        End If
    End Function

    Public Function checkBlankGridCellInRow(ByVal vGrd As DataGridView, ByVal cOlNo As Short, ByVal vMSG As String) As Boolean
        Dim i As Short
        checkBlankGridCellInRow = False
        ' For As String Datatype

        If vGrd(cOlNo, i).Value <> "" Then
            checkBlankGridCellInRow = True

        End If

        If checkBlankGridCellInRow = False Then
            MsgBox(vMSG, MsgBoxStyle.Critical, "Invalid")
            vGrd.Focus()
        End If
    End Function
    ''' <summary>
    ''' Cuts the text into pieces of vLineLength characters with no regard for word breaks, dropping
    ''' any space that would start a piece without counting it. Tracing "ab cd" with length 2: "ab"
    ''' fills piece 0, the space opens piece 1 and is removed, then "cd" fills it, giving {"ab",
    ''' "cd"}. An empty input returns one element that is Nothing.
    ''' </summary>
    Public Function SplitLineIntoArray(ByVal vMatter As String, ByVal vLineLength As Short) As Array
        Dim vLines() As String
        Dim vRowString As String, vSaveString As String, iChar As Short
        Dim curLength As Short, iRow As Short, iArray As Short
        vRowString = "" : vSaveString = "" : iChar = 0
        iRow = 0 : iArray = 0 : curLength = 0

        ReDim vLines(0)

        For iChar = 0 To vMatter.Length - 1

            ' A piece is closed only when the next character arrives, so text ending exactly at
            ' the limit adds no empty piece.
            If curLength = vLineLength Then

                ReDim Preserve vLines(UBound(vLines) + 1)
                iArray = iArray + 1 : curLength = 0
            End If
            vLines(iArray) = vLines(iArray) & vMatter.Substring(iChar, 1)


            If curLength = 0 And vMatter.Substring(iChar, 1) = " " Then
                vLines(iArray) = vLines(iArray).Substring(0, vLines(iArray).Length - 1)
            Else
                curLength = curLength + 1
            End If
        Next

        Return vLines
    End Function
    Public Function chk_Null_Value(ByVal vValue As Object, ByVal vType As String) As Object
        ' A NULL gives "" for "S", 0 for "N" and MinDate for "D"; any other value comes back as it is.
        If IsDBNull(vValue) OrElse IsNothing(vValue) Then
            If vType = "N" Then Return 0
            If vType = "D" Then Return CDate(MinDate)
            Return ""
        End If
        Return vValue
    End Function
    ''' <summary>
    ''' vConn is ByRef, so Connection.connectionString can assign a new connection to the caller's
    ''' variable.
    ''' </summary>
    Public Sub connectionString(ByRef vConn As SqlConnection)
        Connection.connectionString(vConn)
    End Sub
    Public Function Return_DataSet(ByVal vSql As String) As DataSet
        connectionString(conn)
        ' A new command on the shared conn is created for each call, so no parameters carry over
        ' between calls.
        Return Connection.Return_DataSet(New SqlCommand(vSql, conn))
    End Function
    Public Function Return_DataSet_Conn(ByVal vCmd As SqlCommand) As DataSet
        Return Connection.Return_DataSet(vCmd)
    End Function
    Public Function Execute_Scalar(ByVal vSql As String) As Object
        connectionString(conn)
        ' ExecuteScalar needs an open connection and returns the first column of the first row, or
        ' Nothing when there are no rows.
        Return New SqlCommand(vSql, conn).ExecuteScalar()
    End Function
    Public Function Execute_Scalar_Conn(ByVal vCmd As SqlCommand, ByVal vSql As String) As Object
        ' Replaces the caller's text and type but keeps its parameters, connection and
        ' transaction.
        vCmd.CommandText = vSql
        vCmd.CommandType = CommandType.Text
        Return vCmd.ExecuteScalar()
    End Function
    Public Sub ExecuteNonQuery(ByVal vSql As String)
        connectionString(conn)
        ' The SQL goes to ExecuteWithCommand with a fresh command on the shared conn, so no
        ' parameters from earlier calls are kept.
        ExecuteWithCommand(vSql, New SqlCommand("", conn))
    End Sub
    ''' <summary>
    ''' Runs the text on the caller's command, keeping its parameters and transaction; gives the
    ''' rows affected.
    ''' </summary>
    Public Function ExecuteNonQuery_Conn(ByVal vCmd As SqlCommand, ByVal vSql As String) As Integer
        vCmd.CommandText = vSql
        vCmd.CommandType = CommandType.Text
        Return vCmd.ExecuteNonQuery()
    End Function
    ''' <summary>
    ''' The next free value: the current maximum plus one, 1 on an empty table.
    ''' </summary>
    Public Function get_MaxID(ByVal tblName As String, ByVal fldName As String, ByVal WhereSql As String) As Long
        ' The maximum is read, not reserved: with a maximum of 41 the result is 42. WhereSql
        ' follows a space and must include its own WHERE keyword.
        Return Convert.ToInt64(Execute_Scalar("SELECT ISNULL(MAX(" & fldName & "),0) FROM " & tblName & " " & WhereSql)) + 1
    End Function
    Public Function get_MaxWithoutIncrement_Conn(ByVal tblName As String, ByVal fldName As String, ByVal vCmd As SqlCommand, ByVal WhereSql As String) As Long
        ' Unlike get_MaxID, no 1 is added here, the query runs on the caller's command, and the
        ' where text is passed before the command.
        Return GET_MAX_ID_CMD(tblName, fldName, WhereSql, vCmd)
    End Function
    ''' <summary>
    ''' Empties the text boxes, check boxes and combo selections in the collection and in the
    ''' controls inside it, such as the pickers.
    ''' </summary>
    Public Sub clear_all(ByVal vControls As Control.ControlCollection)
        ' A control that matches one of these types is not searched further; any other control
        ' with children, such as a panel or group box, is cleared recursively.
        For Each ctl As Control In vControls
            If TypeOf ctl Is TextBoxBase Then
                ctl.Text = ""
                ' Clearing the Tag too makes a later checkBlankTextBoxTag fail until a new ID is
                ' stored.
                ctl.Tag = ""
            ElseIf TypeOf ctl Is CheckBox Then
                CType(ctl, CheckBox).Checked = False
            ElseIf TypeOf ctl Is ComboBox Then
                CType(ctl, ComboBox).SelectedIndex = -1
            ElseIf ctl.HasChildren Then
                clear_all(ctl.Controls)
            End If
        Next
    End Sub
    Public Sub galSendKeys()

        ' Sends a Tab key press to the active window, moving focus to the next control in tab
        ' order.
        SendKeys.Send("{Tab}")
    End Sub
End Class
