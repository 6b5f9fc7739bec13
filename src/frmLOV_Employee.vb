''' <summary>
''' A lookup dialog for picking employees. The caller sets the department filter, the seed
''' keystrokes and the selection mode, shows the form, and then reads the chosen IDs and names back
''' from properties. Searching fills the upper grid from the Employees table. In single mode the
''' current row is taken directly. In multiple mode rows are first gathered into the lower grid,
''' skipping duplicates. GetResult writes the outcome into propID and propEmployee and hides the
''' form rather than closing it, so the caller can still read those values.
''' </summary>
Public Class frmLOV_Employee
    Private ds As DataSet
    Private sql As String
    Private ID As String
    Private Employee As String
    Private DeptID As String
    ''' <summary>
    ''' Text that seeds the search box on activation, but only while the box is empty.
    ''' </summary>
    Private KeyStrock As String
    Private UserID As Integer
    ''' <summary>
    ''' Read by Activated, grd_KeyDown, grd_CellDoubleClick and GetResult, so it must be set before
    ''' the form is shown.
    ''' </summary>
    Public LovSelectionType As enmLovType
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

    Public Property propEmployee() As String
        Get
            Return Employee
        End Get
        Set(ByVal value As String)
            Employee = value
        End Set
    End Property

    ''' <summary>
    ''' Inserted unquoted inside an IN (...) clause, so it is expected to be a comma separated list
    ''' such as "3,7". A blank or whitespace value means no department filter.
    ''' </summary>
    Public Property propDeptID() As String
        Get
            Return DeptID
        End Get
        Set(ByVal value As String)
            DeptID = value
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

#Region "Form Event"

    ''' <summary>
    ''' Runs on every activation. Seeding only an empty box keeps the user's typing when the form is
    ''' shown again, and placing the caret at the end makes further keys append.
    ''' </summary>
    Private Sub frmLOV_Agent_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        If txtEmployee.Text = "" Then
            txtEmployee.Text = KeyStrock
            txtEmployee.SelectionStart = txtEmployee.TextLength
            txtEmployee.Focus()
        End If
        ' Any earlier suffix is removed first so that repeated activations do not stack " - SINGLE
        ' - SINGLE".
        Me.Text = Me.Text.Replace(" - SINGLE", "").Replace(" - MULTIPLE", "")
        If LovSelectionType = enmLovType.SINGLES Then
            Me.Text = Me.Text + " - SINGLE"
            lblSelectionType.Text = "Press ENTER for Select"
        Else
            Me.Text = Me.Text + " - MULTIPLE"
            lblSelectionType.Text = "Press 'Y' for Select"
        End If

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
    ''' <summary>
    ''' Escape closes without producing a result, F10 accepts the selection and F5 reruns the
    ''' search.
    ''' </summary>
    Private Sub frmLOV_Agent_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.F10 Then
            GetResult()
        ElseIf e.KeyCode = Keys.F5 Then
            SearchValues()
        End If
    End Sub
    Private Sub frmLOV_Agent_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim cbc As System.Drawing.Color
        ' The grdEnum values 0, 1 and 2 are used as column indexes in Item(column, row), so these
        ' AddGridCol calls must stay in this order for both grids.
        Connection.comman_cls_obj.AddGridCol(grd, grdEnum.SNo.ToString, "#", 40, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.MiddleCenter, cbc)
        Connection.comman_cls_obj.AddGridCol(grd, grdEnum.Employee.ToString, "Employee Name", 300, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, cbc)
        Connection.comman_cls_obj.AddGridCol(grd, grdEnum.ID.ToString, "ID", 40, True, DataGridViewColumnSortMode.Automatic, False, False, DataGridViewContentAlignment.BottomLeft, cbc)

        Connection.comman_cls_obj.AddGridCol(grdDetail, grdEnum.SNo.ToString, "SNo", 40, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.MiddleCenter, cbc)
        Connection.comman_cls_obj.AddGridCol(grdDetail, grdEnum.Employee.ToString, "Employee Name", 300, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, cbc)
        Connection.comman_cls_obj.AddGridCol(grdDetail, grdEnum.ID.ToString, "ID", 40, True, DataGridViewColumnSortMode.Automatic, False, False, DataGridViewContentAlignment.BottomLeft, cbc)
        ' A saved layout is restored only for the upper grid; grdDetail always keeps the widths
        ' given above.
        Connection.comman_cls_obj.GetGridSettings(Me, grd)

        ' Load clears the box before the first Activated, which then fills it with KeyStrock.
        ClearFields()

    End Sub
    ''' <summary>
    ''' Rebuilds grd from scratch on each call. Any exception is reported in a message box, leaving
    ''' the grid with whatever rows were added before it.
    ''' </summary>
    Public Sub SearchValues()
        Dim i As Integer


        grd.Rows.Clear()

        Try
            ' The always-true "1 = 1" lets each optional filter start with " and".
            sql = "select sno, EmpName from Employees where 1 = 1 "
            If Trim(propDeptID) <> "" Then
                sql = sql + " and DepID in (" + propDeptID + ")"
            End If
            ' The shared helper builds the name condition from the text box and the wildcard
            ' checkbox.
            sql = sql + Connection.comman_cls_obj.getWildCardSQLTextBoxWithCheckBox("EmpName", txtEmployee, chkWildCard)
            sql = sql + " order by EmpName"
            ds = Connection.comman_cls_obj.Return_DataSet(sql)
            ' The bar's maximum equals the row count and it steps once per row. With zero rows the
            ' maximum is 0 and the loop body never runs.
            pb.Value = 0
            pb.Minimum = 0
            pb.Maximum = ds.Tables(0).Rows.Count
            For i = 0 To ds.Tables(0).Rows.Count - 1
                With grd
                    .Rows.Add()
                    ' Numbering is 1-based: row index 0 shows 1. The ID column is taken from the
                    ' Sno field.
                    .Item(grdEnum.SNo, i).Value = i + 1
                    .Item(grdEnum.Employee, i).Value = Connection.comman_cls_obj.dsvalue(ds, i, "EmpName", 0)
                    .Item(grdEnum.ID, i).Value = Connection.comman_cls_obj.dsvalue(ds, i, "Sno", 0)
                    .Rows(i).Height = 16
                End With
                If pb.Value < pb.Maximum Then
                    pb.Value = pb.Value + 1
                End If
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Enter searches only when the box holds non-blank text. Up or Down hands focus to the grid
    ''' for keyboard browsing.
    ''' </summary>
    Private Sub txtAgent_KeyDown(sender As Object, e As KeyEventArgs) Handles txtEmployee.KeyDown, txtEmployee.KeyDown
        Dim tx As TextBox
        If e.KeyCode = Keys.Enter Then
            tx = txtEmployee
            If Trim(tx.Text) <> "" Then
                SearchValues()
            End If
            tx = Nothing
        ElseIf e.KeyCode = Keys.Down Or e.KeyCode = Keys.Up Then
            grd.Focus()

        End If
    End Sub
    Private Sub grd_KeyDown(sender As Object, e As KeyEventArgs) Handles grd.KeyDown
        If e.KeyCode = Keys.Enter Then
            GetResult()
        ElseIf e.KeyCode = Keys.Space Or e.KeyCode = Keys.Y Then
            If LovSelectionType = enmLovType.MULTIPLE Then

                GetDataInFinalGrid()
                ' After adding a row, the cursor moves down so that repeated presses pick
                ' consecutive rows.
                SendKeys.Send("{down}")
            End If

        End If
    End Sub

    ''' <summary>
    ''' In single mode it copies the current row's raw values. In multiple mode it builds quoted,
    ''' comma separated lists.
    ''' </summary>
    Private Sub GetResult()

        If LovSelectionType = enmLovType.SINGLES Then
            ' When there is no current row it exits without hiding, leaving the dialog open.
            If grd.CurrentRow Is Nothing Then Exit Sub
            propEmployee = grd.Item(grdEnum.Employee, grd.CurrentRow.Index).Value
            propID = grd.Item(grdEnum.ID, grd.CurrentRow.Index).Value

        Else
            ' Values are appended to whatever propID and propEmployee already hold. Example:
            ' starting empty with detail IDs 5 and 9, propID becomes "'5','9',", and the trailing
            ' comma is then trimmed to give "'5','9'".
            If grdDetail.Rows.Count <> 0 Then
                For i = 0 To grdDetail.Rows.Count - 1
                    propID = propID + "'" & grdDetail.Item(grdEnum.ID, i).Value & "',"
                    propEmployee = propEmployee + "'" & grdDetail.Item(grdEnum.Employee, i).Value & "',"
                Next
            Else
                ' With nothing gathered, the current upper-grid row alone becomes the result, e.g.
                ' "'5'".
                If grd.CurrentRow Is Nothing Then Exit Sub
                propID = "'" & grd.Item(grdEnum.ID, grd.CurrentRow.Index).Value & "',"
                propEmployee = "'" & grd.Item(grdEnum.Employee, grd.CurrentRow.Index).Value & "',"
            End If
            If propID <> "" Then propID = Mid(propID, 1, propID.Length - 1)
            If propEmployee <> "" Then propEmployee = Mid(propEmployee, 1, propEmployee.Length - 1)

        End If

        ' Hide instead of Close keeps the form and its properties alive for the caller.
        Me.Hide()

    End Sub
    Private Sub cmdSearch_Click(sender As Object, e As EventArgs) Handles cmdSearch.Click
        SearchValues()
    End Sub

    Private Sub cmdExit_Click(sender As Object, e As EventArgs)
        If MsgBox("Do you want to exit entry", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Warring") = MsgBoxResult.Yes Then
            Me.Close()
        End If
    End Sub

    Private Sub grd_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles grd.CellDoubleClick
        ' A double-click on the header row arrives with RowIndex -1 and is ignored.
        If e.RowIndex < 0 Then Exit Sub
        If LovSelectionType = enmLovType.SINGLES Then
            GetResult()
        Else
            GetDataInFinalGrid()
        End If
    End Sub
    ''' <summary>
    ''' Requires grd.CurrentRow to be set. IDs are compared numerically through Val, so "07" and "7"
    ''' count as the same employee and the row is not added twice.
    ''' </summary>
    Private Sub GetDataInFinalGrid()

        For i = 0 To grdDetail.Rows.Count - 1
            If Val(grdDetail.Item(grdEnum.ID, i).Value) = Val(grd.Item(grdEnum.ID, grd.CurrentRow.Index).Value) Then
                Exit Sub
            End If
        Next
        grdDetail.Rows.Add()
        ' The serial number equals the new row count, which is the row's 1-based position.
        grdDetail.Item(grdEnum.SNo, grdDetail.Rows.Count - 1).Value = grdDetail.Rows.Count
        grdDetail.Item(grdEnum.ID, grdDetail.Rows.Count - 1).Value = grd.Item(grdEnum.ID, grd.CurrentRow.Index).Value
        grdDetail.Item(grdEnum.Employee, grdDetail.Rows.Count - 1).Value = grd.Item(grdEnum.Employee, grd.CurrentRow.Index).Value
        grdDetail.Rows(grdDetail.Rows.Count - 1).Height = 16
    End Sub
    Private Sub cmdAddNew_Click(sender As Object, e As EventArgs) Handles cmdAddNew.Click
        If txtEmployee.Text <> "" Then

        End If
    End Sub

    ''' <summary>
    ''' Clears both the text and the Tag of the search box.
    ''' </summary>
    Private Sub ClearFields()
        txtEmployee.Text = ""
        txtEmployee.Tag = ""
    End Sub

    Private Sub cmdUserQuery_Click(sender As Object, e As EventArgs) Handles cmdUserQuery.Click
        Connection.comman_cls_obj.ShowUserQueryForm(Me.Name)
    End Sub

    Private Sub btnSelection_Click(sender As Object, e As EventArgs) Handles btnSelection.Click
        GetResult()
    End Sub

#End Region

    Public Enum enmLovType

        SINGLES = 0
        MULTIPLE = 1

    End Enum
#Region "Grid column index "
    ''' <summary>
    ''' Column indexes shared by grd and grdDetail, matching the order in which the columns are
    ''' added on Load.
    ''' </summary>
    Private Enum grdEnum

        SNo = 0
        Employee = 1
        ID = 2

    End Enum
#End Region


End Class
