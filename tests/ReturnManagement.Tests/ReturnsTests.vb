Imports System.IO
Imports ReturnManagement

Public Class ReturnsTests
    Private Shared ReadOnly Key As String = DateTime.Now.ToString("HHmmssfff")

    ' Return types, a group and companies are saved through their own masters, each name made
    ' unique with Key so the tests need no rows but their own.
    Private Shared Function NewReturnType(vName As String, vType As String, vDue As Date) As Integer
        Dim f As New frmReturnTypeMaster : f.Show()
        f.txtReturnName.Text = vName : f.txtDueDate.Value = vDue : f.cboType.Text = vType : f.txtFees.Text = "750"
        Harness.Invoke(f, "cmdSave_Click", Nothing, EventArgs.Empty)
        f.Close()
        Return Harness.Scalar("SELECT SNo FROM ReturnTypeMaster WHERE ReturnName = '" & vName & "'")
    End Function

    Private Shared Function NewGroup(vName As String) As Integer
        Dim f As New frmGroupMaster : f.Show()
        f.txtName.Text = vName
        Harness.Invoke(f, "cmdSave_Click", Nothing, EventArgs.Empty)
        f.Close()
        Return Harness.Scalar("SELECT SNo FROM CompanyGroupMaster WHERE Name = '" & vName & "'")
    End Function

    Private Shared Function NewCompany(vName As String, vPan As String, vGroupID As Integer, ParamArray vReturnTypeIDs() As Integer) As Integer
        Dim f As New frmCompanyMaster : f.Show()
        f.cboType.SelectedIndex = 3
        f.txtPersonName.Text = vName : f.txtCompanyName.Text = vName & " Traders" : f.txtPanNo.Text = vPan
        f.LovGroup.GAL_Tag = vGroupID
        For Each r As DataGridViewRow In f.grd.Rows
            If vReturnTypeIDs.Contains(CInt(r.Cells(6).Value)) Then r.Cells(2).Value = True
        Next
        Harness.Invoke(f, "cmdSave_Click", Nothing, EventArgs.Empty)
        f.Close()
        Return Harness.Scalar("SELECT SNo FROM CompanyMaster WHERE Pan = '" & vPan & "'")
    End Function

    Private Shared Sub CheckReturns(lst As CheckedListBox, ParamArray vIDs() As Integer)
        For i As Integer = 0 To lst.Items.Count - 1
            If vIDs.Contains(CInt(CType(lst.Items(i), DataRowView)("SNo"))) Then lst.SetItemChecked(i, True)
        Next
    End Sub

    Private Shared Function RowOf(grd As DataGridView, vCol As Integer, vText As String) As Integer
        For Each r As DataGridViewRow In grd.Rows
            If Convert.ToString(r.Cells(vCol).Value) = vText Then Return r.Index
        Next
        Return -1
    End Function

    Private Shared Sub ClickSave(f As frmPendingList, vRow As Integer)
        Harness.Invoke(f, "grd_CellMouseClick", f.grd, New DataGridViewCellMouseEventArgs(12, vRow, 0, 0, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)))
    End Sub

    <Fact>
    Public Sub PendingListShowsReturnsDueWithin30DaysAndAnAcknowledgementSchedulesTheNextPeriod()
        Using h As New Harness()
            Dim due As Date = Date.Today.AddDays(10)
            Dim gst = NewReturnType("GST " & Key, "Monthly", due)
            Dim tds = NewReturnType("TDS " & Key, "Quarterly", due)
            Dim itr = NewReturnType("ITR " & Key, "Yearly", Date.Today.AddDays(45))
            Dim grp = NewGroup("Pending " & Key)
            Dim a = NewCompany("Anil " & Key, "PA" & Key & "K", grp, gst, itr)
            Dim b = NewCompany("Bina " & Key, "PB" & Key & "K", grp, tds)

            Dim f As New frmPendingList : f.Show()
            CheckReturns(f.lstReturns, gst, tds, itr)
            f.LovGroup1.GAL_Tag = grp
            f.cboStatus.SelectedIndex = 1
            Harness.Invoke(f, "cmdShow_Click", Nothing, EventArgs.Empty)
            Dim shown = (From r As DataGridViewRow In f.grd.Rows Where Convert.ToString(r.Cells(8).Value) <> "" Select CStr(r.Cells(8).Value)).ToList
            Assert.Equal({"GST " & Key, "TDS " & Key}, shown)

            Dim rGst = RowOf(f.grd, 8, "GST " & Key)
            h.Seen.Clear()
            ClickSave(f, rGst)
            f.grd.Item(10, rGst).Value = "ACK" & Key
            f.grd.Item(11, rGst).Value = "31-Feb-" & due.Year
            ClickSave(f, rGst)
            Assert.Equal({"Acknowladgement No Can't blank", "Invalid Date..."}, h.Seen)
            Assert.Equal(0, Harness.Scalar("SELECT COUNT(*) FROM CompanyReturnDetails WHERE AcknowladgeNo <> '' AND CompID = " & a))

            f.grd.Item(11, rGst).Value = Format(Date.Today, "dd-MMM-yyyy")
            ClickSave(f, rGst)
            Dim rTds = RowOf(f.grd, 8, "TDS " & Key)
            f.grd.Item(10, rTds).Value = "ACKQ" & Key
            f.grd.Item(11, rTds).Value = Format(Date.Today, "dd-MMM-yyyy")
            ClickSave(f, rTds)
            Assert.Equal("ACK" & Key, Harness.Scalar("SELECT AcknowladgeNo FROM CompanyReturnDetails WHERE CompID = " & a & " AND ReturnTypeID = " & gst & " AND AcknowladgeNo <> ''"))
            Assert.Equal(due.AddMonths(1), CDate(Harness.Scalar("SELECT DueDate FROM CompanyReturnDetails WHERE CompID = " & a & " AND ReturnTypeID = " & gst & " AND AcknowladgeNo = ''")))
            Assert.Equal(due.AddMonths(3), CDate(Harness.Scalar("SELECT DueDate FROM CompanyReturnDetails WHERE CompID = " & b & " AND ReturnTypeID = " & tds & " AND AcknowladgeNo = ''")))
            f.Close()
        End Using
    End Sub
End Class
