' Counts companies per accountant, advocate and chartered accountant in three summary grids and
' lists company details in a main grid, opening a company for editing on request. Load builds all
' four grids' columns. The Show button runs the three grouped queries, each a left join from
' CompanyMaster that labels companies with no matching person as 'Not Selected'. Double-clicking a
' summary row calls ShowData with that row's ID, or -1 for the unassigned row, to fill the main
' grid, and double-clicking a main-grid row opens that company in frmCompanyMaster. All loaders
' share the form-level sql and ds fields and the progress bar pb, while the layout and export menu
' items act only on the main grid.
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine

Public Class frmCompanyMasterDashboard
    ''' <summary>
    ''' Holds only the most recent query text; every loader overwrites it, so nothing should read it
    ''' after another loader has run.
    ''' </summary>
    Dim sql As String
    ''' <summary>
    ''' Holds only the last loaded result; each loader replaces it with its own query result.
    ''' </summary>
    Dim ds As DataSet
    ''' <summary>
    ''' Columns are added in the same order as their enum members, because the loaders and click
    ''' handlers address cells by enum value, e.g. grd.Item(grdEnum.ID, row) reads the ninth column,
    ''' index 8. Adding, removing or reordering a column here without matching the enum makes them
    ''' read and write the wrong cells.
    ''' </summary>
    Private Sub GridSettings()
        ' Never assigned, so every column receives the default Color value, Color.Empty.
        Dim clr As Color
        Call comman_cls_obj.AddGridCol(grd, grdEnum.SNo.ToString, "#", 30, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.MiddleCenter, clr)
        Call comman_cls_obj.AddGridCol(grd, grdEnum.GroupName.ToString, "Group Name", 100, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, clr)
        Call comman_cls_obj.AddGridCol(grd, grdEnum.PersonName.ToString, "Assesse Name", 150, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, clr)
        Call comman_cls_obj.AddGridCol(grd, grdEnum.CompanyName.ToString, "Company Name", 150, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, clr)
        Call comman_cls_obj.AddGridCol(grd, grdEnum.Type.ToString, "Type", 70, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, clr)
        Call comman_cls_obj.AddGridCol(grd, grdEnum.Pan.ToString, "PAN", 100, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, clr)
        Call comman_cls_obj.AddGridCol(grd, grdEnum.Tan.ToString, "TAN", 250, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, clr)
        Call comman_cls_obj.AddGridCol(grd, grdEnum.GSTIN.ToString, "GSTIN", 100, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, clr)
        ' The ID column holds the CompanyMaster SNo that grd_CellDoubleClick reads to choose the
        ' record to edit.
        Call comman_cls_obj.AddGridCol(grd, grdEnum.ID.ToString, "ID", 30, True, DataGridViewColumnSortMode.Automatic, False, False, DataGridViewContentAlignment.BottomLeft, clr)
        grd.Rows.Clear()
        ' Saved settings are applied only after all columns exist, so every column they refer to
        ' has already been added.
        Call comman_cls_obj.GetGridSettings(Me, grd)
        Call Connection.Grid_Standered_Setting(Me, grd, Connection.GridRowStyleColor.Reports)

        ' The summary grids follow the same pattern; each ID column holds the person's ID that the
        ' double-click handlers pass to ShowData.
        Call comman_cls_obj.AddGridCol(grdAccountant, grdAcc.SNo.ToString, "#", 30, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.MiddleCenter, clr)
        Call comman_cls_obj.AddGridCol(grdAccountant, grdAcc.AccountantName.ToString, "Accountant Name", 250, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, clr)
        Call comman_cls_obj.AddGridCol(grdAccountant, grdAcc.Count.ToString, "Count", 50, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, clr)
        Call comman_cls_obj.AddGridCol(grdAccountant, grdAcc.ID.ToString, "ID", 30, True, DataGridViewColumnSortMode.Automatic, False, False, DataGridViewContentAlignment.BottomLeft, clr)
        grdAccountant.Rows.Clear()
        Call comman_cls_obj.GetGridSettings(Me, grdAccountant)
        Call Connection.Grid_Standered_Setting(Me, grdAccountant, Connection.GridRowStyleColor.Reports)

        Call comman_cls_obj.AddGridCol(grdAdvocates, grdAdvocate.SNo.ToString, "#", 30, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.MiddleCenter, clr)
        Call comman_cls_obj.AddGridCol(grdAdvocates, grdAdvocate.AdvocateName.ToString, "Advocate Name", 250, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, clr)
        Call comman_cls_obj.AddGridCol(grdAdvocates, grdAdvocate.Count.ToString, "Count", 50, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, clr)
        Call comman_cls_obj.AddGridCol(grdAdvocates, grdAdvocate.ID.ToString, "ID", 30, True, DataGridViewColumnSortMode.Automatic, False, False, DataGridViewContentAlignment.BottomLeft, clr)
        grdAdvocates.Rows.Clear()
        Call comman_cls_obj.GetGridSettings(Me, grdAdvocates)
        Call Connection.Grid_Standered_Setting(Me, grdAdvocates, Connection.GridRowStyleColor.Reports)

        Call comman_cls_obj.AddGridCol(grdCA, grdEnumCA.SNo.ToString, "#", 30, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.MiddleCenter, clr)
        Call comman_cls_obj.AddGridCol(grdCA, grdEnumCA.CAName.ToString, "CA Name", 250, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, clr)
        Call comman_cls_obj.AddGridCol(grdCA, grdEnumCA.Count.ToString, "Count", 50, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, clr)
        Call comman_cls_obj.AddGridCol(grdCA, grdEnumCA.ID.ToString, "ID", 30, True, DataGridViewColumnSortMode.Automatic, False, False, DataGridViewContentAlignment.BottomLeft, clr)
        grdCA.Rows.Clear()
        Call comman_cls_obj.GetGridSettings(Me, grdCA)
        Call Connection.Grid_Standered_Setting(Me, grdCA, Connection.GridRowStyleColor.Reports)
    End Sub

    ''' <summary>
    ''' Groups by CM.AccountantID as well as the name, so companies with a NULL AccountantID form
    ''' one 'Not Selected' row whose ID is null. A company whose ID, say 7, has no AccountantMaster
    ''' row forms its own 'Not Selected' row with ID 7, and double-clicking that row filters on
    ''' AccountantID = 7.
    ''' </summary>
    Private Sub ShowAccountant()
        Dim Rw As Integer

        ' Cleared before the Try, so a failed query leaves the grid empty rather than showing
        ' stale rows.
        grdAccountant.Rows.Clear()
        Try
            sql = " SELECT Count(CM.sno) Cnt, CM.AccountantID , iSNULL(ACCM.Name,'Not Selected') AccountantName  FROM CompanyMaster CM Left Outer JOin AccountantMaster AccM ON CM.AccountantID = ACCM.sno  group BY CM.AccountantID , ACCM.Name"
            ds = New DataSet
            ds = comman_cls_obj.Return_DataSet(sql)
            ' An empty result only shows a message and leaves the grid empty.
            If ds.Tables(0).Rows.Count <> 0 Then
                With grdAccountant
                    .Rows.Clear()
                    pb.Value = 0
                    pb.Minimum = 0
                    ' The maximum is the row count, and the guard inside the loop keeps Value from
                    ' passing Maximum, which the ProgressBar rejects with an exception.
                    pb.Maximum = ds.Tables(0).Rows.Count
                    For Rw = 0 To ds.Tables(0).Rows.Count - 1
                        .Rows.Add()
                        ' Using Rw as the grid row index works only because the grid starts empty
                        ' and exactly one row is added per pass, so the new row's index equals Rw.
                        .Item(grdAcc.SNo, Rw).Value = Rw + 1
                        .Item(grdAcc.AccountantName, Rw).Value = ds.Tables(0).Rows(Rw)("AccountantName")
                        .Item(grdAcc.Count, Rw).Value = ds.Tables(0).Rows(Rw)("Cnt")
                        ' This value is DBNull for the group of companies with no accountant; the
                        ' double-click handler turns it into -1.
                        .Item(grdAcc.ID, Rw).Value = ds.Tables(0).Rows(Rw)("AccountantID")
                        If pb.Value < pb.Maximum Then pb.Value += 1
                    Next
                End With
            Else
                MsgBox("There is no data", MsgBoxStyle.Information)
            End If
        Catch ex As Exception
            ' Any query or grid error is only shown to the user, so cmdShow_Click still goes on to
            ' the next loader.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Follows the same steps as ShowAccountant but groups CompanyMaster by AdvocateID, so a NULL
    ''' AdvocateID or an ID with no AdvocateMAster row appears as 'Not Selected'.
    ''' </summary>
    Private Sub ShowAdvocate()

        Dim Rw As Integer

        grdAdvocates.Rows.Clear()
        Try
            sql = " SELECT Count(CM.sno) Cnt, CM.AdvocateID , iSNULL(AdvM.Name,'Not Selected') AdvocateName FROM CompanyMaster CM Left Outer JOin AdvocateMAster AdvM ON CM.AdvocateID = AdvM.sno  group BY CM.AdvocateID , AdvM.Name"
            ds = New DataSet
            ds = comman_cls_obj.Return_DataSet(sql)
            If ds.Tables(0).Rows.Count <> 0 Then
                With grdAdvocates
                    .Rows.Clear()
                    pb.Value = 0
                    pb.Minimum = 0
                    pb.Maximum = ds.Tables(0).Rows.Count
                    For Rw = 0 To ds.Tables(0).Rows.Count - 1
                        .Rows.Add()
                        .Item(grdAdvocate.SNo, Rw).Value = Rw + 1
                        .Item(grdAdvocate.AdvocateName, Rw).Value = ds.Tables(0).Rows(Rw)("AdvocateName")
                        .Item(grdAdvocate.Count, Rw).Value = ds.Tables(0).Rows(Rw)("Cnt")
                        .Item(grdAdvocate.ID, Rw).Value = ds.Tables(0).Rows(Rw)("AdvocateID")
                        If pb.Value < pb.Maximum Then pb.Value += 1
                    Next
                End With
            Else
                MsgBox("There is no data", MsgBoxStyle.Information)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Follows the same steps as ShowAccountant but groups CompanyMaster by CAID against
    ''' ChartedAccountantMaster.
    ''' </summary>
    Private Sub ShowChartedAccountant()

        Dim Rw As Integer

        grdCA.Rows.Clear()
        Try
            sql = " SELECT Count(CM.sno) Cnt, CM.CAID, iSNULL(CAM.Name,'Not Selected') CAName  FROM CompanyMaster CM Left Outer JOin ChartedAccountantMaster CAM ON CM.CAID = CAM.sno  group BY CM.CAID , CAM.Name"
            ds = New DataSet
            ds = comman_cls_obj.Return_DataSet(sql)
            If ds.Tables(0).Rows.Count <> 0 Then
                With grdCA
                    .Rows.Clear()
                    pb.Value = 0
                    pb.Minimum = 0
                    pb.Maximum = ds.Tables(0).Rows.Count
                    For Rw = 0 To ds.Tables(0).Rows.Count - 1
                        .Rows.Add()
                        .Item(grdEnumCA.SNo, Rw).Value = Rw + 1
                        .Item(grdEnumCA.CAName, Rw).Value = ds.Tables(0).Rows(Rw)("CAName")
                        .Item(grdEnumCA.Count, Rw).Value = ds.Tables(0).Rows(Rw)("Cnt")
                        .Item(grdEnumCA.ID, Rw).Value = ds.Tables(0).Rows(Rw)("CAID")
                        If pb.Value < pb.Maximum Then pb.Value += 1
                    Next
                End With
            Else
                MsgBox("There is no data", MsgBoxStyle.Information)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ShowData(vAccountantID As Integer, vCAID As Integer, vAdvocateID As Integer)
        Dim Rw As Integer

        grd.Rows.Clear()
        Try
            ' 'where 1 = 1' lets each optional filter start with ' and' whether or not an earlier
            ' one was added. For example, ShowData(5, 0, 0) appends ' and CM.AccountantID = 5',
            ' ShowData(-1, 0, 0) appends ' and iSNULL(CM.AccountantID, 0) = 0', which matches both
            ' NULL and 0, and ShowData(0, 0, 0) lists every company.
            sql = " Select CM.* , CGM.Name GroupName   from CompanyMaster CM Left outer join CompanyGroupMaster CGM on CM.GroupID  = CGM.SNo  where 1 = 1  "
            ' An ID above zero filters on that ID, a negative ID filters on companies with none set,
            ' and zero adds no filter. The double-click handlers pass zero for the other
            ' two, so at most one filter applies.
            If vAccountantID > 0 Then
                sql = sql & " and CM.AccountantID = " & vAccountantID
            ElseIf vAccountantID < 0 Then
                sql = sql & " and iSNULL(CM.AccountantID, 0) = 0"
            End If
            If vCAID > 0 Then
                sql = sql & " and CM.CAID = " & vCAID
            ElseIf vCAID < 0 Then
                sql = sql & " and iSNULL(CM.CAID, 0) = 0"
            End If
            If vAdvocateID > 0 Then
                sql = sql & " and CM.AdvocateID = " & vAdvocateID
            ElseIf vAdvocateID < 0 Then
                sql = sql & " and iSNULL(CM.AdvocateID, 0) = 0"
            End If


            ds = New DataSet
            ds = comman_cls_obj.Return_DataSet(sql)
            ' The grid was already cleared before the query, so an empty result leaves it empty
            ' and only shows a message.
            If ds.Tables(0).Rows.Count <> 0 Then
                With Me.grd
                    .Rows.Clear()
                    pb.Value = 0
                    pb.Minimum = 0
                    pb.Maximum = ds.Tables(0).Rows.Count
                    For Rw = 0 To ds.Tables(0).Rows.Count - 1
                        .Rows.Add()
                        .Item(grdEnum.SNo, Rw).Value = Rw + 1
                        ' DataRow column lookup ignores case, so 'Groupname' finds the GroupName
                        ' alias from the query.
                        .Item(grdEnum.GroupName, Rw).Value = ds.Tables(0).Rows(Rw)("Groupname")
                        .Item(grdEnum.PersonName, Rw).Value = ds.Tables(0).Rows(Rw)("PersonName")
                        .Item(grdEnum.CompanyName, Rw).Value = ds.Tables(0).Rows(Rw)("CompanyName")
                        .Item(grdEnum.Type, Rw).Value = ds.Tables(0).Rows(Rw)("Type")
                        .Item(grdEnum.Pan, Rw).Value = ds.Tables(0).Rows(Rw)("PAN")
                        .Item(grdEnum.Tan, Rw).Value = ds.Tables(0).Rows(Rw)("TAN")
                        .Item(grdEnum.GSTIN, Rw).Value = ds.Tables(0).Rows(Rw)("GSTIN")
                        ' SNo is the company key that grd_CellDoubleClick passes to EditVoucher.
                        .Item(grdEnum.ID, Rw).Value = ds.Tables(0).Rows(Rw)("SNo")
                        If pb.Value < pb.Maximum Then pb.Value += 1
                    Next
                End With
            Else
                MsgBox("There is no data", MsgBoxStyle.Information)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Only the main grid's layout is saved; the summary grids keep whatever GetGridSettings gave
    ''' them at load.
    ''' </summary>
    Private Sub SaveLayoutToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveLayoutToolStripMenuItem.Click
        Call comman_cls_obj.SaveGridSettings(Me, grd)
    End Sub

    Private Sub ResetLayoutToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ResetLayoutToolStripMenuItem.Click
        Call comman_cls_obj.ResetGridColumnsWidth(Me, grd)
    End Sub

    Private Sub cmdExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        If MsgBox("Do you want to Exit?", MsgBoxStyle.Information + vbYesNo, "Exit") = vbYes Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Requires ADD permission, and closes any open instance of the company form before opening it
    ''' in a new tab so the form starts fresh.
    ''' </summary>
    Private Sub cmdAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        If comman_cls_obj.GetFormPermission("ADD", frmCompanyMaster.Name, "Y") Then
            frmCompanyMaster.Close()
            comman_cls_obj.AddFormTab(frmCompanyMaster)
        End If
    End Sub

    ''' <summary>
    ''' BUSY and FREE bracket the three loads; each loader catches its own errors, so FREE is
    ''' reached even when a query fails. The progress bar ends up reflecting only the last loader's
    ''' row count.
    ''' </summary>
    Private Sub cmdShow_Click(sender As Object, e As EventArgs) Handles cmdShow.Click
        Call comman_cls_obj.BUSY()
        Call ShowAccountant()
        Call ShowAdvocate()
        Call ShowChartedAccountant()
        Call comman_cls_obj.FREE()
    End Sub

    ''' <summary>
    ''' Clears the header panel's controls and the main grid only; the three summary grids keep
    ''' their rows.
    ''' </summary>
    Private Sub ClearFields()
        Call comman_cls_obj.clear_all(Me.PanelHeader.Controls)
        grd.Rows.Clear()
    End Sub
    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Call ClearFields()
    End Sub

    Private Sub frmPanelItemMaster_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.Enter Then
            ' Enter is turned into Tab so it moves focus to the next control instead of acting as
            ' Enter.
            System.Windows.Forms.SendKeys.Send("{tab}")
        End If
    End Sub

    Private Sub frmPanelItemMaster_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call GridSettings()
        ' Grid permissions are applied after GridSettings because they need the main grid's
        ' columns to exist.
        Call comman_cls_obj.GetGridPermissions(Me.Name, grd)
    End Sub

    ''' <summary>
    ''' The permission check and the closing of any open company form come before the row checks, so
    ''' a header row (RowIndex -1) or a row with a blank or zero ID exits after the form has already
    ''' been closed.
    ''' </summary>
    Private Sub grd_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grd.CellDoubleClick
        If comman_cls_obj.GetFormPermission("EDIT", frmCompanyMaster.Name, "Y") Then
            frmCompanyMaster.Close()
            If e.RowIndex < 0 Then Exit Sub
            If Val(grd.Item(grdEnum.ID, e.RowIndex).Value) = 0 Then Exit Sub
            With frmCompanyMaster
                Call comman_cls_obj.AddFormTab(frmCompanyMaster)
                ' Val returns a Double, so the ID passes through Val before it reaches
                ' EditVoucher.
                .EditVoucher(Val(grd.Item(grdEnum.ID, e.RowIndex).Value))
                .Activate()
            End With
        End If
    End Sub

    ''' <summary>
    ''' Exports only the main company grid, titled 'COMPANY LIST'.
    ''' </summary>
    Private Sub ViewPDFToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ViewPDFToolStripMenuItem.Click
        Dim obj As New ExportGridToPdf
        obj.Export(grd, "COMPANY LIST")
    End Sub

    Private Sub ExportToExcelToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportToExcelToolStripMenuItem.Click
        Dim EX As New clsExcel
        ' The grid is copied to the clipboard with the title and the YEAR_FROM to YEAR_TO range
        ' before the Excel export runs.
        CopyGridDataToClipBoard(grd, "COMPANY LIST", YEAR_FROM, YEAR_TO, "")
        EX.ExporttoExcelFile()
    End Sub

    Private Sub grdAccountant_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles grdAccountant.CellContentClick
    End Sub

#Region " Grid Data Enum"
    ''' <summary>
    ''' Member values are the main grid's column indexes and must stay in the same order as the
    ''' AddGridCol calls for grd in GridSettings.
    ''' </summary>
    Private Enum grdEnum
        SNo
        GroupName
        PersonName
        CompanyName
        Type
        Pan
        Tan
        GSTIN
        ID
    End Enum
    ''' <summary>
    ''' Column indexes for grdAdvocates, in the order GridSettings adds them.
    ''' </summary>
    Private Enum grdAdvocate
        SNo
        AdvocateName
        Count
        ID
    End Enum
    ''' <summary>
    ''' Column indexes for grdCA, in the order GridSettings adds them.
    ''' </summary>
    Private Enum grdEnumCA
        SNo
        CAName
        Count
        ID
    End Enum
    ''' <summary>
    ''' Column indexes for grdAccountant, in the order GridSettings adds them.
    ''' </summary>
    Private Enum grdAcc
        SNo
        AccountantName
        Count
        ID
    End Enum
#End Region

    Private Sub grdAccountant_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles grdAccountant.CellMouseDoubleClick
        If e.RowIndex < 0 Then Exit Sub
        ' An empty or zero ID marks the 'Not Selected' row; it is passed as -1 so ShowData lists
        ' the companies that have no accountant set.
        Dim vID As Integer = Val(grdAccountant.Item(grdAcc.ID, e.RowIndex).Value & "")
        ShowData(If(vID = 0, -1, vID), 0, 0)
    End Sub

    Private Sub grdAdvocate_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles grdAdvocates.CellMouseDoubleClick
        If e.RowIndex < 0 Then Exit Sub
        ' Appending an empty string turns a null ID cell into an empty string, which Val reads as
        ' 0, so the 'Not Selected' row with no ID becomes -1 and lists companies whose AdvocateID
        ' is NULL or 0.
        Dim vID As Integer = Val(grdAdvocates.Item(grdAdvocate.ID, e.RowIndex).Value & "")
        ShowData(0, 0, If(vID = 0, -1, vID))
    End Sub

    Private Sub grdCA_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles grdCA.CellMouseDoubleClick
        If e.RowIndex < 0 Then Exit Sub
        ' Same conversion as the other summary grids: a blank or zero CA ID becomes -1, so
        ' ShowData lists companies with no CA set.
        Dim vID As Integer = Val(grdCA.Item(grdEnumCA.ID, e.RowIndex).Value & "")
        ShowData(0, If(vID = 0, -1, vID), 0)
    End Sub
End Class
