Imports System.IO
Imports ReturnManagement

''' <summary>
''' Drives the company screens end to end: the company master, its search panel, the accountant
''' dashboard, the net banking screen and the list pickers. Each is a real form, worked by setting
''' its controls and calling its event handlers through Harness.Invoke. Each test opens a Harness in
''' a Using block and seeds its own master rows with the helpers below. It then checks both what the
''' screens show and what the database holds. Messages a screen raises are read from h.Seen, and
''' answers to its questions are queued in h.Answers. Every name and PAN carries Key, so this run's
''' rows can be told apart from rows already in the database.
''' </summary>
Public Class CompanyTests
    ''' <summary>
    ''' Nine digits of the time of day; for example, 14:05:09.123 gives 140509123. Being Shared, one
    ''' value serves every test in the class, so each test uses its own prefixes (Grp2, Grp3, PAN
    ''' letters B to O) to stay apart. A letter followed by Key makes a ten-character PAN.
    ''' </summary>
    Private Shared ReadOnly Key As String = DateTime.Now.ToString("HHmmssfff")

    ' A master row of the test's own (group, CA, advocate, accountant, bank), named with Key.
    Private Shared Function NewRow(vTable As String, vName As String) As Integer
        ' Only the Name column is written. The largest SNo with that name is read back, so if the
        ' name already existed, the newest row's number is returned.
        Connection.comman_cls_obj.ExecuteNonQuery("INSERT INTO " & vTable & " (Name) VALUES ('" & vName & "')")
        Return Harness.Scalar("SELECT MAX(SNo) FROM " & vTable & " WHERE Name = '" & vName & "'")
    End Function

    Private Shared Function NewReturn(vName As String, vType As String) As Integer
        ' The return type gets a fixed due date and fees of 750. A ticked return whose date is
        ' left alone keeps that due date, and 750 is the Amount the first test reads back.
        Connection.comman_cls_obj.ExecuteNonQuery("INSERT INTO ReturnTypeMaster (ReturnName, DueDate, ReturnType, Fees) VALUES ('" & vName & "', '2027-07-31', '" & vType & "', 750)")
        Return Harness.Scalar("SELECT MAX(SNo) FROM ReturnTypeMaster WHERE ReturnName = '" & vName & "'")
    End Function

    Private Shared Function RowOf(grd As DataGridView, vCol As Integer, vValue As String) As Integer
        ' Finds the first row whose cell in column vCol reads as vValue; First throws
        ' InvalidOperationException when no row matches. Tick passes an Integer return ID here,
        ' which becomes its string for the comparison.
        Return grd.Rows.Cast(Of DataGridViewRow).First(Function(r) Convert.ToString(r.Cells(vCol).Value) = vValue).Index
    End Function

    ' Ticks a return in the schedule grid with a mouse click on the middle of its tick cell.
    Private Shared Sub Tick(f As frmCompanyMaster, vReturnID As Integer)
        ' Column 2 holds the tick and column 6 the return ID. The rectangle is real only while the
        ' cell is displayed, so the form must be shown and the row on screen. For a cell at X 300
        ' and width 50, integer division puts the click at X 325.
        Dim rc = f.grd.GetCellDisplayRectangle(2, RowOf(f.grd, 6, vReturnID), False)
        Dim e As New MouseEventArgs(MouseButtons.Left, 1, rc.X + rc.Width \ 2, rc.Y + rc.Height \ 2, 0)
        ' Down, up and click are sent in the order a real click makes them, through the grid's own
        ' protected handlers.
        Harness.Invoke(f.grd, "OnMouseDown", e) : Harness.Invoke(f.grd, "OnMouseUp", e) : Harness.Invoke(f.grd, "OnMouseClick", e)
        ' EndEdit commits the ticked value from the editor into the cell, so the save that follows
        ' reads it.
        f.grd.EndEdit()
    End Sub

    ' A company typed into the company master (type Proprietor) and saved, with a return ticked when given.
    Private Shared Function NewCompany(vName As String, vPan As String, vGroupID As Integer, Optional vMore As Action(Of frmCompanyMaster) = Nothing, Optional vReturnID As Integer = 0) As Integer
        ' Showing the form creates its controls, which Tick needs for cell rectangles.
        Dim f As New frmCompanyMaster : f.Show()
        ' Index 0 is the Proprietor type, which the second test shows is refused without a GSTIN.
        f.cboType.SelectedIndex = 0
        f.txtPersonName.Text = vName : f.txtCompanyName.Text = vName & " Traders"
        ' The GSTIN is 03, then the PAN, then 1Z5; with a ten-character PAN that makes fifteen
        ' characters, which the save accepts.
        f.txtPanNo.Text = vPan : f.txtGSTIN.Text = "03" & vPan & "1Z5"
        f.LovGroup.GAL_Tag = vGroupID
        ' vMore sets extra fields after the required ones, and before the tick and the save.
        If vMore IsNot Nothing Then vMore(f)
        If vReturnID > 0 Then Tick(f, vReturnID)
        ' The save handler is called directly. The new company is then found by its PAN, the value
        ' each test makes unique.
        Harness.Invoke(f, "cmdSave_Click", Nothing, EventArgs.Empty)
        f.Close()
        Return Harness.Scalar("SELECT SNo FROM CompanyMaster WHERE Pan = '" & vPan & "'")
    End Function

    ' Runs vAct on the dialog of type T once it is open (the dialogs are modal).
    Private Shared Sub WhenOpen(Of T As Form)(vAct As Action(Of T))
        ' A WinForms timer ticks on the UI thread every 100 ms, and it keeps ticking while a modal
        ' dialog runs its own message loop. That lets vAct run while the call that opened the
        ' dialog is still blocked, so WhenOpen must be called before that call.
        Dim tmr As New Timer With {.Interval = 100}
        AddHandler tmr.Tick, Sub()
                                 Dim d = Application.OpenForms.OfType(Of T).FirstOrDefault
                                 ' A dialog that exists but is not yet visible is skipped until a
                                 ' later tick.
                                 If d Is Nothing OrElse Not d.Visible Then Return
                                 ' Stopping before vAct makes the action run once, even if it
                                 ' pumps messages while later ticks fall due.
                                 tmr.Stop()
                                 vAct(d)
                             End Sub
        tmr.Start()
    End Sub

    ' A picker answered with the first row its search for vText lists.
    Private Shared Sub Pick(p As Form, txt As TextBox, grd As DataGridView, vText As String)
        ' The search runs on the typed text; making column 1 of row 0 current and calling
        ' GetResult hands back the first listed row. If nothing was found, grd(1, 0) throws
        ' because row 0 does not exist.
        txt.Text = vText : Harness.Invoke(p, "SearchValues")
        grd.CurrentCell = grd(1, 0) : Harness.Invoke(p, "GetResult")
    End Sub

    ' The screens a panel opens are hosted in the main window, shown as the program shows it.
    Private Shared Sub ShowMainWindow()
        ' This uses the default instance from My.Forms, the same set from which the tests later
        ' read the company master that an edit opens.
        Global.ReturnManagement.My.MyProject.Forms.mdiNew.Show()
    End Sub

    Private Shared Function Names(grd As DataGridView, vCol As Integer) As String()
        ' Skips the grid's new-row placeholder, so only data rows are listed, in grid order.
        Return (From r As DataGridViewRow In grd.Rows Where Not r.IsNewRow Select Convert.ToString(r.Cells(vCol).Value)).ToArray
    End Function

    ' Exports a grid to PDF as its menu does and returns the PDF's shown strings run together.
    ' Opening the file afterwards fails where no program is registered for it.
    Private Shared Function ExportPdf(f As Form) As String
        ' One folder per Key under the temp path. The trailing slash matters because the file name
        ' is appended by plain concatenation, and the same folder goes into
        ' Connection.tempPathForPdf.
        Dim vFolder As String = Path.Combine(Path.GetTempPath(), "CompanyTests" & Key) & "/"
        Connection.tempPathForPdf = vFolder
        Directory.CreateDirectory(vFolder)
        ' File.Delete does nothing for a missing file. Removing an earlier export ensures the file
        ' read below was written by this call.
        File.Delete(vFolder & "DataGridViewExport.pdf")
        Try
            ' Only a Win32Exception wrapped by the reflection call is swallowed; any other failure
            ' of the export still fails the test.
            Harness.Invoke(f, "ViewPDFToolStripMenuItem_Click", Nothing, EventArgs.Empty)
        Catch ex As Reflection.TargetInvocationException When TypeOf ex.InnerException Is ComponentModel.Win32Exception
        End Try
        Dim pdf As New iTextSharp.text.pdf.PdfReader(vFolder & "DataGridViewExport.pdf")
        ' Code page 28591 (ISO-8859-1) maps each byte to one character, so the raw page content
        ' can be searched as text unchanged.
        Dim vContent = String.Concat(Enumerable.Range(1, pdf.NumberOfPages).Select(Function(n) Text.Encoding.GetEncoding(28591).GetString(pdf.GetPageContent(n))))
        ' Takes the literal string before each Tj operator. A name is found only if it is drawn as
        ' one unbroken string with no escaped parentheses.
        Return String.Concat(From m In Text.RegularExpressions.Regex.Matches(vContent, "\((.*?)\)Tj").Cast(Of Text.RegularExpressions.Match) Select m.Groups(1).Value)
    End Function

    <Fact>
    Public Sub CompanyMasterSavesEveryFieldAndTheTickedReturnsWithTheirFrequencyAndDate()
        Using h As New Harness()
            Dim grp = NewRow("CompanyGroupMaster", "Grp " & Key), ca = NewRow("ChartedAccountantMaster", "CA " & Key)
            Dim adv = NewRow("AdvocateMaster", "Adv " & Key), acc = NewRow("AccountantMaster", "Acc " & Key), bank = NewRow("BankMaster", "Bank " & Key)
            Dim gst = NewReturn("GST " & Key, "Monthly"), itr = NewReturn("ITR " & Key, "Yearly"), tds = NewReturn("TDS " & Key, "Quarterly")
            Dim f As New frmCompanyMaster : f.Show()
            ' Index 1 saves as the Partner type, the first value checked below.
            f.cboType.SelectedIndex = 1
            f.txtPersonName.Text = "Asha " & Key : f.txtCompanyName.Text = "Asha Mills" : f.txtLocalAddress.Text = "1 Mall Road"
            f.txtFatherName.Text = "Ram" : f.txtHusbandName.Text = "Shyam" : f.txtPhoneNo.Text = "98140" : f.txtEmailID.Text = "asha@example.com"
            f.txtAadharCard.Text = "123412341234" : f.txtPanNo.Text = "A" & Key : f.txtTanNo.Text = "LDHA12345B" : f.txtGSTIN.Text = "03A" & Key & "1Z5"
            f.LovGroup.GAL_Tag = grp : f.LovChartedAccountant1.GAL_Tag = ca : f.LovAdvocate1.GAL_Tag = adv : f.Lov_Accountant1.GAL_Tag = acc : f.Lov_Banks1.GAL_Tag = bank
            f.txtBankName.Text = "SBI" : f.txtBankAddress.Text = "Ghumar Mandi" : f.txtBankIFSCCode.Text = "SBIN0001" : f.txtBankAccountNo.Text = "4455" : f.txtBankAccountType.Text = "Current"
            f.txtBankUserID.Text = "asha01" : f.txtBankPassword.Text = "pw1" : f.dtpDOB.Value = New Date(1980, 3, 3) : f.rdoFeMale.Checked = True : f.chkDeActivate.Checked = True
            ' GST and ITR are ticked and TDS is left unticked, so only two return rows may be
            ' written.
            Tick(f, gst) : Tick(f, itr)
            Dim rGst = RowOf(f.grd, 6, gst)
            ' The Quarterly menu acts on the current cell's row, so column 4 of the GST row is
            ' made current first. The saved row then reads Quarterly, although its master type is
            ' Monthly.
            f.grd.CurrentCell = f.grd(4, rGst) : Harness.Invoke(f, "QuarterlyToolStripMenuItem_Click", Nothing, EventArgs.Empty)
            ' The date dialog's pick is written to the row; day and month are equal, so it reads the same either way.
            WhenOpen(Of frmDateSelection)(Sub(d)
                                              d.txtDate.Value = New Date(2027, 5, 5)
                                              Harness.Invoke(d, "cmdSubmit_Click", Nothing, EventArgs.Empty)
                                          End Sub)
            ' Column 3 of the GST row is the date cell. This double-click opens the date dialog
            ' modally, which is why the WhenOpen above is set up first.
            Harness.Invoke(f, "grdStatus_CellDoubleClick", f.grd, New DataGridViewCellEventArgs(3, rGst))
            ' The income and expense grid totals its amount columns.
            f.grdIncomeExpense.Rows.Add(1, "Fees", 5000, "Rent", 1200)
            ' Calling the end-edit handler for the amount column recalculates both totals, shown
            ' with two decimals, so 5000 becomes 5000.00.
            Harness.Invoke(f, "grdIncomeExpense_CellEndEdit", f.grdIncomeExpense, New DataGridViewCellEventArgs(2, 0))
            Assert.Equal({"5000.00", "1200.00"}, {f.txtTotalIncomes.Text, f.txtTotalExpense.Text})

            Harness.Invoke(f, "cmdSave_Click", Nothing, EventArgs.Empty)
            ' Exactly one message: the success text as the form spells it.
            Assert.Equal({"Data Saved Sucessfully."}, h.Seen)
            ' A successful save clears the form, so the three texts joined give an empty string.
            Assert.Equal("", f.txtPersonName.Text & f.txtBankUserID.Text & f.txtGSTIN.Text)
            Assert.False(f.rdoFeMale.Checked)
            Dim ds = Connection.comman_cls_obj.Return_DataSet("SELECT * FROM CompanyMaster WHERE Pan = 'A" & Key & "'")
            Dim r = ds.Tables(0).Rows.Cast(Of DataRow).Single
            ' Each expected value is matched to its column by position in the two arrays. Gender F
            ' comes from the female radio button.
            Assert.Equal({"Partner", "Asha " & Key, "Asha Mills", "1 Mall Road", "Ram", "Shyam", "98140", "asha@example.com", "123412341234", "LDHA12345B", "03A" & Key & "1Z5",
                          "SBI", "Ghumar Mandi", "SBIN0001", "4455", "Current", "asha01", "pw1", "F"},
                         {"Type", "PersonName", "CompanyName", "Address", "FatherName", "HusbandName", "Phone", "Email", "AdharCardNo", "Tan", "Gstin",
                          "BankName", "BankAddress", "BankIFSCCode", "BankAccountNo", "BankAccountType", "BankUserID", "BankPassword", "Gender"}.Select(Function(c) CStr(r(c))))
            ' The picker IDs are stored as given, and the ticked DeActivate box is stored as 1.
            Assert.Equal({grp, ca, adv, acc, bank, 1}, {"GroupID", "CAID", "AdvocateID", "AccountantID", "BankID", "DeActivate"}.Select(Function(c) CInt(r(c))))
            Assert.Equal(New Date(1980, 3, 3), CDate(r("DOB")).Date)
            ' Ordered by ReturnTypeID, so the GST row comes first, since it was created before the
            ' ITR row and numbered lower.
            ds = Connection.comman_cls_obj.Return_DataSet("SELECT ReturnTypeID, ReturnName, ReturnType, DueDate, Amount FROM CompanyReturnDetails WHERE CompID = " & r("SNo") & " ORDER BY ReturnTypeID")
            ' GST keeps the quarterly frequency and the dialog's date. ITR keeps its master's type
            ' and due date. Both carry the master fees of 750.
            Assert.Equal({gst & " GST " & Key & " Quarterly 2027-05-05 750", itr & " ITR " & Key & " Yearly 2027-07-31 750"},
                         ds.Tables(0).Rows.Cast(Of DataRow).Select(Function(x) x(0) & " " & x(1) & " " & x(2) & " " & CDate(x(3)).ToString("yyyy-MM-dd") & " " & CInt(x(4))))
        End Using
    End Sub

    <Fact>
    Public Sub CompanyMasterRefusesNoGroupShortPanShortGstinOrDuplicatePanAndRollsBackAFailedSave()
        Using h As New Harness()
            Dim grp = NewRow("CompanyGroupMaster", "Grp2 " & Key), gst = NewReturn("GST2 " & Key, "Monthly")
            ' A saved company holding PAN B plus Key, used for the duplicate check at the end.
            NewCompany("Dup " & Key, "B" & Key, grp)
            ' Messages from the setup are dropped, so only the refusals below are counted.
            h.Seen.Clear()
            Dim f As New frmCompanyMaster : f.Show()
            f.cboType.SelectedIndex = 0 : f.txtPersonName.Text = "Refused " & Key
            ' No group is chosen, and the group check comes first.
            Harness.Invoke(f, "cmdSave_Click", Nothing, EventArgs.Empty)
            ' Key.Substring(0, 8) plus the letter gives nine characters, one short of a PAN, so
            ' this save stops at the PAN check.
            f.LovGroup.GAL_Tag = grp : f.txtPanNo.Text = "C" & Key.Substring(0, 8)
            Harness.Invoke(f, "cmdSave_Click", Nothing, EventArgs.Empty)
            ' The ten-character PAN passes, but the Proprietor type with no GSTIN typed is
            ' refused.
            f.txtPanNo.Text = "C" & Key
            Harness.Invoke(f, "cmdSave_Click", Nothing, EventArgs.Empty)
            ' An individual needs no GSTIN.
            f.cboType.SelectedIndex = 3 : f.txtPanNo.Text = "B" & Key
            Harness.Invoke(f, "cmdSave_Click", Nothing, EventArgs.Empty)
            ' Each refused save raises one message, in this order.
            Assert.Equal({"Please Select group from the list.", "Invalid Pan No.", "Invalid GSTIN.", "Pan No cannot be duplicate ..."}, h.Seen)
            ' A return row that cannot be written undoes the company row written before it.
            f.txtPanNo.Text = "C" & Key : Tick(f, gst)
            ' Column 3 is the return's date cell. Text that is not a date makes the return row's
            ' write fail after the company row was written.
            f.grd.Item(3, RowOf(f.grd, 6, gst)).Value = "no date"
            Harness.Invoke(f, "cmdSave_Click", Nothing, EventArgs.Empty)
            ' One more message, from the failed save.
            Assert.Equal(5, h.Seen.Count)
            ' No row is found, either from the rolled-back save or from any of the refused saves.
            Assert.Equal(0, Harness.Scalar("SELECT COUNT(*) FROM CompanyMaster WHERE Pan = 'C" & Key & "' OR PersonName = 'Refused " & Key & "'"))
        End Using
    End Sub

    <Fact>
    Public Sub PanelFiltersExportsShowsColumnsAndEditsAndDeletesThroughTheCompanyMaster()
        Using h As New Harness()
            Dim grp = NewRow("CompanyGroupMaster", "Grp3 " & Key), grp2 = NewRow("CompanyGroupMaster", "Grp4 " & Key), itr = NewReturn("ITR3 " & Key, "Yearly")
            ' Dev has the ITR return ticked and Eta shares Dev's group, while Gil is in the second
            ' group, so a group filter must leave Gil out.
            Dim d = NewCompany("Dev " & Key, "D" & Key, grp, , itr), e = NewCompany("Eta " & Key, "E" & Key, grp), g = NewCompany("Gil " & Key, "G" & Key, grp2)
            ShowMainWindow()
            Dim p As New frmPanelCompanyMaster : p.Show()
            p.LovGroup1.GAL_Tag = grp
            ' Column 6 of the panel grid holds the person name.
            Harness.Invoke(p, "cmdShow_Click", Nothing, EventArgs.Empty)
            Assert.Equal({"Dev " & Key, "Eta " & Key}, Names(p.grd, 6))
            Dim pdf = ExportPdf(p)
            Assert.Contains("Dev " & Key, pdf) : Assert.Contains("Eta " & Key, pdf)
            ' Clearing the group filter leaves only the PAN filter in force.
            p.LovGroup1.GAL_ClearData() : p.txtPAN.Text = "E" & Key
            Harness.Invoke(p, "cmdShow_Click", Nothing, EventArgs.Empty)
            Assert.Equal({"Eta " & Key}, Names(p.grd, 6))

            ' The column chooser hides and shows a column; the layout is saved and reset.
            Dim rTan = RowOf(p.grdCols, 1, "Tan")
            ' Column 0 of the chooser is the visibility tick and column 1 the column name. The
            ' change takes effect through the end-edit handler.
            p.grdCols.Item(0, rTan).Value = False
            Harness.Invoke(p, "grdCols_CellEndEdit", p.grdCols, New DataGridViewCellEventArgs(0, rTan))
            Assert.False(p.grd.Columns("Tan").Visible)
            Dim vLayout = "SELECT COUNT(*) FROM GridSettings WHERE FormName = 'frmPanelCompanyMaster' AND UserID = 1"
            Harness.Invoke(p, "SaveLayoutToolStripMenuItem_Click", Nothing, EventArgs.Empty)
            ' Saving writes one GridSettings row per grid column for user 1, hidden ones included;
            ' reset removes them all.
            Assert.Equal(p.grd.ColumnCount, Harness.Scalar(vLayout))
            Harness.Invoke(p, "ResetLayoutToolStripMenuItem_Click", Nothing, EventArgs.Empty)
            Assert.Equal(0, Harness.Scalar(vLayout))

            ' Edit opens the company master loaded with the row; its save updates that row.
            p.txtPAN.Text = "D" & Key
            Harness.Invoke(p, "cmdShow_Click", Nothing, EventArgs.Empty)
            ' Column 1 is the edit link. It fills the default company master instance with the
            ' row, including its ticked returns, which column 2 shows as checked.
            Harness.Invoke(p, "grd_CellDoubleClick", p.grd, New DataGridViewCellEventArgs(1, 0))
            Dim m = Global.ReturnManagement.My.MyProject.Forms.frmCompanyMaster
            Assert.Equal({d.ToString, "Dev " & Key, "Grp3 " & Key}, {m.txtID.Text, m.txtPersonName.Text, m.LovGroup.GAL_Text})
            Assert.True(CBool(m.grd.Item(2, RowOf(m.grd, 6, itr)).Value))
            m.txtCompanyName.Text = "Dev Changed " & Key
            h.Seen.Clear()
            Harness.Invoke(m, "cmdSave_Click", Nothing, EventArgs.Empty)
            Assert.Equal({"Data Saved Sucessfully."}, h.Seen)
            Assert.Equal("Dev Changed " & Key, Harness.Scalar("SELECT CompanyName FROM CompanyMaster WHERE SNo = " & d))
            ' There is still one company with that PAN and one return row, so the save updated the
            ' row in place rather than adding a copy.
            Assert.Equal(1, Harness.Scalar("SELECT COUNT(*) FROM CompanyMaster WHERE Pan = 'D" & Key & "'"))
            Assert.Equal(1, Harness.Scalar("SELECT COUNT(*) FROM CompanyReturnDetails WHERE CompID = " & d))

            ' Delete asks; No keeps the company, Yes removes it with its returns.
            h.Answers.Enqueue(MsgBoxResult.No)
            ' Column 2 is the delete link; the queued No answers its question, so nothing is
            ' removed.
            Harness.Invoke(p, "grd_CellDoubleClick", p.grd, New DataGridViewCellEventArgs(2, 0))
            Assert.Equal(1, Harness.Scalar("SELECT COUNT(*) FROM CompanyMaster WHERE SNo = " & d))
            h.Answers.Enqueue(MsgBoxResult.Yes)
            Harness.Invoke(p, "grd_CellDoubleClick", p.grd, New DataGridViewCellEventArgs(2, 0))
            Assert.Equal(0, Harness.Scalar("SELECT COUNT(*) FROM CompanyMaster WHERE SNo = " & d))
            Assert.Equal(0, Harness.Scalar("SELECT COUNT(*) FROM CompanyReturnDetails WHERE CompID = " & d))
            ' The last message is the panel's empty-result text, since the PAN filter now matches
            ' no company.
            Assert.Equal("There is no data", h.Seen.Last)
            ' The other two companies are untouched.
            Assert.Equal(2, Harness.Scalar("SELECT COUNT(*) FROM CompanyMaster WHERE SNo IN (" & e & ", " & g & ")"))
        End Using
    End Sub

    <Fact>
    Public Sub DashboardCountsCompaniesPerAccountantListsThemAndOpensOneForEdit()
        Using h As New Harness()
            Dim grp = NewRow("CompanyGroupMaster", "Grp5 " & Key), acc = NewRow("AccountantMaster", "Acc5 " & Key)
            ' Kim and Lal get the test's accountant; Mia gets none.
            Dim k = NewCompany("Kim " & Key, "K" & Key, grp, Sub(f) f.Lov_Accountant1.GAL_Tag = acc)
            NewCompany("Lal " & Key, "L" & Key, grp, Sub(f) f.Lov_Accountant1.GAL_Tag = acc)
            NewCompany("Mia " & Key, "M" & Key, grp)
            ShowMainWindow()
            Dim b As New frmCompanyMasterDashboard : b.Show()
            Harness.Invoke(b, "cmdShow_Click", Nothing, EventArgs.Empty)
            Dim rAcc = RowOf(b.grdAccountant, 1, "Acc5 " & Key)
            ' Column 2 of the accountant grid holds how many companies have that accountant.
            Assert.Equal(2, CInt(b.grdAccountant.Item(2, rAcc).Value))
            ' Double-clicking an accountant row lists that accountant's companies in the lower
            ' grid, with names in column 2.
            Harness.Invoke(b, "grdAccountant_CellMouseDoubleClick", b.grdAccountant, New DataGridViewCellMouseEventArgs(1, rAcc, 0, 0, New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0)))
            Assert.Equal({"Kim " & Key, "Lal " & Key}, Names(b.grd, 2))
            ' The 'Not Selected' row lists only the companies with no accountant.
            Dim rNone = RowOf(b.grdAccountant, 1, "Not Selected")
            Harness.Invoke(b, "grdAccountant_CellMouseDoubleClick", b.grdAccountant, New DataGridViewCellMouseEventArgs(1, rNone, 0, 0, New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0)))
            Assert.Contains("Mia " & Key, Names(b.grd, 2)) : Assert.DoesNotContain("Kim " & Key, Names(b.grd, 2))
            ' The accountant is chosen again, so the exports below hold its two companies.
            Harness.Invoke(b, "grdAccountant_CellMouseDoubleClick", b.grdAccountant, New DataGridViewCellMouseEventArgs(1, rAcc, 0, 0, New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0)))
            Dim pdf = ExportPdf(b)
            Assert.Contains("Kim " & Key, pdf) : Assert.Contains("Lal " & Key, pdf)
            ' The spreadsheet export is checked through ReturnsTests.Export, given the menu
            ' handler's name and a file name pattern.
            Dim xls = ReturnsTests.Export(b, "ExportToExcelToolStripMenuItem_Click", "Elririo*.xls")
            Assert.Contains("Kim " & Key, xls) : Assert.Contains("Lal " & Key, xls)
            ' Double-clicking column 2 of the first listed company, Kim, opens it in the company
            ' master for editing.
            Harness.Invoke(b, "grd_CellDoubleClick", b.grd, New DataGridViewCellEventArgs(2, 0))
            Dim m = Global.ReturnManagement.My.MyProject.Forms.frmCompanyMaster
            Assert.Equal({k.ToString, "Acc5 " & Key}, {m.txtID.Text, m.Lov_Accountant1.GAL_Text})
            m.Close()
        End Using
    End Sub

    <Fact>
    Public Sub NetBankingOpensFromThePanelWithTheBankLoginAndStartRaisesNoBox()
        Using h As New Harness()
            Dim grp = NewRow("CompanyGroupMaster", "Grp6 " & Key)
            ' The bank row carries the site and the two field tags that the net banking screen
            ' shows.
            Connection.comman_cls_obj.ExecuteNonQuery("INSERT INTO BankMaster (Name, BankSite, IDTag, PasswordTag) VALUES ('Bank6 " & Key & "', 'http://bank.example/" & Key & "', 'uid', 'pwd')")
            Dim bank = Harness.Scalar("SELECT MAX(SNo) FROM BankMaster WHERE Name = 'Bank6 " & Key & "'")
            NewCompany("Nav " & Key, "N" & Key, grp, Sub(f)
                                                          f.Lov_Banks1.GAL_Tag = bank : f.txtBankUserID.Text = "nav01" : f.txtBankPassword.Text = "pw6"
                                                      End Sub)
            Dim p As New frmPanelCompanyMaster : p.Show()
            p.txtPAN.Text = "N" & Key
            Harness.Invoke(p, "cmdShow_Click", Nothing, EventArgs.Empty)
            ' Column 4 is the net banking link; the newest open net banking form is the one it
            ' opened.
            Harness.Invoke(p, "grd_CellDoubleClick", p.grd, New DataGridViewCellEventArgs(4, 0))
            Dim n = Application.OpenForms.OfType(Of frmNetBanking).Last
            ' The company's bank login, and the bank's site and tags, are all carried onto the
            ' screen.
            Assert.Equal({"Nav " & Key, "http://bank.example/" & Key, "uid", "pwd", "nav01", "pw6"},
                         {n.txtPersonName.Text, n.txtSite.Text, n.txtIDTag.Text, n.txtPassTag.Text, n.txtBankUserID.Text, n.txtBankPassword.Text})
            h.Seen.Clear()
            ' Starting must raise no message at all.
            Harness.Invoke(n, "cmdStart_Click", Nothing, EventArgs.Empty)
            Assert.Empty(h.Seen)
            Harness.Invoke(n, "cmdExit_Click", Nothing, EventArgs.Empty)
        End Using
    End Sub

    <Fact>
    Public Sub PickersSearchAndHandTheirPickToTheScreen()
        Using h As New Harness()
            Dim grp = NewRow("CompanyGroupMaster", "Grp7 " & Key), ca = NewRow("ChartedAccountantMaster", "CA7 " & Key)
            Dim adv = NewRow("AdvocateMaster", "Adv7 " & Key), acc = NewRow("AccountantMaster", "Acc7 " & Key), bank = NewRow("BankMaster", "Bank7 " & Key)
            Dim f As New frmCompanyMaster : f.Show()
            ' Each picker opens modally from its control's ellipsis button, so its answer is
            ' registered first. The pick then fills GAL_Tag with the row ID and GAL_Text with the
            ' name.
            WhenOpen(Of frmLOV_Groups)(Sub(p) Pick(p, p.txtAgent, p.grd, "Grp7 " & Key))
            Harness.Invoke(f.LovGroup, "btnElps_Click", Nothing, EventArgs.Empty)
            WhenOpen(Of frmLOV_ChartedAccountant)(Sub(p) Pick(p, p.txtAgent, p.grd, "CA7 " & Key))
            Harness.Invoke(f.LovChartedAccountant1, "btnElps_Click", Nothing, EventArgs.Empty)
            WhenOpen(Of frmLOV_Advovates)(Sub(p) Pick(p, p.txtAgent, p.grd, "Adv7 " & Key))
            Harness.Invoke(f.LovAdvocate1, "btnElps_Click", Nothing, EventArgs.Empty)
            WhenOpen(Of frmLOV_Accountant)(Sub(p) Pick(p, p.txtAgent, p.grd, "Acc7 " & Key))
            Harness.Invoke(f.Lov_Accountant1, "btnElps_Click", Nothing, EventArgs.Empty)
            WhenOpen(Of frmLOV_BankMaster)(Sub(p) Pick(p, p.txtAgent, p.grd, "Bank7 " & Key))
            Harness.Invoke(f.Lov_Banks1, "btnElps_Click", Nothing, EventArgs.Empty)
            Assert.Equal({grp & " Grp7 " & Key, ca & " CA7 " & Key, adv & " Adv7 " & Key, acc & " Acc7 " & Key, bank & " Bank7 " & Key},
                         {f.LovGroup.GAL_Tag & " " & f.LovGroup.GAL_Text, f.LovChartedAccountant1.GAL_Tag & " " & f.LovChartedAccountant1.GAL_Text,
                          f.LovAdvocate1.GAL_Tag & " " & f.LovAdvocate1.GAL_Text, f.Lov_Accountant1.GAL_Tag & " " & f.Lov_Accountant1.GAL_Text,
                          f.Lov_Banks1.GAL_Tag & " " & f.Lov_Banks1.GAL_Text})
            ' The screen behind a picker is usable again once the pick is made.
            Assert.True(f.Enabled)
            ' The assessee picker finds a company by PAN; a multiple pick hands back each row.
            Dim c = NewCompany("Ori " & Key, "O" & Key, grp)
            ' This picker is shown without a modal call, so Pick is used on it directly.
            Dim a As New frmLOV_Assesse : a.Show()
            ' The search text is a PAN, not a name.
            Pick(a, a.txtAgent, a.grd, "O" & Key)
            Assert.Equal({c.ToString, "Ori " & Key}, {a.propID, a.propAssesseName})
            ' In MULTIPLE mode, rows are collected into a final grid before GetResult.
            Dim g As New frmLOV_Groups With {.LovSelectionType = frmLOV_Groups.enmLovType.MULTIPLE} : g.Show()
            g.txtAgent.Text = "Grp7 " & Key : g.SearchValues()
            ' The same row is added twice, yet the result holds a single entry, with the ID and
            ' name wrapped in single quotes.
            g.grd.CurrentCell = g.grd(1, 0) : Harness.Invoke(g, "GetDataInFinalGrid") : Harness.Invoke(g, "GetDataInFinalGrid")
            Harness.Invoke(g, "GetResult")
            Assert.Equal({"'" & grp & "'", "'Grp7 " & Key & "'"}, {g.propID, g.propGroupName})
            ' Space in a multiple pick whose search found nothing adds no row.
            Dim b As New frmLOV_BankMaster With {.LovSelectionType = frmLOV_BankMaster.enmLovType.MULTIPLE} : b.Show()
            b.txtAgent.Text = "None " & Key : b.SearchValues()
            Harness.Invoke(b, "grd_KeyDown", b.grd, New KeyEventArgs(Keys.Space))
            ' grdDetail, the grid of collected rows, stays empty.
            Assert.Equal(0, b.grdDetail.Rows.Count)
            f.Close() : b.Close()
        End Using
    End Sub
End Class
