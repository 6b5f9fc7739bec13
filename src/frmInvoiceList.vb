''' <summary>
''' Lists invoices from InvoiceMaster in a chosen date range, joined to their company and company
''' group, narrowed by a search box and up to four lookup selections, and shows them in grd.
''' GridSettings builds the columns once on load, in the order of cols, so each enum value serves
''' both as a column name and as the column index that ShowData and the event handlers pass to
''' grd.Item. ShowData builds the SQL text, fetches a DataSet and writes one grid row per record.
''' Double-clicking a row opens a new frmSaleInvoice on that row's hidden ID value. Typing in the
''' grid search box restarts a timer whose tick scrolls to the first matching row, while
''' CellPainting highlights the same text inside every cell.
''' </summary>
Public Class frmInvoiceList
    Private sql As String
    Private ds As DataSet
    ''' <summary>
    ''' Values must match the order in which GridSettings adds the columns, because grd.Item(cols.X,
    ''' i) addresses a column by this number. ID holds the record's sno and is read back by the
    ''' double-click handler.
    ''' </summary>
    Private Enum cols
        SNo = 0
        InvoiceNo = 1
        INvoiceDate = 2
        GroupName = 3
        PersonName = 4
        Pan = 5
        SubTotal = 6
        TaxPerc = 7
        TaxAmt = 8
        GrandTotal = 9
        ID = 10
    End Enum
    ''' <summary>
    ''' Rows are cleared only after every column exists, so the stored layout and the standard style
    ''' are applied to a complete, empty grid.
    ''' </summary>
    Private Sub GridSettings()
        Call AddGridCol(grd, cols.SNo.ToString, "S.No.", 30, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.MiddleCenter, FontStyle.Regular, False, Nothing, "")
        Call AddGridCol(grd, cols.InvoiceNo.ToString, "Invoice No", 80, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.MiddleCenter, FontStyle.Regular, False, Nothing, "")
        Call AddGridCol(grd, cols.INvoiceDate.ToString, "Invoice Date", 100, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.MiddleCenter, FontStyle.Regular, False, Nothing, "")
        Call AddGridCol(grd, cols.GroupName.ToString, "Group Name", 150, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.MiddleLeft, FontStyle.Regular, False, Nothing, "")
        Call AddGridCol(grd, cols.PersonName.ToString, "Person Name", 150, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.MiddleLeft, FontStyle.Regular, False, Nothing, "")
        Call AddGridCol(grd, cols.Pan.ToString, "PAN", 90, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.MiddleLeft, FontStyle.Regular, False, Nothing, "")
        Call AddGridCol(grd, cols.SubTotal.ToString, "Sub Total", 90, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.MiddleLeft, FontStyle.Regular, False, Nothing, "")
        Call AddGridCol(grd, cols.TaxPerc.ToString, "Tax(%)", 90, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.MiddleLeft, FontStyle.Regular, False, Nothing, "")
        Call AddGridCol(grd, cols.TaxAmt.ToString, "Tax Amount", 90, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.MiddleLeft, FontStyle.Regular, False, Nothing, "")
        Call AddGridCol(grd, cols.GrandTotal.ToString, "Grand Total", 90, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.MiddleLeft, FontStyle.Regular, False, Nothing, "")
        Call AddGridCol(grd, cols.ID.ToString, "ID", 30, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.MiddleCenter, FontStyle.Regular, False, Nothing, "")
        grd.Rows.Clear()
        Call comman_cls_obj.GetGridSettings(Me, grd)
        Call Grid_Standered_Setting(Me, grd, GridRowStyleColor.Reports)
    End Sub
    ''' <summary>
    ''' The "where 1 = 1" lets every later filter start with " and", whichever of them are actually
    ''' added.
    ''' </summary>
    Private Sub ShowData()
        Try
            ' Left outer joins keep invoices whose company or group row is absent, and for those
            ' invoices PersonName, Pan and GroupName come back null.
            sql = " Select IM.* , CM.PersonName, CM.Pan, CGM.Name GroupName " & _
                  " from InvoiceMaster IM LEft Outer Join CompanyMaster CM on IM.CompID = CM.SNO " & _
                  "                       Left outer join CompanyGroupMaster CGM on CM.GroupID  = CGM.SNo " & _
                  " where 1 = 1  "
            ' Dates are written month first, so day 5 of month 3 becomes '03/05/yyyy'. Between
            ' includes both ends of the range.
            sql += " and IM.InvoiceDate Between '" & Format(dtpDateFrom.Value, "MM/dd/yyyy") & "' and '" & Format(dtpDateTo.Value, "MM/dd/yyyy") & "'"
            ' The same search box feeds three conditions. They differ only in the column and in
            ' the flag pair passed: Y,Y, then N,Y, then N,N.
            sql += getWildCardSQL("cm.Pan", txtSearchDB, "Y", "Y")
            sql += getWildCardSQL("cm.PersonName", txtSearchDB, "N", "Y")
            sql += getWildCardSQL("cgm.Name", txtSearchDB, "N", "N")
            ' A lookup adds a filter only when Val of its GAL_Tag is above zero. Val gives 0 for
            ' empty or non-numeric text, so an unset lookup adds no condition.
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
            ' Rows come back in invoice-number order, so the S.No. column follows that order.
            sql += " Order by IM.InvoiceNo "
            ' The new DataSet is replaced at once by the one Return_DataSet returns.
            ds = New DataSet
            ds = comman_cls_obj.Return_DataSet(sql)
            ' On an empty result only the message is shown, and the grid keeps the rows from the
            ' previous search, because Rows.Clear runs only in this branch.
            If ds.Tables(0).Rows.Count <> 0 Then
                With grd
                    .Rows.Clear()
                    pb.Value = 0
                    pb.Minimum = 0
                    ' The maximum equals the row count, so one step per row ends exactly at it,
                    ' and the guard inside the loop stops it from going past.
                    pb.Maximum = ds.Tables(0).Rows.Count
                    Dim sno As Integer = 0
                    For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
                        grd.Rows.Add()
                        ' Row i always lands at grid index i because the grid was cleared before
                        ' the loop. S.No. is that position plus one, not a stored value.
                        grd.Item(cols.SNo, i).Value = i + 1
                        grd.Item(cols.InvoiceNo, i).Value = comman_cls_obj.dsvalue(ds, i, "InvoiceNo", 0)
                        ' The value goes through CDate and is then shown as day-month name-year,
                        ' so day 5 of month 3 appears as 05-Mar-yyyy.
                        grd.Item(cols.INvoiceDate, i).Value = Format(CDate(comman_cls_obj.dsvalue(ds, i, "InvoiceDate", 0)), "dd-MMM-yyyy")
                        grd.Item(cols.GroupName, i).Value = comman_cls_obj.dsvalue(ds, i, "GroupName", 0)
                        grd.Item(cols.PersonName, i).Value = comman_cls_obj.dsvalue(ds, i, "PersonName", 0)
                        grd.Item(cols.Pan, i).Value = comman_cls_obj.dsvalue(ds, i, "Pan", 0)
                        grd.Item(cols.SubTotal, i).Value = comman_cls_obj.dsvalue(ds, i, "SubTotal", 0)
                        grd.Item(cols.TaxPerc, i).Value = comman_cls_obj.dsvalue(ds, i, "TaxPerc", 0)
                        grd.Item(cols.TaxAmt, i).Value = comman_cls_obj.dsvalue(ds, i, "TaxAmt", 0)
                        grd.Item(cols.GrandTotal, i).Value = comman_cls_obj.dsvalue(ds, i, "GrandTotal", 0)
                        grd.Item(cols.ID, i).Value = comman_cls_obj.dsvalue(ds, i, "sno", 0)
                        If pb.Value < pb.Maximum Then pb.Value += 1
                    Next
                End With
            Else
                MsgBox("There is no data", vbInformation)
            End If
            Exit Sub
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
    End Sub
    Private Sub SaveLayoutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveLayoutToolStripMenuItem.Click
        comman_cls_obj.SaveGridSettings(Me, grd)
    End Sub
    Private Sub ResetLayoutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetLayoutToolStripMenuItem.Click
        comman_cls_obj.ResetGridColumnsWidth(Me, grd)
    End Sub
    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        If MsgBox("Do you want to Exit?", vbYesNo + vbInformation + vbDefaultButton1, "Exit") = vbYes Then Me.Close()
    End Sub
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        ' Requires ADD permission on the sale invoice form. The default instance is closed before
        ' it is handed to AddFormTab.
        If comman_cls_obj.GetFormPermission("ADD", frmSaleInvoice.Name, "Y") = True Then
            frmSaleInvoice.Close()
            comman_cls_obj.AddFormTab(frmSaleInvoice)
        End If
    End Sub
    ''' <summary>
    ''' BUSY and FREE bracket the load here, but the F5 path in KeyDown calls ShowData without them.
    ''' </summary>
    Private Sub cmdShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdShow.Click
        comman_cls_obj.BUSY()
        Call ShowData()
        comman_cls_obj.FREE()
    End Sub
    Private Sub ClearFields()
        Call comman_cls_obj.clear_all(PanelHeader.Controls)
        grd.Rows.Clear()
    End Sub
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Call ClearFields()
    End Sub
    ''' <summary>
    ''' Enter is turned into Tab so the keyboard steps through the filter fields. Escape closes the
    ''' form without the confirmation that cmdExit asks for.
    ''' </summary>
    Private Sub frmPanelItemMaster_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.Return Then
            SendKeys.Send("{tab}")
        ElseIf e.KeyCode = Keys.F5 Then
            Call ShowData()
        End If
    End Sub
    Private Sub frmPanelItemMaster_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Columns are created before GetGridPermissions is applied to grd. The date pickers start
        ' at YEAR_FROM and YEAR_TO, the same range the Excel export passes.
        Call GridSettings()
        comman_cls_obj.GetGridPermissions(Me.Name, grd)
        dtpDateFrom.Value = YEAR_FROM
        dtpDateTo.Value = YEAR_TO
    End Sub
    Private Sub ViewPDFToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewPDFToolStripMenuItem.Click
        Dim expgrid As ExportGridToPdf = New ExportGridToPdf
        expgrid.Export(grd, "INVOICE LIST")
    End Sub

    Private Sub ExportToExcelToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportToExcelToolStripMenuItem.Click
        Dim EX As New clsExcel
        ' The grid is copied with its title and year range before ExporttoExcelFile is called on
        ' the new clsExcel.
        CopyGridDataToClipBoard(grd, "INVOICE LIST", YEAR_FROM, YEAR_TO, "")
        EX.ExporttoExcelFile()
    End Sub

    Private Sub grd_CellMouseDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles grd.CellMouseDoubleClick
        ' A double-click on the header row gives RowIndex -1 and is ignored.
        If e.RowIndex < 0 Then Exit Sub
        If comman_cls_obj.GetFormPermission("ADD", frmSaleInvoice.Name, "Y") = True Then
            frmSaleInvoice.Close()
            ' A fresh instance is created and shown, then EditVoucher receives the row's ID column
            ' converted with CInt, and only then is the form handed to AddFormTab.
            Dim fr As New frmSaleInvoice
            fr.Show()
            fr.EditVoucher(CInt(grd.Item(cols.ID, e.RowIndex).Value))
            comman_cls_obj.AddFormTab(fr)
        End If
    End Sub
    ''' <summary>
    ''' Every keystroke restarts the timer, so the search runs once, after typing pauses for the
    ''' timer's interval.
    ''' </summary>
    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles txtSearchInGrid.TextChanged
        TimerSearch.Stop()
        TimerSearch.Start()
    End Sub
    Private Sub TimerSearch_Tick(sender As Object, e As EventArgs) Handles TimerSearch.Tick
        Try
            ' Stopping first makes each pause produce a single search. An empty box just scrolls
            ' back to the top, and any exception, such as one from scrolling an empty grid, is
            ' swallowed.
            TimerSearch.Stop()
            If txtSearchInGrid.Text = "" Then
                grd.FirstDisplayedScrollingRowIndex = 0
                Exit Sub
            End If
            'searching
            For Each row As DataGridViewRow In Me.grd.Rows
                ' Rows are scanned in order and cells left to right, with a case-insensitive,
                ' trimmed substring test. The first match scrolls its row to the top and ends the
                ' search, and the selection is cleared rather than moved to that row.
                For Each cell As DataGridViewCell In row.Cells
                    If cell.Value <> Nothing Then
                        If cell.Value.ToString().ToLower.Trim.Contains(Me.txtSearchInGrid.Text.ToString.ToLower.Trim) Then
                            Me.grd.ClearSelection()
                            Me.grd.FirstDisplayedScrollingRowIndex = row.Index
                            Exit Sub 'coz only 1 cell is needed to match to mark teh row
                        End If
                    End If
                Next
            Next
        Catch ex As Exception
            'ignore
        End Try
    End Sub
    ''' <summary>
    ''' Paints every data cell itself: the background first, then a coloured box behind the first
    ''' case-insensitive match of the search text, then the text on top so it stays readable. This
    ''' test is not trimmed, unlike the timer search.
    ''' </summary>
    Private Sub DGV_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles grd.CellPainting
        If e.RowIndex >= 0 And e.ColumnIndex >= 0 Then
            e.Handled = True
            e.PaintBackground(e.CellBounds, True)
            Dim hl As String = txtSearchInGrid.Text
            If Not String.IsNullOrEmpty(hl) Then
                Dim cv As String = DirectCast(e.FormattedValue, String)
                Dim i As Integer = cv.ToLower().IndexOf(hl.ToLower())
                If i >= 0 Then
                    Dim r As Rectangle = Nothing
                    r.Y = e.CellBounds.Y + 2
                    r.Height = e.CellBounds.Height - 5
                    Dim s1 As String = cv.Substring(0, i)
                    Dim s2 As String = cv.Substring(i, hl.Length)
                    Dim w1 As Integer = TextRenderer.MeasureText(e.Graphics, s1, e.CellStyle.Font, e.CellBounds.Size).Width
                    Dim w2 As Integer = TextRenderer.MeasureText(e.Graphics, s2, e.CellStyle.Font, e.CellBounds.Size).Width
                    ' The box starts where the text before the match ends, pulled back 5 pixels.
                    ' For example, with CellBounds.X 100 and w1 40, r.X is 135. When w1 is 5 or
                    ' less the match sits at the start of the cell, so the box starts 2 pixels
                    ' inside it. Its width is always the match width minus 6.
                    If w1 > 5 Then
                        r.X = e.CellBounds.X + w1 - 5
                        r.Width = w2 - 6
                    Else
                        r.X = e.CellBounds.X + 2
                        r.Width = w2 - 6
                    End If
                    Dim b As SolidBrush
                    ' Selected cells get OrangeRed so the mark stays visible against the selection
                    ' colour, and all other cells get Yellow. The brush is disposed after the
                    ' single fill.
                    If ((e.State And DataGridViewElementStates.Selected) <> 0) Then
                        b = New SolidBrush(Color.OrangeRed)
                    Else
                        b = New SolidBrush(Color.Yellow)
                    End If
                    e.Graphics.FillRectangle(b, r)
                    b.Dispose()
                End If
            End If
            e.PaintContent(e.CellBounds)
        End If
    End Sub

    Private Sub cmdUp_Click(sender As Object, e As EventArgs) Handles cmdUp.Click
        ' The guard is needed because setting the scroll index on a grid with no rows throws.
        If grd.Rows.Count = 0 Then Exit Sub
        grd.FirstDisplayedScrollingRowIndex = 0
    End Sub
    Private Sub cmdBottom_Click(sender As Object, e As EventArgs) Handles cmdBottom.Click
        If grd.Rows.Count = 0 Then Exit Sub
        ' Scrolls the last row to the top of the view, or as close to it as the grid allows.
        grd.FirstDisplayedScrollingRowIndex = grd.Rows.Count - 1
    End Sub
End Class
