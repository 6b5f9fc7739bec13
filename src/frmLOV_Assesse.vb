''' <summary>
''' A lookup dialog that searches assessee records by the text in txtAgent and returns either one
''' chosen row or a list of several. Each edit restarts TimerSearch, and its tick runs SearchValues
''' to refill grd from CompanyMaster left-joined to CompanyGroupMaster; F5 and cmdSearch search at
''' once. In single mode GetResult reads the current grd row. In multiple mode GetDataInFinalGrid
''' first copies rows into grdDetail, and GetResult joins them into quoted, comma-separated strings.
''' GetResult then sets DialogResult to OK and hides the form, so the caller reads propID and
''' propAssesseName after the dialog returns.
''' </summary>
Public Class frmLOV_Assesse
    ''' <summary>
    ''' Selection modes held in LovSelectionType; the form title, the hint label, the key handlers
    ''' and GetResult all branch on it.
    ''' </summary>
    Public Enum enmLovType
        SINGLES = 0
        MULTIPLE = 1
    End Enum

    Dim ds As DataSet
    Dim sql As String
    Dim ID As String
    Dim AssesseName As String
    Dim PanNo As String
    Dim GroupName As String
    ''' <summary>
    ''' Text handed in through propKeyStrock, copied into the search box when the form activates
    ''' with an empty box.
    ''' </summary>
    Dim KeyStrock As String
    Dim AssesseID As Int32
    Public LovSelectionType As enmLovType
    ''' <summary>
    ''' Column order shared by grd and grdDetail: each value is used as a column index, and each
    ''' name as a column name in Load, so it must match the order of the AddGridCol calls.
    ''' </summary>
    Private Enum grdEnum
        SNo
        AssesseName
        PanNo
        GroupName
        ID
    End Enum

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

    Public Property propAssesseName() As String
        Get
            Return AssesseName
        End Get
        Set(ByVal value As String)
            AssesseName = value
        End Set
    End Property

    Public Property propPanNo() As String
        Get
            Return PanNo
        End Get
        Set(ByVal value As String)
            PanNo = value
        End Set
    End Property

    Public Property propGroupName() As String
        Get
            Return GroupName
        End Get
        Set(ByVal value As String)
            GroupName = value
        End Set
    End Property

    Public Property propAssesseID() As Int32
        Get
            Return AssesseID
        End Get
        Set(ByVal value As Int32)
            AssesseID = value
        End Set
    End Property

    ''' <summary>
    ''' Activated fires on every activation, so the key text is seeded only while the box is empty,
    ''' and typed text is not overwritten.
    ''' </summary>
    Private Sub frmLOV_Agent_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If txtAgent.Text = "" Then
            txtAgent.Text = KeyStrock
            txtAgent.SelectionStart = txtAgent.TextLength
            txtAgent.Focus()
        End If

        ' Both suffixes are stripped before one is appended, so repeated activations keep a single
        ' " - SINGLE" or " - MULTIPLE" on the title.
        Me.Text = Me.Text.Replace(" - SINGLE", "").Replace(" - MULTIPLE", "")
        If LovSelectionType = enmLovType.SINGLES Then
            Me.Text = Me.Text & " - SINGLE"
            lblSelectionType.Text = "Press ENTER for Select"
        Else
            Me.Text = Me.Text & " - MULTIPLE"
            lblSelectionType.Text = "Press 'Y' for Select"
        End If
    End Sub
    Private Sub SaveLayoutToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SaveLayoutToolStripMenuItem.Click
        comman_cls_obj.SaveGridSettings(Me, grd)
    End Sub
    Private Sub ResetLayoutToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ResetLayoutToolStripMenuItem.Click
        comman_cls_obj.ResetGridColumnsWidth(Me, grd)
    End Sub
    Private Sub GridPermissionsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles GridPermissionsToolStripMenuItem.Click
        comman_cls_obj.GridPermissions(Me)
    End Sub
    Private Sub frmLOV_Agent_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape closes without a result, F10 returns the current selection, and F5 searches
        ' immediately.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.F10 Then
            GetResult()
        ElseIf e.KeyCode = Keys.F5 Then
            SearchValues()
        End If
    End Sub

    Private Sub frmLOV_Agent_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Columns are added in grdEnum order so that the enum values line up with column indices;
        ' grdDetail gets the same layout so rows copy across by the same indices.
        comman_cls_obj.AddGridCol(grd, grdEnum.SNo.ToString, "#", 40, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.MiddleCenter, Nothing)
        comman_cls_obj.AddGridCol(grd, grdEnum.AssesseName.ToString, "Assesse Name", 180, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, Nothing)
        comman_cls_obj.AddGridCol(grd, grdEnum.PanNo.ToString, "Pan No", 120, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, Nothing)
        comman_cls_obj.AddGridCol(grd, grdEnum.GroupName.ToString, "Group Name", 180, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, Nothing)
        comman_cls_obj.AddGridCol(grd, grdEnum.ID.ToString, "ID", 40, True, DataGridViewColumnSortMode.Automatic, False, False, DataGridViewContentAlignment.BottomLeft, Nothing)

        comman_cls_obj.AddGridCol(grdDetail, grdEnum.SNo.ToString, "#", 40, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.MiddleCenter, Nothing)
        comman_cls_obj.AddGridCol(grdDetail, grdEnum.AssesseName.ToString, "Assesse Name", 180, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, Nothing)
        comman_cls_obj.AddGridCol(grdDetail, grdEnum.PanNo.ToString, "Pan No", 120, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, Nothing)
        comman_cls_obj.AddGridCol(grdDetail, grdEnum.GroupName.ToString, "Group Name", 180, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, Nothing)
        comman_cls_obj.AddGridCol(grdDetail, grdEnum.ID.ToString, "ID", 40, True, DataGridViewColumnSortMode.Automatic, False, False, DataGridViewContentAlignment.BottomLeft, Nothing)
        ' Saved layouts are loaded only after the columns exist, so the settings have columns to
        ' apply to.
        comman_cls_obj.GetGridSettings(Me, grd)
        comman_cls_obj.GetGridSettings(Me, grdDetail)

        ClearFields()
    End Sub
    Public Sub SearchValues()
        ' The grid is cleared first, so the row index i below matches the grid row index.
        grd.Rows.Clear()
        Try
            ' The fixed "where 1 = 1" gives the query a WHERE clause that the getWildCardSQL
            ' fragments are appended after; isnull returns '' for assessees whose left join finds
            ' no group.
            sql = "Select CM.SNo, CM.PersonName, CM.Pan, isnull(CGM.Name,'') GroupName from CompanyMaster CM Left Outer Join CompanyGroupMaster CGM On Cm.GroupID = CGM.SNo  where 1 = 1 "
            sql += getWildCardSQL("cm.Pan", txtAgent, "Y", "Y")
            sql += getWildCardSQL("cm.PersonName", txtAgent, "N", "Y")
            sql += getWildCardSQL("cgm.Name", txtAgent, "N", "N")

            sql += " order by cm.PersonName"

            ds = comman_cls_obj.Return_DataSet(sql)
            ' The progress bar runs from 0 to the row count and steps once per row added.
            pb.Value = 0
            pb.Minimum = 0
            pb.Maximum = ds.Tables(0).Rows.Count
            For i As Int32 = 0 To ds.Tables(0).Rows.Count - 1
                With grd
                    .Rows.Add()
                    ' The "#" column shows the 1-based position (row 0 shows 1), while the ID
                    ' column holds the database SNo.
                    .Item(grdEnum.SNo, i).Value = i + 1
                    .Item(grdEnum.AssesseName, i).Value = comman_cls_obj.dsvalue(ds, i, "PersonName", 0)
                    .Item(grdEnum.PanNo, i).Value = comman_cls_obj.dsvalue(ds, i, "Pan", 0)
                    .Item(grdEnum.GroupName, i).Value = comman_cls_obj.dsvalue(ds, i, "GroupName", 0)
                    .Item(grdEnum.ID, i).Value = comman_cls_obj.dsvalue(ds, i, "SNo", 0)
                End With
                If pb.Value < pb.Maximum Then
                    pb.Value += 1
                End If
            Next
        Catch ex As Exception
            ' Any failure in the query or in filling the grid is only shown in a message box, so
            ' grd may be left empty or part-filled.
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub txtAgent_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAgent.KeyDown
        ' Enter both focuses the grid and returns its current row; Up and Down only hand focus to
        ' the grid so the arrows move through the results.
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
        ' Nothing is returned when grd has no current row in single mode, or in multiple mode when
        ' grd has no current row and grdDetail is also empty; multiple mode with picked rows
        ' proceeds even without a current row.
        If grd.CurrentRow Is Nothing AndAlso (LovSelectionType = enmLovType.SINGLES OrElse grdDetail.Rows.Count = 0) Then Exit Sub
        If LovSelectionType = enmLovType.SINGLES Then
            propAssesseName = grd(grdEnum.AssesseName, grd.CurrentRow.Index).Value
            propID = grd(grdEnum.ID, grd.CurrentRow.Index).Value
        Else
            Dim i As Int32
            If grdDetail.Rows.Count <> 0 Then
                For i = 0 To grdDetail.Rows.Count - 1
                    ' Each value is wrapped in single quotes and followed by a comma, appended to
                    ' what the property already holds; IDs 5 and 9 give "'5','9',".
                    propID = propID & "'" & grdDetail(grdEnum.ID, i).Value & "',"
                    propAssesseName = propAssesseName & "'" & grdDetail(grdEnum.AssesseName, i).Value & "',"
                Next
            Else
                ' With nothing collected in grdDetail, the current grd row alone becomes the
                ' one-item list.
                propID = "'" & grd(grdEnum.ID, grd.CurrentRow.Index).Value & "',"
                propAssesseName = "'" & grd(grdEnum.AssesseName, grd.CurrentRow.Index).Value & "',"
            End If
            ' Mid keeps all but the last character, dropping the trailing comma: "'5','9',"
            ' becomes "'5','9'".
            If propID <> "" Then
                propID = Mid(propID, 1, propID.Length - 1)
            End If
            If propAssesseName <> "" Then
                propAssesseName = Mid(propAssesseName, 1, propAssesseName.Length - 1)
            End If
        End If
        ' The form is hidden rather than closed, so the caller can still read the properties once
        ' the dialog returns.
        Me.DialogResult = DialogResult.OK
        Me.Hide()
    End Sub

    Private Sub cmdSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearch.Click
        SearchValues()
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Asks for confirmation before closing the form.
        If MsgBox("Do you want to exit entry", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Warring") = MsgBoxResult.Yes Then
            Me.Close()
        End If
    End Sub

    Private Sub grd_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grd.CellDoubleClick
        ' A RowIndex below zero means the header was double-clicked, so there is no row to pick.
        If e.RowIndex < 0 Then Exit Sub
        If LovSelectionType = enmLovType.SINGLES Then
            GetResult()
        Else
            GetDataInFinalGrid()
        End If
    End Sub
    Private Sub GetDataInFinalGrid()
        If grd.CurrentRow Is Nothing Then Exit Sub
        ' A row already in grdDetail is skipped; IDs are compared through Val, so the text "5" and
        ' the number 5 count as equal.
        For i As Int32 = 0 To grdDetail.Rows.Count - 1
            If Val(grdDetail(grdEnum.ID, i).Value) = Val(grd(grdEnum.ID, grd.CurrentRow.Index).Value) Then
                Exit Sub
            End If
        Next
        grdDetail.Rows.Add()
        ' After Rows.Add the count equals the new row's 1-based position, so the third row added
        ' gets "#" 3.
        grdDetail(grdEnum.SNo, grdDetail.Rows.Count - 1).Value = grdDetail.Rows.Count
        grdDetail(grdEnum.ID, grdDetail.Rows.Count - 1).Value = grd(grdEnum.ID, grd.CurrentRow.Index).Value
        grdDetail(grdEnum.AssesseName, grdDetail.Rows.Count - 1).Value = grd(grdEnum.AssesseName, grd.CurrentRow.Index).Value
        grdDetail(grdEnum.PanNo, grdDetail.Rows.Count - 1).Value = grd(grdEnum.PanNo, grd.CurrentRow.Index).Value
        grdDetail(grdEnum.GroupName, grdDetail.Rows.Count - 1).Value = grd(grdEnum.GroupName, grd.CurrentRow.Index).Value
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

    Private Sub TimerSearch_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerSearch.Tick
        ' The timer is stopped first so that each pause in typing triggers only one search.
        TimerSearch.Stop()
        SearchValues()
    End Sub

    Private Sub txtAgent_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAgent.TextChanged
        ' Restarting on every change means the search runs only after the timer interval passes
        ' with no further edits.
        TimerSearch.Stop()
        TimerSearch.Start()
    End Sub
End Class
