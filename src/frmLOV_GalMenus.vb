Imports System.Windows.Forms

''' <summary>
''' Menu picker dialog: the caller can preset typed text through propKeystrock and, after an OK
''' result, read the chosen row through propMenuName and propID; GetResult hides the form instead of
''' closing it, so the instance and its properties stay usable.
''' </summary>
Public Class frmLOV_GalMenus

    Private ds As DataSet
    Private sql As String
    Private MenuName As String
    Private ID As Integer
    Private KeyStrock As String
    ''' <summary>
    ''' Starts True so the first Activated copies the preset text into the search box; the
    ''' propKeystrock setter sets it True again for the next showing.
    ''' </summary>
    Private KeyStrockPending As Boolean = True
    ''' <summary>
    ''' Each member's value is used as a column index and its name as the column name, so the member
    ''' order must match the AddGridCol order in Load.
    ''' </summary>
    Private Enum grdEnum
        SNo
        MenuName
        ID
    End Enum
    Public Property propKeystrock() As String
        Get
            Return KeyStrock
        End Get
        Set(ByVal value As String)
            KeyStrock = value
            KeyStrockPending = True
        End Set
    End Property
    Public Property propMenuName() As String
        Get
            Return MenuName
        End Get
        Set(ByVal value As String)
            MenuName = value
        End Set
    End Property
    Public Property propID() As Integer
        Get
            Return ID
        End Get
        Set(ByVal value As Integer)
            ID = value
        End Set
    End Property

    Private Sub SaveLayoutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaveLayoutToolStripMenuItem.Click
        comman_cls_obj.SaveGridSettings(Me, grd)
    End Sub

    Private Sub ResetLayoutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ResetLayoutToolStripMenuItem.Click
        comman_cls_obj.ResetGridColumnsWidth(Me, grd)
    End Sub

    Private Sub GridPermissionsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GridPermissionsToolStripMenuItem.Click
        comman_cls_obj.GridPermissions(Me)
    End Sub

    Private Sub frmLOV_GalMenus_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' Activated runs every time the form regains focus, so the flag limits the copy to once
        ' per set and later edits in the box are not overwritten; the caret goes to the end so
        ' further typing appends.
        If KeyStrockPending Then
            txtFormName.Text = propKeystrock
            txtFormName.SelectionStart = txtFormName.TextLength
            KeyStrockPending = False
        End If
        txtFormName.Focus()
    End Sub

    ''' <summary>
    ''' Escape closes, F10 picks the current row, F5 runs the search.
    ''' </summary>
    Private Sub frmLOV_GalMenus_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.F10 Then
            GetResult()
        ElseIf e.KeyCode = Keys.F5 Then
            SearchValues()
        End If
    End Sub
    Private Sub frmLOV_GalMenus_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Columns are added in enum order so grdEnum.SNo, MenuName and ID index 0, 1 and 2.
        comman_cls_obj.AddGridCol(grd, grdEnum.SNo.ToString, "#", 30, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.MiddleCenter, Nothing)
        comman_cls_obj.AddGridCol(grd, grdEnum.MenuName.ToString, "Menu Name", 200, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, Nothing)
        comman_cls_obj.AddGridCol(grd, grdEnum.ID.ToString, "ID", 40, True, DataGridViewColumnSortMode.Automatic, False, False, DataGridViewContentAlignment.BottomLeft, Nothing)
        ' Runs after all three columns exist, so the saved layout can reach every column.
        comman_cls_obj.GetGridSettings(Me, grd)
    End Sub

    Public Sub SearchValues()
        ' Cleared first so the new rows start at index 0 and line up with the loop counter i.
        grd.Rows.Clear()
        Try
            ' The always-true condition gives any filter appended next an existing WHERE clause to
            ' attach to.
            sql = " Select * From MenuMaster Where 1 = 1"
            sql += comman_cls_obj.getWildCardSQLTextBox("MenuName", txtFormName)
            sql += " Order BY MenuName"
            'Fill the dataset by using given query
            ds = comman_cls_obj.Return_DataSet(sql)
            'If DataSet Contains Values then
            If ds.Tables(0).Rows.Count <> 0 Then
                ' The bar's maximum equals the row count, for example 25 rows gives 0 to 25 with
                ' one step per row; on an empty result the grid stays cleared and the bar is
                ' untouched.
                pb.Value = 0
                pb.Minimum = 0
                pb.Maximum = ds.Tables(0).Rows.Count
                'Loop until Number of Rows in DataSet
                For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
                    With grd
                        'Add one Row in Grid
                        .Rows.Add()
                        'Fill First Column with Serial Number
                        .Item(grdEnum.SNo, i).Value = i + 1
                        'Fill MenuName into Second Column
                        .Item(grdEnum.MenuName, i).Value = comman_cls_obj.dsvalue(ds, i, "MenuName", 0)
                        'Fill MenuMasterID into Third Column
                        .Item(grdEnum.ID, i).Value = comman_cls_obj.dsvalue(ds, i, "MenuMasterID", 0)
                    End With
                    ' The check keeps Value from going above Maximum, which the ProgressBar would
                    ' reject.
                    If pb.Value < pb.Maximum Then pb.Value = pb.Value + 1
                Next
            End If
        Catch ex As Exception
            'Bind Error Message to MessageBox
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub txtFormName_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFormName.KeyDown
        'If User Press Return Key then Search the Entered Values
        If e.KeyCode = Keys.Enter Then
            With txtFormName
                SearchValues()
            End With
            'If User Press Up & Down Arrow Key then Focus On Grid
        ElseIf e.KeyCode = Keys.Down Or e.KeyCode = Keys.Up Then
            grd.Focus()
        End If
    End Sub

    Private Sub GetResult()
        ' An empty grid has no current row, so nothing is returned and the dialog stays open.
        If grd.CurrentRow Is Nothing Then Exit Sub
        'Initializing MenuName Property
        propMenuName = CStr(grd.Item(grdEnum.MenuName, grd.CurrentRow.Index).Value)
        'Initializing MenuID Property
        propID = CInt(grd.Item(grdEnum.ID, grd.CurrentRow.Index).Value)
        ' Setting DialogResult to OK tells the caller a row was chosen; Hide keeps the values in
        ' the properties readable.
        Me.DialogResult = DialogResult.OK
        'Hide the Form
        Me.Hide()
    End Sub

    Private Sub grd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grd.KeyDown
        If e.KeyCode = Keys.Enter Then
            GetResult()
        End If
    End Sub
    Private Sub cmdSearch_Click(sender As Object, e As EventArgs) Handles cmdSearch.Click
        SearchValues()
    End Sub
    Private Sub grd_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grd.CellDoubleClick
        ' A RowIndex of -1 means the header was double-clicked, which is not a selection.
        If e.RowIndex < 0 Then Exit Sub
        GetResult()
    End Sub

    Private Sub cmdUserQuery_Click(sender As Object, e As EventArgs) Handles cmdUserQuery.Click
        comman_cls_obj.ShowUserQueryForm(Me.Name)
    End Sub
End Class
