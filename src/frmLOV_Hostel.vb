''' <summary>
''' A lookup form searches hostel records by name and hands the chosen name and ID back to its
''' caller through properties. SearchValues builds a query from the name box and wildcard checkbox
''' and fills grd one row per record. In single mode, Enter, double-click, F10 or the selection
''' button copy the current grd row into propHostelName and propID. In multiple mode, Space, Y or
''' double-click first copy rows into grdDetail, and GetResult then joins them into quoted,
''' comma-separated lists. KeyStrock and LovSelectionType are read on each activation, and the form
''' hides rather than closes, so the properties can still be read after a result.
''' </summary>
Public Class frmLOV_Hostel
    Dim ds As DataSet
    Dim sql As String
    ''' <summary>
    ''' The enum values serve both as column names and as column indexes, so the columns must be
    ''' added in the order SNo, HostelName, ID.
    ''' </summary>
    Private Enum grdEnum
        SNo
        HostelName
        ID
    End Enum

    Private ID As String
    Private HostelName As String

    ''' <summary>
    ''' Holds text typed before the form opened; it goes into the name box on activation, but only
    ''' while that box is empty.
    ''' </summary>
    Public WriteOnly Property propKeyStrock As String
        Set(ByVal value As String)
            KeyStrock = value
        End Set
    End Property
    Private KeyStrock As String
    Private UserID As Integer

    Public Property propID() As String
        Get
            Return ID
        End Get
        Set(ByVal value As String)
            ID = value
        End Set
    End Property

    Public Property propHostelName() As String
        Get
            Return HostelName
        End Get
        Set(ByVal value As String)
            HostelName = value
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
    ''' Left unset, this is SINGLES, because the enum value 0 is the default.
    ''' </summary>
    Public LovSelectionType As enmLovType
    Public Enum enmLovType
        SINGLES = 0
        MULTIPLE = 1
    End Enum
    ''' <summary>
    ''' Activated fires every time the form regains focus, so the EndsWith checks keep the mode
    ''' suffix from being appended again each time.
    ''' </summary>
    Private Sub frmLOV_Agent_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        If txtName.Text = "" Then
            txtName.Text = KeyStrock
            txtName.SelectionStart = txtName.TextLength
            txtName.Focus()
        End If
        If LovSelectionType = enmLovType.SINGLES Then
            If Not Me.Text.EndsWith(" - SINGLE") Then Me.Text = Me.Text & " - SINGLE"
            lblSelectionType.Text = "Press ENTER for Select"
        Else
            If Not Me.Text.EndsWith(" - MULTIPLE") Then Me.Text = Me.Text & " - MULTIPLE"
            lblSelectionType.Text = "Press 'Y' for Select"
        End If
    End Sub
    Private Sub SaveLayoutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaveLayoutToolStripMenuItem.Click
        comman_cls_obj.SaveGridSettings(Me, grd)
    End Sub
    Private Sub ResetLayoutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ResetLayoutToolStripMenuItem.Click
        comman_cls_obj.ResetGridColumnsWidth(Me, grd)
    End Sub
    Private Sub GridPermissionsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GridPermissionsToolStripMenuItem.Click
        comman_cls_obj.GridPermissions(Me)
    End Sub
    Private Sub frmLOV_Agent_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.F10 Then
            GetResult()
        ElseIf e.KeyCode = Keys.F5 Then
            SearchValues()
        End If
    End Sub

    Private Sub frmLOV_Agent_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        comman_cls_obj.AddGridCol(grd, grdEnum.SNo.ToString, "#", 40, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.MiddleCenter, Nothing)
        comman_cls_obj.AddGridCol(grd, grdEnum.HostelName.ToString, "Hostel Name", 300, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, Nothing)
        comman_cls_obj.AddGridCol(grd, grdEnum.ID.ToString, "ID", 40, True, DataGridViewColumnSortMode.Automatic, False, False, DataGridViewContentAlignment.BottomLeft, Nothing)

        comman_cls_obj.AddGridCol(grdDetail, grdEnum.SNo.ToString, "SNo", 40, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.MiddleCenter, Nothing)
        comman_cls_obj.AddGridCol(grdDetail, grdEnum.HostelName.ToString, "Hostel Name", 300, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, Nothing)
        comman_cls_obj.AddGridCol(grdDetail, grdEnum.ID.ToString, "ID", 40, True, DataGridViewColumnSortMode.Automatic, False, False, DataGridViewContentAlignment.BottomLeft, Nothing)

        comman_cls_obj.GetGridSettings(Me, grd)
        ClearFields()
    End Sub

    Sub SearchValues()
        ' The grid is cleared before the query runs, so a failing query leaves it empty rather
        ' than showing stale rows.
        grd.Rows.Clear()
        Try
            ' The always-true condition gives the filter clause appended below a WHERE to attach
            ' to.
            sql = " Select * from HostelMaster where 1 = 1 "

            ' Name
            sql = sql & comman_cls_obj.getWildCardSQLTextBoxWithCheckBox("HostelName", txtName, chkWildCard)

            sql = sql & " order by HostelName "

            ds = comman_cls_obj.Return_DataSet(sql)

            pb.Value = 0
            pb.Minimum = 0
            ' The maximum equals the row count, so the bar takes one step per row; the guard in
            ' the loop keeps the value from passing the maximum.
            pb.Maximum = ds.Tables(0).Rows.Count

            For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
                With grd
                    .Rows.Add()

                    ' The enum converts to the column index; the serial number is 1-based, so
                    ' record 0 shows as 1.
                    .Item(grdEnum.SNo, i).Value = i + 1
                    .Item(grdEnum.HostelName, i).Value = comman_cls_obj.dsvalue(ds, i, "HostelName", 0)
                    .Item(grdEnum.ID, i).Value = comman_cls_obj.dsvalue(ds, i, "HostelID", 0)
                    .Rows(i).Height = 16
                End With

                If pb.Value < pb.Maximum Then pb.Value = pb.Value + 1
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub txtAgent_KeyDown(sender As Object, e As KeyEventArgs) Handles txtName.KeyDown
        If e.KeyCode = Keys.Enter Then
            With txtName
                ' Enter with a blank or whitespace-only name does nothing, while F5 and the search
                ' button run the query regardless.
                If Trim(.Text) <> "" Then
                    SearchValues()
                End If
            End With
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
                ' Moving the current row down after each add lets repeated presses step through
                ' the list.
                SendKeys.Send("{down}")
            End If
        End If
    End Sub

    Private Sub GetResult()
        If LovSelectionType = enmLovType.SINGLES Then
            If grd.CurrentRow Is Nothing Then Exit Sub
            propHostelName = grd(grdEnum.HostelName, grd.CurrentRow.Index).Value
            propID = grd(grdEnum.ID, grd.CurrentRow.Index).Value
        Else
            ' In multiple mode with nothing collected, only the current grd row is returned, still
            ' as a quoted item.
            If grdDetail.Rows.Count <> 0 Then
                For ix As Integer = 0 To grdDetail.Rows.Count - 1
                    ' Each item ends in a comma; for example, IDs 3 and 7 build '3','7', and the
                    ' trimming below turns this into '3','7'.
                    propID = propID & QuoteListItem(grdDetail(grdEnum.ID, ix).Value)
                    propHostelName = propHostelName & QuoteListItem(grdDetail(grdEnum.HostelName, ix).Value)
                Next
            Else
                If grd.CurrentRow Is Nothing Then Exit Sub
                propID = QuoteListItem(grd(grdEnum.ID, grd.CurrentRow.Index).Value)
                propHostelName = QuoteListItem(grd(grdEnum.HostelName, grd.CurrentRow.Index).Value)
            End If

            If propID <> "" Then
                ' Taking Length - 1 characters from position 1 drops the final character, which is
                ' the trailing comma.
                propID = Mid(propID, 1, propID.Length - 1)
            End If

            If propHostelName <> "" Then
                propHostelName = Mid(propHostelName, 1, propHostelName.Length - 1)
            End If
        End If

        ' Hiding instead of closing keeps the form instance and its property values available to
        ' the code that showed it.
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Embedded single quotes are doubled before the value is wrapped, so O'Neil becomes 'O''Neil',
    ''' with the comma that GetResult later trims.
    ''' </summary>
    Private Function QuoteListItem(ByVal value As Object) As String
        Return "'" & Convert.ToString(value).Replace("'", "''") & "',"
    End Function

    Private Sub cmdSearch_Click(sender As Object, e As EventArgs) Handles cmdSearch.Click
        SearchValues()
    End Sub

    Private Sub cmdExit_Click(sender As Object, e As EventArgs)
        If MsgBox("Do you want to exit entry", vbYesNo + vbQuestion, "Warring") = vbYes Then
            Me.Close()
        End If
    End Sub

    Private Sub grd_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles grd.CellDoubleClick
        ' A double-click on the header row reports row index -1, which is ignored here.
        If e.RowIndex < 0 Then Exit Sub
        If LovSelectionType = enmLovType.SINGLES Then
            GetResult()
        Else
            GetDataInFinalGrid()
        End If
    End Sub

    ''' <summary>
    ''' Requires grd.CurrentRow to be set; it is reached only from a key press on grd or a
    ''' double-click on one of its data rows.
    ''' </summary>
    Private Sub GetDataInFinalGrid()
        For ix As Integer = 0 To grdDetail.Rows.Count - 1
            ' Duplicates are detected by the numeric value of the ID, so IDs like 12 and 012 count
            ' as the same hostel and the row is not added twice.
            If Val(grdDetail(grdEnum.ID, ix).Value) = Val(grd(grdEnum.ID, grd.CurrentRow.Index).Value) Then
                Exit Sub
            End If
        Next

        grdDetail.Rows.Add()
        ' The serial number is read after Add, so numbers run 1, 2, 3 in the order rows were
        ' collected.
        grdDetail(grdEnum.SNo, grdDetail.Rows.Count - 1).Value = grdDetail.Rows.Count
        grdDetail(grdEnum.ID, grdDetail.Rows.Count - 1).Value = grd(grdEnum.ID, grd.CurrentRow.Index).Value
        grdDetail(grdEnum.HostelName, grdDetail.Rows.Count - 1).Value = grd(grdEnum.HostelName, grd.CurrentRow.Index).Value
        grdDetail.Rows(grdDetail.Rows.Count - 1).Height = 16
    End Sub

    Private Sub ClearFields()
        txtName.Text = ""
        ' The Tag is reset along with the text, so the box starts with no name and no stored
        ' value.
        txtName.Tag = ""
    End Sub

    Private Sub cmdUserQuery_Click(sender As Object, e As EventArgs) Handles cmdUserQuery.Click
        comman_cls_obj.ShowUserQueryForm(Me.Name)
    End Sub

    Private Sub btnSelection_Click(sender As Object, e As EventArgs) Handles btnSelection.Click
        GetResult()
    End Sub
End Class
