''' <summary>
''' Loads one company record, with the names from its linked group, advocate, accountant, bank and
''' user rows, into the form's fields. These include the stored bank login and the bank's site
''' address and tags, and the user can open that site in the embedded browser. EditVoucher fills
''' txtSite, which cmdStart_Click later navigates to. In both methods any error is shown in a
''' message box and the method returns.
''' </summary>
Public Class frmNetBanking

    Public Sub EditVoucher(ByVal ID As Long)
        Try
            Dim mSql As String
            Dim DsEdit As DataSet


            ' The left outer joins keep the company row even when a linked ID has no matching
            ' master row; those name columns then come back as DBNull. Filtering on SNo is
            ' expected to return a single row.
            mSql = " Select CM.*, u.UserName EnterBy, l.UserName ModifiedBy, CGM.Name GroupName, " & _
                   " ADVM.Name AdvocateName, CAM.Name CAName , AM.Name AccountantName, " & _
                   " BM.Name BankName, BM.BankSite, BM.IDTag , BM.PasswordTag, BM.BankSite " & _
                   " from CompanyMaster CM " & _
                   " left outer join CompanyGroupMaster CGM on CM.GroupID = CGM.SNo " & _
                   " left outer join AdvocateMaster ADVM on CM.AdvocateID = ADVM.SNo " & _
                   " left outer join ChartedAccountantMaster CAM on CM.CAID = CAM.SNo " & _
                   " left outer join AccountantMaster AM on CM.AccountantID = AM.SNo " & _
                   " left outer join BankMaster BM on CM.BankID = BM.SNo " & _
                   " left outer join Users        u  on CM.EnterByUserID = u.Sno " & _
                   " left outer join Users        l  on Cm.LastModifiedByUserID = l.Sno " & _
                   " Where CM.SNo = " & ID
            DsEdit = New DataSet
            DsEdit = comman_cls_obj.Return_DataSet(mSql)
            ' Only row 0 is read, so an ID with no matching company throws here and the Catch
            ' reports it before any field is changed.
            txtID.Text = comman_cls_obj.chk_Null_Value(DsEdit.Tables(0).Rows(0)("sno"), "N")
            txtPersonName.Text = comman_cls_obj.chk_Null_Value(DsEdit.Tables(0).Rows(0)("PersonName"), "S")
            txtCompanyName.Text = comman_cls_obj.chk_Null_Value(DsEdit.Tables(0).Rows(0)("CompanyName"), "S")
            txtPanNo.Text = comman_cls_obj.chk_Null_Value(DsEdit.Tables(0).Rows(0)("Pan"), "S")
            txtGSTIN.Text = comman_cls_obj.chk_Null_Value(DsEdit.Tables(0).Rows(0)("GSTIN"), "S")
            cboType.Text = comman_cls_obj.chk_Null_Value(DsEdit.Tables(0).Rows(0)("Type"), "S")

            ' Val turns the stored flag into a number, so only a value equal to 1 ticks the box
            ' and any other value clears it.
            If Val(DsEdit.Tables(0).Rows(0)("DeActivate")) = 1 Then
                chkDeActivate.Checked = True
            Else
                chkDeActivate.Checked = False
            End If
            txtBankUserID.Text = comman_cls_obj.chk_Null_Value(DsEdit.Tables(0).Rows(0)("BankUserID"), "S")
            txtBankPassword.Text = comman_cls_obj.chk_Null_Value(DsEdit.Tables(0).Rows(0)("BankPassword"), "S")
            Lov_Banks1.GAL_Text = cc.dsvalue(DsEdit, 0, "BankName", 0)
            Lov_Banks1.GAL_Tag = cc.dsvalue(DsEdit, 0, "BankID", 0)
            ' BankSite appears twice in the select list, and the filled DataTable renames the
            ' second copy, so this reads the first.
            txtSite.Text = comman_cls_obj.chk_Null_Value(DsEdit.Tables(0).Rows(0)("BankSite"), "S")
            txtIDTag.Text = comman_cls_obj.chk_Null_Value(DsEdit.Tables(0).Rows(0)("IDTag"), "S")
            txtPassTag.Text = comman_cls_obj.chk_Null_Value(DsEdit.Tables(0).Rows(0)("PasswordTag"), "S")

        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
    End Sub

    Private Sub cmdExit_Click(sender As Object, e As EventArgs) Handles cmdExit.Click
        Me.Dispose()
        Me.Close()
    End Sub


    Private Sub cmdStart_Click(sender As Object, e As EventArgs) Handles cmdStart.Click


        Try
            ' Navigate starts loading whatever address txtSite holds, whether loaded by
            ' EditVoucher or typed by the user.
            WebBrowser1.Navigate(txtSite.Text)
            While WebBrowser1.ReadyState = WebBrowserReadyState.Complete
                Application.DoEvents()
            End While
            Dim doc As HtmlDocument
            doc = WebBrowser1.Document


        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try

    End Sub
End Class
