' Windows form for keeping advocate records in the AdvocateMaster table: it searches them into a
' grid, loads one into the edit boxes, and inserts, updates or deletes it. ShowData fills the
' grid, a double-click copies a row's SNo into txtID and calls EditVoucher, and txtID then decides
' whether cmdSave updates that row or inserts a new one. Add, edit and delete are refused when the
' matching lblAdd, lblEdit or lblDelete label is LightCoral; these labels are handed to
' FormPermissions at load. Saves and deletes open the shared connection if needed, run inside one
' transaction and close the connection in Finally.
Imports System.Data.SqlClient
Public Class frmAdvocateMaster
    ''' <summary>
    ''' sql and ds are shared by EditVoucher, isDuplicateItemName and ShowData, so each call
    ''' overwrites what the previous one left. isValid runs isDuplicateItemName in the middle of a
    ''' save.
    ''' </summary>
    Dim sql As String
    Dim ds As DataSet
    Dim canShowInfo As Boolean
    ''' <summary>
    ''' Transaction and command used by cmdSave_Click. cmdDelete_Click declares locals with the same
    ''' names and leaves these fields untouched.
    ''' </summary>
    Private Trans As SqlTransaction = Nothing
    Dim cmd As New SqlCommand

#Region "GRID"

    ''' <summary>
    ''' The values double as column indexes. ShowData and grd_CellDoubleClick address cells as
    ''' grd(grdEnum.X, row), so this order must match the order of the AddGridCol calls in
    ''' GridSettings.
    ''' </summary>
    Private Enum grdEnum
        Sno
        Name
        EmailID
        PhoneNo
        ID
    End Enum

    Private Sub GridSettings()
        ' bColor is never assigned, so every column receives the default Color value.
        Dim bColor As Color
        comman_cls_obj.AddGridCol(grd, grdEnum.Sno.ToString, "#", 30, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.MiddleCenter, bColor)
        comman_cls_obj.AddGridCol(grd, grdEnum.Name.ToString, "Name", 200, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, bColor)
        comman_cls_obj.AddGridCol(grd, grdEnum.EmailID.ToString, "Email-ID", 150, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, bColor)
        comman_cls_obj.AddGridCol(grd, grdEnum.PhoneNo.ToString, "PhoneNO", 150, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, bColor)
        comman_cls_obj.AddGridCol(grd, grdEnum.ID.ToString, "ID", 30, True, DataGridViewColumnSortMode.Automatic, False, False, DataGridViewContentAlignment.BottomLeft, bColor)
        grd.Rows.Clear()
        comman_cls_obj.GetGridSettings(Me, grd)
        Grid_Standered_Setting(Me, grd, GridRowStyleColor.Reports)
    End Sub

#End Region

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Clear_Fields()
    End Sub

    ''' <summary>
    ''' Only the ID and name boxes are emptied. With txtID empty, Val returns 0, so the next save
    ''' takes the insert path.
    ''' </summary>
    Private Sub Clear_Fields()
        txtID.Clear()
        txtName.Clear()
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        ' A LightCoral label colour counts as a missing delete right, and the record is left
        ' alone.
        If lblDelete.ForeColor = Color.LightCoral Then
            MsgBox(RESTRICTED_MESSAGE_DELETE, MsgBoxStyle.Critical)
            Exit Sub
        End If
        ' Val of an empty or non-numeric ID is 0, which means no record has been loaded through
        ' EditVoucher.
        If Val(txtID.Text) <= 0 Then
            MsgBox("Please Select record for delete.", MsgBoxStyle.Information)
            Exit Sub
        End If

        If MsgBox("Are you sure to Delete this Record ?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            Exit Sub
        End If

        Dim Trans As SqlTransaction = Nothing
        Dim cmd As New SqlCommand
        cmd = New SqlCommand
        ' The connection may already be open. Either way it is closed again in Finally.
        If conn.State = ConnectionState.Closed Then conn.Open()
        Try
            Trans = conn.BeginTransaction
            cmd.Transaction = Trans
            cmd.Connection = conn
            ' The key is passed as a parameter instead of being joined into the statement text.
            cmd.Parameters.AddWithValue("@SNo", Val(txtID.Text))
            comman_cls_obj.ExecuteNonQuery_Conn(cmd, "DELETE FROM AdvocateMaster WHERE SNo = @SNo")
            Trans.Commit()

            MsgBox("Data Deleted Sucessfully", MsgBoxStyle.Information)
            Clear_Fields()
        Catch ex As Exception
            MsgBox(ex.Message)
            ' Trans is Nothing if BeginTransaction failed. Trans.Connection becomes Nothing once
            ' the transaction has been committed or rolled back, so this guard avoids completing
            ' it a second time.
            If Trans IsNot Nothing AndAlso Trans.Connection IsNot Nothing Then Trans.Rollback()
        Finally
            conn.Close()
            cmd.Dispose()
        End Try
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        If MsgBox("Doy you want to Exit?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Exit") = MsgBoxResult.Yes Then
            Me.Close()
        End If
    End Sub

    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        If lblAdd.ForeColor = Color.LightCoral Then
            MsgBox(RESTRICTED_MESSAGE_ADD, MsgBoxStyle.Critical)
            Exit Sub
        End If
        ' Clearing txtID is what turns the form into a new entry. Nothing is written until Save is
        ' pressed.
        If MsgBox("Do you want to Add New Agent?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "New Entry") = MsgBoxResult.Yes Then
            Clear_Fields()
        End If
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Dim sql As String = ""
        Dim mID As Long

        cmd = New SqlCommand
        If conn.State = ConnectionState.Closed Then conn.Open()
        Try
            ' Exit Sub inside Try still runs Finally, so the connection is closed and cmd is
            ' disposed even when validation fails before any transaction starts.
            If isValid() = False Then
                Call comman_cls_obj.FREE()
                Exit Sub
            End If

            Trans = conn.BeginTransaction
            cmd.Transaction = Trans
            cmd.Connection = conn

            ' A non-zero ID from a loaded record selects an UPDATE of that SNO, and zero selects
            ' an INSERT.
            If Val(txtID.Text) <> 0 Then
                ' Each text value has its apostrophes doubled so it stays inside its quoted
                ' literal: O'Neil becomes 'O''Neil'. The date comes from get_ServerDate_Conn
                ' through the same command and is written month first, then day, then the
                ' four-digit year.
                sql = " Update AdvocateMaster Set Name  = '" & Replace(txtName.Text, "'", "''") & "', Address = '" & Replace(txtLocalAddress.Text, "'", "''") & "', City = '" & _
               Replace(txtCity.Text, "'", "''") & "', EmailID= '" & Replace(txtEmailID.Text, "'", "''") & "', PhoneNo = '" & Replace(txtPhoneNo.Text, "'", "''") & "', LastModifiedByUserID = '" & _
                CURRENT_USER_ID & "', LastModifiedON = '" & comman_cls_obj.get_ServerDate_Conn(cmd).ToString("MM/dd/yyyy") & "' Where SNO = " & Val(txtID.Text)
                comman_cls_obj.ExecuteNonQuery_Conn(cmd, sql)
            Else
                sql = "Insert into AdvocateMaster (Name,Address, City, EmailID, PhoneNo, EnterByUserID,EnteredON,LastModifiedByUserID,LastModifiedON) Values ('" & _
                                Replace(txtName.Text, "'", "''") & "','" & Replace(txtLocalAddress.Text, "'", "''") & "','" & Replace(txtCity.Text, "'", "''") & "','" & Replace(txtEmailID.Text, "'", "''") & "','" & Replace(txtPhoneNo.Text, "'", "''") & "','" & _
                                CURRENT_USER_ID & "','" & comman_cls_obj.get_ServerDate_Conn(cmd).ToString("MM/dd/yyyy") & "','" & _
                                CURRENT_USER_ID & "','" & comman_cls_obj.get_ServerDate_Conn(cmd).ToString("MM/dd/yyyy") & "')"
                comman_cls_obj.ExecuteNonQuery_Conn(cmd, sql)
                mID = comman_cls_obj.GET_MAX_ID_CMD("AdvocateMaster", "SNO", "", cmd)
            End If

            Trans.Commit()
            MsgBox("Data Saved Sucessfully", MsgBoxStyle.Information)
            Clear_Fields()
        Catch ex As Exception
            If Trans IsNot Nothing AndAlso Trans.Connection IsNot Nothing Then Trans.Rollback()
            MsgBox(ex.Message)
        Finally
            conn.Close()
            cmd.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Returns True only when it reaches its last line, because every Exit Function leaves the
    ''' default False. A loaded record (ID above 0) is checked against the edit right and anything
    ''' else against the add right. After that, a blank name or a name already used by another row
    ''' is rejected.
    ''' </summary>
    Private Function isValid() As Boolean
        If Val(txtID.Text) > 0 Then
            If lblEdit.ForeColor = Color.LightCoral Then
                MsgBox(RESTRICTED_MESSAGE_EDIT, MsgBoxStyle.Critical)
                Exit Function
            End If
        Else
            If lblAdd.ForeColor = Color.LightCoral Then
                MsgBox(RESTRICTED_MESSAGE_ADD, MsgBoxStyle.Critical)
                Exit Function
            End If
        End If

        If Trim(txtName.Text) = "" Then
            MsgBox("Please Enter Advocate Name.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Details")
            Exit Function
        End If

        If isDuplicateItemName(Trim(txtName.Text), Val(txtID.Text)) Then
            MsgBox("Company Advocate Name cannot be duplicate ...", MsgBoxStyle.Information, "Duplicate")
            txtName.Focus()
            Exit Function
        End If
        isValid = True
    End Function
    ''' <summary>
    ''' Loads one AdvocateMaster row by SNo into the edit boxes and joins Users twice to show who
    ''' entered it and who last changed it. If no row matches, Rows(0) throws before any box is
    ''' filled, and the Catch only shows the message.
    ''' </summary>
    Public Sub EditVoucher(ByVal vItemId As Long)
        Try
            sql = " Select A.* , u.UserName EnterBy, l.UserName ModifiedBy " & _
                  "  From AdvocateMaster  A  left outer join Users        u  on A.EnterByUserID = u.Sno" & _
                  "  left outer join Users        l  on A.LastModifiedByUserID = l.Sno  Where A.sno = " & vItemId

            ds = New DataSet
            ds = comman_cls_obj.Return_DataSet(sql)
            txtID.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0)("SNo"), "N")
            txtName.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0)("Name"), "S")
            txtLocalAddress.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0)("Address"), "S")
            txtCity.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0)("City"), "S")
            txtEmailID.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0)("EmailID"), "S")
            txtPhoneNo.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0)("PhoneNo"), "S")
            txtEnterBY.Text = cc.dsvalue(ds, 0, "EnterBy", 0)
            txtEnterBY.Tag = cc.dsvalue(ds, 0, "EnterByUserID", 0)

            ' A date whose year is 2099 is not shown. The box then keeps whatever text it already
            ' held, because Clear_Fields does not empty it.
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
    ''' canShowInfo is False from Load until the form is activated.
    ''' </summary>
    Private Sub frmItemMaster_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        canShowInfo = True
    End Sub

    Private Sub frmItemMaster_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.Enter Then
            ' Enter is turned into Tab so that it moves focus to the next control.
            SendKeys.Send("{tab}")
        End If
    End Sub

    Private Sub cmdUserQuery_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUserQuery.Click
        comman_cls_obj.ShowUserQueryForm(Me.Name)
    End Sub

    Private Sub frmItemMaster_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        comman_cls_obj.FormPermissions(Me.Name, lblAdd, lblEdit, lblDelete)
        canShowInfo = False
        Call GridSettings()
    End Sub
    ''' <summary>
    ''' A name counts as a duplicate only when another row holds it, because the caller's own SNo is
    ''' excluded. Re-saving SNo 5 under its own name passes, but if SNo 7 already has that name the
    ''' result is True. On a query error it shows the message and returns False.
    ''' </summary>
    Public Function isDuplicateItemName(ByVal vItemName As String, ByVal vSNo As Long) As Boolean
        isDuplicateItemName = False
        Try
            sql = "SELECT  im.* FROM AdvocateMaster im WHERE im.Name = '" & Replace(vItemName, "'", "''") & "' AND im.SNO <> " & vSNo
            ds = New DataSet
            ds = comman_cls_obj.Return_DataSet(sql)
            If ds.Tables(0).Rows.Count = 0 Then
                isDuplicateItemName = False
            Else
                isDuplicateItemName = True
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function
    Private Sub sendSMSAlert(ByVal vAddMode As Boolean)
    End Sub

    Private Sub grd_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grd.CellDoubleClick
        ' RowIndex is -1 for the header row, so header double-clicks are ignored.
        If grd.RowCount > 0 AndAlso e.RowIndex >= 0 Then
            ' The ID cell holds the row's SNo, put there by ShowData.
            txtID.Text = Val(grd(grdEnum.ID, e.RowIndex).Value)
            Call EditVoucher(Val(txtID.Text))
        End If
    End Sub

    Private Sub txtSearch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSCourseName.KeyDown
        If e.KeyCode = Keys.Enter Then
            ShowData()
        End If
    End Sub
    Private Sub ShowData()
        grd.Rows.Clear()
        Try
            Dim i As Integer
            ' 1 = 1 lets each optional filter be appended as " and ..." without checking whether a
            ' condition already exists. The name filter comes from txtSCourseName and chkWildCard,
            ' and a non-zero txtSCourseID narrows the result to that SNo.
            sql = "Select A.*  From AdvocateMaster A " & _
                    " where 1 = 1  "
            sql = sql & comman_cls_obj.getWildCardSQLTextBoxWithCheckBox("A.Name", txtSCourseName, chkWildCard)
            If Val(txtSCourseID.Text) <> 0 Then
                sql = sql & " and A.SNo = " & Val(txtSCourseID.Text)
            End If
            ds = New DataSet
            ds = comman_cls_obj.Return_DataSet(sql)
            If ds.Tables(0).Rows.Count <> 0 Then
                With grd
                    .Rows.Clear()
                    For i = 0 To ds.Tables(0).Rows.Count - 1
                        .Rows.Add()
                        ' The # column is a running number, not the key: three rows show 1, 2 and
                        ' 3 whatever their SNo values are.
                        .Item(grdEnum.Sno, i).Value = i + 1
                        .Item(grdEnum.Name, i).Value = ds.Tables(0).Rows(i)("Name")
                        .Item(grdEnum.EmailID, i).Value = ds.Tables(0).Rows(i)("EmailID")
                        .Item(grdEnum.PhoneNo, i).Value = ds.Tables(0).Rows(i)("PhoneNO")
                        .Item(grdEnum.ID, i).Value = ds.Tables(0).Rows(i)("SNo")
                        .Rows(i).Height = 16
                    Next
                End With
            Else
                ' The grid was already cleared at the top, so an empty result leaves it empty.
                MsgBox("There is no data", MsgBoxStyle.Information)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
