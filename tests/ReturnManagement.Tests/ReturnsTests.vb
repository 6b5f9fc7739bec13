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

    ''' <summary>
    ''' Type index 3 matches the invoice tests. Column 2 is ticked on the rows whose column 6 holds
    ''' one of the given return type keys.
    ''' </summary>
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
            ' Each list item is a DataRowView, and an item is ticked when its SNo is one of the
            ' given keys.
            If vIDs.Contains(CInt(CType(lst.Items(i), DataRowView)("SNo"))) Then lst.SetItemChecked(i, True)
        Next
    End Sub

    ''' <summary>
    ''' Compares the cell text row by row and returns -1 when no row matches.
    ''' </summary>
    Private Shared Function RowOf(grd As DataGridView, vCol As Integer, vText As String) As Integer
        For Each r As DataGridViewRow In grd.Rows
            If Convert.ToString(r.Cells(vCol).Value) = vText Then Return r.Index
        Next
        Return -1
    End Function

    Private Shared Sub ClickSave(f As frmPendingList, vRow As Integer)
        ' A click on column 12 is the row's save action in the pending grid.
        Harness.Invoke(f, "grd_CellMouseClick", f.grd, New DataGridViewCellMouseEventArgs(12, vRow, 0, 0, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)))
    End Sub

    ' The instalment dates have equal day and month, so they read the same month first or day first.
    Private Shared Sub SaveAdvanceTax(vCompanyID As Integer, vTax As String, vQ1Deposit As String)
        Dim f As New frmAdvanceTaxEntry : f.Show()
        ' EditVoucher, given a company key, loads that company's advance tax details before the
        ' figures are typed over them.
        f.EditVoucher(vCompanyID)
        f.txtCSale.Text = "500000" : f.txtCGrossProfit.Text = "100000" : f.txtCNetProfit.Text = "50000"
        f.txtCAdvanceTax.Text = vTax : f.txtQ1Deposite.Text = vQ1Deposit : f.txtQ1BSRCode.Text = "0510308"
        f.txtQ1Date.Text = "06/06/" & Date.Today.Year : f.txtQ2Date.Text = "09/09/" & Date.Today.Year
        f.txtQ3Date.Text = "12/12/" & Date.Today.Year : f.txtQ4Date.Text = "03/03/" & Date.Today.Year
        Harness.Invoke(f, "cmdSave_Click", Nothing, EventArgs.Empty)
        f.Close()
    End Sub

    ' Runs an export as its menu does, into a folder of the test's own, and returns the text of the
    ' file written (a PDF's shown strings run together). Opening the file afterwards fails where
    ' no program is registered for it, the file being written by then.
    Friend Shared Function Export(f As Form, vHandler As String, vPattern As String) As String
        ' A folder for this run. The trailing slash is needed because the application appends file
        ' names straight onto these paths.
        Dim vFolder As String = Path.Combine(Path.GetTempPath(), "ReturnsTests" & Key) & "/"
        Connection.tempPathForPdf = vFolder : Connection.tempPathForExcel = vFolder
        Directory.CreateDirectory(vFolder)
        ' Emptying the folder first means Single below finds only this export's file; it throws if
        ' there is none or more than one.
        Array.ForEach(Directory.GetFiles(vFolder), Sub(x) File.Delete(x))
        Try
            ' Only a Win32Exception, raised when the written file is opened, is tolerated; any
            ' other failure propagates.
            Harness.Invoke(f, vHandler, Nothing, EventArgs.Empty)
        Catch ex As Reflection.TargetInvocationException When TypeOf ex.InnerException Is ComponentModel.Win32Exception
        End Try
        Dim vFile As String = Directory.GetFiles(vFolder, vPattern).Single
        ' Text exports such as the .xls are returned unchanged, and PDFs are read below.
        If Not File.ReadAllText(vFile).StartsWith("%PDF") Then Return File.ReadAllText(vFile)
        Dim pdf As New iTextSharp.text.pdf.PdfReader(vFile)
        ' Each page's raw content stream is turned into text one byte per character, and the pages
        ' are joined in order.
        Dim vContent = String.Concat(Enumerable.Range(1, pdf.NumberOfPages).Select(Function(n) Text.Encoding.GetEncoding(28591).GetString(pdf.GetPageContent(n))))
        ' Only the strings drawn by the Tj operator are kept and run together, so a value split
        ' across several operators still reads as one piece.
        Return String.Concat(From m In Text.RegularExpressions.Regex.Matches(vContent, "\((.*?)\)Tj").Cast(Of Text.RegularExpressions.Match) Select m.Groups(1).Value)
    End Function

    <Fact>
    Public Sub PendingListShowsReturnsDueWithin30DaysAndAnAcknowledgementSchedulesTheNextPeriod()
        Using h As New Harness()
            ' Ten days out falls inside the 30-day window, while the ITR due in 45 days falls
            ' outside it.
            Dim due As Date = Date.Today.AddDays(10)
            Dim gst = NewReturnType("GST " & Key, "Monthly", due)
            Dim tds = NewReturnType("TDS " & Key, "Quarterly", due)
            Dim itr = NewReturnType("ITR " & Key, "Yearly", Date.Today.AddDays(45))
            Dim grp = NewGroup("Pending " & Key)
            ' The first company files GST and ITR and the second files TDS, both in a new group,
            ' so the group filter shows only these.
            Dim a = NewCompany("Anil " & Key, "PA" & Key & "K", grp, gst, itr)
            Dim b = NewCompany("Bina " & Key, "PB" & Key & "K", grp, tds)

            Dim f As New frmPendingList : f.Show()
            CheckReturns(f.lstReturns, gst, tds, itr)
            f.LovGroup1.GAL_Tag = grp
            f.cboStatus.SelectedIndex = 1
            Harness.Invoke(f, "cmdShow_Click", Nothing, EventArgs.Empty)
            ' Column 8 holds the return name, and rows with no name are skipped.
            Dim shown = (From r As DataGridViewRow In f.grd.Rows Where Convert.ToString(r.Cells(8).Value) <> "" Select CStr(r.Cells(8).Value)).ToList
            ' ITR is absent because 45 days is beyond the window.
            Assert.Equal({"GST " & Key, "TDS " & Key}, shown)

            Dim rGst = RowOf(f.grd, 8, "GST " & Key)
            ' Earlier messages are cleared so only the two validation messages from the next saves
            ' are checked.
            h.Seen.Clear()
            ClickSave(f, rGst)
            f.grd.Item(10, rGst).Value = "ACK" & Key
            ' 31 February cannot be parsed as a date, so this save is refused as invalid.
            f.grd.Item(11, rGst).Value = "31-Feb-" & due.Year
            ClickSave(f, rGst)
            Assert.Equal({"Acknowladgement No Can't blank", "Invalid Date..."}, h.Seen)
            ' Neither refused save wrote an acknowledgement number.
            Assert.Equal(0, Harness.Scalar("SELECT COUNT(*) FROM CompanyReturnDetails WHERE AcknowladgeNo <> '' AND CompID = " & a))

            f.grd.Item(11, rGst).Value = Format(Date.Today, "dd-MMM-yyyy")
            ClickSave(f, rGst)
            Dim rTds = RowOf(f.grd, 8, "TDS " & Key)
            f.grd.Item(10, rTds).Value = "ACKQ" & Key
            f.grd.Item(11, rTds).Value = Format(Date.Today, "dd-MMM-yyyy")
            ClickSave(f, rTds)
            Assert.Equal("ACK" & Key, Harness.Scalar("SELECT AcknowladgeNo FROM CompanyReturnDetails WHERE CompID = " & a & " AND ReturnTypeID = " & gst & " AND AcknowladgeNo <> ''"))
            ' Filing keeps the acknowledged row and adds a blank one for the next period. A
            ' monthly return moves its due date forward one month and a quarterly one moves three.
            Assert.Equal(due.AddMonths(1), CDate(Harness.Scalar("SELECT DueDate FROM CompanyReturnDetails WHERE CompID = " & a & " AND ReturnTypeID = " & gst & " AND AcknowladgeNo = ''")))
            Assert.Equal(due.AddMonths(3), CDate(Harness.Scalar("SELECT DueDate FROM CompanyReturnDetails WHERE CompID = " & b & " AND ReturnTypeID = " & tds & " AND AcknowladgeNo = ''")))
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub PendingAmountListShowsTheAmountsOfFiledReturns()
        Using h As New Harness()
            Dim due As Date = Date.Today.AddDays(3)
            Dim vat = NewReturnType("VAT " & Key, "Half-Yearly", due)
            Dim grp = NewGroup("Amount " & Key)
            Dim d = NewCompany("Deepa " & Key, "PD" & Key & "K", grp, vat)
            NewCompany("Esha " & Key, "PE" & Key & "K", grp, vat)
            Dim p As New frmPendingList : p.Show()
            CheckReturns(p.lstReturns, vat) : p.LovGroup1.GAL_Tag = grp
            Harness.Invoke(p, "cmdShow_Click", Nothing, EventArgs.Empty)
            Dim r = RowOf(p.grd, 4, "PD" & Key & "K")
            p.grd.Item(10, r).Value = "ACKH" & Key : p.grd.Item(11, r).Value = Format(Date.Today, "dd-MMM-yyyy")
            ClickSave(p, r)
            p.Close()
            ' The half-yearly return's next row is due six months after the filed one.
            Assert.Equal(due.AddMonths(6), CDate(Harness.Scalar("SELECT DueDate FROM CompanyReturnDetails WHERE CompID = " & d & " AND AcknowladgeNo = ''")))

            Dim f As New frmPendingAmountList : f.Show()
            h.Seen.Clear()
            Harness.Invoke(f, "cmdShow_Click", Nothing, EventArgs.Empty)
            ' With no return and no group chosen, Show refuses with a single message.
            Assert.Equal("Select Location from list", h.Seen.Single)
            CheckReturns(f.lstReturns, vat) : f.LovGroup1.GAL_Tag = grp
            Harness.Invoke(f, "cmdShow_Click", Nothing, EventArgs.Empty)
            ' Only the filed company's row has a return name, and the company that has not filed
            ' is not listed.
            Dim rows = (From x As DataGridViewRow In f.grd.Rows Where Convert.ToString(x.Cells(8).Value) <> "").ToList
            Assert.Equal("PD" & Key & "K", rows.Single.Cells(4).Value)
            ' Column 10 shows the return type's fee of 750 as the amount.
            Assert.Equal(750D, CDec(rows.Single.Cells(10).Value))
            ' The .xls export is tab-separated text, with the PAN and the return name in adjacent
            ' columns.
            Assert.Contains("PD" & Key & "K" & vbTab & "VAT " & Key, Export(f, "ExportToExcelToolStripMenuItem_Click", "Elririo*.xls"))
            Assert.Contains("PD" & Key & "K", Export(f, "ViewPDFToolStripMenuItem_Click", "DataGridViewExport.pdf"))
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub AdvanceTaxEntrySavesTheInstalmentsShowsThemAgainAndPrintsThem()
        Using h As New Harness()
            Dim c = NewCompany("Chetan " & Key, "PC" & Key & "K", NewGroup("Entry " & Key))
            Dim f As New frmAdvanceTaxEntry : f.Show()
            f.EditVoucher(c)
            ' With the Q1 date empty, Save raises a message other than the saved one and writes
            ' nothing.
            f.txtCAdvanceTax.Text = "10000" : f.txtQ1Deposite.Text = "1500" : f.txtQ1Date.Text = ""
            h.Seen.Clear()
            Harness.Invoke(f, "cmdSave_Click", Nothing, EventArgs.Empty)
            Assert.DoesNotContain("Data Saved Sucessfully.", h.Seen.Single)
            Assert.Equal(0, Harness.Scalar("SELECT COUNT(*) FROM AdvanceTaxDetails WHERE CompanyID = " & c))
            ' A new row's save clears the form, and what is typed next is no second row for the company.
            f.txtQ1Date.Text = "06/06/" & Date.Today.Year : f.txtQ2Date.Text = "09/09/" & Date.Today.Year
            f.txtQ3Date.Text = "12/12/" & Date.Today.Year : f.txtQ4Date.Text = "03/03/" & Date.Today.Year
            Harness.Invoke(f, "cmdSave_Click", Nothing, EventArgs.Empty)
            f.txtCAdvanceTax.Text = "2000"
            Harness.Invoke(f, "cmdSave_Click", Nothing, EventArgs.Empty)
            ' Still one row for the company after both saves.
            Assert.Equal(1, Harness.Scalar("SELECT COUNT(*) FROM AdvanceTaxDetails WHERE CompanyID = " & c))

            ' Reopening by company and saving updates the existing row rather than adding one.
            SaveAdvanceTax(c, "10000", "1500")
            Dim g As New frmAdvanceTaxEntry : g.Show()
            g.EditVoucher(c)
            Assert.True(Val(g.txtID.Text) > 0)
            Assert.Equal("0510308", g.txtQ1BSRCode.Text)
            ' From a tax of 10000 the screen shows 1500 for Q1 and 3000 for Q2, that is 15% and
            ' 30% of the tax.
            Assert.Equal({"10000", "1500", "3000", "1500"}, {Val(g.txtCAdvanceTax.Text).ToString, Val(g.txtQ1Deposite.Text).ToString, Val(g.txtQ2Amount.Text).ToString, Val(g.txtQ1Amount.Text).ToString})

            ' Print opens the print options dialog, and the timer presses PDF on any open one at
            ' each tick.
            Dim t As New Timer With {.Interval = 50}
            AddHandler t.Tick, Sub()
                                   For Each o In Application.OpenForms.OfType(Of frmPrintOptions).ToList
                                       Harness.Invoke(o, "cmdPDF_Click", Nothing, EventArgs.Empty)
                                   Next
                               End Sub
            t.Start()
            Dim vText = Export(g, "PrintToolStripMenuItem_Click", "AdvanceTax*.pdf")
            t.Dispose()
            Assert.Contains("PC" & Key & "K", vText)
            Assert.Contains("10000", vText)
            f.Close() : g.Close()
        End Using
    End Sub

    <Fact>
    Public Sub AdvanceTaxListShowsCompaniesWithAnAdvanceTaxReturnAndTheirInstalments()
        Using h As New Harness()
            ' Reuses an existing ADVANCE TAX return type, or creates one when MAX finds none and
            ' ISNULL gives 0.
            Dim adv As Integer = Harness.Scalar("SELECT ISNULL(MAX(SNo), 0) FROM ReturnTypeMaster WHERE ReturnName = 'ADVANCE TAX'")
            If adv = 0 Then adv = NewReturnType("ADVANCE TAX", "Quarterly", Date.Today)
            Dim grp = NewGroup("Tax " & Key)
            Dim c = NewCompany("Farid " & Key, "PF" & Key & "K", grp, adv)
            ' The second company has no advance tax return, so it must not appear in the list.
            NewCompany("Gita " & Key, "PG" & Key & "K", grp)
            SaveAdvanceTax(c, "20000", "3000")

            Dim f As New frmAdvanceTaxList : f.Show()
            f.LovGroup1.GAL_Tag = grp
            Harness.Invoke(f, "cmdShow_Click", Nothing, EventArgs.Empty)
            Assert.Equal(1, f.grd.Rows.Cast(Of DataGridViewRow).Count(Function(x) Not x.IsNewRow))
            ' With a tax of 20000, the 3000.00 and 6000.00 are 15% and 30% of it, and 17000.00 is
            ' 20000 less the 3000 deposited.
            Assert.Equal({"PF" & Key & "K", "20000", "3000.00", "6000.00", "17000.00"},
                         {f.grd.Item(4, 0).Value, Val(f.grd.Item(17, 0).Value).ToString, f.grd.Item(18, 0).Value, f.grd.Item(20, 0).Value, f.grd.Item(26, 0).Value})
            Assert.Contains("PF" & Key & "K", Export(f, "ExportToExcelToolStripMenuItem_Click", "Elririo*.xls"))
            Assert.Contains("PF" & Key & "K", Export(f, "ViewPDFToolStripMenuItem_Click", "DataGridViewExport.pdf"))

            ' Unticking row 4 of the column chooser and ending the edit hides the main grid's Pan
            ' column.
            f.grdCols.Item(0, 4).Value = False
            Harness.Invoke(f, "grdCols_CellEndEdit", f.grdCols, New DataGridViewCellEventArgs(0, 4))
            Assert.False(f.grd.Columns("Pan").Visible)
            Harness.Invoke(f, "SaveLayoutToolStripMenuItem_Click", Nothing, EventArgs.Empty)
            ' Saving the layout writes one GridSettings row per column, 27 for this grid, under
            ' the current user.
            Assert.Equal(27, Harness.Scalar("SELECT COUNT(*) FROM GridSettings WHERE FormName = 'frmAdvanceTaxList' AND UserID = " & Connection.CURRENT_USER_ID))
            Harness.Invoke(f, "ResetLayoutToolStripMenuItem_Click", Nothing, EventArgs.Empty)
            ' After reset no GridSettings rows remain for this form under any user.
            Assert.Equal(0, Harness.Scalar("SELECT COUNT(*) FROM GridSettings WHERE FormName = 'frmAdvanceTaxList'"))

            h.Seen.Clear()
            ' This PAN matches only the company without an advance tax return, so nothing is shown
            ' and the message appears once.
            f.txtPAN.Text = "PG" & Key
            Harness.Invoke(f, "cmdShow_Click", Nothing, EventArgs.Empty)
            Assert.Equal("There is no data", h.Seen.Single)
            f.Close()
        End Using
    End Sub

    ' Answers the dialog of that title, once it opens, with the handler given.
    Private Shared Function Answer(vTitle As String, vAnswer As Action(Of Form)) As Timer
        ' The timer is returned so the caller can see it stopped, meaning the dialog did open.
        ' DialogResult OK is set after the handler runs, which closes the dialog.
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               Dim d = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(x) x.Text = vTitle AndAlso x.Visible)
                               If d IsNot Nothing Then t.Stop() : vAnswer(d) : d.DialogResult = DialogResult.OK
                           End Sub
        t.Start()
        Return t
    End Function

    <Fact>
    Public Sub RecordListMakesTheAssesseeFolderListsItsYearsAndFilesAndAddsAnExcelFile()
        Using h As New Harness()
            ' Points the file store at a fresh temporary folder for this run.
            Connection.SERVER_FOLDER_ADDRESS = Path.Combine(Path.GetTempPath(), "ReturnsRecords" & Key)
            Dim grp = NewGroup("Records " & Key)
            Dim c = NewCompany("Hari " & Key, "PH" & Key & "K", grp)
            Dim f As New frmRecordList : f.Show()
            Dim rg = RowOf(f.grdGroup, 1, "Records " & Key)
            f.grdGroup.CurrentCell = f.grdGroup.Item(1, rg)
            ' Clicking the group row fills grd with that group's companies, with the PAN in column
            ' 2.
            Harness.Invoke(f, "grdGroup_CellMouseClick", f.grdGroup, New DataGridViewCellMouseEventArgs(1, rg, 0, 0, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)))
            Assert.Equal("PH" & Key & "K", f.grd.Item(2, 0).Value)
            f.grd.CurrentCell = f.grd.Item(1, 0)
            ' An assessee's folder is the store, then the group key, then the company key.
            Dim vAssessee As String = Path.Combine(Connection.SERVER_FOLDER_ADDRESS, grp.ToString, c.ToString)
            ' Clicking the company row makes its folder when it does not exist.
            Harness.Invoke(f, "grd_CellMouseClick", f.grd, New DataGridViewCellMouseEventArgs(1, 0, 0, 0, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)))
            Assert.True(Directory.Exists(vAssessee))
            Directory.CreateDirectory(Path.Combine(vAssessee, "2026-27"))
            File.WriteAllText(Path.Combine(vAssessee, "2026-27", "ITR.txt"), "filed")
            ' Clicking again lists the year folder just made.
            Harness.Invoke(f, "grd_CellMouseClick", f.grd, New DataGridViewCellMouseEventArgs(1, 0, 0, 0, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)))
            Assert.Equal("2026-27", f.lstyears.Items(0).ToString)
            f.lstyears.SelectedIndex = 0
            ' Choosing the year lists its files in grdFiles, with the file name in column 1.
            Harness.Invoke(f, "lstyears_Click", f.lstyears, EventArgs.Empty)
            Assert.Equal("ITR.txt", f.grdFiles.Item(1, 0).Value)

            h.Seen.Clear()
            ' An empty file name is refused with the "Invalid Name" message.
            Dim t = Answer("Enter File Name", Sub(d) d.Controls.OfType(Of TextBox).Single.Text = "")
            Harness.Invoke(f, "NewExcelFileToolStripMenuItem_Click", Nothing, EventArgs.Empty)
            Assert.Equal("Invalid Name", h.Seen.First)
            t = Answer("Enter File Name", Sub(d) d.Controls.OfType(Of TextBox).Single.Text = "Ledger")
            ' A valid name makes Ledger.xls in the chosen year's folder.
            Harness.Invoke(f, "NewExcelFileToolStripMenuItem_Click", Nothing, EventArgs.Empty)
            Assert.True(File.Exists(Path.Combine(vAssessee, "2026-27", "Ledger.xls")))

            ' The scan window must open on the record list's current path; the timer checks this
            ' and then closes the window.
            t = Answer("frmScanDocuments", Sub(d)
                                                Assert.Equal(f.lblCurrentPath.Text, CType(d, frmScanDocuments).lblPath.Text)
                                            End Sub)
            Harness.Invoke(f, "cmdScanDocuments_Click", Nothing, EventArgs.Empty)
            ' The timer has stopped only if the scan window opened.
            Assert.False(t.Enabled)
            f.Close()
            ' Removes the temporary store along with the folders made in it.
            Directory.Delete(Connection.SERVER_FOLDER_ADDRESS, True)
        End Using
    End Sub

    <Fact>
    Public Sub ScanDocumentsScansTheFeederAndSavesThePagesAsOnePdf()
        Using h As New Harness()
            Connection.SERVER_FOLDER_ADDRESS = Path.Combine(Path.GetTempPath(), "ReturnsScans" & Key)
            Directory.CreateDirectory(Connection.SERVER_FOLDER_ADDRESS)
            ' Scanned pages are written under the account path, which is set to the temporary
            ' store.
            Connection.Current_Scan_Account_Path = Connection.SERVER_FOLDER_ADDRESS
            Dim f As New frmScanDocuments : f.Show()
            ' Exactly one device is listed.
            Assert.Equal("Stand-in Scanner", f.lstDevicelist.Items.Cast(Of String).Single)
            Harness.Invoke(f, "cmdScanDocuments_Click", Nothing, EventArgs.Empty)
            ' One scan from the feeder yields two pages, each kept as a file on disk.
            Assert.Equal(2, f.lstDocuments.Items.Count)
            Assert.True(File.Exists(CStr(f.lstDocuments.Items(1))), CStr(f.lstDocuments.Items(1)))
            ' Selecting a page loads its image into the picture box.
            f.lstDocuments.SelectedIndex = 0
            Assert.NotNull(f.PictureBox1.Image)
            f.txtFileName.Text = "Return" & Key
            Harness.Invoke(f, "cmdSaveFiles_Click", Nothing, EventArgs.Empty)
            ' Saving writes all the pages into one PDF named from txtFileName, with a .Pdf
            ' extension, in the store; it has two pages.
            Assert.Equal(2, New iTextSharp.text.pdf.PdfReader(Path.Combine(Connection.SERVER_FOLDER_ADDRESS, "Return" & Key & ".Pdf")).NumberOfPages)
            f.Close()
            Directory.Delete(Connection.SERVER_FOLDER_ADDRESS, True)
        End Using
    End Sub
End Class
