' Composes and sends an SMTP email, prefilled from shared globals that hold the current user's
' account and a pending attachment. Load copies those globals into the fields and puts the
' attachment path in the grid's single row. Send builds the message from the fields and from each
' nonblank grid row, then picks the server by name. Closing clears the attachment globals so the
' next opening starts blank.
Imports System
Imports System.Linq
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Net.Mail
Public Class frmEmailSender
    Private Sub cmdSend_Click(sender As Object, e As EventArgs) Handles cmdSend.Click
        Me.SendMessage(cboMailServer.Text, txtSubject.Text, txtDescription.Text, txtFrom.Text, txtTo.Text, "")
    End Sub
    Private Sub frmEmailSender_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        ATTCHMENT_PARAGRAPH_TEXT = ""
        ATTCHMENT_SUBJECT_EMAIL = ""
        ATTCHMENT_EMAILID = ""
        ATTCHMENT_FILE_NAME = ""
    End Sub
    Private Sub frmEmailSender_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cboMailServer.SelectedItem = CURRENT_USER_MAILSERVER
        txtFrom.Text = CURRENT_USER_EMAILID
        txtTo.Text = ATTCHMENT_EMAILID
        txtSubject.Text = ATTCHMENT_SUBJECT_EMAIL
        txtDescription.Text = ATTCHMENT_PARAGRAPH_TEXT
        AddGridCol(grd, "Attchments", "Attchments", 300, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, FontStyle.Underline, False, Nothing, "")
        Grid_Standered_Setting(Me, grd, GridRowStyleColor.Normal)
        grd.Rows.Add()
        ' Column 0 of row 0 holds the attachment path; an empty path is allowed because
        ' SendMessage skips blank rows.
        grd.Item(0, 0).Value = ATTCHMENT_FILE_NAME
    End Sub
    Sub SendMessage(ByVal vMailServer As String, ByVal subject As String, ByVal Description As String, ByVal fromAddress As String, ByVal toAddress As String, ByVal ccAddress As String)
        Using message As New Net.Mail.MailMessage
            message.From = New Net.Mail.MailAddress(fromAddress)
            ' Addresses are separated by semicolons, the same separator the F2 picker inserts.
            For Each recipient As String In toAddress.Split(";"c)
                message.To.Add(recipient)
            Next
            message.Subject = subject
            message.Body = Description
            Dim A As Net.Mail.Attachment
            For Row As Integer = 0 To grd.Rows.Count - 1
                ' Each nonblank, trimmed cell is treated as a file path and attached.
                If Trim(grd.Item(0, Row).Value) <> "" Then
                    A = New Net.Mail.Attachment(Trim(grd.Item(0, Row).Value))
                    message.Attachments.Add(A)
                End If
            Next
            ' The sender is always copied on the message.
            message.CC.Add(fromAddress)
            Using smtp As New Net.Mail.SmtpClient
                ' The sender address doubles as the login name, with the password taken from the
                ' current user's globals.
                smtp.Credentials = New System.Net.NetworkCredential(fromAddress, CURRENT_USER_EPASSWORD)
                If vMailServer = "GMAIL" Then
                    smtp.Host = "smtp.gmail.com"
                    smtp.Port = 587
                    smtp.EnableSsl = True
                ElseIf vMailServer = "YAHOO" Then
                    smtp.Host = "Smtp.mail.yahoo.com"
                    smtp.EnableSsl = True
                    smtp.Port = 587
                ElseIf vMailServer = "REDIFF" Then
                    ' This branch sets only the host, so the port and SSL keep the client's
                    ' defaults.
                    smtp.Host = "smtp.rediffmailpro.com"
                Else
                    ' Unknown names build the host from the user's saved server rather than the
                    ' chosen one; for example, "acme" gives "mail.acme.com".
                    smtp.Host = "mail." & CURRENT_USER_MAILSERVER & ".com"
                    smtp.Port = 25
                    smtp.EnableSsl = False
                End If
                smtp.Send(message)
            End Using
        End Using
        ' This is reached only if sending did not throw.
        MsgBox("Email successfully send", MsgBoxStyle.Information, "Mail Send")
    End Sub
    Private Function FileExists(ByVal FileFullPath As String) As Boolean
        ' A blank or whitespace-only path returns False without touching the file system.
        If Trim(FileFullPath) = "" Then Return False
        Dim f As New System.IO.FileInfo(FileFullPath)
        Return f.Exists
    End Function

    Private Sub txtTo_KeyDown(sender As Object, e As KeyEventArgs) Handles txtTo.KeyDown
        If e.KeyCode = Keys.F2 Then
            With frmListofValues
                .AddListOfValuesForm("Accounts", "", "Email", "", "Email", True, False)
                .txtSearch.Clear()
                .ShowDialog()
                .Close()
                ' The first pick goes in alone; later picks are added after a semicolon.
                If txtTo.Text = "" Then
                    txtTo.Text = ListOfValueItem
                Else
                    txtTo.Text = txtTo.Text & ";" & ListOfValueItem
                End If
            End With
        End If
    End Sub
End Class
