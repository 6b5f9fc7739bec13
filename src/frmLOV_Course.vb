' A course lookup dialog: searching fills grd from CourseMaster, filtered by the text in txtAgent.
' In multiple mode, chosen rows are copied into grdDetail, with no ID added twice. GetResult
' writes the chosen names and IDs into propCourse and propID, then hides the form rather than
' closing it, so the instance and those values remain available. LovSelectionType should be set
' before the form is shown, because Activated uses it for the title and hint, and every selection
' path branches on it.
Imports System.Data.SqlClient

Public Class frmLOV_Course


    Private ds As DataSet
    Private sql As String


    Private ID As String
    Dim CourseName As String
    ''' <summary>
    ''' Text handed in from outside; it is copied into the search box only when that box is empty on
    ''' activation.
    ''' </summary>
    Private KeyStrock As String
    Private UserID As Integer
    Dim Code As String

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

    Public Property propCourse() As String
        Get
            Return CourseName
        End Get
        Set(ByVal value As String)
            CourseName = value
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
        SINGLES = 0
        MULTIPLE = 1
    End Enum

    Public LovSelectionType As enmLovType

    ''' <summary>
    ''' The column order shared by both grids. The values 0, 1 and 2 act as column indexes in
    ''' Item(column, row), so they must match the order in which Load adds the columns.
    ''' </summary>
    Private Enum grdEnum

        SNo
        CourseNAme
        ID

    End Enum

    ''' <summary>
    ''' Activated can fire many times. The empty check keeps the seed text from overwriting what the
    ''' user typed, and the EndsWith checks stop the mode suffix from being appended again on each
    ''' activation.
    ''' </summary>
    Private Sub frmLOV_Agent_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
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

    Private Sub frmLOV_Agent_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.F10 Then
            GetResult()
        ElseIf e.KeyCode = Keys.F5 Then
            SearchValues()
        End If
    End Sub

    Private Sub frmLOV_Agent_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' grd and grdDetail get the same three columns in grdEnum order, so the same enum indexes
        ' work in both grids.
        comman_cls_obj.AddGridCol(grd, grdEnum.SNo.ToString, "#", 40, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.MiddleCenter)
        comman_cls_obj.AddGridCol(grd, grdEnum.CourseNAme.ToString, "Course Name", 300, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft)
        comman_cls_obj.AddGridCol(grd, grdEnum.ID.ToString, "ID", 40, True, DataGridViewColumnSortMode.Automatic, False, False, DataGridViewContentAlignment.BottomLeft)


        comman_cls_obj.AddGridCol(grdDetail, grdEnum.SNo.ToString, "SNo", 40, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.MiddleCenter)
        comman_cls_obj.AddGridCol(grdDetail, grdEnum.CourseNAme.ToString, "Course Name", 300, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft)
        comman_cls_obj.AddGridCol(grdDetail, grdEnum.ID.ToString, "ID", 40, True, DataGridViewColumnSortMode.Automatic, False, False, DataGridViewContentAlignment.BottomLeft)


        ' The saved layout is applied only after the columns exist.
        comman_cls_obj.GetGridSettings(Me, grd)
        ClearFields()
    End Sub

    Public Sub SearchValues()
        grd.Rows.Clear()
        Try
            ' "where 1 = 1" gives the appended filter clause a WHERE to attach to, whether or not
            ' the filter adds anything.
            sql = "Select CourseID,CourseName from CourseMaster where 1 = 1 "

            sql += comman_cls_obj.getWildCardSQLTextBoxWithCheckBox("CourseName", txtAgent, chkWildCard)

            sql += " order by CourseName"

            ds = comman_cls_obj.Return_DataSet(sql)

            pb.Value = 0
            pb.Minimum = 0
            ' With zero rows, the maximum is 0 and the loop below never runs.
            pb.Maximum = ds.Tables(0).Rows.Count

            For I As Integer = 0 To ds.Tables(0).Rows.Count - 1
                With grd
                    .Rows.Add()
                    .Item(grdEnum.SNo, I).Value = I + 1
                    .Item(grdEnum.CourseNAme, I).Value = comman_cls_obj.dsvalue(ds, I, "CourseName", 0)
                    .Item(grdEnum.ID, I).Value = comman_cls_obj.dsvalue(ds, I, "CourseID", 0)
                    .Rows(I).Height = 16
                End With
                ' The guard keeps Value from passing Maximum, which the ProgressBar would reject.
                If pb.Value < pb.Maximum Then pb.Value += 1
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub txtAgent_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtAgent.KeyDown, txtAgent.KeyDown
        If e.KeyCode = Keys.Enter Then
            With txtAgent

                ' Enter searches only for non-blank text; F5 and the search button call
                ' SearchValues without this check.
                If Trim(.Text) <> "" Then
                    SearchValues()

                End If
            End With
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
                SendKeys.Send("{down}")
            End If
        End If
    End Sub

    ''' <summary>
    ''' In single mode, copies the current row's name and ID. In multiple mode, builds
    ''' comma-separated quoted lists from grdDetail, or from the current grd row when grdDetail is
    ''' empty. For example, IDs 4 and 7 in grdDetail give propID "'4','7'".
    ''' </summary>
    Private Sub GetResult()
        ' Exits when there is no current row in single mode, or in multiple mode when there is no
        ' current row and grdDetail is also empty.
        If grd.CurrentRow Is Nothing AndAlso (LovSelectionType = enmLovType.SINGLES OrElse grdDetail.Rows.Count = 0) Then Exit Sub
        If LovSelectionType = enmLovType.SINGLES Then
            propCourse = grd.Item(grdEnum.CourseNAme, grd.CurrentRow.Index).Value
            propID = grd.Item(grdEnum.ID, grd.CurrentRow.Index).Value
        Else
            If grdDetail.Rows.Count <> 0 Then
                For I As Integer = 0 To grdDetail.Rows.Count - 1
                    ' &= appends to whatever propID and propCourse already hold; only the branch
                    ' below assigns them fresh.
                    propID &= QuoteListItem(grdDetail.Item(grdEnum.ID, I).Value) & ","
                    propCourse &= QuoteListItem(grdDetail.Item(grdEnum.CourseNAme, I).Value) & ","
                Next
            Else
                propID = QuoteListItem(grd.Item(grdEnum.ID, grd.CurrentRow.Index).Value) & ","
                propCourse = QuoteListItem(grd.Item(grdEnum.CourseNAme, grd.CurrentRow.Index).Value) & ","
            End If
            ' Removes the trailing comma left by the loop.
            If propID <> "" Then propID = Mid(propID, 1, propID.Length - 1)
            If propCourse <> "" Then propCourse = Mid(propCourse, 1, propCourse.Length - 1)

        End If
        ' Hide rather than Close, so the form instance and its property values remain.
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Wraps a value in single quotes and doubles any embedded quote, e.g. O'Neil becomes
    ''' 'O''Neil'. Convert.ToString turns Nothing into an empty string, so a null value gives ''.
    ''' </summary>
    Private Shared Function QuoteListItem(ByVal value As Object) As String
        Return "'" & Convert.ToString(value).Replace("'", "''") & "'"
    End Function

    Private Sub cmdSearch_Click(sender As System.Object, e As System.EventArgs) Handles cmdSearch.Click
        SearchValues()
    End Sub

    Private Sub cmdExit_Click(sender As System.Object, e As System.EventArgs)
        If MsgBox("Do you want to exit entry", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton1, "Warring") = MsgBoxResult.Yes Then
            Me.Close()
        End If
    End Sub

    Private Sub grd_CellDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grd.CellDoubleClick
        ' Row index -1 is the header row; double-clicking it selects nothing.
        If e.RowIndex < 0 Then Exit Sub
        If LovSelectionType = enmLovType.SINGLES Then
            GetResult()
        Else
            GetDataInFinalGrid()
        End If
    End Sub

    ''' <summary>
    ''' Adds the current grd row to grdDetail unless its ID is already there. The comparison goes
    ''' through Val, so "7" and 7 count as the same ID.
    ''' </summary>
    Private Sub GetDataInFinalGrid()
        For I As Integer = 0 To grdDetail.Rows.Count - 1
            If Val(grdDetail.Item(grdEnum.ID, I).Value) = Val(grd.Item(grdEnum.ID, grd.CurrentRow.Index).Value) Then
                Exit Sub
            End If
        Next

        grdDetail.Rows.Add()
        ' After Rows.Add, the count equals the new row's 1-based position, so SNo numbers the rows
        ' 1, 2, 3 in the order they were picked.
        grdDetail.Item(grdEnum.SNo, grdDetail.Rows.Count - 1).Value = grdDetail.Rows.Count
        grdDetail.Item(grdEnum.ID, grdDetail.Rows.Count - 1).Value = grd.Item(grdEnum.ID, grd.CurrentRow.Index).Value
        grdDetail.Item(grdEnum.CourseNAme, grdDetail.Rows.Count - 1).Value = grd.Item(grdEnum.CourseNAme, grd.CurrentRow.Index).Value
        grdDetail.Rows(grdDetail.Rows.Count - 1).Height = 16
    End Sub

    ''' <summary>
    ''' Empties the search box and resets its Tag.
    ''' </summary>
    Private Sub ClearFields()


        txtAgent.Text = ""


        txtAgent.Tag = ""


    End Sub
    Private Sub cmdUserQuery_Click(sender As System.Object, e As System.EventArgs) Handles cmdUserQuery.Click
        comman_cls_obj.ShowUserQueryForm(Me.Name)
    End Sub

    Private Sub btnSelection_Click(sender As System.Object, e As System.EventArgs) Handles btnSelection.Click
        GetResult()
    End Sub

    Private Sub Panel1_Paint(sender As System.Object, e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint

    End Sub
End Class
