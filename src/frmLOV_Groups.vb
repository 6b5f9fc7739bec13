''' <summary>
''' A lookup dialog that lets the user pick one or more company groups stored in CompanyGroupMaster.
''' Each edit of the search box restarts TimerSearch, and its tick runs SearchValues, which fills
''' grd with a row counter, the name and the table key. In single mode, Enter or a double-click
''' returns the current row. In multiple mode, Y, Space or a double-click copies rows into
''' grdDetail, and GetResult joins them into quoted, comma-separated lists. The caller reads propID
''' and propGroupName once DialogResult is OK, and the form is hidden rather than closed.
''' </summary>
Public Class frmLOV_Groups
    ''' <summary>
    ''' Holds the most recent query result. Each SearchValues call replaces it.
    ''' </summary>
    Dim ds As DataSet
    Dim sql As String
    Dim ID As String
    Dim GroupName As String
    ''' <summary>
    ''' Text placed in the search box on the first activation, while the box is still empty.
    ''' </summary>
    Dim KeyStrock As String
    Dim UserID As Integer
    ''' <summary>
    ''' Set by SaveData and read by cmdAddNew_Click to decide whether to return the new row at once.
    ''' </summary>
    Dim blnSaved As Boolean
    ''' <summary>
    ''' Must be set before the form is shown. If it is never set, it stays SINGLES, the enum's first
    ''' member.
    ''' </summary>
    Public LovSelectionType As enmLovType

    ''' <summary>
    ''' These values are used as column indices in both grids, so their order must match the
    ''' AddGridCol calls in Load.
    ''' </summary>
    Private Enum grdEnum
        SNo
        GroupName
        ID
    End Enum
    Public WriteOnly Property propKeyStrock() As String
        Set(ByVal value As String)
            KeyStrock = value
        End Set
    End Property

    ''' <summary>
    ''' In single mode this holds one key. In multiple mode it holds a list such as '4','7'.
    ''' </summary>
    Public Property propID() As String
        Get
            Return ID
        End Get
        Set(ByVal value As String)
            ID = value
        End Set
    End Property

    Public Property propGroupName() As String
        Get
            Return GroupName
        End Get
        Set(ByVal value As String)
            GroupName = value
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

    ''' <summary>
    ''' The box is seeded only when empty, so a later activation keeps what the user typed. Setting
    ''' the text raises TextChanged, which starts the search timer. The EndsWith checks stop the
    ''' suffix being appended again on each activation.
    ''' </summary>
    Private Sub frmLOV_Agent_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If txtAgent.Text = "" Then
            txtAgent.Text = KeyStrock
            txtAgent.SelectionStart = txtAgent.TextLength
            txtAgent.Focus()
        End If
        If LovSelectionType = enmLovType.SINGLES Then
            If Not Me.Text.EndsWith(" - SINGLE") Then Me.Text = Me.Text & " - SINGLE"
            lblSelectionType.Text = "Press ENTER for Select"
        Else
            If Not Me.Text.EndsWith(" - MULTIPLE") Then Me.Text = Me.Text & " - MULTIPLE"
            lblSelectionType.Text = "Press 'Y' for Select"
        End If
    End Sub
    Private Sub SaveLayoutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveLayoutToolStripMenuItem.Click
        comman_cls_obj.SaveGridSettings(Me, grd)
    End Sub
    Private Sub ResetLayoutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetLayoutToolStripMenuItem.Click
        comman_cls_obj.ResetGridColumnsWidth(Me, grd)
    End Sub
    Private Sub GridPermissionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridPermissionsToolStripMenuItem.Click
        comman_cls_obj.GridPermissions(Me)
    End Sub

    ''' <summary>
    ''' Escape closes without a result, F10 returns the selection, and F5 searches at once.
    ''' </summary>
    Private Sub frmLOV_Agent_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.F10 Then
            GetResult()
        ElseIf e.KeyCode = Keys.F5 Then
            SearchValues()
        End If
    End Sub

    ''' <summary>
    ''' Both grids get the same three columns, so grdEnum indices address either grid. Saved layout
    ''' is restored only for grd.
    ''' </summary>
    Private Sub frmLOV_Agent_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        comman_cls_obj.AddGridCol(grd, grdEnum.SNo.ToString, "#", 40, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.MiddleCenter, Nothing)
        comman_cls_obj.AddGridCol(grd, grdEnum.GroupName.ToString, "Name", 300, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, Nothing)
        comman_cls_obj.AddGridCol(grd, grdEnum.ID.ToString, "ID", 40, True, DataGridViewColumnSortMode.Automatic, False, False, DataGridViewContentAlignment.BottomLeft, Nothing)

        comman_cls_obj.AddGridCol(grdDetail, grdEnum.SNo.ToString, "SNo", 40, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.MiddleCenter, Nothing)
        comman_cls_obj.AddGridCol(grdDetail, grdEnum.GroupName.ToString, "Name", 300, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, Nothing)
        comman_cls_obj.AddGridCol(grdDetail, grdEnum.ID.ToString, "ID", 40, True, DataGridViewColumnSortMode.Automatic, False, False, DataGridViewContentAlignment.BottomLeft, Nothing)

        comman_cls_obj.GetGridSettings(Me, grd)

        ClearFields()
    End Sub
    ''' <summary>
    ''' The # column shows a 1-based position, while the ID column carries the table's SNo key.
    ''' Errors are shown in a message box, and any rows already added stay in the grid.
    ''' </summary>
    Sub SearchValues()
        grd.Rows.Clear()
        Dim I As Integer
        Try

            sql = "Select SNo, Name from CompanyGroupMaster where 1 = 1 "
            sql &= comman_cls_obj.getWildCardSQLTextBoxWithCheckBox("Name", txtAgent, chkWildCard)
            sql &= " order by Name"
            ds = comman_cls_obj.Return_DataSet(sql)
            pb.Value = 0
            pb.Minimum = 0
            ' With three rows found, Maximum is 3, and the bar reaches 3 after the last row. With
            ' no rows, the loop is skipped and Maximum stays 0.
            pb.Maximum = ds.Tables(0).Rows.Count
            For I = 0 To ds.Tables(0).Rows.Count - 1
                With grd
                    .Rows.Add()
                    .Item(grdEnum.SNo, I).Value = (I + 1)
                    .Item(grdEnum.GroupName, I).Value = comman_cls_obj.dsvalue(ds, I, "Name", 0)
                    .Item(grdEnum.ID, I).Value = comman_cls_obj.dsvalue(ds, I, "SNo", 0)
                End With
                If pb.Value < pb.Maximum Then pb.Value = pb.Value + 1
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Enter returns the grid's current row without leaving the box, and the arrow keys move focus
    ''' into the list.
    ''' </summary>
    Private Sub txtAgent_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAgent.KeyDown
        If e.KeyCode = Keys.Enter Then
            grd.Focus()
            GetResult()
        ElseIf e.KeyCode = Keys.Down Or e.KeyCode = Keys.Up Then
            grd.Focus()
        End If
    End Sub
    Private Sub grd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grd.KeyDown
        If e.KeyCode = Keys.Enter Then
            GetResult()
        ElseIf e.KeyCode = Keys.Space Or e.KeyCode = Keys.Y Then
            ' In multiple mode, the row is added and the selection moves down one row, so repeated
            ' presses mark consecutive rows.
            If LovSelectionType = enmLovType.MULTIPLE Then
                GetDataInFinalGrid()
                SendKeys.Send("{down}")
            End If
        End If
    End Sub
    Private Sub GetResult()
        ' Leaves without a result when there is no current row and the dialog is in single mode,
        ' or the detail grid is empty. With detail rows present, it continues because only
        ' grdDetail is read.
        If grd.CurrentRow Is Nothing AndAlso (LovSelectionType = enmLovType.SINGLES OrElse grdDetail.Rows.Count = 0) Then Exit Sub
        If LovSelectionType = enmLovType.SINGLES Then
            propGroupName = grd.Item(grdEnum.GroupName, grd.CurrentRow.Index).Value
            propID = grd.Item(grdEnum.ID, grd.CurrentRow.Index).Value
        Else
            If grdDetail.Rows.Count <> 0 Then
                For I As Integer = 0 To grdDetail.Rows.Count - 1
                    propID &= "'" & grdDetail.Item(grdEnum.ID, I).Value & "',"
                    propGroupName &= "'" & grdDetail.Item(grdEnum.GroupName, I).Value & "',"
                Next
            Else
                ' When nothing was collected, the current grid row alone is returned in the same
                ' quoted form.
                propID = "'" & grd.Item(grdEnum.ID, grd.CurrentRow.Index).Value & "',"
                propGroupName = "'" & grd.Item(grdEnum.GroupName, grd.CurrentRow.Index).Value & "',"
            End If
            If propID <> "" Then propID = Mid(propID, 1, propID.Length - 1)
            If propGroupName <> "" Then propGroupName = Mid(propGroupName, 1, propGroupName.Length - 1)
        End If
        ' The result is signalled through DialogResult, and Hide keeps the instance and its
        ' properties intact.
        Me.DialogResult = DialogResult.OK
        Me.Hide()
    End Sub
    Private Sub cmdSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearch.Click
        SearchValues()
    End Sub
    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If MsgBox("Do you want to exit entry", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Warring") = MsgBoxResult.Yes Then
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' Header cells report RowIndex -1, so clicks there are ignored.
    ''' </summary>
    Private Sub grd_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grd.CellDoubleClick
        If e.RowIndex < 0 Then Exit Sub
        If LovSelectionType = enmLovType.SINGLES Then
            GetResult()
        Else
            GetDataInFinalGrid()
        End If
    End Sub
    ''' <summary>
    ''' Appends the current grid row to grdDetail unless its ID is already there. IDs are compared
    ''' with Val, so they match as numbers. The counter column gets the new row count, so a third
    ''' added row shows 3.
    ''' </summary>
    Private Sub GetDataInFinalGrid()
        If grd.CurrentRow Is Nothing Then Exit Sub
        For I As Integer = 0 To grdDetail.Rows.Count - 1
            If Val(grdDetail.Item(grdEnum.ID, I).Value) = Val(grd.Item(grdEnum.ID, grd.CurrentRow.Index).Value) Then
                Exit Sub
            End If
        Next
        grdDetail.Rows.Add()
        grdDetail.Item(grdEnum.SNo, grdDetail.Rows.Count - 1).Value = grdDetail.Rows.Count
        grdDetail.Item(grdEnum.ID, grdDetail.Rows.Count - 1).Value = grd.Item(grdEnum.ID, grd.CurrentRow.Index).Value
        grdDetail.Item(grdEnum.GroupName, grdDetail.Rows.Count - 1).Value = grd.Item(grdEnum.GroupName, grd.CurrentRow.Index).Value
        grdDetail.Rows(grdDetail.Rows.Count - 1).Height = 16
    End Sub
    ''' <summary>
    ''' Runs only when the box has text. A duplicate name just refreshes the list. Otherwise the
    ''' name is inserted, the list is reloaded, and on success the current row is returned through
    ''' GetResult.
    ''' </summary>
    Private Sub cmdAddNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddNew.Click
        If txtAgent.Text <> "" Then
            If MsgBox("Do you want to Save New Group Name ?", MsgBoxStyle.Information + MsgBoxStyle.YesNo, "Save") = MsgBoxResult.Yes Then
                If comman_cls_obj.isDuplicate("CompanyGroupMaster", "Name", Trim(txtAgent.Text), "SNo", 0, "", "Entered Name is already in system.") Then
                    SearchValues()
                Else
                    SaveData()
                    SearchValues()
                    If blnSaved Then GetResult()
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' blnSaved is cleared first, so an earlier successful save cannot affect this call. The shared
    ''' connection is opened only when closed, and the insert runs in a transaction with the trimmed
    ''' text as a parameter. On any exception the transaction is rolled back and the message shown,
    ''' and the transaction and command are disposed either way.
    ''' </summary>
    Private Sub SaveData()
        Dim cmd As New SqlClient.SqlCommand
        Dim trans As SqlClient.SqlTransaction = Nothing
        Dim nRowsAffected As Integer
        blnSaved = False
        Try
            If conn.State = ConnectionState.Closed Then conn.Open()
            cmd = New SqlClient.SqlCommand
            trans = conn.BeginTransaction
            cmd.Transaction = trans
            cmd.Connection = conn

            sql = " Insert Into CompanyGroupMaster (Name) Values (@Name)"
            cmd.Parameters.AddWithValue("@Name", Trim(txtAgent.Text))
            nRowsAffected = comman_cls_obj.ExecuteNonQuery_Conn(cmd, sql)

            trans.Commit()
            blnSaved = True

            MsgBox("Data Saved Sucessfully.", MsgBoxStyle.Information)
        Catch ex As Exception
            If trans IsNot Nothing Then trans.Rollback()
            MsgBox(ex.Message)
        Finally
            If trans IsNot Nothing Then trans.Dispose()
            cmd.Dispose()

        End Try
    End Sub
    Private Sub ClearFields()
        txtAgent.Text = ""
        txtAgent.Tag = ""
    End Sub

    Private Sub cmdUserQuery_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUserQuery.Click
        comman_cls_obj.ShowUserQueryForm(Me.Name)
    End Sub

    Private Sub btnSelection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelection.Click
        GetResult()
    End Sub

    ''' <summary>
    ''' Stopping first makes each timer start trigger a single search.
    ''' </summary>
    Private Sub TimerSearch_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerSearch.Tick
        TimerSearch.Stop()
        SearchValues()
    End Sub

    ''' <summary>
    ''' Restarting on every keystroke delays the search until typing pauses for the timer's
    ''' interval.
    ''' </summary>
    Private Sub txtAgent_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAgent.TextChanged
        TimerSearch.Stop()
        TimerSearch.Start()
    End Sub
    Public Enum enmLovType
        SINGLES
        MULTIPLE
    End Enum
End Class
