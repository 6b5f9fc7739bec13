Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
''' <summary>
''' Shows a grid of company return entries, filtered by the header controls, with a group header row
''' per run of consecutive rows that share a group. ShowData builds and runs the query and fills
''' grd. A second grid, grdCols, lists every grd column with a check box that switches that column's
''' visibility. A debounced text box scrolls to the first matching cell and highlights the match
''' inside each painted cell.
''' </summary>
Public Class frmPendingAmountList
    ''' <summary>
    ''' Query text built by ShowData; it is rebuilt from scratch on each run.
    ''' </summary>
    Dim sql As String
    ''' <summary>
    ''' Result of the last ShowData query; only the first table is read.
    ''' </summary>
    Dim ds As DataSet

    ''' <summary>
    ''' Member order must match the order of the AddGridCol calls in GridSettings. Members are used
    ''' both as column indexes in grd.Item(column, row) and, through ToString, as column names.
    ''' Reordering either side breaks both uses.
    ''' </summary>
    Private Enum grdEnum
        SNo
        GroupName
        PersonName
        CompanyName
        Pan
        CompanyID
        ReturnTypeID
        GroupID
        ReturnName
        DueDate
        Amount
        ReceivedAmount
        PendingAmount
    End Enum

    Private Sub GridSettings()
        ' Column names come from the enum names, so grd.Columns(ent.ToString) and grdCols' name
        ' cells can find each column again.
        Connection.AddGridCol(grd, grdEnum.SNo.ToString, "S.No.", 30, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.MiddleCenter, FontStyle.Regular)
        Connection.AddGridCol(grd, grdEnum.GroupName.ToString, "Group Name", 150, True, DataGridViewColumnSortMode.Automatic, False, False, DataGridViewContentAlignment.MiddleLeft, FontStyle.Bold)
        Connection.AddGridCol(grd, grdEnum.PersonName.ToString, "Person Name", 150, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.MiddleLeft, FontStyle.Bold)
        Connection.AddGridCol(grd, grdEnum.CompanyName.ToString, "Company Name", 150, True, DataGridViewColumnSortMode.Automatic, False, False, DataGridViewContentAlignment.MiddleLeft, FontStyle.Bold)
        Connection.AddGridCol(grd, grdEnum.Pan.ToString, "PAN", 90, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.MiddleLeft, FontStyle.Bold)
        Connection.AddGridCol(grd, grdEnum.CompanyID.ToString, "CompanyID", 30, True, DataGridViewColumnSortMode.Automatic, False, False, DataGridViewContentAlignment.BottomLeft, FontStyle.Regular)
        Connection.AddGridCol(grd, grdEnum.ReturnTypeID.ToString, "ReturnTypeID", 30, True, DataGridViewColumnSortMode.Automatic, False, False, DataGridViewContentAlignment.BottomLeft, FontStyle.Regular)
        Connection.AddGridCol(grd, grdEnum.GroupID.ToString, "GroupID", 30, True, DataGridViewColumnSortMode.Automatic, False, False, DataGridViewContentAlignment.BottomLeft, FontStyle.Regular)
        Connection.AddGridCol(grd, grdEnum.ReturnName.ToString, "Return Name", 120, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.MiddleLeft, FontStyle.Bold)
        Connection.AddGridCol(grd, grdEnum.DueDate.ToString, "Due Date", 100, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.MiddleLeft, FontStyle.Bold)

        Connection.AddGridCol(grd, grdEnum.Amount.ToString, "Amount", 110, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.MiddleLeft, FontStyle.Underline)
        Connection.AddGridCol(grd, grdEnum.ReceivedAmount.ToString, "Received Amount", 110, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.MiddleLeft, FontStyle.Underline)
        Connection.AddGridCol(grd, grdEnum.PendingAmount.ToString, "Pending Amount", 110, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.MiddleLeft, FontStyle.Underline)

        ' Rows are cleared before GetGridSettings, so grid settings are applied to an empty grid.
        grd.Rows.Clear()
        Connection.comman_cls_obj.GetGridSettings(Me, grd)

        'Grid Columns Setting
        Connection.comman_cls_obj.AddGridCol(grdCols, "Add", "", 30, False, DataGridViewColumnSortMode.Automatic, True, True, DataGridViewContentAlignment.BottomLeft)
        Connection.comman_cls_obj.AddGridCol(grdCols, "Columns", "Column List", 100, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft)
        grdCols.Rows.Clear()
        Connection.comman_cls_obj.GetGridSettings(Me, grdCols)
        ' Adds one grdCols row per grd column, with its check box set from that column's current
        ' Visible value. This runs after GetGridSettings, so the boxes reflect whatever visibility
        ' that call leaves.
        For Each ent As grdEnum In [Enum].GetValues(GetType(grdEnum))
            grdCols.Rows.Add()
            ' The grid keeps its trailing new-row placeholder, so the row just added sits at Count
            ' - 2, not Count - 1.
            grdCols(0, grdCols.Rows.Count - 2).Value = IIf(grd.Columns(ent.ToString).Visible = True, True, False)
            grdCols(1, grdCols.Rows.Count - 2).Value = ent.ToString
        Next
        Connection.Grid_Standered_Setting(Me, grd, Connection.GridRowStyleColor.Reports)
        Connection.Grid_Standered_Setting(Me, grdCols, Connection.GridRowStyleColor.Reports)
        'End

    End Sub

    ''' <summary>
    ''' Builds a filtered query, then writes one grid row per result row, plus header and separator
    ''' rows whenever the GroupID changes between consecutive rows. GroupID holds the group of the
    ''' previous row. iLastPersonID holds the company SNo whose name fields were last written, so
    ''' repeated returns of one company show those fields only once.
    ''' </summary>
    Private Sub ShowData()
        grd.Rows.Clear()
        Dim GroupID As Integer = 0
        Dim iLastPersonID As Integer = 0
        ' Checked return types become the IN list below; with none checked the method stops before
        ' any query runs.
        Dim str As String = MakeStringFromListBox(lstReturns)
        If str = "" Then
            MsgBox("Select Location from list", MsgBoxStyle.Information, "Select Location")
            Exit Sub
        End If

        Try


            sql = " Select CM.* , CGM.Name GroupName, CGM.SNO GroupID, CRD.ReturnName, CRD.ReturnTypeID, CRD.DueDate, CRD.Amount from CompanyMaster CM " & _
                            "Left outer join CompanyGroupMaster CGM on CM.GroupID  = CGM.SNo " & _
                            "                       Inner Join CompanyReturnDetails CRD on CRD.CompID = CM.SNo  where 1 = 1  "

            ' Person and company name filters share the chkWildCard box; PAN uses the plain
            ' text-box filter.
            sql += comman_cls_obj.getWildCardSQLTextBoxWithCheckBox("CM.PersonName", txtPersonName, chkWildCard)
            sql += comman_cls_obj.getWildCardSQLTextBoxWithCheckBox("cm.CompanyName", txtCompanyName, chkWildCard)
            sql += comman_cls_obj.getWildCardSQLTextBox("CM.PAN", txtPAN)

            ' Val of each lookup tag is used, so an empty or non-numeric tag gives 0 and adds no
            ' filter.
            If Val(LovGroup1.GAL_Tag) > 0 Then
                sql += " and CM.GroupID = " & Val(LovGroup1.GAL_Tag)
            End If

            If Val(Lov_Accountant1.GAL_Tag) > 0 Then
                sql += " and CM.AccountantID = " & Val(Lov_Accountant1.GAL_Tag)
            End If

            If Val(LovChartedAccountant1.GAL_Tag) > 0 Then
                sql += " and CM.CAID = " & Val(LovChartedAccountant1.GAL_Tag)
            End If

            If Val(LovAdvocate1.GAL_Tag) > 0 Then
                sql += " and CM.AdvocateID = " & Val(LovAdvocate1.GAL_Tag)
            End If

            ' Uses <> 0 rather than > 0, so any non-zero ID, negative included, restricts to that
            ' single company SNo.
            If Val(txtID.Text) <> 0 Then
                sql += " and CM.SNo = " & Val(txtID.Text)
            End If

            If str <> "" Then
                sql += " AND CRD.ReturnTypeID IN (" & str & ")"
            End If

            ' Only return rows with a non-empty AcknowladgeNo are listed.
            sql += " and CRD.AcknowladgeNo <> ''"

            ' Rows are ordered by company name, not by group. A group can therefore appear in
            ' several separate runs, and each run gets its own header row.
            sql += " Order by cm.CompanyName, CRD.DueDate "
            ds = New DataSet
            ds = Connection.comman_cls_obj.Return_DataSet(sql)
            If ds.Tables(0).Rows.Count <> 0 Then
                With grd
                    .Rows.Clear()
                    pb.Value = 0
                    pb.Minimum = 0
                    pb.Maximum = ds.Tables(0).Rows.Count
                    Dim SNo As Integer = 0

                    For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
                        ' A new header is written for the first row and whenever the group differs
                        ' from the previous row. Example: groups 3, 3, 5 give a header (no
                        ' separator), a detail row, a detail row, then a separator, a header and a
                        ' detail row. SNo numbers the headers 1 and 2. A row whose GroupID is 0
                        ' always takes this branch.
                        If GroupID = 0 Or GroupID <> ds.Tables(0).Rows(i).Item("GroupID") Then

                            ' The separator is skipped before the first header, because GroupID is
                            ' still 0 there.
                            If GroupID > 0 Then
                                .Rows.Add()
                                ChangeRowcolour(grd, grd.Rows.Count - 1, Color.Blue, Color.Black)
                                ' The separator is a blue row shrunk to 2 pixels high, so it shows
                                ' as a line between groups.
                                grd.Rows(grd.Rows.Count - 1).Height = 2
                            End If

                            .Rows.Add()

                            ' The header row shows the row's CompanyName in the PersonName column
                            ' and carries the GroupID. It has no CompanyID.
                            .Item(grdEnum.PersonName, grd.Rows.Count - 1).Value = ds.Tables(0).Rows(i).Item("CompanyName")
                            .Item(grdEnum.GroupID, grd.Rows.Count - 1).Value = ds.Tables(0).Rows(i).Item("GroupID")
                            .Item(grdEnum.SNo, grd.Rows.Count - 1).Value = SNo + 1
                            SNo += 1

                            GroupID = ds.Tables(0).Rows(i).Item("GroupID")

                            ChangeCellColour(grd, grd.Rows.Count - 1, grdEnum.PersonName, Software_Dark_Color, Color.Black, FontStyle.Bold)

                            ' The first detail row of the group follows its header directly. It is
                            ' filled the same way as in the Else branch below.
                            .Rows.Add()
                            ' Group name, person, company and PAN are written only when the
                            ' company SNo differs from the previous one. Further returns of the
                            ' same company leave these cells blank.
                            If iLastPersonID <> ds.Tables(0).Rows(i).Item("SNo") Then
                                .Item(grdEnum.GroupName, grd.Rows.Count - 1).Value = ds.Tables(0).Rows(i).Item("Groupname")
                                .Item(grdEnum.PersonName, grd.Rows.Count - 1).Value = ds.Tables(0).Rows(i).Item("PersonName")
                                .Item(grdEnum.CompanyName, grd.Rows.Count - 1).Value = ds.Tables(0).Rows(i).Item("CompanyName")
                                .Item(grdEnum.Pan, grd.Rows.Count - 1).Value = ds.Tables(0).Rows(i).Item("PAN")

                                iLastPersonID = ds.Tables(0).Rows(i).Item("SNo")
                            End If

                            ' Every detail row keeps its own CompanyID, ReturnTypeID and GroupID,
                            ' so later handlers can read them from any detail row.
                            .Item(grdEnum.CompanyID, grd.Rows.Count - 1).Value = ds.Tables(0).Rows(i).Item("SNo")
                            .Item(grdEnum.ReturnTypeID, grd.Rows.Count - 1).Value = ds.Tables(0).Rows(i).Item("ReturnTypeID")
                            .Item(grdEnum.GroupID, grd.Rows.Count - 1).Value = ds.Tables(0).Rows(i).Item("GroupID")

                            .Item(grdEnum.ReturnName, grd.Rows.Count - 1).Value = ds.Tables(0).Rows(i).Item("ReturnName")
                            ' Due dates are stored as text in dd-MMM-yyyy form, so sorting that
                            ' column sorts strings.
                            .Item(grdEnum.DueDate, grd.Rows.Count - 1).Value = Format(ds.Tables(0).Rows(i).Item("DueDate"), "dd-MMM-yyyy")
                            .Item(grdEnum.Amount, grd.Rows.Count - 1).Value = ds.Tables(0).Rows(i).Item("Amount")
                        Else
                            ' Always true when reached, since the If above sends every other case
                            ' to the header branch.
                            If GroupID = ds.Tables(0).Rows(i).Item("GroupID") Then
                                .Rows.Add()
                                If iLastPersonID <> ds.Tables(0).Rows(i).Item("SNo") Then
                                    .Item(grdEnum.GroupName, grd.Rows.Count - 1).Value = ds.Tables(0).Rows(i).Item("Groupname")
                                    .Item(grdEnum.PersonName, grd.Rows.Count - 1).Value = ds.Tables(0).Rows(i).Item("PersonName")
                                    .Item(grdEnum.CompanyName, grd.Rows.Count - 1).Value = ds.Tables(0).Rows(i).Item("CompanyName")
                                    .Item(grdEnum.Pan, grd.Rows.Count - 1).Value = ds.Tables(0).Rows(i).Item("PAN")

                                    iLastPersonID = ds.Tables(0).Rows(i).Item("SNo")
                                End If

                                .Item(grdEnum.CompanyID, grd.Rows.Count - 1).Value = ds.Tables(0).Rows(i).Item("SNo")
                                .Item(grdEnum.ReturnTypeID, grd.Rows.Count - 1).Value = ds.Tables(0).Rows(i).Item("ReturnTypeID")
                                .Item(grdEnum.GroupID, grd.Rows.Count - 1).Value = ds.Tables(0).Rows(i).Item("GroupID")

                                .Item(grdEnum.ReturnName, grd.Rows.Count - 1).Value = ds.Tables(0).Rows(i).Item("ReturnName")
                                .Item(grdEnum.DueDate, grd.Rows.Count - 1).Value = Format(ds.Tables(0).Rows(i).Item("DueDate"), "dd-MMM-yyyy")
                                .Item(grdEnum.Amount, grd.Rows.Count - 1).Value = ds.Tables(0).Rows(i).Item("Amount")

                                GroupID = ds.Tables(0).Rows(i).Item("GroupID")
                            End If
                        End If

                        ' Advances once per result row, capped at the Maximum set from the row
                        ' count.
                        If pb.Value < pb.Maximum Then
                            pb.Value = pb.Value + 1
                        End If

                    Next
                End With
            Else
                MsgBox("There is no data", MsgBoxStyle.Information)
            End If
        Catch ex As Exception
            ' Any failure while building or filling is only shown in a message box. Rows already
            ' added stay in the grid.
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub SaveLayoutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveLayoutToolStripMenuItem.Click
        comman_cls_obj.SaveGridSettings(Me, grd)
    End Sub

    Private Sub ResetLayoutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetLayoutToolStripMenuItem.Click
        comman_cls_obj.ResetGridColumnsWidth(Me, grd)
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        If MsgBox("Do you want to Exit?", MsgBoxStyle.Information + MsgBoxStyle.YesNo, "Exit") = MsgBoxResult.Yes Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Closing the default instance first means the next reference to frmAdvanceTaxEntry yields a
    ''' fresh form for the tab.
    ''' </summary>
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        If comman_cls_obj.GetFormPermission("ADD", frmAdvanceTaxEntry.Name, "Y") = True Then
            frmAdvanceTaxEntry.Close()
            comman_cls_obj.AddFormTab(frmAdvanceTaxEntry)
        End If
    End Sub

    Private Sub cmdShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdShow.Click
        ' ShowData catches errors raised inside its Try block, so those errors do not skip FREE.
        comman_cls_obj.BUSY()
        ShowData()
        comman_cls_obj.FREE()
    End Sub

    Private Sub ClearFields()
        comman_cls_obj.clear_all(PanelHeader.Controls)

        grd.Rows.Clear()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ClearFields()
    End Sub

    ''' <summary>
    ''' Enter moves focus to the next control through a simulated Tab. F5 reruns ShowData without
    ''' the BUSY/FREE wrapping used by cmdShow.
    ''' </summary>
    Private Sub frmPanelItemMaster_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            Exit Sub
        ElseIf e.KeyCode = Keys.Enter Then
            SendKeys.Send("{tab}")
        ElseIf e.KeyCode = Keys.F5 Then
            ShowData()
        End If
    End Sub

    ''' <summary>
    ''' GridSettings must run first so grd has its columns before permissions are applied to it.
    ''' </summary>
    Private Sub frmPanelItemMaster_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        GridSettings()
        comman_cls_obj.GetGridPermissions(Me.Name, grd)
        ' Fills the return-type list from ReturnTypeMaster, leaving out the two named return
        ' types. The checked items' values feed ShowData's IN filter.
        Connection.AddlistData(lstReturns, "ReturnTypeMaster", "SNo", "ReturnName", "WHERE ReturnName Not IN ('ADVANCE TAX','T.D.S')", False, "ReturnName")
        cboType.SelectedIndex = 0
    End Sub

    Private Sub txtItemName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPersonName.TextChanged
        comman_cls_obj.ClearTag(txtPersonName)
    End Sub

    Private Sub mnuManageContract_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuManageContract.Click
    End Sub

    ''' <summary>
    ''' An indeterminate state matches neither branch and leaves ctrl at its default False, which
    ''' hides every column.
    ''' </summary>
    Private Sub chkSelectAllColumn_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSelectAllColumn.CheckedChanged
        Dim ctrl As Boolean
        If chkSelectAllColumn.CheckState = CheckState.Checked Then
            ctrl = True
        ElseIf chkSelectAllColumn.CheckState = CheckState.Unchecked Then
            ctrl = False
        End If

        ' Stops at Count - 2 to skip the placeholder new row. Each row's name cell selects the grd
        ' column whose visibility is set.
        For i As Integer = 0 To grdCols.Rows.Count - 2
            grdCols(0, i).Value = ctrl
            grd.Columns(grdCols(1, i).Value).visible = ctrl
        Next

    End Sub

    Private Sub grdCols_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdCols.CellClick
        ' Moving the current cell down ends any edit in the clicked row, which raises CellEndEdit
        ' below.
        SendKeys.Send("{down}")
    End Sub
    ''' <summary>
    ''' Copies the check box value onto the visibility of the grd column named in the same row.
    ''' Errors, such as a row with no column name, are swallowed.
    ''' </summary>
    Private Sub grdCols_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdCols.CellEndEdit
        Try

            If grdCols(0, e.RowIndex).Value = True Then
                grdCols(0, e.RowIndex).Value = True
                grd.Columns(grdCols(1, e.RowIndex).Value).visible = True
            ElseIf grdCols(0, e.RowIndex).Value = False Then
                grdCols(0, e.RowIndex).Value = False
                grd.Columns(grdCols(1, e.RowIndex).Value).visible = False
            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' CopyGridDataToClipBoard is called first with the grid, a title and the YEAR_FROM/YEAR_TO
    ''' values. ExporttoExcelFile takes no arguments, so it receives nothing from this handler
    ''' directly.
    ''' </summary>
    Private Sub ExportToExcelToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportToExcelToolStripMenuItem.Click
        Dim EX As New clsExcel
        CopyGridDataToClipBoard(Me.grd, "PENDING AMOUNT LIST", YEAR_FROM, YEAR_TO, "")
        EX.ExporttoExcelFile()
    End Sub

    Private Sub ViewPDFToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewPDFToolStripMenuItem.Click
        Dim r As New ExportGridToPdf
        r.Export(Me.grd, "PENDING AMOUNT LIST")
    End Sub

    ''' <summary>
    ''' Only a double-click on a PAN cell of a data row opens the company editor. The company is
    ''' taken from that row's CompanyID cell, which header and separator rows leave empty.
    ''' </summary>
    Private Sub grd_CellMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles grd.CellMouseDoubleClick
        If e.ColumnIndex = grdEnum.Pan AndAlso e.RowIndex >= 0 Then
            If comman_cls_obj.GetFormPermission("ADD", frmCompanyMaster.Name, "Y") = True Then
                ' The default instance is closed, then a separate instance is created. Show runs
                ' before EditVoucher loads the chosen company into it.
                frmCompanyMaster.Close()
                Dim forms As New frmCompanyMaster()
                forms.Show()
                forms.EditVoucher(CLng(grd(grdEnum.CompanyID, e.RowIndex).Value))
                comman_cls_obj.AddFormTab(forms)
            End If
        End If
    End Sub

    ''' <summary>
    ''' As with the column box, an indeterminate state unchecks every return type.
    ''' </summary>
    Private Sub chkSelectAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSelectAll.CheckedChanged
        Dim ctrl As Boolean
        If chkSelectAll.CheckState = CheckState.Checked Then
            ctrl = True
        ElseIf chkSelectAll.CheckState = CheckState.Unchecked Then
            ctrl = False
        End If

        For i As Integer = 0 To lstReturns.Items.Count - 1
            lstReturns.SetItemChecked(i, ctrl)
        Next
    End Sub

    Private Sub txtPAN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPAN.KeyDown
        If e.KeyCode = Keys.Enter Then
            ShowData()
        End If
    End Sub

    Private Sub txtCompanyName_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCompanyName.KeyDown
        If e.KeyCode = Keys.Enter Then
            ShowData()
        End If
    End Sub

    Private Sub Controls_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPersonName.KeyDown
        If e.KeyCode = Keys.Enter Then
            ShowData()
        End If
    End Sub

    ''' <summary>
    ''' Restarting the timer on each keystroke delays the search until typing pauses for one timer
    ''' interval.
    ''' </summary>
    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearchInGrid.TextChanged
        TimerSearch.Stop()
        TimerSearch.Start()
    End Sub

    ''' <summary>
    ''' The timer is stopped first so each pause triggers one search. An empty box scrolls back to
    ''' the top. Otherwise rows and then cells are scanned in order, and the first case-insensitive,
    ''' trimmed match becomes the first displayed row. Errors, for example scrolling an empty grid,
    ''' are swallowed.
    ''' </summary>
    Private Sub TimerSearch_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerSearch.Tick
        Try
            TimerSearch.Stop()
            If txtSearchInGrid.Text = "" Then
                grd.FirstDisplayedScrollingRowIndex = 0
            Else
                For Each R As DataGridViewRow In grd.Rows
                    For Each C As DataGridViewCell In R.Cells
                        If C.Value <> Nothing AndAlso _
                            C.Value.ToString.ToLower.Trim.Contains(txtSearchInGrid.Text.ToString.ToLower.Trim) Then
                            grd.ClearSelection()
                            grd.FirstDisplayedScrollingRowIndex = R.Index
                            Exit Sub

                        End If
                    Next
                Next
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Paints every data cell by hand; header cells (index -1) keep default painting. The steps go
    ''' background, then highlight, then content, so the text is drawn over the highlight. Matching
    ''' here uses the search text untrimmed, unlike the timer search.
    ''' </summary>
    Private Sub DGV_CellPainting(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles grd.CellPainting
        If e.RowIndex >= 0 And e.ColumnIndex >= 0 Then
            e.Handled = True
            e.PaintBackground(e.CellBounds, True)

            Dim searchText As String = txtSearchInGrid.Text
            If Not String.IsNullOrEmpty(searchText) Then
                Dim cellString As String = DirectCast(e.FormattedValue, String)
                ' Only the first case-insensitive occurrence in the cell's formatted text is
                ' highlighted.
                Dim index As Integer = cellString.ToLower().IndexOf(searchText.ToLower())
                If index >= 0 Then
                    Dim highlightWordRect As New Rectangle()
                    highlightWordRect.Y = e.CellBounds.Y + 2
                    highlightWordRect.Height = e.CellBounds.Height - 5
                    Dim firstPartString As String = cellString.Substring(0, index)
                    Dim secondPartString As String = cellString.Substring(index, searchText.Length)
                    Dim firstPartSize As Size = TextRenderer.MeasureText(e.Graphics, firstPartString, e.CellStyle.Font, e.CellBounds.Size)
                    Dim secondPartSize As Size = TextRenderer.MeasureText(e.Graphics, secondPartString, e.CellStyle.Font, e.CellBounds.Size)
                    ' The box is placed from measured text widths. Example: cell X 100, prefix
                    ' width 40 and match width 30 give X = 135 and width = 24. A prefix of 5
                    ' pixels or less starts the box at cell X + 2.
                    If firstPartSize.Width > 5 Then
                        highlightWordRect.X = e.CellBounds.X + firstPartSize.Width - 5
                        highlightWordRect.Width = secondPartSize.Width - 6
                    Else
                        highlightWordRect.X = e.CellBounds.X + 2
                        highlightWordRect.Width = secondPartSize.Width - 6
                    End If
                    Dim backColor As SolidBrush
                    ' Selected cells get an orange-red highlight so it stays visible against the
                    ' selection colour; other cells get yellow.
                    If Not (e.State And DataGridViewElementStates.Selected) = 0 Then
                        backColor = New SolidBrush(Color.OrangeRed)
                    Else
                        backColor = New SolidBrush(Color.Yellow)
                    End If
                    e.Graphics.FillRectangle(backColor, highlightWordRect)
                    ' Each paint creates a new brush, so it is disposed here after filling.
                    backColor.Dispose()
                End If
            End If
            e.PaintContent(e.CellBounds)
        End If
    End Sub
End Class
