Imports System.Data.SqlClient
Imports ReturnManagement

Public Class UsersTests
    ''' <summary>
    ''' A millisecond time-of-day stamp is appended to the names the tests create, so rows left by
    ''' earlier runs against the same database don't clash with this run's lookups by name.
    ''' </summary>
    Private Shared ReadOnly Key As String = DateTime.Now.ToString("HHmmssfff")

    ' A user saved through the user master (department 1, type User, password pw), optionally with
    ' another user's rights copied.
    Private Shared Function NewUser(vName As String, Optional vCopyFrom As Integer = 0) As Integer
        Dim f As New frmUserMaster : f.Show()
        f.cboUserType.Text = "User" : f.txtUserName.Text = vName : f.txtPassword.Text = "pw"
        f.txtFullName.Text = vName : f.txtEmail.Text = vName & "@example.com"
        f.LovDepartment1.GAL_Text = "ADMINISTRATION" : f.LovDepartment1.GAL_Tag = "1"
        ' With the default 0 the user picker is left untouched, so the new user gets no copied
        ' rights and starts with no UserManagement rows.
        If vCopyFrom > 0 Then f.LovUsers.GAL_Tag = vCopyFrom
        Harness.Invoke(f, "cmdSave_Click", Nothing, EventArgs.Empty)
        f.Close()
        ' The save handler returns nothing, so the new user's SNo is read back by its run-unique
        ' user name.
        Return Harness.Scalar("SELECT SNo FROM Users WHERE UserName = '" & vName & "'")
    End Function

    ''' <summary>
    ''' Counts a user's UserManagement rows; the tests compare counts, not row contents, to judge a
    ''' copy or a grant.
    ''' </summary>
    Private Shared Function Rights(vUserID As Integer) As Integer
        Return Harness.Scalar("SELECT COUNT(*) FROM UserManagement WHERE UserID = " & vUserID)
    End Function

    ''' <summary>
    ''' The current cell is set first so the grid's KeyDown handler, found on the grid's form by the
    ''' name pattern gridName_KeyDown, acts on the intended row and column.
    ''' </summary>
    Private Shared Sub PressKey(grd As DataGridView, vCol As Integer, vRow As Integer, vKey As Keys)
        grd.CurrentCell = grd(vCol, vRow)
        Harness.Invoke(grd.FindForm, grd.Name & "_KeyDown", grd, New KeyEventArgs(vKey))
    End Sub

    Private Shared Function RowOf(grd As DataGridView, vCol As Integer, vText As String) As Integer
        ' First throws when no row matches, which fails the calling test at the lookup.
        Return grd.Rows.Cast(Of DataGridViewRow).First(Function(r) Convert.ToString(r.Cells(vCol).Value) = vText).Index
    End Function

    Private Shared Function Tree() As TreeView
        ' Rebuilding through the refresh handler makes the tree reflect the user signed in now and
        ' the MenuMaster rows as they stand.
        Dim m = Global.ReturnManagement.My.MyProject.Forms.mdiNew
        Harness.Invoke(m, "cmdRefreshTree_Click", Nothing, EventArgs.Empty)
        Return m.trvMenu
    End Function

    <Fact>
    Public Sub UserSavedWithCopiedRightsSignsInUntilDeactivated()
        Using h As New Harness()
            ' Rights are copied from user 1, so the new user must end with the same number of
            ' rights rows as user 1.
            Dim id As Integer = NewUser("um" & Key, 1)
            Assert.Equal("User", Harness.Scalar("SELECT UserType FROM Users WHERE SNo = " & id))
            Assert.Equal(Rights(1), Rights(id))
            ' The Finally signs the seed account back in, so later tests run as admin even when an
            ' assertion here fails.
            Try
                Assert.Equal("", StartUp.SignIn("um" & Key, "pw"))
                Assert.Equal(id, Connection.CURRENT_USER_ID)
                Dim f As New frmUserMaster : f.Show()
                ' The saved user is reloaded into a fresh master form and saved again with only
                ' the deactivate box ticked.
                f.EditVoucher(id)
                f.chkDeActivate.Checked = True
                Harness.Invoke(f, "cmdSave_Click", Nothing, EventArgs.Empty)
                ' The password still matches, yet sign-in now returns the deactivation text
                ' instead of an empty string.
                Assert.Equal("This user is deactivated.", StartUp.SignIn("um" & Key, "pw"))
            Finally
                StartUp.SignIn("admin", "admin")
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub UserMasterRefusesBlankFields()
        Using h As New Harness()
            Dim f As New frmUserMaster : f.Show()
            ' Each save attempt supplies one more field, and each is refused with one message
            ' about the first field still missing.
            Harness.Invoke(f, "cmdSave_Click", Nothing, EventArgs.Empty)
            f.txtUserName.Text = "ub" & Key : Harness.Invoke(f, "cmdSave_Click", Nothing, EventArgs.Empty)
            f.txtPassword.Text = "pw" : Harness.Invoke(f, "cmdSave_Click", Nothing, EventArgs.Empty)
            f.LovDepartment1.GAL_Text = "ADMINISTRATION" : Harness.Invoke(f, "cmdSave_Click", Nothing, EventArgs.Empty)
            ' The user type is never chosen, so the last save is refused too: four messages in
            ' this order and no Users row.
            Assert.Equal({"Please Enter UserName", "Please Enter Password", "Please Select Department", "Please Select UserType"}, h.Seen.ToArray)
            Assert.Equal(0, CInt(Harness.Scalar("SELECT COUNT(*) FROM Users WHERE UserName = 'ub" & Key & "'")))
        End Using
    End Sub

    <Fact>
    Public Sub UsersPanelFiltersEditsAndCopiesToANewUser()
        Using h As New Harness()
            Dim id As Integer = NewUser("up" & Key, 1)
            Dim p As New frmPanelUsers : p.Show()
            p.LovUsers.txtUserName.Text = "up" & Key
            Harness.Invoke(p, "cmdShow_Click", Nothing, EventArgs.Empty)
            ' Filtering by the exact run-unique name leaves one row.
            Assert.Equal(1, p.grd.Rows.Count)
            ' Double-clicking column 2 of that row opens the default user master instance loaded
            ' with the user, whose SNo appears in txtSno.
            Harness.Invoke(p, "grd_CellDoubleClick", p.grd, New DataGridViewCellEventArgs(2, 0))
            Dim u = Global.ReturnManagement.My.MyProject.Forms.frmUserMaster
            Assert.Equal(id.ToString, u.txtSno.Text)
            p.grd.CurrentCell = p.grd(2, 0)
            ' Copy opens the default master blank (txtSno empty), carrying the selected user's
            ' rights, so saving with a new name and password gives a new user.
            Harness.Invoke(p, "cmdCopy_Click", Nothing, EventArgs.Empty)
            u = Global.ReturnManagement.My.MyProject.Forms.frmUserMaster
            Assert.Equal("", u.txtSno.Text)
            u.txtUserName.Text = "uc" & Key : u.txtPassword.Text = "pw"
            Harness.Invoke(u, "cmdSave_Click", Nothing, EventArgs.Empty)
            Dim copy As Integer = Harness.Scalar("SELECT SNo FROM Users WHERE UserName = 'uc" & Key & "'")
            ' The source user was itself copied from user 1, so the copy's rights count still
            ' equals user 1's.
            Assert.Equal(Rights(1), Rights(copy))
        End Using
    End Sub

    <Fact>
    Public Sub MenuRowAddedEditedAndDeletedShowsInTheTree()
        ' Three replies are handed to the harness for the prompts this test raises.
        Using h As New Harness(MsgBoxResult.Ok, MsgBoxResult.Ok, MsgBoxResult.Yes)
            Dim f As New frmMenuMaster : f.Show()
            f.txtMenuCaption.Text = "Menu " & Key : f.txtObjectName.Text = "frmGroupMaster"
            ' The parent is identified by the Tag holding the Tools MenuMasterID; the Text is only
            ' what the box shows.
            f.txtParentMenu.Tag = Harness.Scalar("SELECT MenuMasterID FROM MenuMaster WHERE MenuName = 'Tools'") : f.txtParentMenu.Text = "Tools"
            Harness.Invoke(f, "cmdAdd_Click", Nothing, EventArgs.Empty)
            Assert.Equal(1, CInt(Harness.Scalar("SELECT ObjectLevel FROM MenuMaster WHERE MenuName = 'Menu " & Key & "'")))
            ' Each call refreshes the tree, takes the root's single child captioned Tools and
            ' lists its children's captions; Single fails if Tools is missing or duplicated.
            Dim tools = Function() Tree().Nodes(0).Nodes.Cast(Of TreeNode).Single(Function(n) n.Text = "Tools").Nodes.Cast(Of TreeNode).Select(Function(n) n.Text).ToList
            Assert.Contains("Menu " & Key, tools())
            f.txtSearchingMenuCaption.Text = Key : Harness.Invoke(f, "cmdShow_Click", Nothing, EventArgs.Empty)
            ' Searching by Key puts the new row at row 0; the double-click loads it for editing,
            ' so the next add updates that row rather than inserting another.
            f.grd.CurrentCell = f.grd(1, 0) : Harness.Invoke(f, "grdList_DoubleClick", f.grd, EventArgs.Empty)
            f.txtMenuCaption.Text = "Edited " & Key : Harness.Invoke(f, "cmdAdd_Click", Nothing, EventArgs.Empty)
            Assert.Contains("Edited " & Key, tools())
            f.txtSearchingMenuCaption.Text = Key : Harness.Invoke(f, "cmdShow_Click", Nothing, EventArgs.Empty)
            f.grd.CurrentCell = f.grd(1, 0) : Harness.Invoke(f, "cmdDelete_Click", Nothing, EventArgs.Empty)
            Assert.DoesNotContain("Edited " & Key, tools())
            ' The pattern matches both the original and the edited caption, so zero shows the edit
            ' added no second row and the delete removed the one row.
            Assert.Equal(0, CInt(Harness.Scalar("SELECT COUNT(*) FROM MenuMaster WHERE MenuName LIKE '%" & Key & "'")))
        End Using
    End Sub

    <Fact>
    Public Sub RightsGivenUserWiseShapeTheTreeLabelsAndRefusals()
        Using h As New Harness()
            Dim id As Integer = NewUser("ur" & Key)
            Dim f As New frmUserManagement : f.Show()
            f.LovUsers.GAL_Text = "ur" & Key : f.LovUsers.GAL_Tag = id
            Harness.Invoke(f, "ShowMenuData")
            ' Y in column 8 grants each menu, giving one rights row each for Masters and Group
            ' Master; Y in column 4 then sets another right on the existing Group Master row, so
            ' the count stays 2.
            PressKey(f.grdMenu, 8, RowOf(f.grdMenu, 2, "Masters"), Keys.Y)
            PressKey(f.grdMenu, 8, RowOf(f.grdMenu, 2, "Group Master"), Keys.Y)
            PressKey(f.grdMenu, 4, RowOf(f.grdMenu, 2, "Group Master"), Keys.Y)
            Assert.Equal(2, Rights(id))
            f.LovGalMenus.GAL_Text = "Group Master" : f.LovGalMenus.GAL_Tag = 9
            Harness.Invoke(f, "ShowMenuData")
            ' With the grid narrowed to Group Master, the single visible row still shows N in
            ' column 3, which was never pressed.
            Assert.Equal("N", f.grdMenu.Rows.Cast(Of DataGridViewRow).Single(Function(r) r.Visible).Cells(3).Value)
            Try
                StartUp.SignIn("ur" & Key, "pw")
                Dim root As TreeNode = Tree().Nodes(0)
                ' The signed-in user's tree holds only the granted menus: Masters at the root with
                ' Group Master as its single child.
                Assert.Equal("Masters", root.Nodes.Cast(Of TreeNode).Single.Text)
                Assert.Equal("Group Master", root.Nodes(0).Nodes.Cast(Of TreeNode).Single.Text)
                Dim g As New frmGroupMaster : g.Show()
                ' Label colours mark the refused add in LightCoral and the granted edit in
                ' SeaGreen.
                Assert.Equal(System.Drawing.Color.LightCoral, g.lblAdd.ForeColor)
                Assert.Equal(System.Drawing.Color.SeaGreen, g.lblEdit.ForeColor)
                Harness.Invoke(g, "cmdAdd_Click", Nothing, EventArgs.Empty)
                ' Pressing Add on the screen is refused with the restricted-add message, seen
                ' last.
                Assert.Equal(Connection.RESTRICTED_MESSAGE_ADD, h.Seen.Last)
            Finally
                StartUp.SignIn("admin", "admin")
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub RightsGivenMenuWiseAreTheOnesTheScreensRead()
        Using h As New Harness()
            Dim id As Integer = NewUser("uw" & Key)
            Dim f As New frmUserManagement : f.Show()
            f.LovGalMenusUserWise.GAL_Text = "Group Master"
            f.LovGalMenusUserWise.GAL_Tag = Harness.Scalar("SELECT MenuMasterID FROM MenuMaster WHERE ObjectName = 'frmGroupMaster'")
            ' Loads one row per user for the chosen menu; the new user's row is found by name in
            ' column 1 and column 6 is set to Y.
            Harness.Invoke(f, "GetMenuWiseUserPerData")
            PressKey(f.grdUserWise, 6, RowOf(f.grdUserWise, 1, "uw" & Key), Keys.Y)
            Try
                StartUp.SignIn("uw" & Key, "pw")
                ' The column 6 grant reads back as DELETE through both permission checks while ADD
                ' stays false, tying this grid to the rights the screens consult.
                Assert.True(Connection.comman_cls_obj.GetFormPermission("DELETE", "frmGroupMaster"))
                Assert.True(Connection.comman_cls_obj.GetFormPermissionWithPrint("DELETE", "frmGroupMaster"))
                Assert.False(Connection.comman_cls_obj.GetFormPermission("ADD", "frmGroupMaster"))
            Finally
                StartUp.SignIn("admin", "admin")
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub ProcedureUtilityGeneratesFromColumnsAndSavesAProcedure()
        Using h As New Harness()
            Dim f As New frmProcedureUtility : f.Show()
            ' With both boxes empty, compile gives the fill-both message; with an unknown table,
            ' the not-found message.
            Harness.Invoke(f, "btnCompile_Click", Nothing, EventArgs.Empty)
            f.txtTableName.Text = "NoSuchTable" : f.txtProcName.Text = "x"
            Harness.Invoke(f, "btnCompile_Click", Nothing, EventArgs.Empty)
            f.txtTableName.Text = "DepartmentMaster" : f.rdoInsertUpdate.Checked = True
            ' Choosing insert-update names the procedure after the table plus _InsertUpdate; the
            ' Key suffix then keeps each run's saved procedure distinct.
            Assert.Equal("DepartmentMaster_InsertUpdate", f.txtProcName.Text)
            f.txtProcName.Text = "DepartmentMaster_InsertUpdate" & Key
            Harness.Invoke(f, "btnCompile_Click", Nothing, EventArgs.Empty)
            Assert.Contains("@ScopeID Int Out", f.txtDisplay.Text)
            Harness.Invoke(f, "btnSaved_Click", Nothing, EventArgs.Empty)
            Dim cmd As New SqlCommand("DepartmentMaster_InsertUpdate" & Key, Connection.conn) With {.CommandType = CommandType.StoredProcedure}
            cmd.Parameters.AddWithValue("@ID", 0) : cmd.Parameters.AddWithValue("@DepName", "Dept " & Key)
            cmd.Parameters.Add("@ScopeID", SqlDbType.Int).Direction = ParameterDirection.Output
            cmd.ExecuteNonQuery()
            ' Calling the saved procedure with @ID 0 inserts the department, and its @ScopeID
            ' output equals the new row's ID.
            Assert.Equal(CInt(cmd.Parameters("@ScopeID").Value), CInt(Harness.Scalar("SELECT ID FROM DepartmentMaster WHERE DepName = 'Dept " & Key & "'")))
            f.txtTableName.Text = "Users" : f.rdoUpdate.Checked = True
            Harness.Invoke(f, "btnCompile_Click", Nothing, EventArgs.Empty)
            ' For Users the generated update ends by matching on the SNo column.
            Assert.EndsWith("WHERE" & vbCrLf & "SNo = @SNo", f.txtDisplay.Text)
            Harness.Invoke(f, "btnClasses_Click", Nothing, EventArgs.Empty)
            ' The class generator emits one Dim per column with the column's .NET type, here
            ' System.DateTime for LastLogonDate.
            Assert.Contains("Dim LastLogonDate as System.DateTime", f.txtDisplay.Text)
            ' Successful compiles raise no message, so only these three are seen, in this order.
            Assert.Equal({"Please Fill Both TextBoxes ", "Table Name not Found , Please Verify.", "Sucessfully saved"}, h.Seen.ToArray)
        End Using
    End Sub

    <Fact>
    Public Sub PickersSearchAndHandBackTheirPick()
        Using h As New Harness()
            Dim d As New frmLOV_Department With {.LovSelectionType = frmLOV_Department.enmLovType.MULTIPLE} : d.Show()
            d.SearchValues("ADMIN")
            d.grd.CurrentCell = d.grd(1, 0)
            ' The same row is added to the final grid twice, yet the result holds one quoted name,
            ' so a repeated pick doesn't duplicate.
            Harness.Invoke(d, "GetDataInFinalGrid") : Harness.Invoke(d, "GetDataInFinalGrid")
            Harness.Invoke(d, "GetResult")
            Assert.Equal("'ADMINISTRATION'", d.propDeptName)
            Dim t As New frmLOV_DB_Tables : t.Show()
            ' A partial table name is enough for the table picker to find DepartmentMaster.
            t.txtTableName.Text = "Depart" : t.SearchValues()
            t.grd.CurrentCell = t.grd(1, 0) : Harness.Invoke(t, "GetResult")
            Assert.Equal("DepartmentMaster", t.propTableName)
            Dim m As New frmLOV_GalMenus : m.Show()
            m.txtFormName.Text = "Group Master" : m.SearchValues()
            m.grd.CurrentCell = m.grd(1, 0) : Harness.Invoke(m, "GetResult")
            ' The menu picker hands back the MenuMasterID of the picked form.
            Assert.Equal(CInt(Harness.Scalar("SELECT MenuMasterID FROM MenuMaster WHERE ObjectName = 'frmGroupMaster'")), m.propID)
            ' A pick from the modal picker of a screen fills its box and leaves the screen usable.
            Dim host As New frmUserMaster : host.Show()
            ' The ellipsis button opens the picker modally and blocks; this timer ticks inside
            ' that modal loop, waits until the picker is visible, stops itself so the pick happens
            ' once, then picks admin so the button call returns.
            Dim tmr As New Timer With {.Interval = 100}
            AddHandler tmr.Tick, Sub()
                                     Dim u = Application.OpenForms.OfType(Of frmLOV_Users).FirstOrDefault
                                     If u Is Nothing OrElse Not u.Visible Then Return
                                     tmr.Stop()
                                     u.SearchValues("admin") : u.grd.CurrentCell = u.grd(1, 0) : Harness.Invoke(u, "GetResult")
                                 End Sub
            tmr.Start()
            Harness.Invoke(host.LovUsers, "btnElps_Click", Nothing, EventArgs.Empty)
            Assert.Equal("admin", host.LovUsers.GAL_Text)
            ' After the modal picker is done, the host form is enabled again.
            Assert.True(host.Enabled)
        End Using
    End Sub
End Class
