Imports System.Configuration
Imports System.Data.SqlClient

''' <summary>
''' The program's start: the sign-in, then the main window.
''' </summary>
Module StartUp
    Public Sub Main()
        ' Called before any form is made, so the sign-in dialog and later windows draw with visual
        ' styles.
        Application.EnableVisualStyles()
        ' Only a successful SignIn sets the OK result; Cancel, Escape or closing the dialog
        ' returns something else, and the program ends without opening the main window.
        If New frmLogin().ShowDialog() <> DialogResult.OK Then Exit Sub
        Application.Run(mdiNew)
    End Sub

    ''' <summary>
    ''' Checks the pair against Users and, for an active user, sets the globals the screens read.
    ''' Returns the refusal's message, or "" when signed in.
    ''' </summary>
    Public Function SignIn(ByVal vUserName As String, ByVal vPassword As String) As String
        connectionString(conn)
        ' The typed name and password go in as parameters, so quotes in them stay part of the
        ' values rather than the query.
        Dim cmdUser As New SqlCommand("SELECT * FROM Users WHERE UserName = @UserName AND Password = @Password", conn)
        cmdUser.Parameters.AddWithValue("@UserName", vUserName)
        cmdUser.Parameters.AddWithValue("@Password", vPassword)
        Dim ds As DataSet = Return_DataSet(cmdUser)
        If ds.Tables(0).Rows.Count = 0 Then Return "Wrong user name or password."
        ' Val reads the flag's leading number, so 0 or blank lets the user in and 1 refuses; the
        ' user globals below stay unchanged on either refusal.
        If Val(cc.dsvalue(ds, 0, "DeActivate")) <> 0 Then Return "This user is deactivated."

        CURRENT_USER_ID = cc.dsvalue(ds, 0, "SNo")
        CURRENT_USER_NAME = cc.dsvalue(ds, 0, "UserName")
        CURRENT_USER_PASSWORD = cc.dsvalue(ds, 0, "Password")
        CURRENT_USER_TYPE = cc.dsvalue(ds, 0, "UserType")
        CURRENT_USER_EMAILID = cc.dsvalue(ds, 0, "MailID")

        ' PreviousYearID is the highest YearID among years that end before the current one begins;
        ' with years 1 and 2 before it, it is 2, and with none the subquery gives NULL.
        Dim cmdYear As New SqlCommand("SELECT YearID, YearFrom, YearTo, (SELECT MAX(p.YearID) FROM FinancialYearMaster p WHERE p.YearTo < f.YearFrom) AS PreviousYearID " &
                                      "FROM FinancialYearMaster f WHERE YearFrom <= @Today AND YearTo >= @Today", conn)
        cmdYear.Parameters.AddWithValue("@Today", Date.Today)
        ds = Return_DataSet(cmdYear)
        CURRENT_FINYEAR_ID = cc.dsvalue(ds, 0, "YearID")
        YEAR_FROM = ds.Tables(0).Rows(0)("YearFrom")
        YEAR_TO = ds.Tables(0).Rows(0)("YearTo")
        PREVIOUS_FINYEAR_ID = cc.chk_Null_Value(ds.Tables(0).Rows(0)("PreviousYearID"), "N")

        With ConfigurationManager.AppSettings
            CURRENT_USER_MAILSERVER = .Item("MailServer")
            CURRENT_USER_EPASSWORD = .Item("MailPassword")
            ' A relative server or update folder is taken as under the program's folder; Mono maps the code's backslashes only in full paths.
            SERVER_FOLDER_ADDRESS = IO.Path.Combine(Application.StartupPath, .Item("ServerFolderAddress"))
            ' As with the server folder, a rooted setting comes back from Path.Combine unchanged,
            ' and a missing key (Nothing) makes it throw ArgumentNullException.
            CURRENT_USER_FILE_UPDATE_PATH = IO.Path.Combine(Application.StartupPath, .Item("UpdateFolderAddress"))
            CURRENT_COMP_NAME = .Item("CompanyName")
            CURRENT_COMP_ADDRESS = .Item("CompanyAddress")
            CURRENT_COMP_GSTIN = .Item("CompanyGSTIN")
            CURRENT_COMP_PAN_NO = .Item("CompanyPAN")
            CURRENT_COMP_PHONENO = .Item("CompanyPhone")
        End With
        ' The empty string is the success signal that cmdLogin_Click tests for.
        Return ""
    End Function
End Module

Public Class frmLogin
    Inherits Form

    Private txtUserName As New TextBox With {.Location = New Point(100, 15), .Width = 160, .Name = "txtUserName"}
    Private txtPassword As New TextBox With {.Location = New Point(100, 45), .Width = 160, .UseSystemPasswordChar = True, .Name = "txtPassword"}
    Private WithEvents cmdLogin As New Button With {.Text = "Sign in", .Location = New Point(100, 80)}
    Private cmdCancel As New Button With {.Text = "Cancel", .Location = New Point(185, 80), .DialogResult = DialogResult.Cancel}

    Public Sub New()
        Me.Text = "Sign in"
        Me.ClientSize = New Size(280, 120)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterScreen
        ' Enter clicks Sign in; Escape clicks Cancel, whose DialogResult closes the dialog with
        ' Cancel.
        Me.AcceptButton = cmdLogin
        Me.CancelButton = cmdCancel
        Me.Controls.AddRange(New Control() {New Label With {.Text = "User name", .Location = New Point(15, 18)}, txtUserName,
                                            New Label With {.Text = "Password", .Location = New Point(15, 48)}, txtPassword, cmdLogin, cmdCancel})
    End Sub

    Private Sub cmdLogin_Click(sender As Object, e As EventArgs) Handles cmdLogin.Click
        Dim vRefusal As String = SignIn(txtUserName.Text, txtPassword.Text)
        ' On refusal no DialogResult is set, so the dialog stays open with the name kept and the
        ' password cleared for another try.
        If vRefusal <> "" Then
            MsgBox(vRefusal, MsgBoxStyle.Critical, "Sign in")
            txtPassword.Clear()
            txtPassword.Focus()
        Else
            ' Setting DialogResult closes the modal form and makes ShowDialog in Main return OK.
            Me.DialogResult = DialogResult.OK
        End If
    End Sub
End Class
