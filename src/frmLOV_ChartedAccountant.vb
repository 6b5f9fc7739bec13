Imports System.Data.SqlClient

Imports CrystalDecisions.CrystalReports.Engine
Imports Microsoft.Win32
Imports System.IO.StringWriter
Public Class frmLOV_ChartedAccountant
    ''' <summary>
    ''' Holds the result of the latest search; SearchValues refills it and then copies its first
    ''' table into grd.
    ''' </summary>
    Dim ds As DataSet
    Dim sql As String
    Dim ID As String
    Dim CAName As String
    ''' <summary>
    ''' Set through propKeyStrock before the form is shown; the Activated handler copies it into the
    ''' empty search box.
    ''' </summary>
    Dim KeyStrock As String
    ''' <summary>
    ''' Set only by SaveData, and only after the insert is committed; cmdAddNew_Click stops if it is
    ''' still False.
    ''' </summary>
    Dim SavedOK As Boolean

    Dim UserID As Integer
    Public WriteOnly Property propKeyStrock() As String
        Set(ByVal v As String)
            KeyStrock = v
        End Set
    End Property
    ''' <summary>
    ''' In single mode this holds the chosen row's ID. In multiple mode it holds a comma-separated
    ''' list of quoted IDs with embedded quotes doubled, e.g. IDs 3 and 7 give '3','7'.
    ''' </summary>
    Public Property propID() As String
        Get
            'getter
            Return ID
        End Get
        Set(ByVal v As String)
            'setter
            ID = v
        End Set
    End Property
    Public Property propCAName() As String
        Get
            'getter
            Return CAName
        End Get
        Set(ByVal v As String)
            'setter
            CAName = v
        End Set
    End Property
    Public Property propUserID() As Integer
        Get
            'getter
            Return UserID
        End Get
        Set(ByVal v As Integer)
            'setter
            UserID = v
        End Set
    End Property

    ''' <summary>
    ''' Decides whether Enter returns one row or whether Space/Y build up a list in grdDetail that
    ''' is returned as a whole.
    ''' </summary>
    Public LovSelectionType As enmLovType

    Enum enmLovType As Integer
        SINGLES = 0
        MULTIPLE = 1
    End Enum
    ''' <summary>
    ''' Column indexes shared by grd and grdDetail; Load adds the columns in this order, so these
    ''' values address the cells of both grids.
    ''' </summary>
    Private Enum grdEnum As Integer
        SNo = 0
        CAName = 1
        ID = 2
    End Enum
    ''' <summary>
    ''' The search box is seeded only when it is empty, so typed text survives re-activation. The
    ''' EndsWith checks stop the mode suffix from being appended again each time the form is
    ''' activated.
    ''' </summary>
    Private Sub frmLOV_Agent_Activated(sender As System.Object, e As System.EventArgs) Handles Me.Activated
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

    Private Sub SaveLayoutToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SaveLayoutToolStripMenuItem.Click
        comman_cls_obj.SaveGridSettings(Me, grd)
    End Sub

    Private Sub ResetLayoutToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ResetLayoutToolStripMenuItem.Click
        comman_cls_obj.ResetGridColumnsWidth(Me, grd)
    End Sub

    Private Sub GridPermissionsToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles GridPermissionsToolStripMenuItem.Click
        comman_cls_obj.GridPermissions(Me)
    End Sub

    ''' <summary>
    ''' Escape closes without a result, F10 returns the current selection and F5 re-runs the search.
    ''' </summary>
    Private Sub frmLOV_Agent_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            Exit Sub
        End If
        If e.KeyCode = Keys.F10 Then
            GetResult()
            Exit Sub
        End If
        If e.KeyCode = Keys.F5 Then
            SearchValues()
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Both grids get identical columns, but saved layout settings are applied to grd only.
    ''' </summary>
    Private Sub frmLOV_Agent_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        comman_cls_obj.AddGridCol(grd, grdEnum.SNo.ToString(), "#", 40, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.MiddleCenter)
        comman_cls_obj.AddGridCol(grd, grdEnum.CAName.ToString(), "Name", 300, True, DataGridViewColumnSortMode.Automatic, True)
        comman_cls_obj.AddGridCol(grd, grdEnum.ID.ToString(), "ID", 40, True, DataGridViewColumnSortMode.Automatic)

        comman_cls_obj.AddGridCol(grdDetail, grdEnum.SNo.ToString(), "SNo", 40, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.MiddleCenter)
        comman_cls_obj.AddGridCol(grdDetail, grdEnum.CAName.ToString(), "Name", 300, True, DataGridViewColumnSortMode.Automatic, True)
        comman_cls_obj.AddGridCol(grdDetail, grdEnum.ID.ToString(), "ID", 40, True, DataGridViewColumnSortMode.Automatic)

        comman_cls_obj.GetGridSettings(Me, grd)
        ClearFields()
    End Sub
    ''' <summary>
    ''' Clears grd and queries the names whose filter clause is built by the helper from the search
    ''' box and the wildcard checkbox. On any exception it shows the message and leaves grd with
    ''' whatever rows were added so far.
    ''' </summary>
    Sub SearchValues()
        grd.Rows.Clear()
        Dim I As Integer
        Try
            sql = "Select SNo, Name from ChartedAccountantMaster where 1 = 1 "
            sql = sql & comman_cls_obj.getWildCardSQLTextBoxWithCheckBox("Name", txtAgent, chkWildCard)
            sql = sql & " order by Name"
            ds = comman_cls_obj.Return_DataSet(sql)

            pb.Value = 0
            pb.Minimum = 0
            ' With zero rows the maximum is 0 and the loop body never runs, so the bar stays
            ' empty.
            pb.Maximum = ds.Tables(0).Rows.Count
            For I = 0 To ds.Tables(0).Rows.Count - 1
                With grd
                    .Rows.Add()
                    ' The # column shows the display position (1, 2, 3...), while the table's SNo
                    ' key goes into the ID column.
                    .Item(grdEnum.SNo, I).Value = I + 1
                    .Item(grdEnum.CAName, I).Value = comman_cls_obj.dsvalue(ds, I, "Name")
                    .Item(grdEnum.ID, I).Value = comman_cls_obj.dsvalue(ds, I, "SNo")
                    .Rows(I).Height = 16
                End With
                ' The guard keeps Value from exceeding Maximum, which the progress bar would
                ' reject.
                If pb.Value < pb.Maximum Then
                    pb.Value = pb.Value + 1
                End If
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub txtAgent_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtAgent.KeyDown
        If e.KeyCode = Keys.Enter Then
            grd.Focus()
            GetResult()
        ElseIf e.KeyCode = Keys.Down Or e.KeyCode = Keys.Up Then
            grd.Focus()
        End If
    End Sub
    Private Sub grd_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles grd.KeyDown
        If e.KeyCode = Keys.Enter Then
            GetResult()
        ElseIf e.KeyCode = Keys.Space Or e.KeyCode = Keys.Y Then
            If LovSelectionType = enmLovType.MULTIPLE Then
                GetDataInFinalGrid()
                System.Windows.Forms.SendKeys.Send("{down}")
                Exit Sub
            End If
        End If
    End Sub
    Private Sub GetResult()
        ' Exits when there is no current row and either the mode is single or nothing has been
        ' picked into grdDetail yet.
        If grd.CurrentRow Is Nothing AndAlso (LovSelectionType = enmLovType.SINGLES OrElse grdDetail.Rows.Count = 0) Then Exit Sub
        If LovSelectionType = enmLovType.SINGLES Then
            propCAName = grd.Item(grdEnum.CAName, grd.CurrentRow.Index).Value
            propID = grd.Item(grdEnum.ID, grd.CurrentRow.Index).Value
        Else
            If grdDetail.Rows.Count <> 0 Then
                Dim I As Integer
                For I = 0 To grdDetail.Rows.Count - 1
                    ' Each picked value is appended to whatever the property already holds, then
                    ' quoted and followed by a comma.
                    propID = propID & "'" & Replace(Convert.ToString(grdDetail.Item(grdEnum.ID, I).Value), "'", "''") & "',"
                    propCAName = propCAName & "'" & Replace(Convert.ToString(grdDetail.Item(grdEnum.CAName, I).Value), "'", "''") & "',"
                Next
            Else
                ' In multiple mode with nothing picked, the current grd row alone is returned in
                ' the same quoted format.
                propID = "'" & Replace(Convert.ToString(grd.Item(grdEnum.ID, grd.CurrentRow.Index).Value), "'", "''") & "',"
                propCAName = "'" & Replace(Convert.ToString(grd.Item(grdEnum.CAName, grd.CurrentRow.Index).Value), "'", "''") & "',"

            End If
            If propID <> "" Then
                ' Mid drops the trailing comma: "'3','7'," becomes "'3','7'".
                propID = Mid(propID, 1, propID.Length - 1)
            End If
            If propCAName <> "" Then
                propCAName = Mid(propCAName, 1, propCAName.Length - 1)
            End If
        End If
        ' Hide rather than Close keeps the form instance and its properties available after the
        ' dialog returns OK.
        Me.DialogResult = DialogResult.OK
        Me.Hide()
    End Sub

    Private Sub cmdSearch_Click(sender As System.Object, e As System.EventArgs) Handles cmdSearch.Click
        SearchValues()
    End Sub

    ''' <summary>
    ''' Asks for confirmation before closing.
    ''' </summary>
    Private Sub cmdExit_Click(sender As System.Object, e As System.EventArgs)
        If MsgBox("Do you want to exit entry", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, "Warring") = MsgBoxResult.Yes Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Header clicks give RowIndex -1 and are ignored.
    ''' </summary>
    Private Sub grd_CellDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grd.CellDoubleClick
        If e.RowIndex < 0 Then Exit Sub
        If LovSelectionType = enmLovType.SINGLES Then
            GetResult()
            Exit Sub
        Else
            GetDataInFinalGrid()
        End If
    End Sub

    ''' <summary>
    ''' Copies the current grd row into grdDetail unless an entry with the same ID is already there.
    ''' </summary>
    Private Sub GetDataInFinalGrid()
        If grd.CurrentRow Is Nothing Then Exit Sub
        Dim I As Integer
        For I = 0 To grdDetail.Rows.Count - 1
            ' IDs are compared through Val, so "12" and 12 count as equal.
            If Val(grdDetail.Item(grdEnum.ID, I).Value) = Val(grd.Item(grdEnum.ID, grd.CurrentRow.Index).Value) Then
                Exit Sub
            End If
        Next
        grdDetail.Rows.Add()
        ' The new row's number is the row count after adding, which gives 1-based numbering.
        grdDetail.Item(grdEnum.SNo, grdDetail.Rows.Count - 1).Value = grdDetail.Rows.Count
        grdDetail.Item(grdEnum.ID, grdDetail.Rows.Count - 1).Value = grd.Item(grdEnum.ID, grd.CurrentRow.Index).Value
        grdDetail.Item(grdEnum.CAName, grdDetail.Rows.Count - 1).Value = grd.Item(grdEnum.CAName, grd.CurrentRow.Index).Value
        grdDetail.Rows(grdDetail.Rows.Count - 1).Height = 16
    End Sub

    ''' <summary>
    ''' Does nothing when the search box is empty. After confirmation, the trimmed name is checked
    ''' for duplicates; a duplicate only refreshes the list.
    ''' </summary>
    Private Sub cmdAddNew_Click(sender As System.Object, e As EventArgs) Handles cmdAddNew.Click
        If txtAgent.Text <> "" Then
            If MsgBox("Do you want to Save New Advocate Name ?", MsgBoxStyle.Information + MsgBoxStyle.YesNo, "Save") = MsgBoxResult.Yes Then
                If comman_cls_obj.isDuplicate("ChartedAccountantMaster", "Name", Trim(txtAgent.Text), "SNo", 0, , "Entered Name is already in system.") = True Then
                    SearchValues()
                    Exit Sub
                End If
                SaveData()
                If Not SavedOK Then Exit Sub
                SearchValues()
                ' After the refresh, GetResult returns whichever grd row is current, in the active
                ' selection mode.
                GetResult()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Inserts the search box text as a new name inside a transaction on the shared conn, opening
    ''' it first if it is closed. Single quotes are doubled before the text is placed in the SQL
    ''' literal.
    ''' </summary>
    Private Sub SaveData()
        Dim cmd As New SqlCommand
        Dim trns As SqlTransaction = Nothing
        SavedOK = False
        Try
            If conn.State = ConnectionState.Closed Then
                conn.Open()
            End If
            cmd = New SqlCommand
            trns = conn.BeginTransaction
            cmd.Transaction = trns
            cmd.Connection = conn
            sql = " Insert Into ChartedAccountantMaster (Name) Values ('" & Replace(Trim(txtAgent.Text), "'", "''") & "')"
            comman_cls_obj.ExecuteNonQuery_Conn(cmd, sql)
            trns.Commit()
            ' The flag is raised only after Commit succeeds, so any failure leaves it False for
            ' the caller.
            SavedOK = True
            MsgBox("Data Saved Sucessfully.", MsgBoxStyle.Information)
            Exit Sub
        Catch ex As Exception
            ' trns is Nothing if the failure happened before BeginTransaction, so rollback is
            ' attempted only once a transaction exists.
            If trns IsNot Nothing Then trns.Rollback()
            MsgBox(ex.Message)
        Finally
            If trns IsNot Nothing Then trns.Dispose()
            cmd.Dispose()

        End Try
    End Sub
    Private Sub ClearFields()
        txtAgent.Text = ""
        ' Tag is cleared together with Text.
        txtAgent.Tag = ""
    End Sub

    Private Sub cmdUserQuery_Click(sender As System.Object, e As System.EventArgs) Handles cmdUserQuery.Click
        comman_cls_obj.ShowUserQueryForm(Me.Name)
    End Sub

    Private Sub btnSelection_Click(sender As System.Object, e As System.EventArgs) Handles btnSelection.Click
        GetResult()
    End Sub

    ''' <summary>
    ''' Stopping first makes each burst of typing produce exactly one search.
    ''' </summary>
    Private Sub TimerSearch_Tick(sender As System.Object, e As System.EventArgs) Handles TimerSearch.Tick
        TimerSearch.Stop()
        SearchValues()
    End Sub

    ''' <summary>
    ''' Every keystroke restarts the timer, so the search runs once typing pauses for the timer's
    ''' interval.
    ''' </summary>
    Private Sub txtAgent_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtAgent.TextChanged
        TimerSearch.Stop()
        TimerSearch.Start()
    End Sub
End Class
