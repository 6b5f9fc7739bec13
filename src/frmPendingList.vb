''' <summary>
''' Lists company return due dates, filters them and records each return's acknowledgement number
''' and date, which rolls that return forward to its next period. On load, GridSettings builds the
''' result grid grd and the column chooser grdCols, then the return-type list is filled. cmdShow or
''' F5 runs ShowData, which builds one SQL query from the search text, pickers, checked return types
''' and status, then fills grd with group header, spacer and detail rows. Clicking a row's Save cell
''' runs one transaction: it updates that return, deletes any row already at the next due date and
''' inserts the next period. The sql and ds fields are shared and overwritten by ShowData and the
''' save handler. Handlers address grd cells by hard-coded numbers that must match the grdEnum
''' column order.
''' </summary>
Public Class frmPendingList
    ''' <summary>
    ''' Holds the last statement built by ShowData or grd_CellMouseClick; each of them overwrites it
    ''' before running it.
    ''' </summary>
    Dim sql As String
    ''' <summary>
    ''' Result of the last query run by ShowData or grd_CellMouseClick; the save handler reads its
    ''' first row for the values copied into the next period.
    ''' </summary>
    Dim ds As DataSet
    ''' <summary>
    ''' Values match the order in which GridSettings adds columns, and the member names become the
    ''' column names. Numeric indexes used elsewhere, such as 9, 10, 11, 12 and 13, depend on these
    ''' positions, so reordering members breaks those handlers.
    ''' </summary>
    Private Enum grdEnum
        SNo = 0
        GroupName = 1
        PersonName = 2
        CompanyName = 3
        Pan = 4
        CompanyID = 5
        ReturnTypeID = 6
        GroupID = 7
        ReturnName = 8
        DueDate = 9
        AcknowladgeMentNo = 10
        AcknowDate = 11
        Action = 12
        Remarks = 13
    End Enum

    ''' <summary>
    ''' Adds grd's columns in grdEnum order, then fills grdCols with one row per enum member. Each
    ''' grdCols row holds that column's current visibility and its name. Load must call this before
    ''' GetGridPermissions so the columns exist.
    ''' </summary>
    Private Sub GridSettings()
        Connection.AddGridCol(grd, grdEnum.SNo.ToString, "S.No.", 30, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.MiddleCenter, FontStyle.Regular, False, Nothing, "")
        Connection.AddGridCol(grd, grdEnum.GroupName.ToString, "Group Name", 150, True, DataGridViewColumnSortMode.Automatic, False, False, DataGridViewContentAlignment.MiddleLeft, FontStyle.Bold, False, Nothing, "")
        Connection.AddGridCol(grd, grdEnum.PersonName.ToString, "Person Name", 150, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.MiddleLeft, FontStyle.Bold, False, Nothing, "")
        Connection.AddGridCol(grd, grdEnum.CompanyName.ToString, "Company Name", 150, True, DataGridViewColumnSortMode.Automatic, False, False, DataGridViewContentAlignment.MiddleLeft, FontStyle.Bold, False, Nothing, "")
        Connection.AddGridCol(grd, grdEnum.Pan.ToString, "PAN", 90, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.MiddleLeft, FontStyle.Bold, False, Nothing, "")

        Connection.AddGridCol(grd, grdEnum.CompanyID.ToString, "CompanyID", 30, True, DataGridViewColumnSortMode.Automatic, False, False, DataGridViewContentAlignment.BottomLeft, FontStyle.Regular, False, Nothing, "")
        Connection.AddGridCol(grd, grdEnum.ReturnTypeID.ToString, "ReturnTypeID", 30, True, DataGridViewColumnSortMode.Automatic, False, False, DataGridViewContentAlignment.BottomLeft, FontStyle.Regular, False, Nothing, "")
        Connection.AddGridCol(grd, grdEnum.GroupID.ToString, "GroupID", 30, True, DataGridViewColumnSortMode.Automatic, False, False, DataGridViewContentAlignment.BottomLeft, FontStyle.Regular, False, Nothing, "")

        Connection.AddGridCol(grd, grdEnum.ReturnName.ToString, "Return Name", 120, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.MiddleLeft, FontStyle.Bold, False, Nothing, "")
        Connection.AddGridCol(grd, grdEnum.DueDate.ToString, "Due Date", 100, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.MiddleLeft, FontStyle.Bold, False, Nothing, "")

        Connection.AddGridCol(grd, grdEnum.AcknowladgeMentNo.ToString, "Acknowladge No", 160, False, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.MiddleLeft, FontStyle.Bold, False, Nothing, "")
        Connection.AddGridCol(grd, grdEnum.AcknowDate.ToString, "Acknowladge Dt", 80, False, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.MiddleLeft, FontStyle.Bold, False, Nothing, "")

        ' The Action column shows the text "Save"; a click on it is handled by grd_CellMouseClick,
        ' which stores the acknowledgement.
        Connection.AddGridCol(grd, grdEnum.Action.ToString, "Save", 50, True, DataGridViewColumnSortMode.NotSortable, True, False, DataGridViewContentAlignment.MiddleRight, FontStyle.Underline, False, Nothing, "")
        Connection.AddGridCol(grd, grdEnum.Remarks.ToString, "Remarks", 150, False, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.MiddleLeft, FontStyle.Bold, False, Nothing, "")
        ' Rows are cleared before GetGridSettings applies the stored layout to the new columns.
        grd.Rows.Clear()
        comman_cls_obj.GetGridSettings(Me, grd)

        ' grdCols column 0 holds the visibility flag and column 1 holds the grd column name. The
        ' chooser handlers read both by these indexes.
        comman_cls_obj.AddGridCol(grdCols, "Add", "", 30, False, DataGridViewColumnSortMode.Automatic, True, True, DataGridViewContentAlignment.BottomLeft, Nothing)
        comman_cls_obj.AddGridCol(grdCols, "Columns", "Column List", 100, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, Nothing)
        grdCols.Rows.Clear()
        comman_cls_obj.GetGridSettings(Me, grdCols)

        Dim obj As grdEnum
        ' One chooser row per enum member, so the chooser lists every grd column, including the ID
        ' columns.
        For Each obj In [Enum].GetValues(GetType(grdEnum))
            grdCols.Rows.Add()
            ' Count - 2 addresses the row just added, which sits above the grid's trailing new-row
            ' placeholder. The flag copies the column's visibility as it stands after the stored
            ' settings are applied.
            grdCols.Item(0, grdCols.Rows.Count - 2).Value = IIf(grd.Columns.Item(obj.ToString).Visible, True, False)
            grdCols.Item(1, grdCols.Rows.Count - 2).Value = obj.ToString
        Next

        ' Standard styling is applied after all columns and rows exist.
        Connection.Grid_Standered_Setting(Me, grd, Connection.GridRowStyleColor.Reports)
        Connection.Grid_Standered_Setting(Me, grdCols, Connection.GridRowStyleColor.Reports)
    End Sub

    ''' <summary>
    ''' Needs at least one checked return type, otherwise it stops before querying. Result rows
    ''' arrive ordered by company name, then due date. A header row is written each time GroupID
    ''' differs from the previous row. Before every header except the first, a 2-pixel spacer row is
    ''' added. Company columns are filled only on the first detail row of each company. Example:
    ''' companies A (group 1), B (group 2) and C (group 1) give headers for group 1, group 2 and
    ''' group 1 again, because the order follows company names rather than groups.
    ''' </summary>
    Private Sub ShowData()
        grd.Rows.Clear()
        ' Last GroupID written as a header; 0 means no header yet. Rows whose GroupID is 0
        ' therefore each open a new header.
        Dim Group8 As Integer = 0
        ' SNo of the last company whose name, PAN and person columns were written. Later returns
        ' of the same company show only the return columns.
        Dim CompID8 As Integer = 0
        ' The result goes straight into the IN (...) clause below. An empty result means no return
        ' type is checked.
        Dim locationStr As String = MakeStringFromListBox(lstReturns)

        If locationStr = "" Then
            MsgBox("Select Location from list", MsgBoxStyle.Information, "Select Location") : Exit Sub
        End If

        Try
            ' The inner join to CompanyReturnDetails returns one result row per return-detail
            ' record and drops companies without any. The left join to the group master keeps
            ' companies that have no group. "where 1 = 1" lets each filter below be appended as an
            ' " and ..." clause.
            sql = " Select CM.* , CGM.Name GroupName, CGM.SNO GroupID, CRD.ReturnName, CRD.ReturnTypeID, CRD.DueDate, CRD.AcknowladgeNo, CRD.AcknowladgeDate, CRD.Remarks " & _
                  " from CompanyMaster CM Left outer join CompanyGroupMaster CGM on CM.GroupID  = CGM.SNo " & _
                  "                       Left Outer Join (Select Distinct CompanyID From ReturnDetails) RD on CM.SNo = RD.CompanyID " & _
                  "                       Inner Join CompanyReturnDetails CRD on CRD.CompID = CM.SNo  where 1 = 1  "


            ' All three search clauses read txtSearchDB. The flag arguments differ per call and
            ' are interpreted by getWildCardSQL.
            sql = sql & Connection.getWildCardSQL("cm.Pan", txtSearchDB, "Y", "Y")
            sql = sql & Connection.getWildCardSQL("cm.PersonName", txtSearchDB, "N", "Y")
            sql = sql & Connection.getWildCardSQL("cgm.Name", txtSearchDB, "N", "N")

            ' Val turns an unset picker tag into 0, which adds no filter. A positive value is
            ' appended as a number.
            If Val(LovGroup1.GAL_Tag) > 0 Then
                sql = sql & " and CM.GroupID = " & Val(LovGroup1.GAL_Tag)
            End If
            If Val(Lov_Accountant1.GAL_Tag) > 0 Then
                sql = sql & " and CM.AccountantID = " & Val(Lov_Accountant1.GAL_Tag)
            End If
            If Val(LovChartedAccountant1.GAL_Tag) > 0 Then
                sql = sql & " and CM.CAID = " & Val(LovChartedAccountant1.GAL_Tag)
            End If
            If Val(LovAdvocate1.GAL_Tag) > 0 Then
                sql = sql & " and CM.AdvocateID = " & Val(LovAdvocate1.GAL_Tag)
            End If
            If locationStr <> "" Then
                sql = sql & " AND CRD.ReturnTypeID IN (" & locationStr & ")"
            End If
            ' Index 0 adds no status filter. Index 1 keeps unacknowledged returns due within 30
            ' days of today, including overdue ones: a return due 10 days ago gives -10 and is
            ' kept, while one due in 45 days is excluded. Index 2 keeps only acknowledged returns.
            If cboStatus.SelectedIndex = 1 Then
                sql = sql & " and CRD.AcknowladgeNo = ''" & " and DATEDIFF(day, getdate(),CRD.DueDate) <= 30"
            ElseIf cboStatus.SelectedIndex = 2 Then
                sql = sql & " and CRD.AcknowladgeNo <> ''"
            End If
            ' The loop depends on this order: all rows of one company must be adjacent for the
            ' CompID8 check to print company details only once.
            sql = sql & " Order by cm.CompanyName, CRD.DueDate "

            ds = New DataSet
            ' The query result replaces the empty DataSet created on the line above.
            ds = comman_cls_obj.Return_DataSet(sql)
            If ds.Tables(0).Rows.Count <> 0 Then
                With grd
                    .Rows.Clear()
                    ' pb's range is set to 0 through the row count, and it is stepped once per
                    ' result row at the end of the loop.
                    pb.Value = 0
                    pb.Minimum = 0
                    pb.Maximum = ds.Tables(0).Rows.Count
                    Dim j As Integer = 0

                    For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
                        ' Starts a new header block when no group has been seen yet or when the
                        ' GroupID changes from the previous row.
                        If (Group8 = 0 Or Group8 <> ds.Tables(0).Rows(i).Item("GroupID")) Then
                            ' The spacer goes only between blocks, never above the first header.
                            If (Group8 > 0) Then
                                .Rows.Add()
                                ChangeRowcolour(grd, grd.Rows.Count - 1, Color.Blue, Color.Black, FontStyle.Regular)
                                .Rows(.Rows.Count - 1).Height = 2
                            End If
                            .Rows.Add()
                            ' The header row puts the company name in column 2 and GroupID in
                            ' column 7. j counts headers only, so S.No. numbers header blocks
                            ' rather than returns.
                            .Item(2, .Rows.Count - 1).Value = ds.Tables(0).Rows(i).Item("CompanyName")
                            .Item(7, .Rows.Count - 1).Value = ds.Tables(0).Rows(i).Item("GroupID")
                            .Item(0, .Rows.Count - 1).Value = j + 1
                            j += 1
                            Group8 = ds.Tables(0).Rows(i).Item("GroupID")
                            ChangeCellColour(grd, grd.Rows.Count - 1, 2, Software_Dark_Color, Color.Black, FontStyle.Bold)
                            '*************************************************************************************************************
                            .Rows.Add()

                            ' Company name, PAN, person and group columns appear only when the
                            ' company changes from the previous detail row.
                            If (CompID8 <> ds.Tables(0).Rows(i).Item("SNo")) Then
                                .Item(1, .Rows.Count - 1).Value = ds.Tables(0).Rows(i).Item("Groupname")
                                .Item(2, .Rows.Count - 1).Value = ds.Tables(0).Rows(i).Item("PersonName")
                                .Item(3, .Rows.Count - 1).Value = ds.Tables(0).Rows(i).Item("CompanyName")
                                .Item(4, .Rows.Count - 1).Value = ds.Tables(0).Rows(i).Item("PAN")
                                .Item(12, .Rows.Count - 1).Value = "Save"
                                CompID8 = ds.Tables(0).Rows(i).Item("SNo")
                            End If
                            ' Columns 5, 6 and 9 are the keys that the remarks and save handlers
                            ' read back to find the CompanyReturnDetails row. The due date is
                            ' shown as dd-MMM-yyyy and parsed back with CDate there.
                            .Item(5, .Rows.Count - 1).Value = ds.Tables(0).Rows(i).Item("SNo")
                            .Item(6, .Rows.Count - 1).Value = ds.Tables(0).Rows(i).Item("ReturnTypeID")
                            .Item(7, .Rows.Count - 1).Value = ds.Tables(0).Rows(i).Item("GroupID")
                            .Item(8, .Rows.Count - 1).Value = ds.Tables(0).Rows(i).Item("ReturnName")
                            .Item(9, .Rows.Count - 1).Value = Format(ds.Tables(0).Rows(i).Item("DueDate"), "dd-MMM-yyyy")
                            .Item(13, .Rows.Count - 1).Value = ds.Tables(0).Rows(i).Item("Remarks")
                            .Item(10, .Rows.Count - 1).Value = ds.Tables(0).Rows(i).Item("AcknowladgeNo")

                            ' If the stored acknowledgement date equals either fixed date tested
                            ' here, column 11 is left empty. The save handler inserts the first of
                            ' these dates into every new period, so new periods show no
                            ' acknowledgement date.
                            If CDate(ds.Tables(0).Rows(i).Item("AcknowladgeDate")) = "11/11/2099" Then
                            ElseIf CDate(ds.Tables(0).Rows(i).Item("AcknowladgeDate")) = "01/11/2099" Then
                            Else
                                .Item(11, .Rows.Count - 1).Value = Format(CDate(ds.Tables(0).Rows(i).Item("AcknowladgeDate")), "dd-MMM-yyyy")
                            End If
                            ' The due-date cell is red while no acknowledgement number is stored
                            ' and green once one exists.
                            If ds.Tables(0).Rows(i).Item("AcknowladgeNo") = "" Then
                                ChangeCellColour(grd, grd.Rows.Count - 1, 9, Color.Red, Color.White, FontStyle.Regular)
                            ElseIf ds.Tables(0).Rows(i).Item("AcknowladgeNo") <> "" Then
                                ChangeCellColour(grd, grd.Rows.Count - 1, 9, Color.Green, Color.White, FontStyle.Bold)
                            End If
                            .Item(12, .Rows.Count - 1).Value = "Save"
                            '*************************************************************************************************************
                        Else
                            ' Same group as the previous row: a detail row is added with no
                            ' header, filled the same way as in the branch above.
                            If Group8 = ds.Tables(0).Rows(i).Item("GroupID") Then
                                .Rows.Add()
                                '******************************************************************
                                If (CompID8 <> ds.Tables(0).Rows(i).Item("SNo")) Then
                                    .Item(1, .Rows.Count - 1).Value = ds.Tables(0).Rows(i).Item("Groupname")
                                    .Item(2, .Rows.Count - 1).Value = ds.Tables(0).Rows(i).Item("PersonName")
                                    .Item(3, .Rows.Count - 1).Value = ds.Tables(0).Rows(i).Item("CompanyName")
                                    .Item(4, .Rows.Count - 1).Value = ds.Tables(0).Rows(i).Item("PAN")
                                    .Item(12, .Rows.Count - 1).Value = "Save"
                                    CompID8 = ds.Tables(0).Rows(i).Item("SNo")
                                End If
                                .Item(5, .Rows.Count - 1).Value = ds.Tables(0).Rows(i).Item("SNo")
                                .Item(6, .Rows.Count - 1).Value = ds.Tables(0).Rows(i).Item("ReturnTypeID")
                                .Item(7, .Rows.Count - 1).Value = ds.Tables(0).Rows(i).Item("GroupID")
                                .Item(8, .Rows.Count - 1).Value = ds.Tables(0).Rows(i).Item("ReturnName")
                                .Item(9, .Rows.Count - 1).Value = Format(ds.Tables(0).Rows(i).Item("DueDate"), "dd-MMM-yyyy")
                                .Item(13, .Rows.Count - 1).Value = ds.Tables(0).Rows(i).Item("Remarks")
                                .Item(10, .Rows.Count - 1).Value = ds.Tables(0).Rows(i).Item("AcknowladgeNo")

                                If CDate(ds.Tables(0).Rows(i).Item("AcknowladgeDate")) = "11/11/2099" Then
                                ElseIf CDate(ds.Tables(0).Rows(i).Item("AcknowladgeDate")) = "01/11/2099" Then
                                Else
                                    .Item(11, .Rows.Count - 1).Value = Format(CDate(ds.Tables(0).Rows(i).Item("AcknowladgeDate")), "dd-MMM-yyyy")
                                End If
                                .Item(12, .Rows.Count - 1).Value = "Save"
                                If ds.Tables(0).Rows(i).Item("AcknowladgeNo") = "" Then
                                    ChangeCellColour(grd, grd.Rows.Count - 1, 9, Color.Red, Color.White, FontStyle.Regular)
                                ElseIf ds.Tables(0).Rows(i).Item("AcknowladgeNo") <> "" Then
                                    ChangeCellColour(grd, grd.Rows.Count - 1, 9, Color.Green, Color.White, FontStyle.Bold)
                                End If
                                Group8 = ds.Tables(0).Rows(i).Item("GroupID")
                            End If
                        End If
                        ' The guard keeps the value from exceeding Maximum.
                        If pb.Value < pb.Maximum Then pb.Value += 1
                    Next
                End With
            Else
                MsgBox("There is no data", MsgBoxStyle.Information)
            End If

        Catch ex As Exception
            ' Any failure while querying or filling the grid is shown as a message; rows already
            ' added stay in the grid.
            MsgBox(ex.Message)
        End Try

    End Sub
    Private Sub SaveLayoutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaveLayoutToolStripMenuItem.Click
        ' Stores the current layout of grd for this form so later GetGridSettings calls restore
        ' it.
        comman_cls_obj.SaveGridSettings(Me, grd)
    End Sub

    Private Sub ResetLayoutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ResetLayoutToolStripMenuItem.Click
        comman_cls_obj.ResetGridColumnsWidth(Me, grd)
    End Sub

    Private Sub cmdExit_Click(sender As Object, e As EventArgs) Handles cmdExit.Click
        ' Closes only after the user confirms with Yes.
        If MsgBox("Do you want to Exit?", MsgBoxStyle.Information + vbYesNo, "Exit") = vbYes Then
            Me.Close()
        End If
    End Sub

    Private Sub cmdAdd_Click(sender As Object, e As EventArgs) Handles cmdAdd.Click
        ' The form opens only with ADD permission. Any open default instance is closed first, so
        ' the tab gets a fresh form.
        If comman_cls_obj.GetFormPermission("ADD", frmAdvanceTaxEntry.Name, "Y") Then
            frmAdvanceTaxEntry.Close()
            Connection.comman_cls_obj.AddFormTab(frmAdvanceTaxEntry)
        End If
    End Sub

    Private Sub cmdShow_Click(sender As Object, e As EventArgs) Handles cmdShow.Click
        ' ShowData reports its own query errors in a message box instead of throwing them, so FREE
        ' runs after BUSY.
        comman_cls_obj.BUSY()
        ShowData()
        comman_cls_obj.FREE()
    End Sub

    ''' <summary>
    ''' Resets the header panel's controls and empties the grid; the database is not touched.
    ''' </summary>
    Private Sub ClearFields()
        comman_cls_obj.clear_all(PanelHeader.Controls)
        grd.Rows.Clear()
    End Sub
    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        ClearFields()
    End Sub

    ''' <summary>
    ''' Escape closes the form and Enter is turned into Tab. F5 reruns ShowData directly, without
    ''' the BUSY/FREE bracket used by cmdShow.
    ''' </summary>
    Private Sub frmPanelItemMaster_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{tab}")
        End If
        If e.KeyCode = Keys.F5 Then
            ShowData()
        End If
    End Sub

    ''' <summary>
    ''' Order matters: GridSettings must create the columns before permissions are applied to them.
    ''' The return list excludes the two return names in the WHERE clause. Status index 0 means no
    ''' status filter. Setting TableLayoutPanel column 2 to width 0 hides that column until
    ''' cmdUnHide toggles it.
    ''' </summary>
    Private Sub frmPanelItemMaster_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        GridSettings()
        comman_cls_obj.GetGridPermissions(Me.Name, grd)
        Connection.AddlistData(lstReturns, "ReturnTypeMaster", "SNo", "ReturnName", "WHERE ReturnName Not IN ('ADVANCE TAX','T.D.S')", False, "ReturnName", False, "")
        cboStatus.SelectedIndex = 0
        cboType.SelectedIndex = 0
        TableLayoutPanel1.ColumnStyles.Item(2).Width = 0
    End Sub

    ''' <summary>
    ''' Handles three editable cells. Column 11 is rewritten through ReturnFullDate. Column 10 must
    ''' be longer than 5 characters, or it is cleared: "12345" is rejected and "123456" kept. Column
    ''' 13 is written to the database at once.
    ''' </summary>
    Private Sub grd_CellEndEdit(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grd.CellEndEdit
        If e.ColumnIndex = 11 Then
            grd.Item(e.ColumnIndex, e.RowIndex).Value = ReturnFullDate(grd.Item(e.ColumnIndex, e.RowIndex).Value)
        ElseIf e.ColumnIndex = 10 Then
            If grd.Item(e.ColumnIndex, e.RowIndex).Value.ToString.Length <= 5 Then
                MsgBox("Wrong Input", MsgBoxStyle.Critical, "Wrong Input")
                grd.Item(e.ColumnIndex, e.RowIndex).Value = ""
            End If
        ElseIf e.ColumnIndex = 13 Then
            ' Locates the record by CompID, ReturnTypeID and DueDate. The displayed dd-MMM-yyyy
            ' due date is parsed and rewritten as MM/dd/yyyy for the SQL literal. Single quotes in
            ' the remark are doubled so they stay inside the string literal.
            comman_cls_obj.ExecuteNonQuery("Update CompanyReturnDetails Set Remarks = '" & Replace(Trim(grd.Item(13, e.RowIndex).Value), "'", "''") & "' " & _
                                           " WHERE CompID = " & Val(grd.Item(grdEnum.CompanyID, e.RowIndex).Value) & " AND " & _
                                           " ReturnTypeID = " & Val(grd.Item(grdEnum.ReturnTypeID, e.RowIndex).Value) & " AND " & _
                                           " DueDate = '" & Format(CDate(grd.Item(grdEnum.DueDate, e.RowIndex).Value), "MM/dd/yyyy") & "'")

        End If
    End Sub

    ''' <summary>
    ''' Sets every chooser flag and grd column visibility to the box's state. An Indeterminate state
    ''' leaves selStatus at its default, False.
    ''' </summary>
    Private Sub chkSelectAllColumn_CheckedChanged(sender As Object, e As EventArgs) Handles chkSelectAllColumn.CheckedChanged
        Dim selStatus As Boolean
        If chkSelectAllColumn.CheckState = CheckState.Checked Then
            selStatus = True
        ElseIf chkSelectAllColumn.CheckState = CheckState.Unchecked Then
            selStatus = False
        End If

        ' Stops at Count - 2 to skip the trailing new-row placeholder, which has no column name.
        For i As Integer = 0 To grdCols.Rows.Count - 2
            grdCols.Item(0, i).Value = selStatus
            grd.Columns.Item(grdCols.Item(1, i).Value).visible() = selStatus
        Next
    End Sub

    Private Sub grdCols_CellClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdCols.CellClick
        ' Clicking any chooser cell sends a Down keystroke, moving the current cell to the row
        ' below.
        SendKeys.Send("{down}")
    End Sub

    ''' <summary>
    ''' Applies the edited flag to the grd column named in column 1 of the same row. Any error, such
    ''' as a row with no column name, is ignored.
    ''' </summary>
    Private Sub grdCols_CellEndEdit(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdCols.CellEndEdit
        Try
            If grdCols.Item(0, e.RowIndex).Value = True Then
                grdCols.Item(0, e.RowIndex).Value = True
                grd.Columns.Item(grdCols.Item(1, e.RowIndex).Value).visible() = True
            ElseIf grdCols.Item(0, e.RowIndex).Value = False Then
                grdCols.Item(0, e.RowIndex).Value = False
                grd.Columns.Item(grdCols.Item(1, e.RowIndex).Value).visible() = False
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ViewPDFToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ViewPDFToolStripMenuItem.Click
        ' Exports the grid as it stands, under the title given here.
        Dim pdf As New ExportGridToPdf
        pdf.Export(grd, "PENDING LIST")
    End Sub

    Private Sub grd_CellMouseDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles grd.CellMouseDoubleClick
        ' Double-clicking the PAN column opens the company form, with ADD permission, for the
        ' company SNo held in column 5 of that row.
        If e.ColumnIndex = 4 AndAlso e.RowIndex >= 0 Then
            If Connection.comman_cls_obj.GetFormPermission("ADD", frmCompanyMaster.Name, "Y") Then

                frmCompanyMaster.Close()
                Dim ShowReportData As New frmCompanyMaster : ShowReportData.Show()
                ShowReportData.EditVoucher(grd.Item(5, e.RowIndex).Value)
                Connection.comman_cls_obj.AddFormTab(ShowReportData)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Saving needs a non-blank acknowledgement number and a parseable acknowledgement date. The
    ''' stored record is found by CompID, ReturnTypeID and due date. The next due date comes from
    ''' the first letter of ReturnType: M adds 1 month, Q 3, H 6 and Y 12. DateAdd clamps to month
    ''' end, so day 31 plus one month lands on the last day of a 30-day month. All three writes
    ''' share one transaction.
    ''' </summary>
    Private Sub grd_CellMouseClick(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles grd.CellMouseClick
        Try
            If e.ColumnIndex = 12 AndAlso e.RowIndex >= 0 Then
                ' In VB a Nothing value compares equal to "", so header rows and unfilled cells
                ' are rejected here too.
                If grd.Item(10, e.RowIndex).Value = "" Then
                    MsgBox("Acknowladgement No Can't blank", MsgBoxStyle.Critical, "Invalid")
                    Exit Sub
                ElseIf Not IsDate(grd.Item(11, e.RowIndex).Value) Then
                    MsgBox("Invalid Date...", MsgBoxStyle.Critical, "Invalid")
                    Exit Sub
                End If

                sql = "Select * From CompanyReturnDetails Where CompID = " & Val(grd.Item(grdEnum.CompanyID, e.RowIndex).Value) & " AND " & _
                      " ReturnTypeID = " & Val(grd.Item(grdEnum.ReturnTypeID, e.RowIndex).Value) & " AND " & _
                      " DueDate = '" & Format(CDate(grd.Item(grdEnum.DueDate, e.RowIndex).Value), "MM/dd/yyyy") & "'"
                ds = New DataSet
                ds = comman_cls_obj.Return_DataSet(sql)
                Dim newDate As Date
                If ds.Tables(0).Rows.Count > 0 Then
                    If ds.Tables(0).Rows(0).Item("ReturnType").ToString.Substring(0, 1) = "M" Then
                        newDate = DateAdd(DateInterval.Month, 1, ds.Tables(0).Rows(0).Item("DueDate"))
                    ElseIf ds.Tables(0).Rows(0).Item("ReturnType").ToString.Substring(0, 1) = "Q" Then
                        newDate = DateAdd(DateInterval.Month, 3, ds.Tables(0).Rows(0).Item("DueDate"))
                    ElseIf ds.Tables(0).Rows(0).Item("ReturnType").ToString.Substring(0, 1) = "H" Then
                        newDate = DateAdd(DateInterval.Month, 6, ds.Tables(0).Rows(0).Item("DueDate"))
                    ElseIf ds.Tables(0).Rows(0).Item("ReturnType").ToString.Substring(0, 1) = "Y" Then
                        newDate = DateAdd(DateInterval.Month, 12, ds.Tables(0).Rows(0).Item("DueDate"))
                    End If
                    sql = "Update CompanyReturnDetails Set " & _
                          "AcknowladgeNo = '" & Replace(Convert.ToString(grd.Item(grdEnum.AcknowladgeMentNo, e.RowIndex).Value), "'", "''") & "' ," & _
                          " AcknowladgeDate = '" & Format(CDate(grd.Item(grdEnum.AcknowDate, e.RowIndex).Value), "MM/dd/yyyy") & "' " & _
                          " Where Sno = " & ds.Tables(0).Rows(0).Item("SNo")
                    ' BeginTransaction needs conn to be open once connectionString has been
                    ' called. The text commands and the procedure call below all run on this
                    ' transaction.
                    cmd = New SqlClient.SqlCommand
                    comman_cls_obj.connectionString(conn)
                    Trans = conn.BeginTransaction()
                    cmd.Transaction = Trans
                    cmd.Connection = conn
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = sql
                    cmd.ExecuteNonQuery()
                    ' Marks the due-date cell green, matching the color ShowData uses for
                    ' acknowledged returns.
                    ChangeCellColour(grd, e.RowIndex, 9, Color.Green, Color.White, FontStyle.Regular)

                    ' Removes any record already at the next due date. The insert below then
                    ' leaves a single record for that period, even when Save is clicked again on
                    ' the same return.
                    sql = "Delete from CompanyReturnDetails Where CompID = " & Val(grd.Item(grdEnum.CompanyID, e.RowIndex).Value) & " AND " & _
                          " ReturnTypeID = " & Val(grd.Item(grdEnum.ReturnTypeID, e.RowIndex).Value) & " AND " & _
                          " DueDate = '" & Format(newDate, "MM/dd/yyyy") & "'"
                    cmd.CommandText = sql
                    cmd.ExecuteNonQuery()
                    ''''''''''''''''''---------------------''''''''''''''''''''''''''''''''''''
                    cmd.CommandText = "CompanyReturnDetails_InsertUpdate"
                    cmd.CommandType = CommandType.StoredProcedure

                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@Sno", 0)
                    ' The next period copies company, return name, return type, amount and type ID
                    ' from the looked-up record. Remarks and acknowledgement number start blank.
                    cmd.Parameters.AddWithValue("@CompID", ds.Tables(0).Rows(0).Item("CompID"))
                    cmd.Parameters.AddWithValue("@ReturnName", ds.Tables(0).Rows(0).Item("ReturnName"))
                    cmd.Parameters.AddWithValue("@DueDate", newDate)
                    cmd.Parameters.AddWithValue("@ReturnType", ds.Tables(0).Rows(0).Item("ReturnType"))
                    cmd.Parameters.AddWithValue("@Amount", ds.Tables(0).Rows(0).Item("Amount"))
                    cmd.Parameters.AddWithValue("@ReturnTypeID", ds.Tables(0).Rows(0).Item("ReturnTypeID"))
                    cmd.Parameters.AddWithValue("@Remarks", "")
                    cmd.Parameters.AddWithValue("@AcknowladgeNo", "")
                    ' This date matches the first of the two dates that ShowData displays as an
                    ' empty acknowledgement date.
                    cmd.Parameters.AddWithValue("@AcknowladgeDate", CDate("11/11/2099"))
                    cmd.ExecuteNonQuery()
                    Trans.Commit()
                End If
                MsgBox("Data Saved.", MsgBoxStyle.Information, "Saved")
            End If
        Catch ex As Exception
            ' Rolls back only when a transaction exists and is still attached to a connection.
            ' After a commit, its Connection is Nothing.
            If Trans IsNot Nothing AndAlso Trans.Connection IsNot Nothing Then Trans.Rollback()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "")
        End Try

    End Sub

    ''' <summary>
    ''' Checks or unchecks every return type in lstReturns. An Indeterminate state unchecks them
    ''' all.
    ''' </summary>
    Private Sub chkSelectAll_CheckedChanged(sender As Object, e As EventArgs) Handles chkSelectAll.CheckedChanged
        Dim selStatus As Boolean
        If chkSelectAll.CheckState = CheckState.Checked Then
            selStatus = True
        ElseIf chkSelectAll.CheckState = CheckState.Unchecked Then
            selStatus = False
        End If

        For i As Integer = 0 To lstReturns.Items.Count - 1
            lstReturns.SetItemChecked(i, selStatus)
        Next
    End Sub

    ''' <summary>
    ''' Enter reruns ShowData directly, without BUSY/FREE.
    ''' </summary>
    Private Sub txtPAN_KeyDown(sender As Object, e As KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            ShowData()
        End If
    End Sub
    ''' <summary>
    ''' Same Enter behavior as txtPAN_KeyDown.
    ''' </summary>
    Private Sub txtCompanyName_KeyDown(sender As Object, e As KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            ShowData()
        End If
    End Sub
    ''' <summary>
    ''' Same Enter behavior, for any control this handler is attached to.
    ''' </summary>
    Private Sub Controls_KeyDown(sender As Object, e As KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            ShowData()
        End If
    End Sub
    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles txtSearchInGrid.TextChanged
        ' Restarting the timer on each keystroke delays the search until typing pauses for one
        ' timer interval.
        TimerSearch.Stop()
        TimerSearch.Start()
    End Sub

    ''' <summary>
    ''' Stopping the timer first makes each pause run one search. Empty text scrolls back to the
    ''' top. Otherwise the grid scrolls to the first row with any cell containing the text, compared
    ''' trimmed and case-insensitively. Errors are ignored.
    ''' </summary>
    Private Sub TimerSearch_Tick(sender As Object, e As EventArgs) Handles TimerSearch.Tick
        Try
            TimerSearch.Stop()

            If txtSearchInGrid.Text = "" Then
                grd.FirstDisplayedScrollingRowIndex = 0
                Exit Sub
            End If
            For Each row As DataGridViewRow In grd.Rows
                For Each cell As DataGridViewCell In row.Cells
                    If cell.Value <> Nothing Then
                        If cell.Value.ToString.ToLower.Trim.Contains(txtSearchInGrid.Text.ToString.ToLower.Trim) Then
                            grd.ClearSelection()
                            grd.FirstDisplayedScrollingRowIndex = row.Index
                            Exit Sub
                        End If
                    End If
                Next
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Because e.Handled is True, default painting is suppressed, so this routine must paint both
    ''' background and content itself. The first case-insensitive match of the search text gets a
    ''' highlight box. For the cell "ABC Ltd" and the search "ltd", the index is 4: the box starts
    ''' at the cell's X plus the width of "ABC " minus 5 and is the width of "Ltd" minus 6. A match
    ''' at index 0 has no prefix, so the else branch places the box 2 pixels in.
    ''' </summary>
    Private Sub DGV_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles grd.CellPainting
        If e.RowIndex >= 0 And e.ColumnIndex >= 0 Then
            e.Handled = True
            e.PaintBackground(e.CellBounds, True)
            Dim highlightText As String = txtSearchInGrid.Text
            If Not String.IsNullOrEmpty(highlightText) Then
                Dim cellText As String = DirectCast(e.FormattedValue, String)
                Dim index As Integer = cellText.ToLower.IndexOf(highlightText.ToLower)
                If index >= 0 Then
                    Dim hghlghtBounds As New Rectangle
                    hghlghtBounds.Y = e.CellBounds.Y + 2
                    hghlghtBounds.Height = e.CellBounds.Height - 5
                    Dim Left As String = cellText.Substring(0, index)
                    Dim highLeft As String = cellText.Substring(index, highlightText.Length)
                    Dim leftSize As Size = TextRenderer.MeasureText(e.Graphics, Left, e.CellStyle.Font, e.CellBounds.Size)
                    Dim highlightSize As Size = TextRenderer.MeasureText(e.Graphics, highLeft, e.CellStyle.Font, e.CellBounds.Size)
                    If leftSize.Width > 5 Then
                        hghlghtBounds.X = e.CellBounds.X + leftSize.Width - 5
                        hghlghtBounds.Width = highlightSize.Width - 6
                    Else
                        hghlghtBounds.X = e.CellBounds.X + 2
                        hghlghtBounds.Width = highlightSize.Width - 6
                    End If
                    Dim hightlightColor As Brush
                    ' Selected cells get an orange-red highlight so it stays visible against the
                    ' selection color.
                    If (e.State And DataGridViewElementStates.Selected) <> 0 Then
                        hightlightColor = New SolidBrush(Color.OrangeRed)
                    Else
                        hightlightColor = New SolidBrush(Color.Yellow)
                    End If
                    e.Graphics.FillRectangle(hightlightColor, hghlghtBounds)
                    hightlightColor.Dispose()
                End If
            End If
            ' Content is painted last so the text appears on top of the highlight box.
            e.PaintContent(e.CellBounds)
        End If
    End Sub

    Private Sub cmdUp_Click(sender As Object, e As EventArgs) Handles cmdUp.Click
        grd.FirstDisplayedScrollingRowIndex = 0
    End Sub

    Private Sub cmdBottom_Click(sender As Object, e As EventArgs) Handles cmdBottom.Click
        ' The guard avoids setting a row index on an empty grid.
        If grd.Rows.Count > 0 Then grd.FirstDisplayedScrollingRowIndex = grd.Rows.Count - 1
    End Sub

    Private Sub cmdUnHide_Click(sender As Object, e As EventArgs) Handles cmdUnHide.Click
        ' Toggles only between widths 0 and 148; any other width is left unchanged.
        If TableLayoutPanel1.ColumnStyles.Item(2).Width = 0 Then
            TableLayoutPanel1.ColumnStyles.Item(2).Width = 148
        ElseIf TableLayoutPanel1.ColumnStyles.Item(2).Width = 148 Then
            TableLayoutPanel1.ColumnStyles.Item(2).Width = 0
        End If

    End Sub

    Private Sub ExportToExcelToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportToExcelToolStripMenuItem.Click
        Dim eclass As New clsExcel
        ' The grid is copied to the clipboard with its title and the YEAR_FROM/YEAR_TO range
        ' before ExporttoExcelFile runs.
        CopyGridDataToClipBoard(grd, "PENDING LIST", YEAR_FROM, YEAR_TO, "")
        eclass.ExporttoExcelFile()
    End Sub

End Class
