''' <summary>
''' A plain picker over one column of a table: the search box narrows the list, Enter or a
''' double-click hands the picked value back through ListOfValueItem.
''' </summary>
Public Class frmListofValues
    Inherits Form

    Public WithEvents txtSearch As New TextBox
    Private WithEvents grd As New DataGridView
    Private dtValues As DataTable
    Private vFieldName As String

    Public Sub New()
        Me.Text = "List of Values"
        Me.Size = New Size(420, 420)
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.KeyPreview = True
        txtSearch.Dock = DockStyle.Top
        grd.Dock = DockStyle.Fill
        grd.ReadOnly = True
        grd.AllowUserToAddRows = False
        grd.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        Me.Controls.Add(grd)
        Me.Controls.Add(txtSearch)
    End Sub

    ''' <summary>
    ''' Lists FieldName (and IDFieldName where given) from TableName. WhereSQL is appended as
    ''' given, with its own WHERE keyword.
    ''' </summary>
    Public Sub AddListOfValuesForm(ByVal TableName As String, ByVal WhereSQL As String, ByVal FieldName As String, ByVal IDFieldName As String,
                                   ByVal OrderBy As String, ByVal DistinctValues As Boolean, ByVal MultipleSelection As Boolean)
        Dim strSQL As String = "SELECT " & IIf(DistinctValues, "DISTINCT ", "") & FieldName & IIf(IDFieldName <> "", ", " & IDFieldName, "") &
                               " FROM " & TableName & " " & WhereSQL & IIf(OrderBy <> "", " ORDER BY " & OrderBy, "")
        vFieldName = FieldName
        ListOfValueItem = ""
        ListOfValueItemID = 0
        dtValues = comman_cls_obj.Return_DataSet(strSQL).Tables(0)
        grd.DataSource = dtValues.DefaultView
    End Sub

    Private Sub frmListofValues_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        txtSearch.SelectAll()
        txtSearch.Focus()
    End Sub

    Private Sub txtSearch_KeyUp(sender As Object, e As KeyEventArgs) Handles txtSearch.KeyUp
        If e.KeyCode = Keys.Enter OrElse e.KeyCode = Keys.Down OrElse e.KeyCode = Keys.Up Then Exit Sub
        dtValues.DefaultView.RowFilter = "Convert(" & vFieldName & ", 'System.String') LIKE '%" & txtSearch.Text.Replace("'", "''") & "%'"
    End Sub

    Private Sub frmListofValues_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            PickValue()
        ElseIf e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.Down AndAlso txtSearch.Focused Then
            grd.Focus()
        End If
    End Sub

    Private Sub grd_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles grd.CellDoubleClick
        PickValue()
    End Sub

    Private Sub PickValue()
        If grd.CurrentRow Is Nothing Then Exit Sub
        ListOfValueItem = Convert.ToString(grd.CurrentRow.Cells(0).Value)
        If grd.ColumnCount > 1 Then ListOfValueItemID = Val(grd.CurrentRow.Cells(1).Value)
        Me.Close()
    End Sub
End Class
