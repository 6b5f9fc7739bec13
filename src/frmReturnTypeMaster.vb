' Maintains the ReturnTypeMaster table from a Windows form: a grid lists every row of the table,
' double-clicking a row loads it into the edit fields, and Save and Delete act on the record whose
' key is in txtID. txtID sets the mode. A blank or zero value means a new record, and a positive
' value means the loaded record is edited or deleted. Permissions come from the colours of lblAdd,
' lblEdit and lblDelete, set on load, and each action stops when its label is LightCoral. After an
' add or delete the fields are cleared and the grid reloaded; after an edit the form closes.
Imports System.Data
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine

Public Class frmReturnTypeMaster
    Dim sql As String
    Dim ds As DataSet
    Dim canShowInfo As Boolean
    ''' <summary>
    ''' The grid is indexed by these values, so the order here must match the order in which
    ''' GridSettings adds columns. For example, cols.Fees is 4 and addresses the fifth column added,
    ''' "Amount".
    ''' </summary>
    Private Enum cols
        Sno
        ReturnName
        Duedate
        ReturnType
        Fees
        ID
    End Enum

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Call Clear_Fields()
    End Sub

    ''' <summary>
    ''' Builds the six grid columns in enum order. It must run before fill_FeeSetupGrid, which
    ''' writes cells by column index.
    ''' </summary>
    Private Sub GridSettings()
        ' FCol is never assigned, so each column receives the default Color value.
        Dim FCol As Color
        comman_cls_obj.AddGridCol(grd, cols.Sno.ToString, "SNo", 70, False, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, FCol)
        comman_cls_obj.AddGridCol(grd, cols.ReturnName.ToString, "Return Name", 150, False, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, FCol)
        comman_cls_obj.AddGridCol(grd, cols.Duedate.ToString, "DueDate", 80, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, FCol)
        comman_cls_obj.AddGridCol(grd, cols.ReturnType.ToString, "Retyrn Type", 90, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, FCol)
        comman_cls_obj.AddGridCol(grd, cols.Fees.ToString, "Amount", 100, False, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, FCol)
        ' The ID column has width 0 and holds the table's sno. The double-click handler reads it
        ' to find the record to load.
        comman_cls_obj.AddGridCol(grd, cols.ID.ToString, "ID", 0, True, DataGridViewColumnSortMode.NotSortable, False, False, DataGridViewContentAlignment.BottomLeft, FCol)
        grd.Rows.Clear()
        grd.AutoGenerateColumns = False
        comman_cls_obj.GetGridSettings(Me, grd)
        Grid_Standered_Setting(Me, grd, GridRowStyleColor.Reports)
    End Sub


    ''' <summary>
    ''' Reloads the whole table into the grid on every call. It numbers rows from 1 in the SNo
    ''' column, independent of the stored sno.
    ''' </summary>
    Private Sub fill_FeeSetupGrid(ByVal vsno As Integer, Optional ByVal ReNew As Boolean = False)
        Dim rowIndex As Integer = 0
        sql = " Select * from ReturnTypeMaster RTM "
        ds = New DataSet
        ds = comman_cls_obj.Return_DataSet(sql)
        grd.Rows.Clear()
        For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
            grd.Rows.Add()
            grd.Item(cols.Sno, grd.Rows.Count - 1).Value = i + 1
            grd.Item(cols.ReturnName, grd.Rows.Count - 1).Value = ds.Tables(0).Rows(i).Item("ReturnName")
            ' A due date equal to 01/01/1900 is shown as an empty cell; any other date is shown as
            ' stored.
            grd.Item(cols.Duedate, grd.Rows.Count - 1).Value = IIf(CDate(ds.Tables(0).Rows(i).Item("DueDate")) = "01/01/1900", "", CDate(ds.Tables(0).Rows(i).Item("DueDate")))
            grd.Item(cols.ReturnType, grd.Rows.Count - 1).Value = ds.Tables(0).Rows(i).Item("ReturnType")
            grd.Item(cols.Fees, grd.Rows.Count - 1).Value = ds.Tables(0).Rows(i).Item("Fees")
            grd.Item(cols.ID, grd.Rows.Count - 1).Value = ds.Tables(0).Rows(i).Item("sno")
        Next

    End Sub

    ''' <summary>
    ''' Clearing txtID returns the form to add mode, because Val of an empty string is 0. The grid
    ''' is then refreshed so it reflects any save or delete just made.
    ''' </summary>
    Private Sub Clear_Fields()
        txtID.Clear()
        txtReturnName.Clear()
        cboType.SelectedIndex = -1
        fill_FeeSetupGrid(0)
    End Sub

    ''' <summary>
    ''' Checks run in this order: delete permission, a loaded record, then user confirmation. Only
    ''' after all three pass is a connection opened.
    ''' </summary>
    Private Sub cmdDelete_Click(sender As Object, e As EventArgs) Handles cmdDelete.Click

        If lblDelete.ForeColor = Color.LightCoral Then
            MsgBox(RESTRICTED_MESSAGE_DELETE, MsgBoxStyle.Critical)
            Exit Sub

        End If

        If Val(txtID.Text) <= 0 Then
            MsgBox("Please Select record for delete.", MsgBoxStyle.Information)
            Exit Sub
        End If
        If MsgBox("Are you sure to Delete this Record ?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            Exit Sub
        End If
        Dim trn As SqlTransaction = Nothing
        Dim cmd As New SqlCommand
        cmd = New SqlCommand
        ' The shared connection is opened only if closed, and the Finally block always closes it
        ' again.
        If conn.State = ConnectionState.Closed Then conn.Open()
        Try
            trn = conn.BeginTransaction
            cmd.Transaction = trn
            cmd.Connection = conn
            cmd.Parameters.AddWithValue("@SNo", Val(txtID.Text))
            comman_cls_obj.ExecuteNonQuery_Conn(cmd, "DELETE FROM ReturnTypeMaster WHERE SNo = @SNo")
            trn.Commit()
            MsgBox("Data Deleted Sucessfully", MsgBoxStyle.Information)
            Clear_Fields()
        Catch ex As Exception
            MsgBox(ex.Message)
            ' After Commit a SqlTransaction's Connection becomes Nothing. This guard therefore
            ' skips Rollback when the failure comes after the commit, for example from
            ' Clear_Fields reloading the grid.
            If trn IsNot Nothing AndAlso trn.Connection IsNot Nothing Then trn.Rollback()
        Finally
            conn.Close()
            cmd.Dispose()
        End Try

    End Sub

    Private Sub cmdExit_Click(sender As Object, e As EventArgs) Handles cmdExit.Click
        If MsgBox("Doy you want to Exit?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Exit") = MsgBoxResult.Yes Then Me.Close()
    End Sub

    Private Sub cmdAdd_Click(sender As Object, e As EventArgs) Handles cmdAdd.Click
        If lblAdd.ForeColor = Color.LightCoral Then
            MsgBox(RESTRICTED_MESSAGE_ADD, MsgBoxStyle.Critical)
            Exit Sub

        End If

        ' Add only clears the fields. The record itself is created later by Save, because txtID is
        ' then zero.
        If MsgBox("Do you want to Add New Return Type ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "New Entry") = MsgBoxResult.Yes Then
            Call Clear_Fields()
        End If
    End Sub

    ''' <summary>
    ''' Validation runs first. Then the stored procedure receives all field values plus the current
    ''' user and time, and runs inside a transaction on the shared connection.
    ''' </summary>
    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        Try
            If Not isValid() Then
                comman_cls_obj.FREE()
                Exit Sub
            End If

            cmd = New SqlCommand
            comman_cls_obj.connectionString(conn)
            Trans = conn.BeginTransaction
            cmd.Transaction = Trans
            cmd.Connection = conn
            cmd.CommandText = "ReturnTypeMaster_InsertUpdate"
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Clear()

            ' @Sno is 0 for a new record and the loaded key when editing, so one procedure call
            ' covers both cases.
            cmd.Parameters.AddWithValue("@Sno", Val(txtID.Text))
            cmd.Parameters.AddWithValue("@ReturnName", txtReturnName.Text.Trim)
            cmd.Parameters.AddWithValue("@DueDate", txtDueDate.Value)
            cmd.Parameters.AddWithValue("@ReturnType", cboType.Text)
            cmd.Parameters.AddWithValue("@Fees", Val(txtFees.Text))
            cmd.Parameters.AddWithValue("@EnterByUserID", CURRENT_USER_ID)
            cmd.Parameters.AddWithValue("@LastModifiedByUserID", CURRENT_USER_ID)
            cmd.Parameters.AddWithValue("@EnteredON", Date.Now)
            cmd.Parameters.AddWithValue("@LastModifiedON", Date.Now)

            cmd.ExecuteNonQuery()

            Trans.Commit()

            MsgBox("Data Saved Sucessfully.", MsgBoxStyle.Information)
            ' A positive txtID means an existing record was edited, so the form closes. For a new
            ' record the form stays open with cleared fields for the next entry.
            If Val(txtID.Text) > 0 Then
                Me.Close()
            Else
                Call Clear_Fields()
            End If
        Catch ex As Exception
            ' The Connection check avoids rolling back a transaction that was already committed or
            ' never started.
            If Trans IsNot Nothing AndAlso Trans.Connection IsNot Nothing Then Trans.Rollback()
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Picks the permission to check from the mode: edit when txtID is positive, add otherwise. It
    ''' then rejects a name already used by another row.
    ''' </summary>
    Private Function isValid() As Boolean
        If Val(txtID.Text) > 0 Then
            If lblEdit.ForeColor = Color.LightCoral Then
                MsgBox(RESTRICTED_MESSAGE_EDIT, MsgBoxStyle.Critical)
                Return False
            End If
        Else
            If lblAdd.ForeColor = Color.LightCoral Then
                MsgBox(RESTRICTED_MESSAGE_ADD, MsgBoxStyle.Critical)
                Return False
            End If
        End If

        ' Passing the current ID excludes the record itself. Saving "Yearly" with ID 0 fails if
        ' any row has that name, while editing row 7 ignores row 7's own name.
        If isDuplicateItemName(Trim(txtReturnName.Text), Val(txtID.Text)) Then
            MsgBox("Return Name cannot be duplicate ...", MsgBoxStyle.Information, "Duplicate")
            txtReturnName.Focus()
            Return False
        End If
        Return True
    End Function



    ''' <summary>
    ''' Fills the edit fields and audit fields from one record, with the entering and modifying user
    ''' names taken from two joins to Users. If no row matches, Rows(0) throws and the Catch block
    ''' only shows the message.
    ''' </summary>
    Public Sub EditVoucher(ByVal ID As Long)
        Try
            sql = " Select RTM.*, u.UserName EnterBy, l.UserName ModifiedBy " & _
                  " from ReturnTypeMaster RTM " & _
                  " left outer join Users        u " & _
                  " on RTM.EnterByUserID = u.Sno " & _
                  " left outer join Users        l " & _
                  " on RTM.LastModifiedByUserID = l.Sno " & _
                  " Where RTM.SNo = " & ID
            ds = New DataSet
            ds = comman_cls_obj.Return_DataSet(sql)
            txtID.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0).Item("sno"), "N")
            txtReturnName.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0).Item("ReturnName"), "S")
            cboType.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0).Item("ReturnType"), "S")
            txtDueDate.Value = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0).Item("DueDate"), "D")
            txtFees.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0).Item("Fees"), "N")
            txtEnterBY.Text = cc.dsvalue(ds, 0, "EnterBy", 0)
            ' The Tag keeps the entering user's key alongside the displayed name.
            txtEnterBY.Tag = cc.dsvalue(ds, 0, "EnterByUserID", 0)
            ' An EnteredOn or LastModifiedOn value whose year is 2099 leaves its text box
            ' unchanged.
            If Convert.ToDateTime(cc.dsvalue(ds, 0, "EnteredOn", 0)).Year <> 2099 Then
                txtEnteredOn.Text = cc.dsvalue(ds, 0, "EnteredOn", 0)
            End If
            If Convert.ToDateTime(cc.dsvalue(ds, 0, "LastModifiedOn", 0)).Year <> 2099 Then
                txtModifiedOn.Text = cc.dsvalue(ds, 0, "LastModifiedOn", 0)
            End If
            txtModifiedBy.Text = cc.dsvalue(ds, 0, "ModifiedBy", 0)

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Load sets canShowInfo to False before the form is first shown, and this handler sets it to
    ''' True on each activation.
    ''' </summary>
    Private Sub frmItemMaster_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        canShowInfo = True
    End Sub

    ''' <summary>
    ''' For keys pressed inside child controls, this handler fires only when the form's KeyPreview
    ''' is enabled. Enter is turned into Tab to move focus to the next field.
    ''' </summary>
    Private Sub frmItemMaster_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.Enter Then
            SendKeys.Send("{tab}")
        End If
    End Sub

    Private Sub cmdUserQuery_Click(sender As Object, e As EventArgs)
        comman_cls_obj.ShowUserQueryForm(Me.Name)
    End Sub

    ''' <summary>
    ''' Permissions are read before the grid is built, so the label colours are set before any
    ''' button handler checks them.
    ''' </summary>
    Private Sub frmItemMaster_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        comman_cls_obj.FormPermissions(Me.Name, lblAdd, lblEdit, lblDelete)
        GridSettings()
        fill_FeeSetupGrid(0)
        canShowInfo = False
    End Sub


    ''' <summary>
    ''' Returns True when any other row, identified by an sno different from vSNo, has exactly this
    ''' ReturnName. If the query fails, it shows the error and returns False.
    ''' </summary>
    Public Function isDuplicateItemName(ByVal vItemName As String, ByVal vSNo As Long) As Boolean
        Dim ret As Boolean = False
        Try
            ' Single quotes are doubled so a name such as O'Neil becomes O''Neil inside the SQL
            ' literal.
            sql = "SELECT  im.* FROM ReturnTypeMaster im WHERE im.ReturnName = '" & Replace(vItemName, "'", "''") & "' AND im.sno <> " & vSNo
            ' This reuses the form-level sql and ds fields, replacing whatever they held before.
            ds = New DataSet
            ds = comman_cls_obj.Return_DataSet(sql)
            If ds.Tables(0).Rows.Count = 0 Then
                ret = False
            Else
                ret = True
            End If


        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Return ret
    End Function

    Private Sub sendSMSAlert(ByVal vAddMode As Boolean)
    End Sub

    ''' <summary>
    ''' Lets the user pick a JPG. Files over 20500 bytes are redrawn into a 320x240 JPEG in a temp
    ''' file, and the dialog's FileName then points at that copy.
    ''' </summary>
    Private Sub btnBrowse_Click(sender As Object, e As EventArgs)

        Try
            Dim file As String = ""


            OpenFileDialog1.FileName = Application.StartupPath & " \Images "
            OpenFileDialog1.Filter = "Image Files|*.jpg"
            OpenFileDialog1.Title = "Select JPG format Image file only."
            OpenFileDialog1.InitialDirectory = "c:\"


            If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                Dim objDetl As System.IO.FileInfo
                objDetl = New System.IO.FileInfo(OpenFileDialog1.FileName)

                ' A 50,000-byte 1024x768 photo exceeds the limit and is scaled to 320x240. This is
                ' a stretch to fixed dimensions that ignores the original aspect ratio.
                If objDetl.Length > 20500 Then
                    Dim fullSizeImg As System.Drawing.Bitmap
                    Dim objGrap As System.Drawing.Graphics
                    Dim imgWidth As Integer = 320
                    Dim imgHeigth As Integer = 240
                    Dim thumbImg As System.Drawing.Bitmap

                    fullSizeImg = New System.Drawing.Bitmap(OpenFileDialog1.FileName)
                    thumbImg = New System.Drawing.Bitmap(imgWidth, imgHeigth)
                    objGrap = System.Drawing.Graphics.FromImage(thumbImg)

                    objGrap.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic

                    objGrap.DrawImage(fullSizeImg, New Rectangle(0, 0, imgWidth, imgHeigth), New Rectangle(0, 0, fullSizeImg.Width, fullSizeImg.Height), GraphicsUnit.Pixel)


                    objGrap.Dispose()
                    ' The source bitmap is disposed before the save, which releases the lock on
                    ' the selected file.
                    fullSizeImg.Dispose()

                    Dim thumbPath As String = System.IO.Path.GetTempFileName()
                    thumbImg.Save(thumbPath, System.Drawing.Imaging.ImageFormat.Jpeg)
                    OpenFileDialog1.FileName = thumbPath
                    thumbImg.Dispose()


                End If
            End If

            file = OpenFileDialog1.FileName

            ' "OpenFileDialog1" or an empty name is treated as no file selected.
            If file = "OpenFileDialog1" Or file = "" Then
                MsgBox("File is not find")
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox(ex.Message)

        End Try


    End Sub

    ''' <summary>
    ''' The five context-menu handlers set only the ReturnType cell of the current grid row. Nothing
    ''' in this form writes that cell back to the table.
    ''' </summary>
    Private Sub MonthlyToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MonthlyToolStripMenuItem.Click
        If grd.CurrentRow Is Nothing Then Exit Sub
        grd.Item(cols.ReturnType, grd.CurrentRow.Index).Value = "Monthly"
    End Sub

    Private Sub QuarterlyToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles QuarterlyToolStripMenuItem.Click
        If grd.CurrentRow Is Nothing Then Exit Sub
        grd.Item(cols.ReturnType, grd.CurrentRow.Index).Value = "Quarterly"
    End Sub

    Private Sub HalfYearlyToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HalfYearlyToolStripMenuItem.Click
        If grd.CurrentRow Is Nothing Then Exit Sub
        grd.Item(cols.ReturnType, grd.CurrentRow.Index).Value = "Half-Yearly"
    End Sub

    Private Sub YearlyToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles YearlyToolStripMenuItem.Click
        If grd.CurrentRow Is Nothing Then Exit Sub
        grd.Item(cols.ReturnType, grd.CurrentRow.Index).Value = "Yearly"
    End Sub

    Private Sub NAToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NAToolStripMenuItem.Click
        If grd.CurrentRow Is Nothing Then Exit Sub
        grd.Item(cols.ReturnType, grd.CurrentRow.Index).Value = "N.A."
    End Sub

    Private Sub grd_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles grd.CellContentClick

    End Sub

    Private Sub grd_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles grd.CellMouseDoubleClick
        ' A negative row index means the header was double-clicked, so nothing is loaded.
        If e.RowIndex < 0 Then Exit Sub
        EditVoucher(grd.Item(cols.ID, e.RowIndex).Value)
    End Sub
End Class
