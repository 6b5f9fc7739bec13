''' <summary>
''' Lets the user look up states (with their country) from the database and pick one or several,
''' handing the choice back through propState and propID. SearchValues builds a query from the state
''' and country text boxes and fills grd with the rows. In SINGLES mode, Enter or a double-click on
''' grd stores the current row and disposes the form. In MULTIPLE mode, those same actions copy rows
''' into grdDetail without duplicates, and F10 or the selection button joins every grdDetail row
''' into quoted, comma-separated lists. LovSelectionType and propkeyStrock should be set before the
''' form is shown, because Activated reads both.
''' </summary>
Public Class frmLOV_State

    ''' <summary>
    ''' Holds the latest query result, replaced on each search.
    ''' </summary>
    Dim ds As DataSet
    Dim sql As String
    Public LovSelectionType As enmLovType

    Private ID As String
    Private State As String

    ''' <summary>
    ''' Text typed before the form opened; Activated seeds txtState with it.
    ''' </summary>
    Private keyStrock As String

    ''' <summary>
    ''' Values match the order in which Load adds the columns, so each value doubles as a column
    ''' index in both grids.
    ''' </summary>
    Private Enum grdEnum
        SNo
        State
        Country
        ID
    End Enum
    Public Enum enmLovType
        SINGLES
        MULTIPLE
    End Enum

    Public Property propkeyStrock() As String
        Get
            Return keyStrock
        End Get
        Set(ByVal Value As String)
            keyStrock = Value
        End Set
    End Property

    Public Property propID() As String
        Get
            Return ID
        End Get
        Set(ByVal Value As String)
            ID = Value
        End Set
    End Property
    Public Property propState() As String
        Get
            Return State
        End Get
        Set(ByVal Value As String)
            State = Value
        End Set
    End Property

    ''' <summary>
    ''' Runs on every activation, so txtState is reset to propkeyStrock each time the form regains
    ''' focus, with the caret placed after the last character.
    ''' </summary>
    Private Sub frmLOV_State_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        txtState.Text = propkeyStrock
        txtState.SelectionStart = txtState.TextLength
        txtState.Focus()
        If LovSelectionType = enmLovType.SINGLES Then
            lblSelectionType.Text = "Selection Type = SINGLES "
        Else
            lblSelectionType.Text = "Selection Type = MULTIPLES | Press {f10} for Final Selections."

        End If

    End Sub

    Private Sub SaveLayoutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaveLayoutToolStripMenuItem.Click
        comman_cls_obj.SaveGridSettings(Me, grd)
        comman_cls_obj.SaveGridSettings(Me, grdDetail)
    End Sub

    Private Sub ResetLayoutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ResetLayoutToolStripMenuItem.Click
        comman_cls_obj.ResetGridColumnsWidth(Me, grd)
        comman_cls_obj.ResetGridColumnsWidth(Me, grdDetail)
    End Sub

    Private Sub GridPermissionsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GridPermissionsToolStripMenuItem.Click
        comman_cls_obj.GridPermissions(Me)
    End Sub

    Private Sub frmLOV_State_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.F10 Then
            GetResult()
        ElseIf e.KeyCode = Keys.F5 Then
            SearchValues()
        ElseIf e.KeyCode = Keys.Enter AndAlso Not (grd.Focused AndAlso LovSelectionType = enmLovType.SINGLES) Then
            ' Enter moves focus to the next control, except on the grid in single mode, where it selects.
            SendKeys.Send("{tab}")
        End If
    End Sub

    ''' <summary>
    ''' Both grids get the same four columns in grdEnum order, which GetDataInFinalGrid relies on
    ''' when it copies cells by position.
    ''' </summary>
    Private Sub frmLOV_State_Load(sender As Object, e As EventArgs) Handles Me.Load
        comman_cls_obj.AddGridCol(grd, grdEnum.SNo.ToString, "SNo", 40, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, Nothing)
        comman_cls_obj.AddGridCol(grd, grdEnum.State.ToString, "State Name", 200, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, Nothing)
        comman_cls_obj.AddGridCol(grd, grdEnum.Country.ToString, "Country Name", 200, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, Nothing)
        comman_cls_obj.AddGridCol(grd, grdEnum.ID.ToString, "ID", 50, True, DataGridViewColumnSortMode.Automatic, False, False, DataGridViewContentAlignment.BottomLeft, Nothing)

        comman_cls_obj.AddGridCol(grdDetail, grdEnum.SNo.ToString, "SNo", 40, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, Nothing)
        comman_cls_obj.AddGridCol(grdDetail, grdEnum.State.ToString, "State Name", 200, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, Nothing)
        comman_cls_obj.AddGridCol(grdDetail, grdEnum.Country.ToString, "Country Name", 200, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, Nothing)
        comman_cls_obj.AddGridCol(grdDetail, grdEnum.ID.ToString, "ID", 50, True, DataGridViewColumnSortMode.Automatic, False, False, DataGridViewContentAlignment.BottomLeft, Nothing)

        grd.AutoGenerateColumns = False

        ' Saved layouts are applied only after the columns exist, so the settings have columns to
        ' act on.
        comman_cls_obj.GetGridSettings(Me, grd)
        comman_cls_obj.GetGridSettings(Me, grdDetail)
    End Sub

    ''' <summary>
    ''' An empty txtState adds no state condition, so F5 or the search button with both boxes empty
    ''' lists every state.
    ''' </summary>
    Public Sub SearchValues()
        grd.Rows.Clear()
        Try
            sql = " Select sm.Sno, sm.StateName, cm.CountryName From StateMaster sm left outer join CountryMaster cm on sm.CountryID = cm.Sno Where 1 = 1"

            With txtState
                If Not Trim(.Text) = "" Then
                    ' Quotes are doubled so the text stays inside the SQL literal; a state matches
                    ' when its name contains the trimmed text anywhere, so "ra" finds both
                    ' "Rajasthan" and "Maharashtra".
                    sql = sql & " and ( StateName Like '" & Trim(.Text).Replace("'", "''") & "%' or StateName Like '%" & Trim(.Text).Replace("'", "''") & "%' or StateName Like '" & Trim(.Text).Replace("'", "''") & "%' )"
                End If
            End With

            With txtCountry
                If Not Trim(.Text) = "" Then
                    ' The country text is used untrimmed as one quoted value, so only an exact
                    ' country name matches.
                    sql = sql & " and CountryName In ('" & txtCountry.Text.Replace("'", "''") & "')"
                End If
            End With

            sql &= " order by StateName"

            ds = comman_cls_obj.Return_DataSet(sql)

            grd.Rows.Clear()

            pb.Value = 0
            pb.Minimum = 0
            ' One progress step per result row; the guard below keeps Value from passing Maximum.
            pb.Maximum = ds.Tables(0).Rows.Count

            For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
                With grd
                    .Rows.Add()
                    ' SNo is a 1-based display counter, not the database key; the key goes into
                    ' the hidden ID column.
                    .Item(grdEnum.SNo, i).Value = i + 1
                    .Item(grdEnum.State, i).Value = ds.Tables(0).Rows(i)("StateName")
                    .Item(grdEnum.Country, i).Value = ds.Tables(0).Rows(i)("CountryName")
                    .Item(grdEnum.ID, i).Value = ds.Tables(0).Rows(i)("Sno")
                    .Rows(i).Height = 16
                End With
                ' Advances the progress bar by one for each row added.
                If pb.Value < pb.Maximum Then pb.Value = pb.Value + 1
            Next i
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub txtCountry_keypress(ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCountry.KeyPress
        If Asc(e.KeyChar) = Keys.Back Then Exit Sub
    End Sub

    Private Sub txtState_KeyDown(sender As Object, e As KeyEventArgs) Handles txtState.KeyDown
        ' Enter searches only when the box has text; Up or Down instead moves focus to the result
        ' grid.
        If e.KeyCode = Keys.Enter Then
            With txtState
                If Not Trim(.Text) = "" Then
                    SearchValues()
                End If
            End With
        ElseIf e.KeyCode = Keys.Down Or e.KeyCode = Keys.Up Then
            grd.Focus()
        End If
    End Sub

    Private Sub txtCountry_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCountry.KeyDown
        If e.KeyCode = Keys.Enter Then
            With txtCountry
                If Not Trim(.Text) = "" Then
                    SearchValues()
                End If
            End With
        ElseIf e.KeyCode = Keys.Down Or e.KeyCode = Keys.Up Then
            grd.Focus()
        End If
    End Sub

    Private Sub grd_KeyDown(sender As Object, e As KeyEventArgs) Handles grd.KeyDown
        If e.KeyCode = Keys.Enter Then
            If LovSelectionType = enmLovType.SINGLES Then
                GetResult()
            Else
                GetDataInFinalGrid()
            End If
        End If
    End Sub

    ''' <summary>
    ''' In SINGLES mode the current row's state and ID are stored, and the call does nothing if grd
    ''' has no current row. In MULTIPLE mode every grdDetail row is appended to whatever propID and
    ''' propState already hold.
    ''' </summary>
    Private Sub GetResult()
        If LovSelectionType = enmLovType.SINGLES Then
            If grd.CurrentRow Is Nothing Then Exit Sub
            propState = grd.Item(grdEnum.State, grd.CurrentRow.Index).Value
            propID = grd.Item(grdEnum.ID, grd.CurrentRow.Index).Value
        Else
            For i As Integer = 0 To grdDetail.Rows.Count - 1
                ' Each value is wrapped in quotes with a trailing comma, so IDs 4 and 9 build
                ' "'4','9',". The final comma is removed below, giving "'4','9'".
                propID = propID & "'" & grdDetail.Item(grdEnum.ID, i).Value & "',"
                propState = propState & "'" & grdDetail.Item(grdEnum.State, i).Value & "',"
            Next i
            If Not propID = "" Then propID = Mid(propID, 1, propID.Length - 1)
            If Not propState = "" Then propState = Mid(propState, 1, propState.Length - 1)
        End If
        ' Disposing ends the form, but propID and propState stay readable because they are plain
        ' fields.
        Me.Dispose()
    End Sub

    Private Sub cmdSearch_Click(sender As Object, e As EventArgs) Handles cmdSearch.Click
        SearchValues()
    End Sub

    Private Sub cmdExit_Click(sender As Object, e As EventArgs) Handles cmdExit.Click
        If MsgBox("Do you want to exit entry", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Warring") = MsgBoxResult.Yes Then Me.Close() Else Exit Sub
    End Sub

    Private Sub grd_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles grd.CellDoubleClick
        ' Row index -1 is the header row, which has no data to select.
        If e.RowIndex < 0 Then Exit Sub
        If LovSelectionType = enmLovType.SINGLES Then
            GetResult()
        Else
            GetDataInFinalGrid()
        End If
    End Sub

    ''' <summary>
    ''' Ignores a row whose ID, compared with Val, is already in grdDetail, so each state is added
    ''' once.
    ''' </summary>
    Private Sub GetDataInFinalGrid()
        If grd.CurrentRow Is Nothing Then Exit Sub
        For i As Integer = 0 To grdDetail.Rows.Count - 1
            If Val(grdDetail.Item(grdEnum.ID, i).Value) = Val(grd.Item(grdEnum.ID, grd.CurrentRow.Index).Value) Then Exit Sub
        Next
        grdDetail.Rows.Add()
        grdDetail.Item(grdEnum.SNo, grdDetail.Rows.Count() - 1).Value = grdDetail.Rows.Count
        ' Column 3 is ID, 2 is Country and 1 is State, per grdEnum.
        grdDetail.Item(3, grdDetail.Rows.Count() - 1).Value = grd.Item(3, grd.CurrentRow.Index).Value
        grdDetail.Item(2, grdDetail.Rows.Count() - 1).Value = grd.Item(2, grd.CurrentRow.Index).Value
        grdDetail.Item(1, grdDetail.Rows.Count() - 1).Value = grd.Item(1, grd.CurrentRow.Index).Value
        ' SNo equals the new row count; for example, with two rows already present the added row
        ' gets 3.
        grdDetail.Item(grdEnum.SNo, grdDetail.Rows.Count() - 1).Value = grdDetail.Rows.Count
        grdDetail.Rows(grdDetail.Rows.Count - 1).Height = 16
    End Sub

    Private Sub btnSelection_Click(sender As Object, e As EventArgs) Handles btnSelection.Click
        GetResult()
    End Sub

    Private Sub cmdUserQuery_Click(sender As Object, e As EventArgs) Handles cmdUserQuery.Click
        comman_cls_obj.ShowUserQueryForm(Me.Name)
    End Sub

End Class
