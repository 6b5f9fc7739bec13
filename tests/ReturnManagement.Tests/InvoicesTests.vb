Imports System.IO
Imports ReturnManagement

''' <summary>
''' Each test drives the invoice and receipt screens through their private handlers while Harness
''' answers the message boxes, and checks the saved rows with direct SQL.
''' </summary>
Public Class InvoicesTests
    ''' <summary>A return type and an assessee with that return on its schedule, through both masters' Save.</summary>
    Private Shared Function NewAssessee(pan As String) As Integer
        Dim rt As New frmReturnTypeMaster : rt.Show()
        ' The fee of 1000 is the base that the sale invoice test later taxes at 18% to reach
        ' 1180.00.
        rt.txtReturnName.Text = "RT " & pan : rt.cboType.SelectedIndex = 0 : rt.txtFees.Text = "1000"
        Harness.Invoke(rt, "cmdSave_Click", Nothing, EventArgs.Empty) : rt.Close()
        Dim c As New frmCompanyMaster : c.Show()
        ' The group is set by key straight into the picker's tag, so no picker screen opens.
        c.LovGroup.GAL_Tag = "1" : c.cboType.SelectedIndex = 3
        c.txtPersonName.Text = "P " & pan : c.txtPanNo.Text = pan : c.txtEmailID.Text = LCase(pan) & "@example.in"
        ' Only the grid row whose name in column 1 is this test's return type gets column 2
        ' ticked, so the assessee has exactly that return on its schedule.
        For Each r As DataGridViewRow In c.grd.Rows : r.Cells(2).Value = (r.Cells(1).Value = "RT " & pan) : Next
        Harness.Invoke(c, "cmdSave_Click", Nothing, EventArgs.Empty) : c.Close()
        ' The PAN is unique to each test, so it finds the company row just saved.
        Return Harness.Scalar("SELECT SNo FROM CompanyMaster WHERE Pan = '" & pan & "'")
    End Function

    ''' <summary>Runs the report path once, pressing the print options button named.</summary>
    Private Shared Sub Report(button As String, run As Action)
        ' The timer ticks from the message loop while run is still inside the print path. It stops
        ' itself before pressing the button so the button is pressed once, and it is disposed
        ' after run returns.
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               For Each o In Application.OpenForms.OfType(Of frmPrintOptions).ToList
                                   t.Stop() : Harness.Invoke(o, button, Nothing, EventArgs.Empty)
                               Next
                           End Sub
        t.Start() : run() : t.Dispose()
    End Sub

    <Fact>
    Public Sub SaleInvoiceSavesReopensPrintsAndDeletes()
        Using h As New Harness()
            Dim id = NewAssessee("INVSA1111A")
            Dim f As New frmSaleInvoice : f.Show()
            ' NewInvoice fills grdAssesseList, where column 3 holds the company key. The row for
            ' this assessee is clicked to pull its return into the invoice lines.
            f.Lov_Assesse1.GAL_Tag = id : f.NewInvoice(id)
            Dim row = f.grdAssesseList.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells(3).Value = id).Index
            Harness.Invoke(f, "grdAssesseList_CellClick", f.grdAssesseList, New DataGridViewCellEventArgs(0, row))
            f.txtTaxPerc.Text = "18"
            ' The fee of 1000 plus 18% tax is 1000 + 180 = 1180, shown with two decimals.
            Assert.Equal("1180.00", f.txtGrandTotal.Text)
            Harness.Invoke(f, "cmdSave_Click", Nothing, EventArgs.Empty)
            Dim key = Harness.Scalar("SELECT SNo FROM InvoiceMaster WHERE CompID = " & id)
            Assert.Equal(1180D, CDec(Harness.Scalar("SELECT GrandTotal FROM InvoiceMaster WHERE SNo = " & key)))
            ' Saving links the company's return row to the invoice by storing the new invoice key
            ' in its InvoiceID.
            Assert.Equal(CInt(key), CInt(Harness.Scalar("SELECT InvoiceID FROM CompanyReturnDetails WHERE CompID = " & id)))

            ' A second form reloads the saved invoice by key, so its single line comes from the
            ' saved rows.
            Dim g As New frmSaleInvoice : g.Show() : g.EditVoucher(key)
            Assert.Equal(1, g.grd.Rows.Count)
            Report("cmdView_Click", Sub() Harness.Invoke(g, "cmdPrint_Click", Nothing, EventArgs.Empty))
            Dim v = Application.OpenForms.OfType(Of frmViewer).Last
            Assert.Equal(1, CType(v.CR.Controls("ReportRows"), DataGridView).Rows.Count) : v.Close()
            Report("cmdPDF_Click", Sub() Harness.Invoke(g, "cmdPrint_Click", Nothing, EventArgs.Empty))
            ' The PDF name is not fixed, so the newest Invoice*.pdf is taken and its raw text is
            ' searched for the tab-separated total and return name.
            Dim pdf = New DirectoryInfo(tempPathForPdf).GetFiles("Invoice*.pdf").OrderBy(Function(x) x.LastWriteTime).Last
            Assert.Contains(vbTab & "1180.00" & vbTab & "RT INVSA1111A" & vbTab, File.ReadAllText(pdf.FullName))

            Harness.Invoke(g, "cmdDelete_Click", Nothing, EventArgs.Empty)
            Assert.Equal(0, CInt(Harness.Scalar("SELECT COUNT(*) FROM InvoiceMaster WHERE SNo = " & key)))
            ' Delete removes the invoice and sets the return row's InvoiceID back to 0.
            Assert.Equal(0, CInt(Harness.Scalar("SELECT InvoiceID FROM CompanyReturnDetails WHERE CompID = " & id)))
            g.Close()
        End Using
    End Sub

    <Fact>
    Public Sub SaleInvoiceRefusesADuplicateNumberAndWithheldRights()
        Using h As New Harness()
            Dim f As New frmSaleInvoice : f.Show()
            ' A tag of "0" leaves no assessee chosen. Clear_Fields proposes the next invoice
            ' number, which is kept so it can be typed again.
            f.Lov_Assesse1.GAL_Tag = "0" : Harness.Invoke(f, "Clear_Fields")
            Dim no = f.txtInvoiceNo.Text
            Harness.Invoke(f, "cmdSave_Click", Nothing, EventArgs.Empty)
            Dim count = CInt(Harness.Scalar("SELECT COUNT(*) FROM InvoiceMaster"))
            ' Retyping the number just saved must be refused as a duplicate.
            f.txtInvoiceNo.Text = no : Harness.Invoke(f, "cmdSave_Click", Nothing, EventArgs.Empty)
            Assert.Equal("Invoice No cannot be duplicate ...", h.Seen.Last)
            ' The handler reads the rights from the label colour, and LightCoral withholds Add.
            ' Adding 1000 to the number avoids the duplicate message, so the rights message is the
            ' one that shows.
            f.lblAdd.ForeColor = Drawing.Color.LightCoral : f.txtInvoiceNo.Text = no + 1000
            Harness.Invoke(f, "cmdSave_Click", Nothing, EventArgs.Empty)
            Assert.Equal(RESTRICTED_MESSAGE_ADD, h.Seen.Last)
            ' Neither refused save added a row.
            Assert.Equal(count, CInt(Harness.Scalar("SELECT COUNT(*) FROM InvoiceMaster")))
            f.lblDelete.ForeColor = Drawing.Color.LightCoral : Harness.Invoke(f, "cmdDelete_Click", Nothing, EventArgs.Empty)
            Assert.Equal(RESTRICTED_MESSAGE_DELETE, h.Seen.Last)
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub InvoiceListListsOpensAndExports()
        Using h As New Harness()
            Dim id = NewAssessee("INVLS2222B")
            Dim f As New frmSaleInvoice : f.Show()
            f.Lov_Assesse1.GAL_Tag = id : Harness.Invoke(f, "Clear_Fields") : f.NewInvoice(id)
            Dim row = f.grdAssesseList.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells(3).Value = id).Index
            Harness.Invoke(f, "grdAssesseList_CellClick", f.grdAssesseList, New DataGridViewCellEventArgs(0, row))
            Harness.Invoke(f, "cmdSave_Click", Nothing, EventArgs.Empty)
            Dim key = Harness.Scalar("SELECT SNo FROM InvoiceMaster WHERE CompID = " & id)
            Dim l As New frmInvoiceList : l.Show()
            ' The search text is the PAN, and the one invoice found carries its key in column 10.
            l.txtSearchDB.Text = "INVLS2222B" : Harness.Invoke(l, "cmdShow_Click", Nothing, EventArgs.Empty)
            Assert.Equal(1, l.grd.Rows.Count)
            Assert.Equal(CInt(key), CInt(l.grd.Item(10, 0).Value))
            ' A double-click on row 0 opens a new frmSaleInvoice loaded with that invoice, and it
            ' becomes the last form in OpenForms.
            Harness.Invoke(l, "grd_CellMouseDoubleClick", l.grd, New DataGridViewCellMouseEventArgs(1, 0, 0, 0, New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0)))
            Dim opened = Application.OpenForms.OfType(Of frmSaleInvoice).Last
            Assert.Equal(CStr(key), opened.txtInvoiceID.Text)
            Assert.Equal(1, opened.grd.Rows.Count) : opened.Close()
            ' started is set a second early so that a write in the same second still counts as
            ' newer.
            Dim started = Now.AddSeconds(-1)
            ' Any exception from the handler is ignored, because the only check is that the export
            ' file was written again.
            Record.Exception(Sub() Harness.Invoke(l, "ViewPDFToolStripMenuItem_Click", Nothing, EventArgs.Empty))
            Assert.True(File.GetLastWriteTime(tempPathForPdf & "DataGridViewExport.pdf") >= started)
            Harness.Invoke(l, "cmdAdd_Click", Nothing, EventArgs.Empty)
            ' Add uses the project's default frmSaleInvoice instance, so it must be the same
            ' object as the last open one, and it opens with no invoice ID.
            Dim added = Global.ReturnManagement.My.MyProject.Forms.frmSaleInvoice
            Assert.Same(added, Application.OpenForms.OfType(Of frmSaleInvoice).Last)
            Assert.Equal("", added.txtInvoiceID.Text) : added.Close()
            l.Close()
        End Using
    End Sub

    <Fact>
    Public Sub ReceiptVoucherNumbersSavesReopensAndDeletes()
        Using h As New Harness()
            Dim id = NewAssessee("INVRV3333C")
            Dim f As New frmReceiptVoucher : f.Show()
            Harness.Invoke(f, "Clear_Fields")
            ' Clear_Fields proposes the next voucher number, which is read before saving so the
            ' numbering can be checked.
            Dim no = CInt(f.txtVoucherNo.Text)
            f.Lov_Assesse1.GAL_Tag = id : f.txtCashAmount.Text = "500" : f.txtNarration.Text = "ON ACCOUNT"
            Harness.Invoke(f, "cmdSave_Click", Nothing, EventArgs.Empty)
            ' After a save the number moves on to no + 1. The assessee stays set, so the next Save
            ' makes a second row for the same company.
            Assert.Equal(CStr(no + 1), f.txtVoucherNo.Text)
            Harness.Invoke(f, "cmdSave_Click", Nothing, EventArgs.Empty)
            Assert.Equal(2, CInt(Harness.Scalar("SELECT COUNT(*) FROM ReceiptMaster WHERE CompID = " & id)))
            f.Close()

            ' The first voucher is found by its number and reopened.
            Dim key = Harness.Scalar("SELECT SNo FROM ReceiptMaster WHERE VoucherNo = " & no)
            Dim g As New frmReceiptVoucher : g.Show() : g.EditVoucher(key)
            Assert.Equal(CStr(no), g.txtVoucherNo.Text)
            Assert.Equal(500, Val(g.txtCashAmount.Text))
            Assert.Equal("ON ACCOUNT", g.txtNarration.Text)
            Harness.Invoke(g, "cmdDelete_Click", Nothing, EventArgs.Empty)
            Assert.Equal(0, CInt(Harness.Scalar("SELECT COUNT(*) FROM ReceiptMaster WHERE SNo = " & key)))
            ' Only the deleted voucher is gone, and the other one for the assessee remains.
            Assert.Equal(1, CInt(Harness.Scalar("SELECT COUNT(*) FROM ReceiptMaster WHERE CompID = " & id)))
            g.Close()
        End Using
    End Sub

    <Fact>
    Public Sub MailChoiceFillsTheSenderWhosePickerAppendsAndEmptyPartIsRefused()
        Using h As New Harness()
            NewAssessee("INVEM4444D")
            Dim dt As New DataTable : dt.Columns.Add("Line") : dt.Rows.Add("one")
            ' Mail in the print options writes the report to a file and opens frmEmailSender, with
            ' the report title leading the subject.
            Report("cmdMAil_Click", Sub() ShowReportWithDataSet("rptInvoice.rpt", dt, "MailTest"))
            Dim f = Application.OpenForms.OfType(Of frmEmailSender).Last
            Assert.StartsWith("MailTest", f.txtSubject.Text)
            ' Cell (0,0) of the sender's grid holds the attachment path, and that file contains
            ' the data row's text.
            Assert.Contains("one", File.ReadAllText(f.grd.Item(0, 0).Value))

            ' The timer answers the F2 picker: it types the PAN in lower case, presses Enter to
            ' pick, and closes the picker if it is still visible.
            Dim t As New Timer With {.Interval = 100}
            AddHandler t.Tick, Sub()
                                   For Each o In Application.OpenForms.OfType(Of frmListofValues).Where(Function(x) x.Visible).ToList
                                       o.txtSearch.Text = "invem4444d"
                                       Harness.Invoke(o, "frmListofValues_KeyDown", o, New KeyEventArgs(Keys.Enter))
                                       If o.Visible Then o.Close()
                                   Next
                               End Sub
            t.Start()
            f.txtTo.Text = "a@example.in"
            Harness.Invoke(f, "txtTo_KeyDown", f.txtTo, New KeyEventArgs(Keys.F2))
            t.Dispose()
            ' The picked address is appended after a semicolon to the one already typed, rather
            ' than replacing it.
            Assert.Equal("a@example.in;invem4444d@example.in", f.txtTo.Text)

            f.txtFrom.Text = "office@example.in" : f.txtTo.Text &= ";"
            ' The trailing semicolon leaves an empty address part, which send rejects. Reflection
            ' wraps the ArgumentException in a TargetInvocationException, which is why
            ' InnerException is checked.
            Dim ex = Record.Exception(Sub() Harness.Invoke(f, "cmdSend_Click", Nothing, EventArgs.Empty))
            Assert.IsType(Of ArgumentException)(ex.InnerException)
            f.Close()
        End Using
    End Sub
End Class
