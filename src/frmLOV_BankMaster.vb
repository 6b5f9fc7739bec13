''' <summary>
''' A lookup dialog for bank names. It fills grd from the BankMaster table, filtered by the text in
''' txtAgent, and hands back the chosen name and key through propBankName and propID. In single
''' mode, Enter or a double-click takes the current row. In multiple mode, Y, Space or a
''' double-click copy rows into grdDetail, and GetResult joins them into quoted, comma-separated
''' lists. Typing restarts TimerSearch so the search runs once the typing pauses, while F5 and
''' cmdSearch run it at once. GetResult sets DialogResult to OK and hides the form rather than
''' closing it, so the properties stay readable afterwards.
''' </summary>
Public Class frmLOV_BankMaster
    Dim ds As DataSet
    Dim sql As String
    ''' <summary>
    ''' Holds the result key: a single value in single mode, or a list such as '4','9' in multiple
    ''' mode.
    ''' </summary>
    Dim ID As String
    Dim BankName As String
    ''' <summary>
    ''' Text the caller supplies to seed the search box when the form activates with the box empty.
    ''' </summary>
    Dim KeyStrock As String
    ''' <summary>
    ''' Written by SaveData and read by cmdAddNew_Click to decide whether to refresh and select
    ''' after an insert.
    ''' </summary>
    Dim SavedOK As Boolean
    Dim UserID As Integer
    ''' <summary>
    ''' The members follow the order in which Load adds the columns, so their values serve as column
    ''' indexes in both grd and grdDetail.
    ''' </summary>
    Private Enum grdEnum
        SNo
        BankName
        ID
    End Enum
    ''' <summary>
    ''' Defaults to SINGLES, the first member, unless the caller sets it before showing the form.
    ''' </summary>
    Public LovSelectionType As enmLovType
    Enum enmLovType
        SINGLES
        MULTIPLE
    End Enum
    Public WriteOnly Property propKeyStrock() As String
        Set(ByVal value As String)
            KeyStrock = value
        End Set
    End Property
    Public Property propID() As String
        Get
            Return ID
        End Get
        Set(ByVal value As String)
            ID = value
        End Set
    End Property
    Public Property propBankName() As String
        Get
            Return BankName
        End Get
        Set(ByVal value As String)
            BankName = value
        End Set
    End Property
    Public Property propUserID() As Integer
        Get
            Return UserID
        End Get
        Set(ByVal value As Integer)
            UserID = value
        End Set
    End Property
    Private Sub frmLOV_Agent_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Activated
        ' The box is seeded only while it is empty, so text already typed is not overwritten when
        ' the form regains focus.
        If txtAgent.Text = "" Then
            txtAgent.Text = KeyStrock
            txtAgent.SelectionStart = txtAgent.TextLength
            txtAgent.Focus()
        End If

        If LovSelectionType = enmLovType.SINGLES Then
            Me.Text = Me.Text + " - SINGLE"
            lblSelectionType.Text = "Press ENTER for Select"
        Else
            Me.Text = Me.Text + " - MULTIPLE"
            lblSelectionType.Text = "Press 'Y' for Select"
        End If
    End Sub
    Private Sub SaveLayoutToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SaveLayoutToolStripMenuItem.Click
        comman_cls_obj.SaveGridSettings(Me, grd)
    End Sub
    Private Sub ResetLayoutToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ResetLayoutToolStripMenuItem.Click
        comman_cls_obj.ResetGridColumnsWidth(Me, grd)
    End Sub
    Private Sub GridPermissionsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles GridPermissionsToolStripMenuItem.Click
        comman_cls_obj.GridPermissions(Me)
    End Sub
    Private Sub frmLOV_Agent_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        ' Escape closes without setting DialogResult, F10 returns the selection and F5 searches
        ' immediately.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.F10 Then
            GetResult()
        ElseIf e.KeyCode = Keys.F5 Then
            SearchValues()
        End If
    End Sub
    Private Sub frmLOV_Agent_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load

        ' Both grids get the same three columns in the same order, so grdEnum indexes address
        ' either grid.
        comman_cls_obj.AddGridCol(grd, grdEnum.SNo.ToString, "#", 40, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.MiddleCenter, Nothing)
        comman_cls_obj.AddGridCol(grd, grdEnum.BankName.ToString, "Name", 300, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, Nothing)
        comman_cls_obj.AddGridCol(grd, grdEnum.ID.ToString, "ID", 40, True, DataGridViewColumnSortMode.Automatic, False, False, DataGridViewContentAlignment.BottomLeft, Nothing)


        comman_cls_obj.AddGridCol(grdDetail, grdEnum.SNo.ToString, "SNo", 40, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.MiddleCenter, Nothing)
        comman_cls_obj.AddGridCol(grdDetail, grdEnum.BankName.ToString, "Name", 300, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, Nothing)
        comman_cls_obj.AddGridCol(grdDetail, grdEnum.ID.ToString, "ID", 40, True, DataGridViewColumnSortMode.Automatic, False, False, DataGridViewContentAlignment.BottomLeft, Nothing)

        ' Saved layout is applied to grd only; grdDetail keeps the widths set here.
        comman_cls_obj.GetGridSettings(Me, grd)
        ClearFields()
    End Sub
    Public Sub SearchValues()
        grd.Rows.Clear()
        Try
            ' The fixed "1 = 1" condition gives the appended wildcard filter a valid WHERE clause
            ' to follow, whether or not the filter adds a condition.
            sql = "Select SNo, Name from BankMaster where 1 = 1 "
            sql += comman_cls_obj.getWildCardSQLTextBoxWithCheckBox("Name", txtAgent, chkWildCard)
            sql += " order by Name"

            ds = comman_cls_obj.Return_DataSet(sql)
            ' The progress bar runs from 0 to the row count, and the guard below keeps Value from
            ' passing Maximum.
            pb.Value = 0
            pb.Minimum = 0
            pb.Maximum = ds.Tables(0).Rows.Count
            With grd
                For X = 0 To ds.Tables(0).Rows.Count - 1
                    .Rows.Add()
                    ' The # column shows a 1-based position, so the third row shows 3, while the
                    ' table's own SNo key goes into the ID column.
                    .Item(grdEnum.SNo, X).Value = X + 1
                    .Item(grdEnum.BankName, X).Value = comman_cls_obj.dsvalue(ds, X, "Name", 0)
                    .Item(grdEnum.ID, X).Value = comman_cls_obj.dsvalue(ds, X, "SNo", 0)
                    .Rows(X).Height = 16
                    If pb.Value < pb.Maximum Then pb.Value += 1
                Next
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub txtAgent_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtAgent.KeyDown
        ' Enter in the search box returns the current grid row straight away, without the user
        ' having to move into the grid.
        If e.KeyCode = Keys.Enter Then
            grd.Focus()
            GetResult()
        ElseIf e.KeyCode = Keys.Down Or e.KeyCode = Keys.Up Then
            grd.Focus()
        End If
    End Sub
    Private Sub grd_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles grd.KeyDown
        If e.KeyCode = Keys.Enter Then
            GetResult()
        ElseIf e.KeyCode = Keys.Space Or e.KeyCode = Keys.Y Then
            If LovSelectionType = enmLovType.MULTIPLE Then
                GetDataInFinalGrid()
                ' After a row is added, a Down key is sent so repeated Y or Space presses add
                ' consecutive rows.
                SendKeys.Send("{down}")
            End If
        End If
    End Sub
    Private Sub GetResult()
        ' Exits when there is no current row, except in multiple mode when grdDetail already has
        ' rows to return.
        If grd.CurrentRow Is Nothing AndAlso (LovSelectionType = enmLovType.SINGLES OrElse grdDetail.Rows.Count = 0) Then Exit Sub
        If LovSelectionType = enmLovType.SINGLES Then
            propBankName = grd.Item(grdEnum.BankName, grd.CurrentRow.Index).Value
            propID = grd.Item(grdEnum.ID, grd.CurrentRow.Index).Value
        Else
            If grdDetail.Rows.Count <> 0 Then
                For i As Integer = 0 To grdDetail.Rows.Count - 1
                    propID = propID & "'" & grdDetail.Item(grdEnum.ID, i).Value & "',"
                    propBankName = propBankName & "'" & grdDetail.Item(grdEnum.BankName, i).Value & "',"
                Next
            Else
                ' With nothing collected, the current grid row alone becomes a one-item quoted
                ' list.
                propID = "'" & grd.Item(grdEnum.ID, grd.CurrentRow.Index).Value & "',"
                propBankName = "'" & grd.Item(grdEnum.BankName, grd.CurrentRow.Index).Value & "',"
            End If
            ' Mid keeps every character except the last, which removes the trailing comma.
            If propID <> "" Then propID = Mid(propID, 1, propID.Length - 1)
            If propBankName <> "" Then propBankName = Mid(propBankName, 1, propBankName.Length - 1)

        End If
        Me.DialogResult = DialogResult.OK
        ' Hiding instead of closing leaves the form and its properties available to the caller.
        Me.Hide()
    End Sub
    Private Sub cmdSearch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdSearch.Click
        SearchValues()
    End Sub
    Private Sub cmdExit_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' Asks for confirmation before closing, and returns no selection.
        If MsgBox("Do you want to exit entry", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Warring") = MsgBoxResult.Yes Then
            Me.Close()
        End If
    End Sub
    Private Sub grd_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles grd.CellDoubleClick
        ' A double-click on the header row arrives with RowIndex -1 and is ignored.
        If e.RowIndex < 0 Then Exit Sub
        If LovSelectionType = enmLovType.SINGLES Then
            GetResult()
        Else
            GetDataInFinalGrid()
        End If
    End Sub
    Private Sub GetDataInFinalGrid()
        If grd.CurrentRow Is Nothing Then Exit Sub
        ' IDs are compared with Val, so the check is numeric rather than textual.
        For I = 0 To grdDetail.Rows.Count - 1
            If Val(grdDetail.Item(grdEnum.ID, I).Value) = Val(grd.Item(grdEnum.ID, grd.CurrentRow.Index).Value) Then
                Exit Sub 'Agar Same Name pahle self chala gya to dubara add Nahi hoga
            End If
        Next
        grdDetail.Rows.Add()
        ' The new row's SNo equals the row count after the add, which is its 1-based position.
        grdDetail.Item(grdEnum.SNo, grdDetail.Rows.Count - 1).Value = grdDetail.Rows.Count
        grdDetail.Item(grdEnum.ID, grdDetail.Rows.Count - 1).Value = grd.Item(grdEnum.ID, grd.CurrentRow.Index).Value
        grdDetail.Item(grdEnum.BankName, grdDetail.Rows.Count - 1).Value = grd.Item(grdEnum.BankName, grd.CurrentRow.Index).Value
        grdDetail.Rows(grdDetail.Rows.Count - 1).Height = 16
    End Sub
    Private Sub cmdAddNew_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdAddNew.Click
        If txtAgent.Text <> "" Then
            If MsgBox("Do you want to Save New Bank Name ?", MsgBoxStyle.Information + MsgBoxStyle.YesNo, "Save") = MsgBoxResult.Yes Then
                ' When the helper reports the trimmed name as already present, the list is
                ' refreshed instead of inserting.
                If comman_cls_obj.isDuplicate("BankMaster", "Name", Trim(txtAgent.Text), "SNo", 0, "", "Entered Name is already in system.") = True Then
                    SearchValues()
                    Exit Sub
                Else
                    SaveData()
                    ' A failed save stops here; otherwise the list is reloaded and the current row
                    ' is returned.
                    If Not SavedOK Then Exit Sub
                    SearchValues()
                    GetResult()
                End If
            End If
        End If
    End Sub
    Private Sub SaveData()
        Dim tranSave As SqlClient.SqlTransaction = Nothing
        Dim cmdSave As New SqlClient.SqlCommand
        ' Reset first so that any exception below leaves it False.
        SavedOK = False
        Try
            ' Uses the shared connection, opening it only when closed, and runs the insert inside
            ' a transaction on it.
            If conn.State = ConnectionState.Closed Then conn.Open()
            cmdSave = New SqlClient.SqlCommand
            tranSave = conn.BeginTransaction
            cmdSave.Transaction = tranSave
            cmdSave.Connection = conn

            sql = " Insert Into BankMaster (Name) Values (@Name)"
            ' The name is trimmed the same way as in the duplicate check, so both compare the same
            ' text.
            cmdSave.Parameters.AddWithValue("@Name", Trim(txtAgent.Text))
            comman_cls_obj.ExecuteNonQuery_Conn(cmdSave, sql)

            tranSave.Commit()
            SavedOK = True
            MsgBox("Data Saved Sucessfully.", MsgBoxStyle.Information)
        Catch ex As Exception
            ' Rollback runs only when the transaction was actually begun before the failure.
            If tranSave IsNot Nothing Then tranSave.Rollback()
            MsgBox(ex.Message)
        Finally
            If tranSave IsNot Nothing Then tranSave.Dispose()
            cmdSave.Dispose()
        End Try
    End Sub
    Private Sub ClearFields()
        txtAgent.Text = ""
        ' Tag is cleared along with the text so no earlier value remains attached to the box.
        txtAgent.Tag = ""
    End Sub
    Private Sub cmdUserQuery_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdUserQuery.Click
        comman_cls_obj.ShowUserQueryForm(Me.Name)
    End Sub
    Private Sub btnSelection_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSelection.Click
        GetResult()
    End Sub
    Private Sub TimerSearch_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles TimerSearch.Tick
        ' The timer stops itself so each pause in typing triggers exactly one search.
        TimerSearch.Stop()
        SearchValues()
    End Sub
    Private Sub txtAgent_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtAgent.TextChanged
        ' Stopping and restarting resets the interval, so the search waits until keystrokes pause.
        TimerSearch.Stop()
        TimerSearch.Start()
    End Sub
End Class
