''' <summary>
''' A dialog for picking one or more database base-table names from a list. SearchValues queries
''' information_schema.tables, filtered by the text in txtTableName, and fills grd. In multiple
''' mode, Enter or a double-click copies the current grd row into grdDetail, skipping names already
''' there. GetResult writes the choice into propTableName, sets DialogResult to OK and hides the
''' form. The caller sets LovSelectionType and propKeystrock before showing the dialog, then reads
''' propTableName afterwards.
''' </summary>
Public Class frmLOV_DB_Tables
    Dim ds As DataSet
    Dim sql As String
    ''' <summary>
    ''' Chooses single or multiple selection. Activated, the grd key and double-click handlers and
    ''' GetResult all branch on it, so it must be set before the form is shown.
    ''' </summary>
    Public LovSelectionType As enmLovType
    Dim TableName As String
    Dim KeyStrock As String
    ''' <summary>
    ''' The Activated handler copies this value into the search box, so the caller can pass along
    ''' text the user has already typed.
    ''' </summary>
    Public Property propKeystrock() As String
        Get
            Return KeyStrock
        End Get
        Set(ByVal value As String)
            KeyStrock = value
        End Set
    End Property
    ''' <summary>
    ''' Holds the result after GetResult: one bare name in single mode, or a list of quoted names in
    ''' multiple mode.
    ''' </summary>
    Public Property propTableName() As String
        Get
            Return TableName
        End Get
        Set(ByVal value As String)
            TableName = value
        End Set
    End Property
    '=====<<>>========<<>>=========<<>>=======<<>>=========<<>>=========<<>>=======<<>>=========<<>>=========<<>>========
    Private Sub SaveLayoutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveLayoutToolStripMenuItem.Click
        comman_cls_obj.SaveGridSettings(Me, grd)
        comman_cls_obj.SaveGridSettings(Me, grdDetail)
    End Sub
    Private Sub ResetLayoutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetLayoutToolStripMenuItem.Click
        comman_cls_obj.ResetGridColumnsWidth(Me, grd)
        comman_cls_obj.ResetGridColumnsWidth(Me, grdDetail)
    End Sub
    Private Sub GridPermissionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridPermissionsToolStripMenuItem.Click
        comman_cls_obj.GridPermissions(Me)
    End Sub
    Private Sub TestingParametersToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TestingParametersToolStripMenuItem.Click
    End Sub
    ''' <summary>
    ''' Both grids are built from these keys in the same order, so column index 0 is the serial
    ''' number and index 1 is the table name; the code reads cells by those indexes.
    ''' </summary>
    Private Enum grdEnumTable
        SNo
        TableName
    End Enum
    ''' <summary>
    ''' Activated fires on every activation, not only the first, so the search box is reset to
    ''' propKeystrock each time and the caret is placed at the end so typing continues.
    ''' </summary>
    Private Sub frmLOV_Db_Tables_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        txtTableName.Text = propKeystrock
        txtTableName.SelectionStart = txtTableName.TextLength
        txtTableName.Focus()
        If LovSelectionType = enmLovType.SINGLES Then
            lblSelectionType.Text = "Selection Type = SINGLES "
        Else
            lblSelectionType.Text = "Selection Type = MULTIPLES | Press {f10} for Final Selections."
        End If
    End Sub
    Private Sub frmLOV_Db_Tables_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.F10 Then
            GetResult()
        ElseIf e.KeyCode = Keys.F5 Then
            SearchValues()
        ElseIf e.KeyCode = Keys.Enter Then
            ' Enter is turned into a Tab keystroke so focus moves to the next control.
            SendKeys.Send("{tab}")
        End If
    End Sub

    Private Sub frmLOV_Db_Tables_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        comman_cls_obj.AddGridCol(grd, grdEnumTable.SNo.ToString, "SNo", 40, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, Nothing)
        comman_cls_obj.AddGridCol(grd, grdEnumTable.TableName.ToString, "Table Name", 300, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, Nothing)

        comman_cls_obj.AddGridCol(grdDetail, grdEnumTable.SNo.ToString, "SNo", 40, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, Nothing)
        comman_cls_obj.AddGridCol(grdDetail, grdEnumTable.TableName.ToString, "Table Name", 300, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, Nothing)

        grd.AutoGenerateColumns = False
        ' Saved grid settings are loaded only after the columns exist so they have columns to
        ' apply to.
        comman_cls_obj.GetGridSettings(Me, grd)
        comman_cls_obj.GetGridSettings(Me, grdDetail)
    End Sub
    Sub SearchValues()
        grd.Rows.Clear()
        Try
            ' "where 1 = 1" lets every later filter begin with AND.
            sql = " SELECT t.TABLE_NAME FROM information_schema.tables t   where 1 = 1"
            sql &= " And t.TABLE_TYPE='BASE TABLE'"
            With txtTableName
                If Trim(.Text) <> "" Then
                    ' Single quotes are doubled so a name containing an apostrophe stays inside
                    ' the SQL string literal.
                    Dim safeText As String = Replace(Trim(.Text), "'", "''")
                    ' The middle pattern matches the text anywhere in the name; for example, "ord"
                    ' matches both ORDERS and SALES_ORDER.
                    sql &= " AND (t.TABLE_NAME like '%" & safeText & "' or t.TABLE_NAME like '%" & safeText & "%' or t.TABLE_NAME like '" & safeText & "%')"
                End If
            End With
            sql &= " Order BY t.TABLE_NAME"
            ds = comman_cls_obj.Return_DataSet(sql)
            grd.Rows.Clear()
            ' The progress bar range is the row count, and the check inside the loop stops Value
            ' from passing Maximum; with zero rows Maximum is 0 and the loop does not run.
            pb.Value = 0
            pb.Minimum = 0
            pb.Maximum = ds.Tables(0).Rows.Count
            For I As Integer = 0 To ds.Tables(0).Rows.Count - 1
                With grd
                    .Rows.Add()
                    .Item(0, I).Value = I + 1
                    .Item(1, I).Value = ds.Tables(0).Rows(I)("TABLE_NAME")
                    .Rows(I).Height = 16
                End With
                If pb.Value < pb.Maximum Then pb.Value += 1
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub txtTableName_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTableName.KeyDown
        If e.KeyCode = Keys.Enter Then
            With txtTableName
                ' Enter starts a search only when the box holds non-blank text.
                If Trim(.Text) <> "" Then
                    SearchValues()
                End If
            End With
        ElseIf e.KeyCode = Keys.Down Or e.KeyCode = Keys.Up Then
            grd.Focus()
        End If
    End Sub
    Private Sub grd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grd.KeyDown
        If e.KeyCode = Keys.Enter Then
            If LovSelectionType = enmLovType.SINGLES Then
                GetResult()
            Else
                GetDataInFinalGrid()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Single mode takes the current row's name and returns without closing if there is no current
    ''' row. Multiple mode appends each grdDetail name to propTableName's existing value as 'name',
    ''' and then drops the last comma. For example, ORDERS and ITEMS give 'ORDERS','ITEMS'.
    ''' </summary>
    Private Sub GetResult()
        If LovSelectionType = enmLovType.SINGLES Then
            If grd.CurrentRow Is Nothing Then Exit Sub
            propTableName = grd.Item(1, grd.CurrentRow.Index).Value
        Else
            For I As Integer = 0 To grdDetail.Rows.Count - 1
                propTableName &= "" & "'" & grdDetail.Item(1, I).Value & "',"
            Next
            If propTableName <> "" Then
                propTableName = Mid(propTableName, 1, propTableName.Length - 1)
            End If
        End If
        Me.DialogResult = DialogResult.OK
        ' The form is hidden rather than closed, so propTableName can still be read by the code
        ' that showed it.
        Me.Hide()
    End Sub
    Private Sub cmdSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearch.Click
        SearchValues()
    End Sub
    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        If MsgBox("Do you want to exit entry", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Warring") = MsgBoxResult.Yes Then
            Me.Close()
        End If
    End Sub
    Private Sub grd_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grd.CellDoubleClick
        ' A double-click on the column header has RowIndex -1 and is ignored.
        If e.RowIndex < 0 Then Exit Sub
        If LovSelectionType = enmLovType.SINGLES Then
            GetResult()
        Else
            GetDataInFinalGrid()
        End If
    End Sub

    ''' <summary>
    ''' Copies the current grd name into grdDetail unless an equal name is already in grdDetail, so
    ''' each table appears at most once.
    ''' </summary>
    Private Sub GetDataInFinalGrid()
        If grd.CurrentRow Is Nothing Then Exit Sub
        For I As Integer = 0 To grdDetail.Rows.Count - 1
            If grdDetail.Item(1, I).Value = grd.Item(1, grd.CurrentRow.Index).Value Then
                Exit Sub
            End If
        Next
        grdDetail.Rows.Add()
        ' After Add, Rows.Count already includes the new row, so its serial number equals its
        ' 1-based position.
        grdDetail.Item(0, grdDetail.Rows.Count - 1).Value = grdDetail.Rows.Count
        grdDetail.Item(1, grdDetail.Rows.Count - 1).Value = grd.Item(1, grd.CurrentRow.Index).Value
        grdDetail.Rows(grdDetail.Rows.Count - 1).Height = 16
    End Sub
    Private Sub btnSelection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelection.Click
        GetResult()
    End Sub

    Public Enum enmLovType
        SINGLES
        MULTIPLE
    End Enum

    Private Sub cmdUserQuery_Click(sender As Object, e As EventArgs) Handles cmdUserQuery.Click
        ' Passes this form's Name, which ties the user-query form to this dialog.
        comman_cls_obj.ShowUserQueryForm(Me.Name)
    End Sub
End Class
