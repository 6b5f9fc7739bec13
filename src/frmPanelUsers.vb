Imports System.Data.SqlClient
''' <summary>
''' Lists user records in a grid, filtered by user name, department, location and active status.
''' ShowData builds a SQL string from those filters, fetches it through
''' comman_cls_obj.Return_DataSet and fills the grid one row at a time. Loading the form sets up the
''' columns, selects the active-only filter and applies grid permissions. The Show button, the
''' show-password checkbox and the user lookup's validation each rerun the query. Double-click and
''' Copy open frmUserMaster in a tab for the row's ID. Grid cells are addressed by grdEnum values
''' used as column indexes, so the enum order must match the order in which GridSettings adds
''' columns.
''' </summary>
Public Class frmPanelUsers
    ''' <summary>
    ''' Rebuilt from scratch on every ShowData call; ds keeps the most recent result set.
    ''' </summary>
    Dim sql As String
    Dim ds As DataSet
    ''' <summary>
    ''' Members double as column names (via ToString) and as integer column indexes in ShowData, so
    ''' Sno=0, FullName=1, UserName=2 and so on; reordering members without reordering AddGridCol
    ''' calls would put values in the wrong columns.
    ''' </summary>
    Private Enum grdEnum
        Sno
        FullName
        UserName
        Password
        Description
        Department
        Location
        MailID
        ContactNo
        MailFooter
        IpAddress
        Status
        ModifiedBy
        ModifiedOn
        ID
    End Enum

    Private Sub GridSettings()
        Dim g As DataGridView
        g = grd
        g.AutoGenerateColumns = False

        comman_cls_obj.AddGridCol(grd, grdEnum.Sno.ToString, "#", 30, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.MiddleCenter, Nothing)
        comman_cls_obj.AddGridCol(grd, grdEnum.FullName.ToString, "Full Name", 200, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.MiddleLeft, Nothing)
        comman_cls_obj.AddGridCol(grd, grdEnum.UserName.ToString, "User Name", 150, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.MiddleLeft, Nothing)
        comman_cls_obj.AddGridCol(grd, grdEnum.Password.ToString, "Password", 100, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.MiddleCenter, Nothing)
        comman_cls_obj.AddGridCol(grd, grdEnum.Description.ToString, "Description", 50, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, Nothing)
        comman_cls_obj.AddGridCol(grd, grdEnum.Department.ToString, "Department", 120, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, Nothing)
        comman_cls_obj.AddGridCol(grd, grdEnum.Location.ToString, "Location", 100, True, DataGridViewColumnSortMode.Automatic, False, False, DataGridViewContentAlignment.BottomLeft, Nothing)
        comman_cls_obj.AddGridCol(grd, grdEnum.MailID.ToString, "MailId", 150, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, Nothing)
        comman_cls_obj.AddGridCol(grd, grdEnum.ContactNo.ToString, "Contact No", 100, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.MiddleCenter, Nothing)
        comman_cls_obj.AddGridCol(grd, grdEnum.MailFooter.ToString, "Mail Footer", 200, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, Nothing)
        comman_cls_obj.AddGridCol(grd, grdEnum.IpAddress.ToString, "Ip Address", 100, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, Nothing)
        comman_cls_obj.AddGridCol(grd, grdEnum.Status.ToString, "Status", 70, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, Nothing)
        comman_cls_obj.AddGridCol(grd, grdEnum.ModifiedBy.ToString, "Modified BY", 100, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, Nothing)
        comman_cls_obj.AddGridCol(grd, grdEnum.ModifiedOn.ToString, "Modified ON", 100, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, Nothing)
        comman_cls_obj.AddGridCol(grd, grdEnum.ID.ToString, "ID", 40, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, Nothing)
        comman_cls_obj.grdColColorAndUnderline(grd, grdEnum.UserName.ToString, True, True, Color.DarkViolet, Color.White)

        g.Rows.Clear()
        ' Freezing column 0 keeps the row counter visible while the wide grid scrolls sideways.
        g.Columns(0).Frozen = True
        ' Runs after every column exists, and works with the Save and Reset layout menu items
        ' further down.
        comman_cls_obj.GetGridSettings(Me, grd)
        g = Nothing
    End Sub

    Private Sub ShowData()
        grd.Rows.Clear()
        Try
            ' Users is joined to itself as us to get the modifying user's name through u.UserID;
            ' both joins are outer so users with no department or no modifier still appear, with
            ' DBNull in those fields. The "where 1 = 1" lets every filter below be appended as
            ' another condition.
            sql = " Select u.SNo, u.UserfullName, u.UserName, u.Password ,u.description, " & _
                "dm.DepName,u.LocationID, u.MailID,  u.ContactNo, u.MailFooter, u.DeActivate, " & _
                "(us.UserName ) ModifiedBy,u.PasswordChangedDate " & _
                "From Users u " & _
                "left outer join DepartmentMaster dm on u.DepID = dm.ID " & _
                "left outer join Users" & vbTab & vbTab & vbTab & "us on u.UserID = us.SNo " & _
                " where 1 = 1 "
            sql = sql & comman_cls_obj.getWildCardSQLTextBox("u.UserName", LovUsers.txtUserName)
            sql = sql & comman_cls_obj.getWildCardSqlUserControl("dm.DepName", LovDepartment.txtDepartment)

            ' No selection, or the "--SELECT ALL--" item, adds no location condition.
            If cboLocation.SelectedIndex <> -1 Then
                If cboLocation.Text <> "--SELECT ALL--" Then
                    sql = sql & " and u.LocationID = " & cboLocation.SelectedValue
                End If
            End If

            ' With neither radio button checked, no status condition is added and both active and
            ' deactivated users are listed; Load checks rdoActivate so the first query shows
            ' active users only.
            If rdoActivate.Checked = True Then
                sql = sql & "AND u.Deactivate = 0"
            End If
            If rdoDeActivate.Checked = True Then
                sql = sql & "AND u.Deactivate = 1"
            End If

            sql = sql & " order by u.UserName "

            ds = New DataSet
            ds = comman_cls_obj.Return_DataSet(sql)

            grd.Rows.Clear()

            ' Maximum equals the row count; with zero rows it stays 0 and the loop body never
            ' runs.
            pb.Value = 0
            pb.Minimum = 0
            pb.Maximum = ds.Tables(0).Rows.Count
            ' Index j matches the row just added only because the grid was emptied right before
            ' the loop.
            For j As Integer = 0 To ds.Tables(0).Rows.Count - 1
                With grd
                    .Rows.Add()
                    ' A 1-based display counter, separate from the database SNo that goes into the
                    ' ID column.
                    .Item(grdEnum.Sno, j).Value = j + 1
                    .Item(grdEnum.FullName, j).Value = ds.Tables(0).Rows(j)("UserfullName")
                    .Item(grdEnum.UserName, j).Value = ds.Tables(0).Rows(j)("UserName")
                    ' The real password is shown only while chkShowPass is checked; toggling it
                    ' reruns the whole query.
                    If chkShowPass.Checked = True Then
                        .Item(grdEnum.Password, j).Value = ds.Tables(0).Rows(j)("Password")
                    Else
                        .Item(grdEnum.Password, j).Value = "***"
                    End If
                    .Item(grdEnum.Description, j).Value = ds.Tables(0).Rows(j)("description")
                    .Item(grdEnum.Department, j).Value = ds.Tables(0).Rows(j)("DepName")
                    .Item(grdEnum.MailID, j).Value = ds.Tables(0).Rows(j)("MailID")
                    .Item(grdEnum.ContactNo, j).Value = ds.Tables(0).Rows(j)("ContactNo")
                    .Item(grdEnum.MailFooter, j).Value = ds.Tables(0).Rows(j)("MailFooter")
                    ' A DeActivate value of 0 shows "Activate"; any other value shows
                    ' "DeActivate".
                    If ds.Tables(0).Rows(j)("DeActivate") = 0 Then
                        .Item(grdEnum.Status, j).Value = "Activate"
                    Else
                        .Item(grdEnum.Status, j).Value = "DeActivate"
                    End If
                    .Item(grdEnum.ModifiedBy, j).Value = ds.Tables(0).Rows(j)("ModifiedBy")


                    ' The password-changed date fills the Modified ON column; dates in year 2099
                    ' are shown blank.
                    Dim dt As DateTime = Convert.ToDateTime(ds.Tables(0).Rows(j)("PasswordChangedDate"))
                    If dt.Year = 2099 Then
                        .Item(grdEnum.ModifiedOn, j).Value = ""
                    Else
                        ' With year formats, "yyy" prints at least three digits, so a date of 5
                        ' March 2024 appears as "05/03/2024".
                        .Item(grdEnum.ModifiedOn, j).Value = Format(ds.Tables(0).Rows(j)("PasswordChangedDate"), "dd/MM/yyy")
                    End If
                    ' The query names this column SNo; DataTable column lookup ignores case here,
                    ' so "Sno" finds it. Double-click and Copy read this cell to pick the record.
                    .Item(grdEnum.ID, j).Value = ds.Tables(0).Rows(j)("Sno")
                    .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells
                End With
                ' The guard keeps Value from exceeding Maximum.
                If pb.Value < pb.Maximum Then
                    pb.Value = pb.Value + 1
                End If
            Next
        Catch ex As Exception
            ' Any exception in the query or fill ends the loop at that row and shows its message;
            ' rows already added stay in the grid.
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub frmPanelUsers_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.Enter Then
            ' Enter is turned into a Tab keystroke so it moves focus to the next control.
            SendKeys.Send("{tab}")
        End If
    End Sub

    Private Sub frmPanelUsers_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Columns must exist before permissions are applied to the grid.
        GridSettings()
        rdoActivate.Checked = True
        comman_cls_obj.GetGridPermissions(Me.Name, Me.grd)
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Clears the filters and the grid without running a new query.
        cboLocation.SelectedIndex = -1
        LovUsers.GAL_ClearData()
        LovDepartment.GAL_ClearData()
        grd.Rows.Clear()
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        If MsgBox("Do you want to exit?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Exit") = MsgBoxResult.Yes Then
            Me.Close()
        End If
    End Sub

    Private Sub cmdShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdShow.Click
        ' Add stays disabled while the grid loads and is re-enabled afterwards; ShowData catches
        ' errors from its query and fill steps, so the re-enable line is reached.
        cmdAdd.Enabled = False
        ShowData()
        cmdAdd.Enabled = True
    End Sub

    Private Sub SaveLayoutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveLayoutToolStripMenuItem.Click
        comman_cls_obj.SaveGridSettings(Me, grd)
    End Sub

    Private Sub ResetLayoutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetLayoutToolStripMenuItem.Click
        comman_cls_obj.ResetGridColumnsWidth(Me, grd)
    End Sub

    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        ' Closing the default instance first means the next reference to frmUserMaster creates a
        ' fresh form for AddFormTab.
        frmUserMaster.Close()
        comman_cls_obj.AddFormTab(frmUserMaster)
    End Sub

    Private Sub grd_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grd.CellDoubleClick
        ' A double-click on the column header row (RowIndex -1) is ignored.
        If e.RowIndex < 0 Then
            Exit Sub
        End If
        frmUserMaster.Close()
        With frmUserMaster
            comman_cls_obj.AddFormTab(frmUserMaster)
            ' Val turns the ID cell into a number; an empty cell gives 0.
            .EditVoucher(Val(grd.Item(grdEnum.ID, e.RowIndex).Value))
        End With
    End Sub

    Private Sub chkShowPass_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowPass.CheckedChanged
        ShowData()
    End Sub

    Private Sub cmdUserQuery_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUserQuery.Click
        comman_cls_obj.ShowUserQueryForm(Me.Name)
    End Sub

    Private Sub GridPermissionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridPermissionsToolStripMenuItem.Click
        comman_cls_obj.GridPermissions(Me)
    End Sub

    Private Sub LovUsers_GAL_Validated() Handles LovUsers.GAL_Validated
        ShowData()
    End Sub

    Private Sub grd_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles grd.CellMouseClick
        If e.Button = Windows.Forms.MouseButtons.Right AndAlso e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
            ' Right-click moves the current cell to the clicked one, which Copy then reads through
            ' CurrentRow.
            grd.CurrentCell = grd.Item(e.ColumnIndex, e.RowIndex)
            ' Column index 2 is UserName by grdEnum, so the menu appears only on user-name cells.
            If grd.CurrentCell.ColumnIndex = 2 Then
                RightMenu.Show(Control.MousePosition.X, Control.MousePosition.Y)
            End If
        End If
    End Sub

    Private Sub cmdCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopy.Click
        frmUserMaster.Close()
        With frmUserMaster
            comman_cls_obj.AddFormTab(frmUserMaster)
            ' Loads the selected user's full record into the master form before the identifying
            ' fields are cleared.
            .EditVoucher(Val(grd(grdEnum.ID, grd.CurrentRow.Index).Value))

            ' User name, password, full name, email and Sno are blanked; the other loaded fields
            ' keep the source user's values.
            .txtUserName.Text = ""
            .txtPassword.Text = ""
            .txtFullName.Text = ""
            .txtEmail.Text = ""
            .txtSno.Text = ""

            ' The source user's name and ID are passed to the master form's LovUsers control.
            .LovUsers.GAL_Text = grd(grdEnum.UserName, grd.CurrentRow.Index).Value
            .LovUsers.GAL_Tag = grd(grdEnum.ID, grd.CurrentRow.Index).Value
        End With
    End Sub
End Class
