''' <summary>
''' Lists company master records in a grid, filtered by the header text boxes and lookup controls,
''' and lets the user edit, delete, deactivate or open net banking for a row by double-clicking its
''' action column. On load it builds the columns and a second grid, grdCols, which lists every
''' column of grd with a checkbox; ticking or clearing a box shows or hides the matching column.
''' ShowData builds one SQL query from the filters, fills grd row by row and marks deactivated
''' companies; the Show button, F5 and Enter in the search boxes all call it. Edits and deletes go
''' through the frmCompanyMaster form, while the deactivate toggle updates the table directly. The
''' layout, PDF and Excel menu items all work on grd as displayed.
''' </summary>
Public Class frmPanelCompanyMaster
    ''' <summary>
    ''' Holds the query text and result set of the last ShowData call; the deactivate branch of
    ''' grd_CellDoubleClick declares its own local sql instead.
    ''' </summary>
    Private sql As String
    Private ds As DataSet
    ''' <summary>
    ''' Sets the column order of grd. GridSettings adds the columns in this order, and ShowData and
    ''' grd_CellDoubleClick address cells by each member's integer value (SNo is 0, Edit 1,
    ''' PersonName 6, ID 12). A member moved here must also be moved in GridSettings.
    ''' </summary>
    Private Enum grdEnum
        SNo
        Edit
        Delete
        DeActivate
        GotoBankSite
        GroupName
        PersonName
        CompanyName
        Type
        Pan
        Tan
        GSTIN
        ID
        Status_DeActivate
    End Enum

    Private Sub GridSettings()
        comman_cls_obj.AddGridCol(grd, grdEnum.SNo.ToString, "#", 30, True, , , , DataGridViewContentAlignment.MiddleCenter)
        ' The four action columns each carry an icon from the main form's image list and a
        ' tooltip; they hold no data and only react to double-click.
        AddGridCol(grd, grdEnum.Edit.ToString, "Edit", 30, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.MiddleCenter, FontStyle.Regular, True, mdiNew.ImageList1.Images(6), "Double Click To Edit")
        AddGridCol(grd, grdEnum.Delete.ToString, "Delete", 30, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.MiddleCenter, FontStyle.Regular, True, mdiNew.ImageList1.Images(5), "Double Click To Delete")
        AddGridCol(grd, grdEnum.DeActivate.ToString, "De - Activate", 30, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.MiddleCenter, FontStyle.Regular, True, mdiNew.ImageList1.Images(14), "Double Click To Disable")
        AddGridCol(grd, grdEnum.GotoBankSite.ToString, "Bank Site", 30, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.MiddleCenter, FontStyle.Regular, True, mdiNew.ImageList1.Images(15), "Double Click To Open Net Banking")
        comman_cls_obj.AddGridCol(grd, grdEnum.GroupName.ToString, "Group Name", 100, True)
        comman_cls_obj.AddGridCol(grd, grdEnum.PersonName.ToString, "Assesse Name", 150, True)
        comman_cls_obj.AddGridCol(grd, grdEnum.CompanyName.ToString, "Company Name", 150, True)
        comman_cls_obj.AddGridCol(grd, grdEnum.Type.ToString, "Type", 70, True)
        comman_cls_obj.AddGridCol(grd, grdEnum.Pan.ToString, "PAN", 100, True)
        comman_cls_obj.AddGridCol(grd, grdEnum.Tan.ToString, "TAN", 250, True)
        comman_cls_obj.AddGridCol(grd, grdEnum.GSTIN.ToString, "GSTIN", 100, True)
        ' ID holds the CompanyMaster SNo and Status_DeActivate the DeActivate flag;
        ' grd_CellDoubleClick reads both back.
        comman_cls_obj.AddGridCol(grd, grdEnum.ID.ToString, "ID", 30, True, , False)
        comman_cls_obj.AddGridCol(grd, grdEnum.Status_DeActivate.ToString, "Status", 30, True, , False)
        grd.Rows.Clear()
        ' The saved layout is applied before grdCols is filled, so the checkboxes below show the
        ' restored visibility.
        comman_cls_obj.GetGridSettings(Me, grd)
        Grid_Standered_Setting(Me, grd, GridRowStyleColor.Reports)
        comman_cls_obj.AddGridCol(grdCols, "Add", "", 30, False, , , True)
        comman_cls_obj.AddGridCol(grdCols, "Columns", "Column List", 100, True)
        grdCols.Rows.Clear()
        comman_cls_obj.GetGridSettings(Me, grdCols)

        ' Adds one grdCols row per enum member. Rows.Add places the new row above the grid's
        ' trailing new-row entry, so the row just added sits at Count - 2 (on the first pass Count
        ' is 2 and the index is 0).
        For Each colEnum As grdEnum In [Enum].GetValues(GetType(grdEnum))
            grdCols.Rows.Add()
            grdCols.Item(0, grdCols.Rows.Count - 2).Value = IIf(grd.Columns(colEnum.ToString).Visible, True, False)
            grdCols.Item(1, grdCols.Rows.Count - 2).Value = colEnum.ToString
        Next
        Grid_Standered_Setting(Me, grdCols, GridRowStyleColor.Reports)

    End Sub

    Private Sub ShowData()
        grd.Rows.Clear()
        Try

            ' The "where 1 = 1" lets every filter below append its own " and ..." clause without
            ' checking whether it is the first one.
            sql = " Select CM.* , CGM.Name GroupName   from CompanyMaster CM Left outer join CompanyGroupMaster CGM on CM.GroupID  = CGM.SNo  where 1 = 1  "
            sql = sql & comman_cls_obj.getWildCardSQLTextBoxWithCheckBox("CM.PersonName", txtPersonName, chkWildCard)
            sql = sql & comman_cls_obj.getWildCardSQLTextBoxWithCheckBox("CM.CompanyName", txtCompanyName, chkWildCard)
            sql = sql & comman_cls_obj.getWildCardSQLTextBox("CM.PAN", txtPAN)
            sql = sql & comman_cls_obj.getWildCardSQLTextBox("CM.TAN", txtTAN)
            sql = sql & comman_cls_obj.getWildCardSQLTextBox("CM.GSTIN", txtGSTIN)

            ' A lookup filters only when its tag holds a positive ID. For example, a tag of "12"
            ' appends " and CM.GroupID = 12", while an empty tag gives Val 0 and adds no filter.
            If Val(LovGroup1.GAL_Tag) > 0 Then sql = sql & " and CM.GroupID = " & Val(LovGroup1.GAL_Tag)

            If Val(Lov_Accountant1.GAL_Tag) > 0 Then sql = sql & " and CM.AccountantID = " & Val(Lov_Accountant1.GAL_Tag)
            If Val(LovChartedAccountant1.GAL_Tag) > 0 Then sql = sql & " and CM.CAID = " & Val(LovChartedAccountant1.GAL_Tag)
            If Val(LovAdvocate1.GAL_Tag) > 0 Then sql = sql & " and CM.AdvocateID = " & Val(LovAdvocate1.GAL_Tag)
            ' Unlike the lookups, any nonzero ID filters, which is why this check is <> 0 rather
            ' than > 0.
            If Val(txtID.Text) <> 0 Then sql = sql & " and CM.SNo = " & Val(txtID.Text)
            ds = New DataSet
            ds = comman_cls_obj.Return_DataSet(sql)
            If ds.Tables(0).Rows.Count <> 0 Then
                With grd
                    .Rows.Clear()
                    pb.Value = 0
                    pb.Minimum = 0
                    ' The bar runs from 0 to the row count, and the guard on each step keeps Value
                    ' from passing Maximum.
                    pb.Maximum = ds.Tables(0).Rows.Count
                    For i = 0 To ds.Tables(0).Rows.Count - 1
                        .Rows.Add()
                        .Item(grdEnum.SNo, i).Value = i + 1
                        .Item(grdEnum.GroupName, i).Value = ds.Tables(0).Rows(i)("Groupname")
                        .Item(grdEnum.PersonName, i).Value = ds.Tables(0).Rows(i)("PersonName")
                        .Item(grdEnum.CompanyName, i).Value = ds.Tables(0).Rows(i)("CompanyName")
                        .Item(grdEnum.Type, i).Value = ds.Tables(0).Rows(i)("Type")
                        .Item(grdEnum.Pan, i).Value = ds.Tables(0).Rows(i)("PAN")
                        .Item(grdEnum.Tan, i).Value = ds.Tables(0).Rows(i)("TAN")
                        .Item(grdEnum.GSTIN, i).Value = ds.Tables(0).Rows(i)("GSTIN")
                        .Item(grdEnum.ID, i).Value = ds.Tables(0).Rows(i)("SNo")
                        .Item(grdEnum.Status_DeActivate, i).Value = ds.Tables(0).Rows(i)("DeActivate")
                        ' Deactivated rows are greyed and struck through; ChangeCellColour is
                        ' given index 6, which is PersonName in grdEnum.
                        If Val(grd.Item(grdEnum.Status_DeActivate, i).Value) = 1 Then
                            ChangeCellColour(grd, i, 6, Color.LightGray, Color.Black, FontStyle.Strikeout)
                        End If
                        If pb.Value < pb.Maximum Then pb.Value = pb.Value + 1
                    Next
                End With
            Else
                ' With no matching rows the grid stays empty, because it was cleared at the top.
                MsgBox("There is no data", MsgBoxStyle.Information)
            End If
        Catch ex As Exception
            ' Any failure while building or running the query is only reported; rows already added
            ' stay in the grid.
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
        If MsgBox("Do you want to Exit?", MsgBoxStyle.Information + vbYesNo, "Exit") = MsgBoxResult.Yes Then
            Me.Close()
        End If

    End Sub

    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        ' Closing the default instance of frmCompanyMaster first means AddFormTab gets a new
        ' instance rather than one still showing an earlier record.
        If comman_cls_obj.GetFormPermission("ADD", frmCompanyMaster.Name, "Y") = True Then
            frmCompanyMaster.Close()
            comman_cls_obj.AddFormTab(frmCompanyMaster)
        End If
    End Sub

    Private Sub cmdShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdShow.Click
        ' BUSY and FREE bracket only this path; F5 and Enter in the search boxes call ShowData
        ' without them.
        comman_cls_obj.BUSY()
        ShowData()
        comman_cls_obj.FREE()
    End Sub

    Private Sub ClearFields()
        ' Clears the filter controls in the header panel and empties the result grid, leaving the
        ' column settings as they are.
        comman_cls_obj.clear_all(PanelHeader.Controls)
        grd.Rows.Clear()

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ClearFields()
    End Sub

    ''' <summary>
    ''' Escape closes the form without the confirmation that cmdExit asks for, Return moves focus by
    ''' sending Tab, and F5 reruns the search.
    ''' </summary>
    Private Sub frmPanelItemMaster_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
                Me.Close()
            Case Keys.Return
                SendKeys.Send("{tab}")
            Case Keys.F5
                ShowData()

        End Select
    End Sub

    Private Sub frmPanelItemMaster_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The columns must exist before GetGridPermissions is given the grid, so GridSettings runs
        ' first.
        GridSettings()
        comman_cls_obj.GetGridPermissions(Me.Name, grd)
    End Sub

    Private Sub grd_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grd.CellDoubleClick
        Dim frmNetBankingTmp As frmNetBanking
        ' Clicks on the header row have RowIndex -1 and are ignored.
        If e.RowIndex < 0 Then Exit Sub
        If e.ColumnIndex = grdEnum.Edit Then 'Edit
            If comman_cls_obj.GetFormPermission("EDIT", frmCompanyMaster.Name, "Y") = True Then
                ' frmCompanyMaster is closed before the ID check, so a row with no ID leaves it
                ' closed and opens nothing.
                frmCompanyMaster.Close()
                If Val(grd.Item(grdEnum.ID, e.RowIndex).Value) = 0 Then
                    Exit Sub
                End If
                With frmCompanyMaster
                    comman_cls_obj.AddFormTab(frmCompanyMaster)
                    ' EditVoucher loads the record by its SNo into the newly opened form.
                    .EditVoucher(Val(grd.Item(grdEnum.ID, e.RowIndex).Value))
                    .Activate()
                End With
            End If
        ElseIf e.ColumnIndex = grdEnum.Delete Then 'Delete
            If comman_cls_obj.GetFormPermission("DELETE", frmCompanyMaster.Name, "Y") = True Then
                frmCompanyMaster.Close()
                If Val(grd.Item(grdEnum.ID, e.RowIndex).Value) = 0 Then
                    Exit Sub
                End If
                ' The company master asks, then deletes the company with its returns.
                comman_cls_obj.AddFormTab(frmCompanyMaster)
                frmCompanyMaster.EditVoucher(Val(grd.Item(grdEnum.ID, e.RowIndex).Value))
                ' The form is opened and loaded only so that its own delete button can be clicked.
                ' It is then closed and the list is reloaded so the removed row disappears.
                frmCompanyMaster.cmdDelete.PerformClick()
                frmCompanyMaster.Close()
                ShowData()
            End If
        ElseIf e.ColumnIndex = grdEnum.DeActivate Then ' Disable
            ' Deactivation is guarded by the DELETE permission, not by a separate one.
            If comman_cls_obj.GetFormPermission("DELETE", frmCompanyMaster.Name, "Y") = True Then
                frmCompanyMaster.Close()
                If Val(grd.Item(grdEnum.ID, e.RowIndex).Value) = 0 Then
                    Exit Sub
                End If
                Dim sql As String
                ' Toggles the flag: a row showing 1 is reactivated and restored to white, and a
                ' row showing 0 is deactivated and greyed. The grid cell and colour change before
                ' the update runs.
                If Val(grd.Item(grdEnum.Status_DeActivate, e.RowIndex).Value) = 1 Then

                    sql = "Update CompanyMaster Set DeActivate = 0 where Sno = " & Val(grd.Item(grdEnum.ID, e.RowIndex).Value)
                    ChangeCellColour(grd, e.RowIndex, 6, Color.White, Color.Black, FontStyle.Regular)
                    grd.Item(grdEnum.Status_DeActivate, e.RowIndex).Value = 0

                ElseIf Val(grd.Item(grdEnum.Status_DeActivate, e.RowIndex).Value) = 0 Then

                    sql = "Update CompanyMaster Set DeActivate = 1 where Sno = " & Val(grd.Item(grdEnum.ID, e.RowIndex).Value)
                    ChangeCellColour(grd, e.RowIndex, 6, Color.LightGray, Color.Black, FontStyle.Strikeout)
                    grd.Item(grdEnum.Status_DeActivate, e.RowIndex).Value = 1

                End If
                comman_cls_obj.ExecuteNonQuery(sql)
            End If
        ElseIf e.ColumnIndex = grdEnum.GotoBankSite Then 'GotoSite
            ' Needs no permission and makes no ID check; each double-click opens a new
            ' frmNetBanking window for the row's SNo.
            frmNetBankingTmp = New frmNetBanking
            frmNetBankingTmp.EditVoucher(Val(grd.Item(grdEnum.ID, e.RowIndex).Value))
            frmNetBankingTmp.Show()

        End If
    End Sub

    Private Sub txtItemName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPersonName.TextChanged
        comman_cls_obj.ClearTag(txtPersonName)
    End Sub

    Private Sub mnuManageContract_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuManageContract.Click

    End Sub
    Private Sub grd_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles grd.CellEndEdit


    End Sub

    Private Sub chkSelectAllColumn_CheckedChanged(sender As Object, e As EventArgs) Handles chkSelectAllColumn.CheckedChanged
        Dim flgVis As Boolean
        ' An indeterminate state matches neither branch and leaves flgVis at its default of False.
        If chkSelectAllColumn.CheckState = CheckState.Checked Then
            flgVis = True
        ElseIf chkSelectAllColumn.CheckState = CheckState.Unchecked Then
            flgVis = False
        End If
        ' Stops at Count - 2 to skip the trailing new-row entry; the second cell of each row names
        ' the grd column to show or hide.
        For i = 0 To grdCols.Rows.Count - 2
            grdCols.Item(0, i).Value = flgVis
            grd.Columns.Item(grdCols.Item(1, i).Value).visible = flgVis
        Next
    End Sub

    Private Sub grdCols_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles grdCols.CellClick
        ' Moving the current cell down after a click ends the checkbox edit, so CellEndEdit below
        ' applies it at once.
        SendKeys.Send("{down}")
    End Sub

    Private Sub grdCols_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles grdCols.CellEndEdit
        Try
            ' Shows or hides the grd column named in the row's second cell to match its checkbox.
            ' Any exception is ignored and leaves the column as it was.
            If grdCols.Item(0, e.RowIndex).Value = True Then
                grdCols.Item(0, e.RowIndex).Value = True
                grd.Columns.Item(grdCols.Item(1, e.RowIndex).Value).visible = True
            ElseIf grdCols.Item(0, e.RowIndex).Value = False Then
                grdCols.Item(0, e.RowIndex).Value = False
                grd.Columns.Item(grdCols.Item(1, e.RowIndex).Value).visible = False
            End If
        Catch ex As Exception
        End Try

    End Sub

    Private Sub ViewPDFToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ViewPDFToolStripMenuItem.Click
        Dim rpt As New ExportGridToPdf
        ' Exports grd as currently shown, under the title COMPANY LIST.
        rpt.Export(grd, "COMPANY LIST")
    End Sub

    Private Sub ExportToExcelToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportToExcelToolStripMenuItem.Click
        Dim EX As New clsExcel
        ' The grid is copied to the clipboard, together with the year range, before
        ' ExporttoExcelFile is called.
        CopyGridDataToClipBoard(grd, "COMPANY LIST", YEAR_FROM, YEAR_TO, "")
        EX.ExporttoExcelFile()
    End Sub

    ''' <summary>
    ''' Enter in any of the search boxes runs the search directly.
    ''' </summary>
    Private Sub txtPAN_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPAN.KeyDown
        If e.KeyCode = Keys.Enter Then
            ShowData()
        End If

    End Sub

    Private Sub txtCompanyName_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCompanyName.KeyDown
        If e.KeyCode = Keys.Enter Then
            ShowData()
        End If
    End Sub

    Private Sub Controls_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPersonName.KeyDown
        If e.KeyCode = Keys.Enter Then
            ShowData()
        End If
    End Sub

    Private Sub txtGSTIN_KeyDown(sender As Object, e As KeyEventArgs) Handles txtGSTIN.KeyDown
        If e.KeyCode = Keys.Enter Then ShowData()
    End Sub

    Private Sub txtTAN_KeyDown(sender As Object, e As KeyEventArgs) Handles txtTAN.KeyDown
        If e.KeyCode = Keys.Enter Then ShowData()
    End Sub
End Class
