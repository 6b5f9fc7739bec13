Imports System.Data.SqlClient
Public Class frmLOV_ClassMaster
    ''' <summary>
    ''' Holds the rows from the last query run by SearchValues; grd is filled from its first table.
    ''' </summary>
    Dim ds As DataSet
    Dim sql As String
    Dim ID As String

    Private _ClassName As String
    ''' <summary>
    ''' Text handed in by the caller through propKeyStrock; the Activated handler copies it into
    ''' txtName as the starting search text.
    ''' </summary>
    Dim KeyStrock As String
    Dim keyStrock_Course As String
    Dim UserID As Integer

    Dim ClassCode As String
    Dim CourseID As Integer


    ''' <summary>
    ''' Chooses between picking one row from grd (SINGLES) and collecting several rows into
    ''' grdDetail (MULTIPLE); GetResult, the grid key handler and the double-click handler all
    ''' branch on it.
    ''' </summary>
    Public LovSelectionType As enmLovType
    Enum enmLovType
        SINGLES
        MULTIPLE
    End Enum
    ''' <summary>
    ''' Column positions shared by grd and grdDetail, so the same index reads the same field in both
    ''' grids; the Load handler adds the columns in exactly this order.
    ''' </summary>
    Private Enum grdEnum
        SNo = 0
        ClassName = 1
        ClassCode = 2
        CourseName = 3
        CourseID = 4
        ID = 5
    End Enum
    Public WriteOnly Property propKeyStrock() As String
        Set(ByVal Value As String)
            KeyStrock = Value
        End Set
    End Property


    ''' <summary>
    ''' After GetResult, holds one class ID in SINGLES mode, or a comma-separated list of quoted IDs
    ''' in MULTIPLE mode.
    ''' </summary>
    Public Property propID() As String
        Get
            Return ID
        End Get
        Set(ByVal Value As String)
            ID = Value
        End Set
    End Property

    Public Property propClassName() As String
        Get
            Return _ClassName
        End Get
        Set(ByVal Value As String)
            _ClassName = Value
        End Set
    End Property

    Public Property propUserID() As Integer
        Get
            Return UserID
        End Get
        Set(ByVal Value As Integer)
            UserID = Value
        End Set
    End Property

    Public Property pClassCode() As String
        Get
            Return ClassCode
        End Get
        Set(ByVal Value As String)
            ClassCode = Value
        End Set
    End Property
    Public Property pCourseID() As Integer
        Get
            Return CourseID
        End Get
        Set(ByVal Value As Integer)
            CourseID = Value
        End Set
    End Property
    Public WriteOnly Property propKeyStrock_Course() As String
        Set(ByVal Value As String)
            keyStrock_Course = Value
        End Set
    End Property
    ''' <summary>
    ''' Activated can fire many times; the empty-text check keeps the user's edits from being
    ''' overwritten by KeyStrock, and putting the caret at the end lets typing continue after the
    ''' seeded text.
    ''' </summary>
    Private Sub frmLOV_Agent_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If txtName.Text = "" Then
            txtName.Text = KeyStrock
            txtName.SelectionStart = txtName.TextLength
            txtName.Focus()
        End If
        If Me.LovSelectionType = enmLovType.SINGLES Then
            ' The EndsWith check stops the suffix from being appended again on every activation.
            If Not Me.Text.EndsWith(" - SINGLE") Then Me.Text &= " - SINGLE"
            Me.lblSelectionType.Text = "Press ENTER for Select"
        Else
            If Not Me.Text.EndsWith(" - MULTIPLE") Then Me.Text &= " - MULTIPLE"
            Me.lblSelectionType.Text = "Press 'Y' for Select"
        End If
    End Sub
    Private Sub SaveLayoutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveLayoutToolStripMenuItem.Click
        comman_cls_obj.SaveGridSettings(Me, grd)
    End Sub

    Private Sub ResetLayoutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetLayoutToolStripMenuItem.Click
        Call comman_cls_obj.ResetGridColumnsWidth(Me, grd)
    End Sub

    Private Sub GridPermissionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridPermissionsToolStripMenuItem.Click
        Call comman_cls_obj.GridPermissions(Me)

    End Sub
    ''' <summary>
    ''' Escape closes without calling GetResult, so propID and propClassName keep whatever they held
    ''' before.
    ''' </summary>
    Private Sub frmLOV_Agent_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.F10 Then
            Call GetResult()
        ElseIf e.KeyCode = Keys.F5 Then
            Call SearchValues()
        End If
    End Sub
    Private Sub frmLOV_Agent_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With comman_cls_obj
            ' Both grids get the same six columns, named after grdEnum, so GetDataInFinalGrid can
            ' copy cells by the same index.
            Call .AddGridCol(grd, grdEnum.SNo.ToString, "#", 40, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.MiddleCenter)

            Call .AddGridCol(grd, grdEnum.ClassName.ToString, "Class Name", 300, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft)
            Call .AddGridCol(grd, grdEnum.ClassCode.ToString, "Class Code", 100, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft)
            Call .AddGridCol(grd, grdEnum.CourseName.ToString, "Course Name", 150, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft)
            Call .AddGridCol(grd, grdEnum.CourseID.ToString, "CourseID", 40, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft)
            Call .AddGridCol(grd, grdEnum.ID.ToString, "ID", 40, True, DataGridViewColumnSortMode.Automatic, False, False, DataGridViewContentAlignment.BottomLeft)

            Call .AddGridCol(grdDetail, grdEnum.SNo.ToString, "SNo", 40, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.MiddleCenter)
            Call .AddGridCol(grdDetail, grdEnum.ClassName.ToString, "Class Name", 300, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft)
            Call .AddGridCol(grdDetail, grdEnum.ClassCode.ToString, "Class Code", 100, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft)
            Call .AddGridCol(grdDetail, grdEnum.CourseName.ToString, "Course Name", 150, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft)
            Call .AddGridCol(grdDetail, grdEnum.CourseID.ToString, "CourseID", 40, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft)
            Call .AddGridCol(grdDetail, grdEnum.ID.ToString, "ID", 40, True, DataGridViewColumnSortMode.Automatic, False, False, DataGridViewContentAlignment.BottomLeft)

            ' Saved layout is applied only to grd; grdDetail keeps the widths given above.
            Call .GetGridSettings(Me, grd)

        End With
        Call ClearFields()
    End Sub

    ''' <summary>
    ''' Rebuilds grd from the database using the name and course filters; an error is shown in a
    ''' message box and leaves grd empty or partly filled.
    ''' </summary>
    Public Sub SearchValues()
        Dim i As Integer

        ' Clearing first keeps row i in step with table row i in the loop below.
        grd.Rows.Clear()
        Try
            ' The constant 1 = 1 condition gives the filter fragments added below a WHERE clause
            ' to follow, even when only one of them or neither contributes a filter.
            sql = " Select * from ClassMaster C Left outer join CourseMaster R on C.CourseID = R.CourseID where 1 = 1 "
            sql = sql & comman_cls_obj.getWildCardSQLTextBoxWithCheckBox("ClassName", txtName, chkWildCard)
            sql = sql & comman_cls_obj.getWildCardSQLTextBoxWithCheckBox("CourseName", txtCourse, chkWildCard)
            sql = sql & " order by ClassName "
            ds = comman_cls_obj.Return_DataSet(sql)

            pb.Value = 0
            pb.Minimum = 0
            ' With zero matching rows the maximum is 0 and the loop body never runs.
            pb.Maximum = ds.Tables(0).Rows.Count
            For i = 0 To ds.Tables(0).Rows.Count - 1
                With grd
                    .Rows.Add()
                    ' Serial numbers start at 1, so table row 0 shows as #1.
                    .Item(grdEnum.SNo, i).Value = i + 1
                    .Item(grdEnum.ClassName, i).Value = comman_cls_obj.dsvalue(ds, i, "ClassName", 0)
                    .Item(grdEnum.ClassCode, i).Value = comman_cls_obj.dsvalue(ds, i, "ClassCode", 0)
                    .Item(grdEnum.CourseName, i).Value = comman_cls_obj.dsvalue(ds, i, "CourseName", 0)
                    .Item(grdEnum.CourseID, i).Value = comman_cls_obj.dsvalue(ds, i, "CourseID", 0)
                    ' The grid's ID column holds ClassID from ClassMaster, not the joined
                    ' CourseID.
                    .Item(grdEnum.ID, i).Value = comman_cls_obj.dsvalue(ds, i, "ClassID", 0)
                    .Rows(i).Height = 16
                End With
                ' The guard keeps Value from going past Maximum, which the progress bar does not
                ' allow.
                If pb.Value < pb.Maximum Then pb.Value = pb.Value + 1
            Next

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Enter searches only when the name box holds non-blank text; the Search button and F5 search
    ''' even when it is blank.
    ''' </summary>
    Private Sub txtAgent_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtName.KeyDown, txtName.KeyDown
        If e.KeyCode = Keys.Enter Then

            With txtName
                If Trim(.Text) <> "" Then SearchValues()

            End With
        ElseIf e.KeyCode = Keys.Down Or e.KeyCode = Keys.Up Then
            ' Up or Down moves focus into the result grid so rows can be picked from the keyboard.
            grd.Focus()
        End If
    End Sub
    Private Sub grd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grd.KeyDown
        If e.KeyCode = Keys.Enter Then
            Call GetResult()
        ElseIf e.KeyCode = Keys.Space Or e.KeyCode = Keys.Y Then
            If Me.LovSelectionType = enmLovType.MULTIPLE Then
                GetDataInFinalGrid()
                SendKeys.Send("{down}")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Fills propID and propClassName from the chosen rows and hides the form; hiding rather than
    ''' closing leaves the form object in place, so the caller can still read these properties
    ''' afterwards.
    ''' </summary>
    Private Sub GetResult()
        Dim i As Integer
        If LovSelectionType = enmLovType.SINGLES Then
            If grd.CurrentRow Is Nothing Then Exit Sub
            ' Grid values are assigned directly to the String properties and rely on implicit
            ' conversion.
            Me.propClassName = grd.Item(grdEnum.ClassName, grd.CurrentRow.Index).Value
            Me.propID = grd.Item(grdEnum.ID, grd.CurrentRow.Index).Value
        Else
            ' In MULTIPLE mode the rows collected in grdDetail take priority; the current grd row
            ' is used only when none have been collected.
            If grdDetail.Rows.Count <> 0 Then

                For i = 0 To grdDetail.Rows.Count - 1
                    ' Values are appended to what the properties already hold. For example, with
                    ' empty properties and IDs 3 and 7 in grdDetail, propID becomes '3','7',
                    ' before the trailing comma is trimmed.
                    Me.propID = Me.propID & "'" & Me.grdDetail.Item(grdEnum.ID, i).Value & "',"
                    Me.propClassName = Me.propClassName & "'" & Me.grdDetail.Item(grdEnum.ClassName, i).Value & "',"
                Next
            Else

                If Me.grd.CurrentRow Is Nothing Then Exit Sub
                Me.propID = "'" & Me.grd.Item(grdEnum.ID, Me.grd.CurrentRow.Index).Value & "',"
                Me.propClassName = "'" & Me.grd.Item(grdEnum.ClassName, Me.grd.CurrentRow.Index).Value & "',"

            End If

            ' Mid keeps every character except the last, so '3','7', becomes '3','7'.
            If Me.propID <> "" Then Me.propID = Mid(Me.propID, 1, Me.propID.Length - 1)
            If Me.propClassName <> "" Then Me.propClassName = Mid(Me.propClassName, 1, Me.propClassName.Length - 1)
        End If
        ' Returning early when there is no current row skips this, so the form stays visible.
        Me.Hide()
    End Sub

    Private Sub cmdSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearch.Click
        Call SearchValues()
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If MsgBox("Do you want to exit entry", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Warring") = MsgBoxResult.Yes Then
            Me.Close()
        Else
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Double-click picks the row at once in SINGLES mode and only collects it in MULTIPLE mode.
    ''' </summary>
    Private Sub grd_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grd.CellDoubleClick
        ' Clicking a column header gives a RowIndex of -1, so header double-clicks are ignored.
        If e.RowIndex < 0 Then Exit Sub
        If LovSelectionType = enmLovType.SINGLES Then
            Call GetResult()
        Else
            Call GetDataInFinalGrid()
        End If

    End Sub

    ''' <summary>
    ''' Copies the current grd row into grdDetail unless a row with the same ID is already there.
    ''' </summary>
    Private Sub GetDataInFinalGrid()
        Dim i As Integer
        If grd.CurrentRow Is Nothing Then Exit Sub
        For i = 0 To grdDetail.Rows.Count - 1
            ' Val compares the IDs as numbers; text that is not numeric counts as 0. If grdDetail
            ' already holds ID 12, choosing the row with ID 12 again adds nothing.
            If Val(grdDetail.Item(grdEnum.ID, i).Value) = Val(grd.Item(grdEnum.ID, grd.CurrentRow.Index).Value) Then Exit Sub
        Next i
        With grdDetail
            .Rows.Add()
            ' The row count is read after Rows.Add, so the first collected row gets SNo 1.
            .Item(grdEnum.SNo, .Rows.Count - 1).Value = .Rows.Count
            .Item(grdEnum.ID, .Rows.Count - 1).Value = Me.grd.Item(grdEnum.ID, Me.grd.CurrentRow.Index).Value
            .Item(grdEnum.ClassName, .Rows.Count - 1).Value = Me.grd.Item(grdEnum.ClassName, Me.grd.CurrentRow.Index).Value
            .Item(grdEnum.ClassCode, .Rows.Count - 1).Value = Me.grd.Item(grdEnum.ClassCode, Me.grd.CurrentRow.Index).Value
            .Item(grdEnum.CourseName, .Rows.Count - 1).Value = Me.grd.Item(grdEnum.CourseName, Me.grd.CurrentRow.Index).Value
            .Item(grdEnum.CourseID, .Rows.Count - 1).Value = Me.grd.Item(grdEnum.CourseID, Me.grd.CurrentRow.Index).Value
            .Rows(.Rows.Count - 1).Height = 16
        End With
    End Sub
    ''' <summary>
    ''' Saves the typed name as a new class after confirmation, then reloads the list and returns a
    ''' selection the same way GetResult always does.
    ''' </summary>
    Private Sub cmdAddNew_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAddNew.Click

        If txtName.Text <> "" Then
            If MsgBox("Do you want to Save New Class Name ?", MsgBoxStyle.YesNo Or MsgBoxStyle.Information, "Save") = MsgBoxResult.Yes Then
                With comman_cls_obj
                    ' When the name already exists, the list is refreshed and the method stops
                    ' without inserting anything.
                    If .isDuplicate("ClassMaster", "ClassName", Trim(txtName.Text), "ClassID", 0, "", "Entered Class Name is already in system.") = True Then
                        Call SearchValues()
                        Exit Sub
                    End If

                End With

                ' SaveData reports its own errors and returns normally, so the list is reloaded
                ' and GetResult runs even when the insert failed.
                Call SaveData()
                Call SearchValues()
                ' GetResult reads whichever row is current in the reloaded grd, or the rows
                ' already collected in grdDetail in MULTIPLE mode.
                Call GetResult()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Inserts txtName as a new ClassMaster row inside a transaction on the shared conn connection.
    ''' </summary>
    Private Sub SaveData()
        Dim tr As SqlTransaction = Nothing
        Dim cmd As New SqlCommand

        Try
            ' The connection is opened here only when it is closed, and this method leaves it
            ' open.
            If conn.State = ConnectionState.Closed Then conn.Open()


            cmd = New SqlCommand
            ' The transaction must be attached to the command before it runs, because the command
            ' is on a connection that has an active transaction.
            tr = conn.BeginTransaction
            cmd.Transaction = tr
            cmd.Connection = conn

            ' Single quotes are doubled so that a name such as O'Neil stays inside the SQL string
            ' literal; only ClassName is given a value.
            sql = " Insert Into ClassMaster (ClassName) Values ('" & Replace(Trim(txtName.Text), "'", "''") & "')"

            comman_cls_obj.ExecuteNonQuery_Conn(cmd, sql)

            ' Commit is reached only when the insert does not throw; any exception goes to the
            ' Catch, which rolls back.
            tr.Commit()

            MsgBox("Data Saved Sucessfully.", MsgBoxStyle.Information)

        Catch ex As Exception
            ' tr is still Nothing if opening the connection or starting the transaction failed, so
            ' Rollback is called only when a transaction exists.
            If tr IsNot Nothing Then tr.Rollback()
            MsgBox(ex.Message)
        Finally
            ' The transaction and the command are disposed whether the save succeeded or failed.
            If tr IsNot Nothing Then tr.Dispose()
            cmd.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Runs once from Load; the empty text lets the Activated handler seed KeyStrock into txtName.
    ''' </summary>
    Private Sub ClearFields()
        Me.txtName.Text = ""
        Me.txtName.Tag = ""
    End Sub

    Private Sub cmdUserQuery_Click(sender As System.Object, e As System.EventArgs) Handles cmdUserQuery.Click
        With comman_cls_obj
            .ShowUserQueryForm(Me.Name)
        End With
    End Sub

    ''' <summary>
    ''' Runs the same selection path as pressing F10 or Enter in the grid.
    ''' </summary>
    Private Sub btnSelection_Click(sender As System.Object, e As System.EventArgs) Handles btnSelection.Click
        GetResult()
    End Sub
End Class
