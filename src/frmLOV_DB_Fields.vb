' A lookup dialog that lists the column names of one database table, filtered by typed text, and
' returns the chosen name or names through propFieldName. The caller sets TableName,
' LovSelectionType and propKeystrock, then shows the form. Enter, F5 or the Search button run
' SearchValues, which fills grd from INFORMATION_SCHEMA.COLUMNS and marks the identity column. In
' SINGLES mode a pick in grd ends the dialog through GetResult. In MULTIPLE mode picks collect in
' grdDetail until F10 or btnSelection builds a quoted list; GetResult hides the form rather than
' closing it, so its properties stay readable afterwards.
Imports System
Imports System.Windows.Forms.ToolStripButton
Imports System.Drawing.Printing

Public Class frmLOV_DB_Fields
    Private ds As DataSet
    Private sql As String
    ''' <summary>
    ''' Values match grid column positions 0, 1 and 2 (Identity is implicitly 2); Load uses their
    ''' names as column names, while SearchValues and GetResult address the same columns by number.
    ''' </summary>
    Private Enum grdEnumField As Integer
        SNo = 0
        FieldName = 1
        Identity
    End Enum
    Enum enmLovType
        SINGLES = 0
        MULTIPLE = 1
    End Enum

    ''' <summary>
    ''' SINGLES finishes on the first pick; MULTIPLE accumulates picks in grdDetail until final
    ''' selection.
    ''' </summary>
    Public LovSelectionType As enmLovType
    Public TableName As String
    Private FieldName As String
    Private KeyStrock As String

    ''' <summary>
    ''' Starting filter text, copied into txtFieldName every time the form is activated.
    ''' </summary>
    Public Property propKeystrock() As String
        Get
            Return KeyStrock
        End Get
        Set(ByVal Value As String)
            KeyStrock = Value
        End Set
    End Property

    ''' <summary>
    ''' The dialog's result: one column name in SINGLES mode, or a list such as 'A','B' in MULTIPLE
    ''' mode.
    ''' </summary>
    Public Property propFieldName() As String
        Get
            Return FieldName
        End Get
        Set(ByVal Value As String)
            FieldName = Value
        End Set
    End Property

    Private Sub SaveLayoutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveLayoutToolStripMenuItem.Click
        comman_cls_obj.SaveGridSettings(Me, Me.grd)
        comman_cls_obj.SaveGridSettings(Me, Me.grdDetail)
    End Sub

    Private Sub ResetLayoutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetLayoutToolStripMenuItem.Click
        comman_cls_obj.ResetGridColumnsWidth(Me, Me.grd)
        comman_cls_obj.ResetGridColumnsWidth(Me, Me.grdDetail)
    End Sub

    Private Sub GridPermissionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridPermissionsToolStripMenuItem.Click
        comman_cls_obj.GridPermissions(Me)
    End Sub

    Private Sub TestingParametersToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TestingParametersToolStripMenuItem.Click
    End Sub

    ''' <summary>
    ''' Activated fires whenever the form regains focus, so the text box is reset to propKeystrock
    ''' each time; the caret goes to the end so typing appends to it.
    ''' </summary>
    Private Sub frmLOV_Db_Field_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Me.txtFieldName.Text = propKeystrock
        Me.txtFieldName.SelectionStart = Me.txtFieldName.TextLength
        Me.txtFieldName.Focus()

        If LovSelectionType = enmLovType.SINGLES Then
            Me.lblSelectionType.Text = "Selection Type = SINGLES "
        Else
            Me.lblSelectionType.Text = "Selection Type = MULTIPLES | Press {f10} for Final Selections."
        End If
    End Sub

    ''' <summary>
    ''' Escape closes without setting a result, F10 finalizes through GetResult and F5 repeats the
    ''' search.
    ''' </summary>
    Private Sub frmLOV_Db_Field_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.F10 Then
            GetResult()
        ElseIf e.KeyCode = Keys.F5 Then
            SearchValues()
        End If
    End Sub

    ''' <summary>
    ''' Creation order fixes column indices 0, 1 and 2, which the rest of the form reads by number.
    ''' </summary>
    Private Sub frmLOV_Db_Field_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        comman_cls_obj.AddGridCol(Me.grd, grdEnumField.SNo.ToString, "SNo", 40, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, Nothing)
        comman_cls_obj.AddGridCol(Me.grd, grdEnumField.FieldName.ToString, "Field Name", 300, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, Nothing)
        comman_cls_obj.AddGridCol(Me.grd, grdEnumField.Identity.ToString, "Identity", 50, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, Nothing)

        comman_cls_obj.AddGridCol(Me.grdDetail, grdEnumField.SNo.ToString, "SNo", 40, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, Nothing)
        comman_cls_obj.AddGridCol(Me.grdDetail, grdEnumField.FieldName.ToString, "Field Name", 300, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, Nothing)
        comman_cls_obj.AddGridCol(Me.grdDetail, grdEnumField.Identity.ToString, "Identity", 50, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, Nothing)
        grd.AutoGenerateColumns = False
        comman_cls_obj.GetGridSettings(Me, Me.grd)
        comman_cls_obj.GetGridSettings(Me, Me.grdDetail)
    End Sub

    Sub SearchValues()
        grd.Rows.Clear()
        Try
            ' The always-true "1 = 1" lets every later condition begin with AND.
            sql = " Select c.COLUMN_NAME from INFORMATION_SCHEMA.COLUMNS c   " & _
                    "where 1 = 1"
            ' Single quotes are doubled for SQL, so a table named O'Neil becomes 'O''Neil'.
            sql = sql & " And c.Table_Name = '" & Replace(TableName, "'", "''") & "'"

            With txtFieldName
                If Trim(.Text) <> "" Then
                    ' The middle %text% pattern alone matches any column containing the text; for
                    ' example "id" matches ORDER_ID, IDCODE and ID.
                    sql = sql & " AND (c.COLUMN_NAME Like '%" & Replace(Trim(.Text), "'", "''") & "' or c.COLUMN_NAME Like '%" & Replace(Trim(.Text), "'", "''") & "%' or c.COLUMN_NAME Like '" & Replace(Trim(.Text), "'", "''") & "%')"
                End If
            End With

            sql = sql & " Order BY c.COLUMN_NAME"

            ds = comman_cls_obj.Return_DataSet(sql)


            Dim dsIdentity As New DataSet
            ' A second query finds the table's identity column; only its first row is used below.
            sql = " SELECT name FROM sys.identity_columns WHERE OBJECT_NAME(object_id) = '" & Replace(TableName, "'", "''") & "'"
            dsIdentity = New DataSet
            dsIdentity = comman_cls_obj.Return_DataSet(sql)

            Dim i As Integer
            grd.Rows.Clear()
            pb.Value = 0
            pb.Minimum = 0
            ' The bar runs from 0 to the row count and advances one step per listed column.
            pb.Maximum = ds.Tables(0).Rows.Count
            For i = 0 To ds.Tables.Item(0).Rows.Count - 1
                With grd
                    .Rows.Add()
                    ' SNo is 1-based, so the first row shows 1.
                    .Item(0, i).Value = i + 1
                    .Item(1, i).Value = comman_cls_obj.dsvalue(ds, i, "COLUMN_NAME", 0)

                    ' A table without an identity column leaves every Identity cell blank.
                    If dsIdentity.Tables(0).Rows.Count <> 0 Then
                        If comman_cls_obj.dsvalue(dsIdentity, 0, "name", 0) = .Item(1, i).Value Then
                            .Item(2, i).Value = "Yes"
                        End If
                    End If

                    .Rows(i).Height = 16
                End With
                ' The guard keeps Value from passing Maximum, which the progress bar would reject.
                If pb.Value < pb.Maximum Then
                    pb.Value = pb.Value + 1
                End If
            Next

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Enter searches with the current text, and Up or Down moves focus into the results grid.
    ''' </summary>
    Private Sub txtTableName_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFieldName.KeyDown
        If e.KeyCode = Keys.Enter Then
            With txtFieldName
                SearchValues()
            End With
        ElseIf e.KeyCode = Keys.Down Or e.KeyCode = Keys.Up Then
            grd.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Enter in grd picks the row in SINGLES mode or adds it to grdDetail in MULTIPLE mode.
    ''' </summary>
    Private Sub grd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grd.KeyDown
        If e.KeyCode = Keys.Enter Then
            If LovSelectionType = enmLovType.SINGLES Then
                Me.GetResult()
            Else
                GetDataInFinalGrid()
            End If
        End If
    End Sub


    Private Sub GetResult()
        If LovSelectionType = enmLovType.SINGLES Then
            ' With no current row the method returns without hiding, so the dialog stays open.
            If grd.CurrentRow Is Nothing Then Exit Sub
            propFieldName = CStr(grd.Item(1, grd.CurrentRow.Index).Value)
        Else
            Dim j As Integer
            ' The result is cleared only when grdDetail has rows; an empty grdDetail keeps the
            ' previous propFieldName.
            If grdDetail.Rows.Count > 0 Then Me.propFieldName = ""
            For j = 0 To grdDetail.Rows.Count - 1
                ' Builds the list afresh from grdDetail. Rows A and B give "'A','B',".
                Me.propFieldName = CStr(Me.propFieldName & "'" & grdDetail.Item(1, j).Value & "',")
            Next
            If Me.propFieldName <> "" Then
                ' Drops the trailing comma, so "'A','B'," becomes "'A','B'".
                Me.propFieldName = Mid(Me.propFieldName, 1, Me.propFieldName.Length - 1)
            End If
        End If
        ' Hiding rather than closing keeps the form and its properties available to the caller.
        Me.Hide()
    End Sub

    Private Sub cmdSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearch.Click
        SearchValues()
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        ' Asks for confirmation first; Close ends the dialog without a new result.
        If MsgBox("Do you want to exit entry", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, "Warring") = MsgBoxResult.Yes Then
            Me.Close()
        End If
    End Sub

    Private Sub grd_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grd.CellDoubleClick
        ' A double-click on the header row has RowIndex -1 and is ignored.
        If e.RowIndex < 0 Then Exit Sub
        If LovSelectionType = enmLovType.SINGLES Then
            GetResult()
        Else
            GetDataInFinalGrid()
        End If
    End Sub

    ''' <summary>
    ''' Copies the current grd row's name into grdDetail and skips names already there, so each name
    ''' appears only once.
    ''' </summary>
    Private Sub GetDataInFinalGrid()
        Dim i As Integer
        For i = 0 To grdDetail.Rows.Count - 1
            If grdDetail.Item(1, i).Value = grd.Item(1, grd.CurrentRow.Index).Value Then
                Exit Sub
            End If
        Next
        grdDetail.Rows.Add()
        ' SNo is the row count after the add, so the third added name is numbered 3.
        grdDetail.Item(0, grdDetail.Rows.Count - 1).Value = grdDetail.Rows.Count
        grdDetail.Item(1, grdDetail.Rows.Count - 1).Value = grd.Item(1, grd.CurrentRow.Index).Value
        grdDetail.Rows.Item(grdDetail.Rows.Count - 1).Height = 16
    End Sub

    Private Sub btnSelection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelection.Click
        Me.GetResult()
    End Sub

    Private Sub cmdUserQuery_Click(sender As Object, e As EventArgs) Handles cmdUserQuery.Click
        ' Passes the form's Name so the shared helper knows which form the query belongs to.
        comman_cls_obj.ShowUserQueryForm(Me.Name)
    End Sub

End Class
