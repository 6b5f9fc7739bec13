''' <summary>
''' Implements a lookup dialog that searches AgentMaster by name and returns either one agent or a
''' list of agents, depending on LovSelectionType. SearchValues fills grd with the matching rows. In
''' single mode, GetResult copies the current row's name and ID into propAgent and propID. In
''' multiple mode, picked rows are first copied into grdDetail by GetDataInFinalGrid, and GetResult
''' then joins them into quoted, comma-separated lists. cmdAddNew can insert a typed name as a new
''' agent inside a transaction, then search again and select it. GetResult ends with Hide rather
''' than Close, so the instance and its properties stay readable after the dialog is dismissed.
''' </summary>
Public Class frmLOV_Agents

    ''' <summary>
    ''' The sql field is shared by SearchValues and SaveData, and ds keeps the most recent search
    ''' result. KeyStrock holds text that is placed in the search box when the form is activated.
    ''' </summary>
    Dim ds As DataSet
    Dim sql, ID, Agent, KeyStrock As String
    Dim UserID As Integer
    Dim AgentCode, AgentPhoneNo, AgentEmailID As String

    ''' <summary>
    ''' These values double as column indexes in Item(column, row) for both grd and grdDetail. They
    ''' must stay in the same order as the AddGridCol calls in Load.
    ''' </summary>
    Private Enum grdEnum
        SNo
        Agent
        AgentCode
        AgentPhoneNo
        AgentEmailID
        ID

    End Enum
    ''' <summary>
    ''' Only read in Activated, and only when the search box is still empty.
    ''' </summary>
    WriteOnly Property propKeyStrock() As String
        Set(ByVal value As String)
            KeyStrock = value
        End Set
    End Property

    ''' <summary>
    ''' In single mode this holds the raw ID cell value. In multiple mode it holds quoted IDs
    ''' separated by commas, such as '7','9'.
    ''' </summary>
    Property propID() As String
        Get
            Return ID
        End Get
        Set(ByVal value As String)
            ID = value
        End Set
    End Property

    Property propAgent() As String
        Get
            Return Agent
        End Get
        Set(ByVal value As String)
            Agent = value
        End Set
    End Property
    Property propUserID() As Integer
        Get
            Return UserID
        End Get
        Set(ByVal value As Integer)
            UserID = value
        End Set
    End Property

    Public Property pAgentCode() As String
        Get
            Return AgentCode
        End Get

        Set(ByVal value As String)
            AgentCode = value
        End Set
    End Property

    Public Property pAgentPhoneNo() As String
        Get
            Return AgentPhoneNo
        End Get

        Set(ByVal value As String)
            AgentPhoneNo = value
        End Set
    End Property

    Public Property pAgentEmailID() As String
        Get
            Return AgentEmailID
        End Get

        Set(ByVal value As String)
            AgentEmailID = value
        End Set
    End Property

    ''' <summary>
    ''' Decides which keys select a row and whether GetResult returns one value or a list.
    ''' </summary>
    Enum enmLovType
        SINGLES
        MULTIPLE
    End Enum
    Public LovSelectionType As enmLovType

    ''' <summary>
    ''' Activated fires each time the form regains focus. The empty-text check keeps text the user
    ''' has already typed from being overwritten.
    ''' </summary>
    Private Sub frmLOV_Agent_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If txtAgent.Text = "" Then
            txtAgent.Text = KeyStrock
            txtAgent.SelectionStart = txtAgent.TextLength
            txtAgent.Focus()
        End If

        If LovSelectionType = enmLovType.SINGLES Then
            ' The EndsWith checks stop the mode suffix from being appended again on every
            ' activation.
            If Not Me.Text.EndsWith(" - SINGLE") Then Me.Text = Me.Text & " - SINGLE"
            Me.lblSelectionType.Text = "Press ENTER for Select"
        Else
            If Not Me.Text.EndsWith(" - MULTIPLE") Then Me.Text = Me.Text & " - MULTIPLE"
            Me.lblSelectionType.Text = "Press 'Y' for Select"
        End If
    End Sub

    Private Sub SaveLayoutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveLayoutToolStripMenuItem.Click
        Call comman_cls_obj.SaveGridSettings(Me, grd)
    End Sub
    Private Sub ResetLayoutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetLayoutToolStripMenuItem.Click
        Call comman_cls_obj.ResetGridColumnsWidth(Me, grd)
    End Sub

    Private Sub GridPermissionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridPermissionsToolStripMenuItem.Click
        Call comman_cls_obj.GridPermissions(Me)
    End Sub

    ''' <summary>
    ''' Escape closes the form without setting any result, F10 confirms the selection, and F5
    ''' searches even when the box is blank.
    ''' </summary>
    Private Sub frmLOV_Agent_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.F10 Then
            GetResult()
        ElseIf e.KeyCode = Keys.F5 Then
            SearchValues()
        End If
    End Sub

    Private Sub frmLOV_Agent_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Columns are added in grdEnum order, so each enum value matches its column index.
        ' grdDetail gets the same layout so rows can be copied cell for cell.
        Call comman_cls_obj.AddGridCol(grd, grdEnum.SNo.ToString(), "#", 40, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.MiddleCenter, Nothing)
        Call comman_cls_obj.AddGridCol(grd, grdEnum.Agent.ToString(), "Agent Name", 300, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, Nothing)
        Call comman_cls_obj.AddGridCol(grd, grdEnum.AgentCode.ToString(), "Agent Code", 80, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, Nothing)
        Call comman_cls_obj.AddGridCol(grd, grdEnum.AgentPhoneNo.ToString(), "Agent PhoneNo", 100, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, Nothing)
        Call comman_cls_obj.AddGridCol(grd, grdEnum.AgentEmailID.ToString(), "Agent EmailID", 200, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, Nothing)
        Call comman_cls_obj.AddGridCol(grd, grdEnum.ID.ToString(), "ID", 40, True, DataGridViewColumnSortMode.Automatic, False, False, DataGridViewContentAlignment.BottomLeft, Nothing)

        Call comman_cls_obj.AddGridCol(grdDetail, grdEnum.SNo.ToString(), "SNo", 40, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.MiddleCenter, Nothing)
        Call comman_cls_obj.AddGridCol(grdDetail, grdEnum.Agent.ToString(), "Agent Name", 300, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, Nothing)
        Call comman_cls_obj.AddGridCol(grdDetail, grdEnum.AgentCode.ToString(), "Agent Code", 80, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, Nothing)
        Call comman_cls_obj.AddGridCol(grdDetail, grdEnum.AgentPhoneNo.ToString(), "Agent PhoneNo", 100, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, Nothing)
        Call comman_cls_obj.AddGridCol(grdDetail, grdEnum.AgentEmailID.ToString(), "Agent EmailID", 200, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, Nothing)
        Call comman_cls_obj.AddGridCol(grdDetail, grdEnum.ID.ToString(), "ID", 40, True, DataGridViewColumnSortMode.Automatic, False, False, DataGridViewContentAlignment.BottomLeft, Nothing)

        ' Saved layout is applied only to grd, and only after its columns exist.
        Call comman_cls_obj.GetGridSettings(Me, grd)
        Call ClearFields()
    End Sub

    ''' <summary>
    ''' Rows are cleared before the query, so grid row r always matches dataset row r. The "where 1
    ''' = 1" lets the wildcard helper's clause be appended without checking whether a WHERE already
    ''' exists.
    ''' </summary>
    Sub SearchValues()
        grd.Rows.Clear()
        Try
            sql = "Select AgentID,AgentCode,AgentName,AgentPhoneNo,AgentEmailID from AgentMaster where 1 = 1 "
            sql = sql & comman_cls_obj.getWildCardSQLTextBoxWithCheckBox("AgentName", Me.txtAgent, chkWildCard)
            sql = sql & " order by AgentName"

            ds = comman_cls_obj.Return_DataSet(sql)

            pb.Value = 0
            pb.Minimum = 0
            ' The bar's maximum equals the row count, so with 3 rows the value steps 1, 2, 3 and
            ' ends full. The guard inside the loop keeps the value from passing the maximum.
            pb.Maximum = ds.Tables(0).Rows.Count

            Dim r As Integer
            For r = 0 To ds.Tables(0).Rows.Count - 1

                With grd
                    .Rows.Add()
                    ' The serial number is 1-based: dataset row 0 shows as 1.
                    .Item(grdEnum.SNo, r).Value = r + 1
                    .Item(grdEnum.Agent, r).Value = comman_cls_obj.dsvalue(ds, r, "AgentName", 0)
                    .Item(grdEnum.AgentCode, r).Value = comman_cls_obj.dsvalue(ds, r, "AgentCode", 0)
                    .Item(grdEnum.AgentPhoneNo, r).Value = comman_cls_obj.dsvalue(ds, r, "AgentPhoneNo", 0)
                    .Item(grdEnum.AgentEmailID, r).Value = comman_cls_obj.dsvalue(ds, r, "AgentEmailID", 0)
                    .Item(grdEnum.ID, r).Value = comman_cls_obj.dsvalue(ds, r, "AgentID", 0)
                    .Rows.Item(r).Height = 16
                End With

                If pb.Value < pb.Maximum Then pb.Value = pb.Value + 1
            Next

        Catch ex As Exception
            ' On failure the message is shown, and any rows added before the error stay in the
            ' grid.
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub txtAgent_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAgent.KeyDown, txtAgent.KeyDown
        ' Enter with a blank or whitespace-only box does nothing, so listing every agent needs F5
        ' or the search button.
        If e.KeyCode = Keys.Enter Then
            With txtAgent
                If Trim(.Text) <> "" Then
                    Call SearchValues()
                End If
            End With
        ElseIf e.KeyCode = Keys.Down Or e.KeyCode = Keys.Up Then
            grd.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Enter confirms the selection. Space or Y only act in multiple mode, where they add the
    ''' current row and then send a Down key so repeated presses pick consecutive rows.
    ''' </summary>
    Private Sub grd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grd.KeyDown
        If e.KeyCode = Keys.Enter Then
            Call GetResult()
        ElseIf e.KeyCode = Keys.Space Or e.KeyCode = Keys.Y Then
            If LovSelectionType = enmLovType.MULTIPLE Then
                GetDataInFinalGrid()

                SendKeys.Send("{down}")
            End If
        End If

    End Sub

    Private Sub GetResult()
        ' Exits when there is no current row, unless multiple mode already has picked rows in
        ' grdDetail to return.
        If grd.CurrentRow Is Nothing AndAlso (LovSelectionType = enmLovType.SINGLES OrElse grdDetail.Rows.Count = 0) Then Exit Sub
        If LovSelectionType = enmLovType.SINGLES Then
            propAgent = grd.Item(grdEnum.Agent, grd.CurrentRow.Index).Value
            propID = grd.Item(grdEnum.ID, grd.CurrentRow.Index).Value
        Else
            If grdDetail.Rows.Count <> 0 Then
                Dim r As Integer

                ' Each value is wrapped in single quotes and followed by a comma. IDs 7 and 9 give
                ' "'7','9',", and the trailing comma is trimmed below. Values are appended to
                ' whatever the properties already hold.
                For r = 0 To grdDetail.Rows.Count - 1
                    propID = propID & "'" & grdDetail.Item(grdEnum.ID, r).Value & "',"
                    propAgent = propAgent & "'" & grdDetail.Item(grdEnum.Agent, r).Value & "',"
                Next
            Else
                ' With nothing picked in multiple mode, the current row alone is returned in the
                ' same quoted format.
                propID = "'" & grd.Item(grdEnum.ID, grd.CurrentRow.Index).Value & "',"
                propAgent = "'" & grd.Item(grdEnum.Agent, grd.CurrentRow.Index).Value & "',"
            End If

            ' Mid from position 1 with length minus one drops the final comma.
            If propID <> "" Then propID = Mid(propID, 1, propID.Length - 1)
            If propAgent <> "" Then propAgent = Mid(propAgent, 1, propAgent.Length - 1)
        End If

        Me.Hide()
    End Sub

    Private Sub cmdSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearch.Click
        Call SearchValues()
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If MsgBox("Do you want to exit entry", vbQuestion + vbYesNo, "Warring") = vbYes Then
            Me.Close()
        End If
    End Sub

    Private Sub grd_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grd.CellDoubleClick
        ' A header double-click reports RowIndex -1 and is ignored.
        If e.RowIndex < 0 Then Exit Sub
        If LovSelectionType = enmLovType.SINGLES Then
            GetResult()
        Else
            GetDataInFinalGrid()
        End If

    End Sub

    ''' <summary>
    ''' Copies the current grd row into grdDetail unless its ID is already there. Val compares both
    ''' sides as numbers, so the text "12" and the number 12 count as the same ID.
    ''' </summary>
    Private Sub GetDataInFinalGrid()
        Dim r As Integer
        If grd.CurrentRow Is Nothing Then Exit Sub
        For r = 0 To grdDetail.Rows.Count - 1
            If Val(grdDetail.Item(grdEnum.ID, r).Value) = Val(grd.Item(grdEnum.ID, grd.CurrentRow.Index).Value) Then Exit Sub
        Next


        grdDetail.Rows.Add()
        ' The serial number equals the new row count, so the third pick is numbered 3, following
        ' the order in which rows were picked.
        grdDetail.Item(grdEnum.SNo, grdDetail.Rows.Count - 1).Value = grdDetail.Rows.Count

        grdDetail.Item(grdEnum.ID, grdDetail.Rows.Count - 1).Value = grd.Item(grdEnum.ID, grd.CurrentRow.Index).Value
        grdDetail.Item(grdEnum.Agent, grdDetail.Rows.Count - 1).Value = grd.Item(grdEnum.Agent, grd.CurrentRow.Index).Value
        grdDetail.Item(grdEnum.AgentCode, grdDetail.Rows.Count - 1).Value = grd.Item(grdEnum.AgentCode, grd.CurrentRow.Index).Value
        grdDetail.Item(grdEnum.AgentPhoneNo, grdDetail.Rows.Count - 1).Value = grd.Item(grdEnum.AgentPhoneNo, grd.CurrentRow.Index).Value
        grdDetail.Item(grdEnum.AgentEmailID, grdDetail.Rows.Count - 1).Value = grd.Item(grdEnum.AgentEmailID, grd.CurrentRow.Index).Value

        grdDetail.Rows(grdDetail.Rows.Count - 1).Height = 16
    End Sub

    ''' <summary>
    ''' Offers to insert the typed text as a new agent. If the name already exists, the form only
    ''' searches again. Otherwise it saves, searches, and selects the new row, which ends in
    ''' GetResult and hides the form.
    ''' </summary>
    Private Sub cmdAddNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddNew.Click
        If txtAgent.Text <> "" Then

            If MsgBox("Do you want to Save New Agent Name ?", vbInformation + vbYesNo, "Save") = vbYes Then
                If comman_cls_obj.isDuplicate("AgentMaster", "AgentName", Trim(txtAgent.Text), "AgentID", 0, "", "Entered Agent Name is already in system.") Then
                    Call SearchValues()
                Else
                    Call SaveData()

                    Call SearchValues()
                    Dim r As Integer
                    For r = 0 To grd.Rows.Count - 1
                        ' Compares for an exact match with the trimmed text. If no row matches,
                        ' nothing is selected and the form stays open.
                        If Convert.ToString(grd.Item(grdEnum.Agent, r).Value) = Trim(txtAgent.Text) Then
                            grd.CurrentCell = grd.Item(grdEnum.Agent, r)
                            Call GetResult()
                            Exit For
                        End If
                    Next

                End If


            End If
        End If
    End Sub

    ''' <summary>
    ''' Inserts one agent with AgentCommission fixed at 0, passing the name as a parameter. The work
    ''' runs on the shared conn, which is opened here if it is closed.
    ''' </summary>
    Private Sub SaveData()
        Dim tran As SqlClient.SqlTransaction = Nothing
        Dim cmd As New SqlClient.SqlCommand

        Try
            If conn.State = ConnectionState.Closed Then conn.Open()

            cmd = New SqlClient.SqlCommand

            tran = conn.BeginTransaction
            ' ADO.NET requires a command on a connection with an open transaction to carry that
            ' transaction, so it is set before the command is executed.
            cmd.Transaction = tran
            cmd.Connection = conn

            sql = " Insert Into AgentMaster (AgentName,AgentCommission) Values (" & _
                    "@AgentName,0" & _
                                 ")"
            cmd.Parameters.AddWithValue("@AgentName", Trim(txtAgent.Text))

            comman_cls_obj.ExecuteNonQuery_Conn(cmd, sql)

            tran.Commit()

            MsgBox("Data Saved Sucessfully.", MsgBoxStyle.Information)
        Catch ex As Exception
            ' tran is still Nothing if the connection or BeginTransaction failed, so there is
            ' nothing to roll back in that case.
            If tran IsNot Nothing Then tran.Rollback()
            MsgBox(ex.Message)
        Finally
            If tran IsNot Nothing Then tran.Dispose()
            cmd.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Runs once at load. It blanks the search box, so the Activated check then puts KeyStrock into
    ''' it.
    ''' </summary>
    Private Sub ClearFields()
        txtAgent.Text = ""
        txtAgent.Tag = ""
    End Sub

    Private Sub cmdUserQuery_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUserQuery.Click
        comman_cls_obj.ShowUserQueryForm(Me.Name)
    End Sub

    ''' <summary>
    ''' Works the same as F10: it returns the current selection using the rules of the active mode.
    ''' </summary>
    Private Sub btnSelection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelection.Click
        GetResult()
    End Sub

End Class
