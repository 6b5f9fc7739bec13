' A pick-list dialog for choosing one user. A caller may set vLocationId and propKeyStrock before
' showing it, and on activation the key text is placed in the search box. SearchValues builds a
' SQL query from the typed name, the location and an active-only filter, then fills the grid row
' by row while advancing the progress bar. Pressing Enter on the grid or double-clicking a row
' calls GetResult, which copies that row into the prop properties, sets DialogResult to OK and
' hides the form so the caller can read them.
Imports Connection
Public Class frmLOV_Users
    ''' <summary>
    ''' Load adds the grid columns in the same order as these values, and SearchValues and GetResult
    ''' use the values as column indexes, so the enum and the column list must stay aligned.
    ''' </summary>
    Private Enum grdEnumUsers
        SNo = 0
        UserName = 1
        UserFullName = 2
        MailAddress = 3
        UserID = 4
    End Enum
    ''' <summary>
    ''' Zero means SearchValues applies no location filter.
    ''' </summary>
    Public vLocationId As Integer

    Private UserName As String
    Private UserID As Integer
    Private UserFullName As String
    Private MailAddress As String
    ''' <summary>
    ''' Seed text for the search box, copied in on every activation and cleared by cmdExit.
    ''' </summary>
    Private KeyStrock As String
    Public WriteOnly Property propKeyStrock() As String
        Set(ByVal value As String)
            KeyStrock = value
        End Set
    End Property
    Public Property propUserName() As String
        Get
            Return UserName
        End Get
        Set(ByVal value As String)
            UserName = value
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
    Public Property propFullName() As String
        Get
            Return UserFullName
        End Get
        Set(ByVal value As String)
            UserFullName = value
        End Set
    End Property
    Public Property propMailAddress() As String
        Get
            Return MailAddress
        End Get
        Set(ByVal value As String)
            MailAddress = value
        End Set
    End Property
    ''' <summary>
    ''' Activated fires each time the form regains focus, so the box is reset to KeyStrock each
    ''' time; the caret goes to the end so typing continues after the seed text.
    ''' </summary>
    Private Sub frmLOV_Users_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        txtUserName.Text = KeyStrock
        txtUserName.SelectionStart = txtUserName.TextLength
        txtUserName.Focus()
    End Sub
    Private Sub SaveLayoutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaveLayoutToolStripMenuItem.Click
        Connection.comman_cls_obj.SaveGridSettings(Me, grd)
    End Sub

    Private Sub ResetLayoutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ResetLayoutToolStripMenuItem.Click
        Connection.comman_cls_obj.ResetGridColumnsWidth(Me, grd)
    End Sub

    Private Sub GridPermissionsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GridPermissionsToolStripMenuItem.Click
        Connection.comman_cls_obj.GridPermissions(Me)
    End Sub

    Private Sub frmLOV_Users_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.F5 Then
            ' F5 searches even with an empty box, which lists every active user.
            SearchValues(txtUserName.Text)
        End If
    End Sub

    Private Sub frmLOV_Users_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Connection.comman_cls_obj.AddGridCol(grd, grdEnumUsers.SNo.ToString, "SNo", 40, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.MiddleLeft, Nothing)
        Connection.comman_cls_obj.AddGridCol(grd, grdEnumUsers.UserName.ToString, "User Name", 100, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.MiddleLeft, Nothing)
        Connection.comman_cls_obj.AddGridCol(grd, grdEnumUsers.UserFullName.ToString, "User Full Name", 100, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.MiddleLeft, Nothing)
        Connection.comman_cls_obj.AddGridCol(grd, grdEnumUsers.MailAddress.ToString, "Mail Address", 100, True, DataGridViewColumnSortMode.Automatic, False, False, DataGridViewContentAlignment.MiddleLeft, Nothing)
        Connection.comman_cls_obj.AddGridCol(grd, grdEnumUsers.UserID.ToString, "UserID", 10, True, DataGridViewColumnSortMode.Automatic, False, False, DataGridViewContentAlignment.MiddleLeft, Nothing)
        ' Runs after all columns exist, so any stored settings have columns to apply to.
        Connection.comman_cls_obj.GetGridSettings(Me, grd)
    End Sub

    Private Sub cmdExit_Click(sender As System.Object, e As System.EventArgs) Handles cmdExit.Click
        If MsgBox("Do you want to exit entry", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Warring") = MsgBoxResult.Yes Then
            KeyStrock = ""
            Dispose()
            Me.Close()
        End If
    End Sub
    Public Sub SearchValues(ByVal vUserName As String)
        grd.Rows.Clear()
        Dim ds As New DataSet
        Try
            ' "1 = 1" lets each optional filter below be appended with AND.
            Dim Str As String = "select * From Users Where 1 = 1 "
            If Trim(vUserName) <> "" Then
                ' Single quotes are doubled so the name cannot close the SQL literal, e.g. O'Neil
                ' becomes O''Neil.
                Dim vName As String = Replace(Trim(vUserName), "'", "''")
                ' The middle %name% pattern already matches whatever the two prefix patterns
                ' match, so the filter is a substring match: "ra" finds both "Ravi" and "Suraj".
                Str += " AND (UserName Like '" & vName & "%' or UserName Like '%" & vName & "%' or UserName Like '" & vName & "%' )"
            End If
            If vLocationId <> 0 Then
                Str += " and LocationId = " & vLocationId
            End If
            ' Deactivated users are left out, and rows come back sorted by UserName.
            Str += "and DeActivate = 0 order by UserName"
            ds = Connection.comman_cls_obj.Return_DataSet(Str)
            pb.Value = 0
            pb.Minimum = 0
            ' Maximum equals the row count, so the bar fills exactly once the last row is added;
            ' the check inside the loop keeps Value from passing Maximum.
            pb.Maximum = ds.Tables(0).Rows.Count
            For j As Integer = 0 To ds.Tables(0).Rows.Count - 1
                With grd
                    .Rows.Add()
                    ' SNo is a 1-based display counter, not a database value.
                    .Item(grdEnumUsers.SNo, j).Value = j + 1
                    .Item(grdEnumUsers.UserName, j).Value = Connection.cc.dsvalue(ds, j, "UserName", 0)
                    .Item(grdEnumUsers.UserFullName, j).Value = Connection.cc.dsvalue(ds, j, "UserFullName", 0)
                    .Item(grdEnumUsers.MailAddress, j).Value = Connection.cc.dsvalue(ds, j, "MailID", 0)
                    ' The table's Sno field fills the UserID column, which GetResult returns as
                    ' propUserID.
                    .Item(grdEnumUsers.UserID, j).Value = Connection.cc.dsvalue(ds, j, "Sno", 0)
                    .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells
                End With
                If pb.Value < pb.Maximum Then
                    pb.Value += 1
                End If
            Next
        Catch ex As Exception
            ' The grid was cleared at the start, so on a failure it keeps only the rows added
            ' before the error.
            MsgBox(ex.Message)
        End Try
    End Sub


    Private Sub cmdSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearch.Click
        SearchValues(txtUserName.Text)
    End Sub
    Private Sub txtUserName_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtUserName.KeyDown
        If e.KeyCode = Keys.Enter Then
            With txtUserName
                ' Enter ignores a blank box, so listing all users needs F5 or the Search button.
                If Trim(.Text) <> "" Then
                    SearchValues(txtUserName.Text)
                End If
            End With
        ElseIf e.KeyCode = Keys.Down Or e.KeyCode = Keys.Up Then
            grd.Focus()
        End If
    End Sub
    Private Sub grd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grd.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter acts only when a row is selected, but GetResult reads CurrentRow rather than
            ' the selection.
            If grd.SelectedRows.Count = 0 Then
            Else
                GetResult()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Each value is read from the current row and assigned to a property. Hide keeps the instance
    ''' alive, so the caller can still read the properties once the dialog returns.
    ''' </summary>
    Private Sub GetResult()
        propUserName = grd.Item(grdEnumUsers.UserName, grd.CurrentRow.Index).Value
        propFullName = grd.Item(grdEnumUsers.UserFullName, grd.CurrentRow.Index).Value
        propMailAddress = grd.Item(grdEnumUsers.MailAddress, grd.CurrentRow.Index).Value
        propUserID = grd.Item(grdEnumUsers.UserID, grd.CurrentRow.Index).Value
        Me.DialogResult = DialogResult.OK
        Me.Hide()
    End Sub
    Private Sub grd_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grd.CellDoubleClick
        ' A header double-click gives RowIndex -1, which has no data row to return.
        If e.RowIndex < 0 Then Exit Sub
        If grd.CurrentRow Is Nothing Then Exit Sub
        GetResult()
    End Sub

    Private Sub cmdUserQuery_Click(sender As Object, e As EventArgs) Handles cmdUserQuery.Click
        Connection.comman_cls_obj.ShowUserQueryForm(Me.Name)
    End Sub

    Private Sub txtUserName_TextChanged(sender As Object, e As EventArgs) Handles txtUserName.TextChanged

    End Sub
End Class
