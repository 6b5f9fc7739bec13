Imports System.Drawing
Imports ReturnManagement

Public Class MastersTests
    ''' <summary>
    ''' A millisecond time-of-day stamp, made once per run and added to names so this run's rows
    ''' don't collide with rows left by earlier runs.
    ''' </summary>
    Private Shared ReadOnly Key As String = DateTime.Now.ToString("HHmmssfff")

    Private Shared Function Ctl(Of T As Control)(f As Form, vName As String) As T
        ' Searches all nested controls. If no control has the name, indexing the empty result
        ' throws.
        Return CType(f.Controls.Find(vName, True)(0), T)
    End Function

    Private Shared Sub Save(f As Form)
        Harness.Invoke(f, "cmdSave_Click", Nothing, EventArgs.Empty)
    End Sub

    ' Each master as a user works it: a blank name and a repeated name are refused, the row is found
    ' by its ID in the search box, a double-click loads it, Save updates it and Delete removes it.
    <Theory>
    <InlineData("frmAccountantMaster", "AccountantMaster", "txtName", "Please Enter Advocate Name.", "Company Advocate Name cannot be duplicate ...")>
    <InlineData("frmAdvocateMaster", "AdvocateMaster", "txtName", "Please Enter Advocate Name.", "Company Advocate Name cannot be duplicate ...")>
    <InlineData("frmChartedAccountant", "ChartedAccountantMaster", "txtName", "Please Enter Advocate Name.", "Company Advocate Name cannot be duplicate ...")>
    <InlineData("frmGroupMaster", "CompanyGroupMaster", "txtName", "Please Enter Company Group Name.", "Company Group name cannot be duplicate ...")>
    <InlineData("frmBankMaster", "BankMaster", "txtBankName", "Please Enter Bank Name.", "Bank Name cannot be duplicate ...")>
    Public Sub MasterSavesRefusesFindsByIDEditsAndDeletes(vForm As String, vTable As String, vNameBox As String, vBlank As String, vDuplicate As String)
        Using h As New Harness()
            ' The form type is looked up by name in the application's assembly, so one test body
            ' serves all five masters.
            Dim f As Form = CType(Activator.CreateInstance(GetType(mdiNew).Assembly.GetType("ReturnManagement." & vForm)), Form) : f.Show()
            Dim name As TextBox = Ctl(Of TextBox)(f, vNameBox), grd As DataGridView = Ctl(Of DataGridView)(f, "grd")
            ' count tallies both names this run uses: after the rename from A to B exactly one
            ' must remain, and none after delete.
            Dim count = Function() CInt(Harness.Scalar("SELECT COUNT(*) FROM " & vTable & " WHERE Name IN ('A " & Key & "', 'B " & Key & "')"))
            ' Saving with an empty name gives the blank-name message first.
            Save(f)
            name.Text = "A " & Key
            ' These boxes exist only on some masters. Elsewhere Find returns nothing and the loop
            ' sets no text.
            For Each n In {"txtSite", "txtIDTag", "txtPassTag", "txtLoginTag"}
                Array.ForEach(f.Controls.Find(n, True), Sub(c) c.Text = "x")
            Next
            Save(f)
            ' The name is typed again after the first save, and saving it a second time raises the
            ' duplicate message.
            name.Text = "A " & Key : Save(f)
            Dim id As Integer = Harness.Scalar("SELECT SNo FROM " & vTable & " WHERE Name = 'A " & Key & "'")

            ' The ID goes into txtSCourseID, and Enter runs the search, which narrows the grid to
            ' that one row.
            Ctl(Of TextBox)(f, "txtSCourseID").Text = id
            Harness.Invoke(f, "txtSearch_KeyDown", Nothing, New KeyEventArgs(Keys.Enter))
            Assert.Equal(1, grd.Rows.Count)
            ' A double-click on row 0 loads the record and sets txtID, so the next Save updates
            ' the row rather than inserting one.
            Harness.Invoke(f, "grd_CellDoubleClick", grd, New DataGridViewCellEventArgs(1, 0))
            Assert.Equal(CStr(id), Ctl(Of TextBox)(f, "txtID").Text)
            name.Text = "B " & Key : Save(f)
            Assert.Equal("B " & Key, Harness.Scalar("SELECT Name FROM " & vTable & " WHERE SNo = " & id))
            Assert.Equal(1, count())

            Harness.Invoke(f, "grd_CellDoubleClick", grd, New DataGridViewCellEventArgs(1, 0))
            ' The queued Yes confirms the delete prompt, which opens before the deleted message
            ' (answered OK).
            h.Answers.Enqueue(MsgBoxResult.Yes)
            Harness.Invoke(f, "cmdDelete_Click", Nothing, EventArgs.Empty)
            Assert.Equal(0, count())
            ' The full message sequence shows that each step raised exactly one box, in this
            ' order.
            Assert.Equal({vBlank, "Data Saved Sucessfully", vDuplicate, "Data Saved Sucessfully", "Are you sure to Delete this Record ?", "Data Deleted Sucessfully"}, h.Seen.ToArray)
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub ReturnTypeSavesDueDateAndFrequencyAndItsMenuSetsTheGrid()
        Using h As New Harness()
            Dim f As New frmReturnTypeMaster : f.Show()
            f.txtReturnName.Text = "RT " & Key : f.txtDueDate.Value = #1/20/2027# : f.cboType.Text = "Quarterly" : f.txtFees.Text = "750"
            Save(f)
            f.txtReturnName.Text = "RT " & Key : Save(f)
            Dim id As Integer = Harness.Scalar("SELECT SNo FROM ReturnTypeMaster WHERE ReturnName = 'RT " & Key & "'")
            Assert.Equal(#1/20/2027#, CDate(Harness.Scalar("SELECT DueDate FROM ReturnTypeMaster WHERE SNo = " & id)).Date)

            ' Column 5 holds the return type's key, and column 3 shows its frequency.
            Dim row As Integer = f.grd.Rows.Cast(Of DataGridViewRow).Single(Function(r) CInt(r.Cells(5).Value) = id).Index
            Assert.Equal("Quarterly", f.grd(3, row).Value)
            ' The context menu acts on the current cell's row, so the current cell is set first.
            f.grd.CurrentCell = f.grd(1, row)
            Harness.Invoke(f, "HalfYearlyToolStripMenuItem_Click", Nothing, EventArgs.Empty)
            Assert.Equal("Half-Yearly", f.grd(3, row).Value)

            ' A double-click loads the row for editing. Saving that edit closes the form, which is
            ' why it is disposed afterwards.
            Harness.Invoke(f, "grd_CellMouseDoubleClick", f.grd, New DataGridViewCellMouseEventArgs(1, row, 0, 0, New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0)))
            f.cboType.Text = "Yearly" : f.txtFees.Text = "900" : Save(f)
            Assert.True(f.IsDisposed)
            Assert.Equal("Yearly", Harness.Scalar("SELECT ReturnType FROM ReturnTypeMaster WHERE SNo = " & id))
            ' The sum is 900 only if the edit replaced the fee and the refused duplicate left no
            ' second row of 750.
            Assert.Equal(900D, CDec(Harness.Scalar("SELECT SUM(Fees) FROM ReturnTypeMaster WHERE ReturnName = 'RT " & Key & "'")))

            f = New frmReturnTypeMaster : f.Show()
            f.EditVoucher(id)
            ' No Yes is queued, so the harness answers the delete prompt with OK, and the row is
            ' still deleted.
            Harness.Invoke(f, "cmdDelete_Click", Nothing, EventArgs.Empty)
            Assert.Equal(0, CInt(Harness.Scalar("SELECT COUNT(*) FROM ReturnTypeMaster WHERE SNo = " & id)))
            Assert.Equal({"Data Saved Sucessfully.", "Return Name cannot be duplicate ...", "Data Saved Sucessfully.", "Are you sure to Delete this Record ?", "Data Deleted Sucessfully"}, h.Seen.ToArray)
            f.Close()
        End Using
    End Sub

    ' A user allowed to add but not to edit or delete bank rows.
    <Fact>
    Public Sub PermissionLabelsFollowTheUsersRights()
        Using h As New Harness()
            ' User 9001 may add and display but may not edit or delete on frmBankMaster. The form
            ' reads these rights when shown and colours its labels to match.
            Connection.comman_cls_obj.ExecuteNonQuery("INSERT INTO UserManagement (UserID, FormName, AddAllow, EditAllow, DeleteAllow, DisplayAllow) VALUES (9001, 'frmBankMaster', 'Y', 'N', 'N', 'Y')")
            Dim vAdmin As Integer = Connection.CURRENT_USER_ID
            Connection.CURRENT_USER_ID = 9001
            Try
                Dim f As New frmBankMaster : f.Show()
                Assert.Equal({Color.SeaGreen, Color.LightCoral, Color.LightCoral}, {f.lblAdd.ForeColor, f.lblEdit.ForeColor, f.lblDelete.ForeColor})
                ' A nonzero txtID makes Save an edit, which is refused with the edit message.
                f.txtID.Text = "1"
                Save(f)
                Harness.Invoke(f, "cmdDelete_Click", Nothing, EventArgs.Empty)
                Assert.Equal({Connection.RESTRICTED_MESSAGE_EDIT, Connection.RESTRICTED_MESSAGE_DELETE}, h.Seen.ToArray)
                f.Close()
            Finally
                ' Restores the seed user so the tests that follow keep full rights.
                Connection.CURRENT_USER_ID = vAdmin
            End Try
        End Using
    End Sub

    ' The picker opened from a screen's box, as its button opens it: a typed name is saved by Add
    ' New and comes back in the box with its key; the same name again is refused.
    <Theory>
    <InlineData("LovAccountant", "frmLOV_Accountant", "AccountantMaster")>
    <InlineData("LovAdvovate", "frmLOV_Advovates", "AdvocateMaster")>
    <InlineData("LovBank", "frmLOV_BankMaster", "BankMaster")>
    <InlineData("LovChartedAccountant", "frmLOV_ChartedAccountant", "ChartedAccountantMaster")>
    <InlineData("GALLovGroup", "frmLOV_Groups", "CompanyGroupMaster")>
    Public Sub PickerSavesANewNameAndHandsItBack(vLov As String, vForm As String, vTable As String)
        ' The queued answers go to the boxes in the order they open, and any box after them gets
        ' OK.
        Using h As New Harness(MsgBoxResult.Yes, MsgBoxResult.OK, MsgBoxResult.Yes)
            Dim vName As String = "New " & Key
            Dim box As New TextBox
            Dim t As New Timer With {.Interval = 100}
            AddHandler t.Tick, Sub()
                                   ' Waits for the picker by form name and visibility, stops
                                   ' itself, types the name and presses Add New.
                                   Dim p As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.Name = vForm AndAlso x.Visible)
                                   If p Is Nothing Then Return
                                   t.Stop()
                                   p.Controls.Find("txtAgent", True)(0).Text = vName
                                   Try
                                       ' An exception from Add New is caught so the tick can still
                                       ' go on to close the picker.
                                       Harness.Invoke(p, "cmdAddNew_Click", Nothing, EventArgs.Empty)
                                   Catch ex As Exception
                                   End Try
                                   ' If Add New left the picker open, closing it lets the picker
                                   ' method return.
                                   If p.Visible Then p.Close()
                               End Sub
            ' Each picker method takes an enum, passed as its zero value, then the target box and
            ' a zero char.
            Dim m = GetType(Comman_class).GetMethod(vLov)
            For i As Integer = 1 To 2
                box.Text = "" : box.Tag = ""
                t.Start()
                m.Invoke(Connection.comman_cls_obj, {[Enum].ToObject(m.GetParameters(0).ParameterType, 0), box, ChrW(0)})
                If i = 1 Then
                    ' On the first pass the new name comes back in the box's Text and its SNo in
                    ' Tag.
                    Assert.Equal(vName, box.Text)
                    Assert.Equal(CStr(Harness.Scalar("SELECT SNo FROM " & vTable & " WHERE Name = '" & vName & "'")), box.Tag)
                End If
            Next
            ' The second pass with the same name added no row and raised only the refusal message.
            Assert.Equal(1, CInt(Harness.Scalar("SELECT COUNT(*) FROM " & vTable & " WHERE Name = '" & vName & "'")))
            Assert.Equal("Entered Name is already in system.", h.Seen.Last)
        End Using
    End Sub

    <Fact>
    Public Sub PickerGridLayoutIsSavedAndReset()
        Using h As New Harness()
            Dim p As New frmLOV_Groups : p.Show()
            p.grd.Columns(1).Width = 345
            ' Saving stores the column widths for this form, so a new instance reopens with the
            ' column at 345.
            Harness.Invoke(p, "SaveLayoutToolStripMenuItem_Click", Nothing, EventArgs.Empty)
            p.Close()
            p = New frmLOV_Groups : p.Show()
            Assert.Equal(345, p.grd.Columns(1).Width)
            Harness.Invoke(p, "ResetLayoutToolStripMenuItem_Click", Nothing, EventArgs.Empty)
            p.Close()
            p = New frmLOV_Groups : p.Show()
            ' Reset drops the saved layout, and the form's own width of 300 comes back.
            Assert.Equal(300, p.grd.Columns(1).Width)
            p.Close()
        End Using
    End Sub
End Class
