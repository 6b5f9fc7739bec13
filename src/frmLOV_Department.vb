''' <summary>
''' Provides a searchable department pick list that hands the chosen department name and ID back to
''' the form that opened it. The caller sets LovSelectionType and propKeyStrock, shows the form, and
''' reads propDeptName and propDeptID once DialogResult is OK. SearchValues fills grd from
''' DepartmentMaster using the typed text. In SINGLES mode, picking a row in grd ends the dialog
''' with that row. In MULTIPLE mode, picks gather in grdDetail, and F10 or btnSelection turns them
''' into quoted, comma-separated lists. GetResult hides the form rather than closing it, so the
''' caller can still read the properties.
''' </summary>
Public Class frmLOV_Department

    ''' <summary>
    ''' Chooses between returning one department and returning a list built from grdDetail; it is
    ''' read by the activation, double-click, grid Enter and GetResult paths.
    ''' </summary>
    Public LovSelectionType As enmLovType
    Public Enum enmLovType
        SINGLES
        MULTIPLE
    End Enum

    ''' <summary>
    ''' The member values 0, 1 and 2 serve as column indexes in both grids, which works because Load
    ''' adds the columns in this same order.
    ''' </summary>
    Private Enum grdEnum
        Sno
        DeptName
        DeptID
    End Enum

    Dim sql As String
    Dim KeyStrock As String

    Private Sub SaveLayoutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveLayoutToolStripMenuItem.Click
        comman_cls_obj.SaveGridSettings(Me, grd)
        comman_cls_obj.SaveGridSettings(Me, grdDetail)
    End Sub

    Private Sub ResetLayoutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetLayoutToolStripMenuItem.Click
        comman_cls_obj.ResetGridColumnsWidth(Me, grd)
        comman_cls_obj.ResetGridColumnsWidth(Me, grdDetail)
    End Sub

    Private Sub GridPermissionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridPermissionsToolStripMenuItem.Click
        comman_cls_obj.GetGridPermissions(Me.Name, grd)
        comman_cls_obj.GetGridPermissions(Me.Name, grdDetail)
    End Sub

    ''' <summary>
    ''' This runs on each activation of the form, not only the first, and each time it puts the text
    ''' from propKeyStrock in the search box with the caret at its end.
    ''' </summary>
    Private Sub frmLOV_Departments_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        txtDeptName.Text = KeyStrock
        txtDeptName.SelectionStart = txtDeptName.TextLength
        txtDeptName.Focus()

        If LovSelectionType = enmLovType.SINGLES Then
            lblSelectionType.Text = "Selection Type = SINGLES "
        Else
            lblSelectionType.Text = "Selection Type = MULTIPLES | Press {f10} for Final Selections."
        End If
    End Sub

    Private Sub frmLOV_Department_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.F10 Then
            Call GetResult()
        ElseIf e.KeyCode = Keys.F5 Then
            Call SearchValues(txtDeptName.Text)
        End If
    End Sub

    Private Sub frmLOV_Department_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Keys.Enter has the value 13, the same code as a typed carriage return, so this responds
        ' to the Enter key.
        If Asc(e.KeyChar) = CInt(Keys.Enter) Then
            comman_cls_obj.galSendKeys()
        End If
    End Sub

    Private Sub frmLOV_Departments_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim oColor As New Color

        ' The order of these calls fixes each column's index, and grdEnum depends on it, so any
        ' new column must keep the enum in step.
        Call comman_cls_obj.AddGridCol(grd, grdEnum.Sno.ToString, "SNo", 40, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, oColor)
        Call comman_cls_obj.AddGridCol(grd, grdEnum.DeptName.ToString, "Department", 200, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, oColor)
        Call comman_cls_obj.AddGridCol(grd, grdEnum.DeptID.ToString, "DeptID", 40, True, DataGridViewColumnSortMode.NotSortable, False, False, DataGridViewContentAlignment.BottomLeft, oColor)
        Call comman_cls_obj.AddGridCol(grdDetail, grdEnum.Sno.ToString, "SNo", 40, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, oColor)
        Call comman_cls_obj.AddGridCol(grdDetail, grdEnum.DeptName.ToString, "Department", 200, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, oColor)
        Call comman_cls_obj.AddGridCol(grdDetail, grdEnum.DeptID.ToString, "DeptID", 40, True, DataGridViewColumnSortMode.NotSortable, False, False, DataGridViewContentAlignment.BottomLeft, oColor)

        grd.AutoGenerateColumns = False

        ' This runs after both grids have their columns, so the settings are read against the
        ' columns just added.
        comman_cls_obj.GetGridSettings(Me, grd)
        comman_cls_obj.GetGridSettings(Me, grdDetail)
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        If MsgBox("Do you want to exit entry", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, "Warring") = MsgBoxResult.Yes Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' This holds the last search result at form level and is replaced on each search.
    ''' </summary>
    Dim ds As New DataSet
    Sub SearchValues(ByVal vDeptName As String)
        grd.Rows.Clear()

        ' An empty string clears grd and stops here. Text of only spaces gets past this check, but
        ' the Trim test below then adds no filter, so "   " lists every department, ordered by
        ' name.
        If vDeptName = "" Then Exit Sub

        Try
            sql = " Select ID , DepName  from DepartmentMaster Where 1=1 "

            If Trim(vDeptName) <> "" Then
                ' Each single quote in the search text is doubled so it stays inside the SQL
                ' string literal. For example, O'Neil is sent as O''Neil.
                Dim vSearch As String = Replace(Trim(vDeptName), "'", "''")
                ' The '%text%' pattern matches names that contain the text anywhere, so the OR as
                ' a whole gives a contains search.
                sql = sql & " AND ( DepName Like '" & vSearch & "%' or DepName Like '%" & vSearch & "%' or DepName Like '" & vSearch & "%' )"
            End If
            sql = sql & " order by DepName"

            ds = comman_cls_obj.Return_DataSet(sql)

            With grd
                .Rows.Clear()
                pb.Value = 0
                pb.Minimum = 0
                ' The bar runs from 0 to the row count. With 5 rows it steps 1 to 5, and the guard
                ' below keeps Value from passing Maximum.
                pb.Maximum = ds.Tables(0).Rows.Count
                For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
                    With grd
                        .Rows.Add()
                        ' The serial number is 1-based, so row index 0 shows SNo 1.
                        .Item(grdEnum.Sno, i).Value = i + 1
                        .Item(grdEnum.DeptName, i).Value = ds.Tables(0).Rows(i).Item("DepName")
                        .Item(grdEnum.DeptID, i).Value = ds.Tables(0).Rows(i).Item("ID")
                        .Rows(i).Height = 16
                    End With
                    If pb.Value < pb.Maximum Then pb.Value = pb.Value + 1
                Next i
            End With

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub cmdSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearch.Click
        SearchValues(txtDeptName.Text)
    End Sub

    Private Sub txtDepName_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDeptName.KeyDown
        If e.KeyCode = Keys.Enter Then
            With txtDeptName
                ' Enter with only spaces does nothing here, while the Up and Down keys just move
                ' focus to the results.
                If Trim(.Text) <> "" Then
                    SearchValues(txtDeptName.Text)
                    grd.Focus()
                End If
            End With
        ElseIf e.KeyCode = Keys.Down Or e.KeyCode = Keys.Up Then
            grd.Focus()
        End If
    End Sub

    Private Sub grd_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grd.CellDoubleClick
        ' A row index below 0 means the column header was double-clicked, so nothing is picked.
        If e.RowIndex < 0 Then Exit Sub
        If LovSelectionType = enmLovType.SINGLES Then
            Call GetResult()
        Else
            Call GetDataInFinalGrid()
        End If
    End Sub

    Private Sub GetDataInFinalGrid()
        Dim i As Integer

        If grd.CurrentRow Is Nothing Then Exit Sub

        With grdDetail
            For i = 0 To .Rows.Count - 1
                ' Rows are compared by the Val of their DeptID, so a department already in
                ' grdDetail is not added again.
                If Val(.Item(grdEnum.DeptID, i).Value) = Val(grd.Item(grdEnum.DeptID, grd.CurrentRow.Index).Value) Then
                    Exit Sub
                End If
            Next i
            .Rows.Add()
            ' The serial number equals the new row count, so the third department added gets SNo
            ' 3.
            .Item(grdEnum.Sno, grdDetail.Rows.Count - 1).Value = grdDetail.Rows.Count
            .Item(grdEnum.DeptName, .Rows.Count - 1).Value = grd.Item(grdEnum.DeptName, grd.CurrentRow.Index).Value
            .Item(grdEnum.DeptID, .Rows.Count - 1).Value = grd.Item(grdEnum.DeptID, grd.CurrentRow.Index).Value
            .Rows(.Rows.Count - 1).Height = 16
        End With
    End Sub

    Private Sub grd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grd.KeyDown
        If e.KeyCode = Keys.Enter Then
            If LovSelectionType = enmLovType.SINGLES Then
                ' In SINGLES mode Enter returns a result only when the search produced rows. In
                ' MULTIPLE mode Enter adds the current row to grdDetail.
                If grd.Rows.Count > 0 Then Call GetResult()
            Else
                Call GetDataInFinalGrid()
            End If
        End If
    End Sub

    ''' <summary>
    ''' This can only be written. The value is kept for the Activated handler, which copies it into
    ''' the search box.
    ''' </summary>
    Public WriteOnly Property propKeyStrock As String
        Set(ByVal value As String)
            KeyStrock = value
        End Set
    End Property

    Dim DeptId As String
    ''' <summary>
    ''' This holds a single ID in SINGLES mode, or a list such as '3','7' in MULTIPLE mode, as
    ''' GetResult builds it.
    ''' </summary>
    Public Property propDeptID As String
        Get
            Return DeptId
        End Get
        Set(ByVal value As String)
            DeptId = value
        End Set
    End Property

    Dim DeptName As String
    Public Property propDeptName As String
        Get
            Return DeptName
        End Get
        Set(ByVal value As String)
            DeptName = value
        End Set
    End Property

    Private Sub GetResult()
        Dim i As Integer

        If LovSelectionType = enmLovType.SINGLES Then
            ' With no current row the dialog stays open and DialogResult is not set.
            If grd.CurrentRow Is Nothing Then Exit Sub
            Me.propDeptName = grd.Item(grdEnum.DeptName, grd.CurrentRow.Index).Value
            Me.propDeptID = grd.Item(grdEnum.DeptID, grd.CurrentRow.Index).Value
        Else
            With grdDetail
                ' Both properties are cleared first, so an earlier call's values are not carried
                ' into the new list.
                Me.propDeptName = ""
                Me.propDeptID = ""
                For i = 0 To .Rows.Count - 1
                    ' Each value is wrapped in single quotes and followed by a comma, and is
                    ' appended to the list, which starts empty. For example, IDs 3 and 7
                    ' give '3','7', before the trim below.
                    Me.propDeptName = Me.propDeptName & "'" & .Item(grdEnum.DeptName, i).Value & "',"
                    Me.propDeptID = Me.propDeptID & "'" & .Item(grdEnum.DeptID, i).Value & "',"
                Next

                ' This drops the trailing comma, so "'Sales','Stores'," becomes
                ' "'Sales','Stores'". An empty grdDetail adds nothing, and the property stays
                ' empty.
                If Me.propDeptName <> "" Then Me.propDeptName = Mid(Me.propDeptName, 1, Me.propDeptName.Length - 1)
                If Me.propDeptID <> "" Then Me.propDeptID = Mid(Me.propDeptID, 1, Me.propDeptID.Length - 1)

            End With
        End If
        ' Hiding instead of closing keeps the form and its properties readable by the caller after
        ' the dialog returns OK.
        Me.DialogResult = DialogResult.OK
        Me.Hide()
    End Sub

    Private Sub cmdUserQuery_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUserQuery.Click
        comman_cls_obj.ShowUserQueryForm(Me.Name)
    End Sub

    Private Sub btnSelection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelection.Click
        Call GetResult()
    End Sub

End Class
