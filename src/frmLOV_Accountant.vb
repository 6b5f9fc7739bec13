' A lookup form that lets the user pick one or several accountants from the AccountantMaster table
' and returns them to the caller through propID and propAccountantName. Typing in txtAgent
' restarts TimerSearch, whose tick runs SearchValues to refill grd with matching names. In
' multiple mode, rows are first collected into grdDetail by GetDataInFinalGrid. Every selection
' path then ends in GetResult, which fills the properties, sets DialogResult to OK and hides the
' form. cmdAddNew inserts a new name in a transaction, searches again, moves to the new row and
' returns it through the same GetResult path.
Imports System.Data.SqlClient
Public Class frmLOV_Accountant
    ''' <summary>
    ''' Holds the result of the last search; it is replaced on each SearchValues call.
    ''' </summary>
    Dim ds As DataSet
    Dim sql As String
    Dim ID As String
    Dim AccountantName As String
    Dim KeyStrock As String
    Dim UserID As Integer
    ''' <summary>
    ''' Set by SaveData and read by cmdAddNew, which stops the add flow when the insert did not
    ''' commit.
    ''' </summary>
    Dim SaveSucceeded As Boolean
    ''' <summary>
    ''' The caller sets this before showing the form; SINGLES returns one row, and MULTIPLE returns
    ''' the rows collected in grdDetail.
    ''' </summary>
    Public LovSelectionType As enmLovType
    ''' <summary>
    ''' The members follow the order in which the Load handler adds columns, so each value is also a
    ''' column index: 0, 1 and 2. The literal indexes 1 and 2 used in GetResult and
    ''' GetDataInFinalGrid mean AccountantName and ID.
    ''' </summary>
    Private Enum grdEnum
        SNo
        AccountantName
        ID
    End Enum
    ''' <summary>
    ''' Seed text for the search box; it is copied in on activation only while the box is still
    ''' empty.
    ''' </summary>
    Public WriteOnly Property propKeyStrock() As String
        Set(ByVal value As String)
            KeyStrock = value
        End Set
    End Property
    ''' <summary>
    ''' After a single selection this holds the table's SNo for the row; after a multiple selection
    ''' it holds a quoted list such as '3','7'.
    ''' </summary>
    Public Property propID() As String
        Get
            Return ID
        End Get
        Set(ByVal value As String)
            ID = value
        End Set
    End Property
    Public Property propAccountantName() As String
        Get
            Return AccountantName
        End Get
        Set(ByVal value As String)
            AccountantName = value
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
    Enum enmLovType
        SINGLES
        MULTIPLE
    End Enum
    ''' <summary>
    ''' Runs on every activation, not just the first one. The empty-text check keeps typed text from
    ''' being overwritten, and the EndsWith guards stop the mode suffix from being added to the
    ''' caption again each time.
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


    Private Sub frmLOV_Agent_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the form without setting DialogResult to OK, so the caller sees the picker
        ' as cancelled.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.F10 Then
            GetResult()
        ElseIf e.KeyCode = Keys.F5 Then
            SearchValues()
        End If
    End Sub
    Private Sub frmLOV_Agent_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' grd and grdDetail get the same three columns in the same order, which lets the index
        ' literals work on both grids.
        comman_cls_obj.AddGridCol(grd, grdEnum.SNo.ToString, "#", 40, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.MiddleCenter, Nothing)
        comman_cls_obj.AddGridCol(grd, grdEnum.AccountantName.ToString, "Name", 300, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, Nothing)
        comman_cls_obj.AddGridCol(grd, grdEnum.ID.ToString, "ID", 40, True, DataGridViewColumnSortMode.Automatic, False, False, DataGridViewContentAlignment.BottomLeft, Nothing)

        comman_cls_obj.AddGridCol(grdDetail, grdEnum.SNo.ToString, "SNo", 40, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.MiddleCenter, Nothing)
        comman_cls_obj.AddGridCol(grdDetail, grdEnum.AccountantName.ToString, "Name", 300, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, Nothing)
        comman_cls_obj.AddGridCol(grdDetail, grdEnum.ID.ToString, "ID", 40, True, DataGridViewColumnSortMode.Automatic, False, False, DataGridViewContentAlignment.BottomLeft, Nothing)

        comman_cls_obj.GetGridSettings(Me, grd)
        ClearFields()
    End Sub
    ''' <summary>
    ''' Rebuilds grd from nothing on each call; any error is shown in a message box and leaves the
    ''' grid empty or partly filled.
    ''' </summary>
    Sub SearchValues()
        grd.Rows.Clear()
        Try
            ' The constant 1 = 1 condition lets the filter text be appended without checking
            ' whether a WHERE clause already exists.
            sql = "Select SNo, Name from AccountantMaster where 1 = 1 "
            sql = sql & comman_cls_obj.getWildCardSQLTextBoxWithCheckBox("Name", txtAgent, chkWildCard)
            sql = sql & " order by Name"
            ds = comman_cls_obj.Return_DataSet(sql)
            pb.Value = 0
            pb.Minimum = 0
            ' The progress bar maximum equals the row count, so it reaches full once the last row
            ' is added; the guard on the increment keeps Value from passing Maximum.
            pb.Maximum = ds.Tables(0).Rows.Count
            Dim I As Integer
            For I = 0 To ds.Tables(0).Rows.Count - 1
                With grd
                    .Rows.Add()
                    ' The # column shows the display position starting at 1, while the ID column
                    ' holds the table's SNo key.
                    .Item(grdEnum.SNo, I).Value = I + 1
                    .Item(grdEnum.AccountantName, I).Value = comman_cls_obj.dsvalue(ds, I, "Name", 0)
                    .Item(grdEnum.ID, I).Value = comman_cls_obj.dsvalue(ds, I, "SNo", 0)
                    .Rows(I).Height = 16
                End With
                If pb.Value < pb.Maximum Then pb.Value += 1
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub txtAgent_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAgent.KeyDown
        ' Enter selects the current grid row straight from the search box; the arrow keys only
        ' move focus so the user can browse the grid.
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
            If LovSelectionType = enmLovType.MULTIPLE Then
                GetDataInFinalGrid()
                SendKeys.Send("{down}")
            End If
        End If
    End Sub
    Private Sub GetResult()
        Dim I As Integer
        ' Exits when there is no current row, except in multiple mode when grdDetail already holds
        ' rows, because those rows are enough to return a result.
        If grd.CurrentRow Is Nothing AndAlso (LovSelectionType = enmLovType.SINGLES OrElse grdDetail.Rows.Count = 0) Then Exit Sub
        If LovSelectionType = enmLovType.SINGLES Then
            propAccountantName = grd.Item(1, grd.CurrentRow.Index).Value
            propID = grd.Item(2, grd.CurrentRow.Index).Value
        Else
            If grdDetail.Rows.Count <> 0 Then
                ' Each collected row adds a quoted value and a comma; IDs 3 and 7 build '3','7',
                ' before the trailing comma is cut off below.
                For I = 0 To grdDetail.Rows.Count - 1
                    propID = propID & "'" & grdDetail.Item(2, I).Value & "',"
                    propAccountantName = propAccountantName & "'" & grdDetail.Item(1, I).Value & "',"
                Next
            Else
                propID = "'" & grd.Item(2, grd.CurrentRow.Index).Value & "',"
                propAccountantName = "'" & grd.Item(1, grd.CurrentRow.Index).Value & "',"
            End If
            If propID <> "" Then
                ' Mid keeps the first Length - 1 characters, which removes the final comma.
                propID = Mid(propID, 1, propID.Length - 1)
            End If
            If propAccountantName <> "" Then
                propAccountantName = Mid(propAccountantName, 1, propAccountantName.Length - 1)
            End If
        End If



        Me.DialogResult = DialogResult.OK
        ' Hide instead of Close keeps the instance alive so the caller can still read the
        ' properties after the dialog returns.
        Me.Hide()
    End Sub

    Private Sub cmdSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearch.Click
        SearchValues()
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If MsgBox("Do you want to exit entry", MsgBoxStyle.YesNo + MsgBoxStyle.Exclamation, "Warring") = MsgBoxResult.Yes Then
            Me.Close()
        End If
    End Sub

    Private Sub grd_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grd.CellDoubleClick
        ' A row index below zero means the header was clicked, so nothing is selected.
        If e.RowIndex < 0 Then Exit Sub
        If LovSelectionType = enmLovType.SINGLES Then
            GetResult()
        Else
            GetDataInFinalGrid()
        End If
    End Sub
    Private Sub GetDataInFinalGrid()
        ' Skips rows already in grdDetail by comparing the ID columns with Val, so a text "7" and
        ' a number 7 count as the same entry.
        If grd.CurrentRow Is Nothing Then Exit Sub
        Dim I As Integer
        For I = 0 To grdDetail.Rows.Count - 1
            If Val(grdDetail.Item(2, I).Value) = Val(grd.Item(2, grd.CurrentRow.Index).Value) Then
                Exit Sub
            End If
        Next
        grdDetail.Rows.Add()
        ' Rows.Count is read after the add, so the new row's number is its 1-based position.
        grdDetail.Item(0, grdDetail.Rows.Count - 1).Value = grdDetail.Rows.Count
        grdDetail.Item(2, grdDetail.Rows.Count - 1).Value = grd.Item(2, grd.CurrentRow.Index).Value
        grdDetail.Item(1, grdDetail.Rows.Count - 1).Value = grd.Item(1, grd.CurrentRow.Index).Value
        grdDetail.Rows(grdDetail.Rows.Count - 1).Height = 16
    End Sub

    Private Sub cmdAddNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddNew.Click
        ' A blank box adds nothing. A duplicate name only refreshes the list so the existing entry
        ' can be picked.
        If txtAgent.Text <> "" Then
            If MsgBox("Do you want to Save New Accountant Name ?", MsgBoxStyle.YesNo + MsgBoxStyle.Information, "Save") = MsgBoxResult.Yes Then
                If comman_cls_obj.isDuplicate("AccountantMaster", "Name", Trim(txtAgent.Text), "SNo", 0, "", "Entered Name is already in system.") = True Then
                    SearchValues()
                    Exit Sub
                End If

                SaveData()
                If Not SaveSucceeded Then Exit Sub
                SearchValues()
                Dim I As Integer
                ' Looks for the new name by its exact trimmed text. If the current filter hides
                ' it, CurrentCell stays where it was and GetResult returns that row.
                For I = 0 To grd.Rows.Count - 1
                    If CStr(grd.Item(grdEnum.AccountantName, I).Value) = Trim(txtAgent.Text) Then
                        grd.CurrentCell = grd.Item(grdEnum.AccountantName, I)
                        Exit For
                    End If
                Next
                GetResult()
            End If

        End If
    End Sub
    Private Sub SaveData()
        Dim _Tran As SqlTransaction = Nothing
        Dim comm As New SqlCommand
        SaveSucceeded = False

        Try
            ' Reuses the shared connection and opens it only when it is closed.
            If conn.State = ConnectionState.Closed Then conn.Open()
            comm = New SqlCommand
            _Tran = conn.BeginTransaction
            comm.Transaction = _Tran
            comm.Connection = conn
            ' Doubling single quotes lets a name that contains an apostrophe be inserted as one
            ' string literal.
            sql = " Insert Into AccountantMaster (Name) Values ('" & Replace(Trim(txtAgent.Text), "'", "''") & "')"
            comman_cls_obj.ExecuteNonQuery_Conn(comm, sql)
            _Tran.Commit()
            SaveSucceeded = True
            MsgBox("Data Saved Sucessfully.", MsgBoxStyle.Information)
        Catch ex As Exception
            ' On failure the insert is rolled back and SaveSucceeded stays False, so cmdAddNew
            ' stops before searching again.
            If _Tran IsNot Nothing Then _Tran.Rollback()
            MsgBox(ex.Message)
        Finally
            If _Tran IsNot Nothing Then _Tran.Dispose()
            comm.Dispose()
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

    Private Sub TimerSearch_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerSearch.Tick
        ' Stopping the timer first makes each pause in typing trigger exactly one search.
        TimerSearch.Stop()
        SearchValues()
    End Sub

    Private Sub txtAgent_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAgent.TextChanged
        ' Stop followed by Start restarts the countdown on every keystroke, so the search waits
        ' until typing has paused for one timer interval.
        TimerSearch.Stop()
        TimerSearch.Start()
    End Sub
End Class
