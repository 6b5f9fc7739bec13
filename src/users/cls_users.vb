Imports System.Data.SqlClient

Namespace users
''' <summary>
''' Holds one user row. Each property maps to a parameter of the procedure passed to
''' cls_users.Insert_Update. Unset Int32 fields go out as 0 and unset Date fields as Date.MinValue.
''' </summary>
Public Class cls_users_Prp

    ''' <summary>
    ''' Backing field for the key that selects the row. Insert_Update sends it only when it is above
    ''' zero, while Delete always sends it, even when it is 0.
    ''' </summary>
    Private SNo As Int32
    Public Property pSNo() As Int32
        Get
            Return SNo
        End Get
        Set(ByVal value As Int32)
            SNo = value
        End Set
    End Property

    ''' <summary>
    ''' A String left as Nothing is not sent as NULL: ADO.NET treats a Nothing parameter value as
    ''' not supplied, so the procedure's default applies or the call fails.
    ''' </summary>
    Private UserName As String
    ''' <summary>
    ''' Values pass through these properties unchanged. Nothing here trims, checks length or
    ''' validates, so whatever the caller assigns reaches the matching procedure parameter as given.
    ''' </summary>
    Public Property pUserName() As String
        Get
            Return UserName
        End Get
        Set(ByVal value As String)
            UserName = value
        End Set
    End Property

    Private Password As String
    Public Property pPassword() As String
        Get
            Return Password
        End Get
        Set(ByVal value As String)
            Password = value
        End Set
    End Property

    Private description As String
    Public Property pdescription() As String
        Get
            Return description
        End Get
        Set(ByVal value As String)
            description = value
        End Set
    End Property

    Private UserID As Int32
    Public Property pUserID() As Int32
        Get
            Return UserID
        End Get
        Set(ByVal value As Int32)
            UserID = value
        End Set
    End Property

    Private DepID As Int32
    Public Property pDepID() As Int32
        Get
            Return DepID
        End Get
        Set(ByVal value As Int32)
            DepID = value
        End Set
    End Property

    Private xyz As String
    Public Property pxyz() As String
        Get
            Return xyz
        End Get
        Set(ByVal value As String)
            xyz = value
        End Set
    End Property

    Private DeActivate As Int32
    ''' <summary>
    ''' Declared as Int32, so AddWithValue sends it as an int parameter. An unset value arrives as
    ''' 0.
    ''' </summary>
    Public Property pDeActivate() As Int32
        Get
            Return DeActivate
        End Get
        Set(ByVal value As Int32)
            DeActivate = value
        End Set
    End Property

    Private LocationID As Int32
    Public Property pLocationID() As Int32
        Get
            Return LocationID
        End Get
        Set(ByVal value As Int32)
            LocationID = value
        End Set
    End Property

    Private PasswordExpired As Int32
    Public Property pPasswordExpired() As Int32
        Get
            Return PasswordExpired
        End Get
        Set(ByVal value As Int32)
            PasswordExpired = value
        End Set
    End Property

    Private PasswordChangedDate As Date
    ''' <summary>
    ''' Only the caller sets this. Nothing in the class updates it when the password changes.
    ''' </summary>
    Public Property pPasswordChangedDate() As Date
        Get
            Return PasswordChangedDate
        End Get
        Set(ByVal value As Date)
            PasswordChangedDate = value
        End Set
    End Property


    Private MailID As String
    Public Property pMailID() As String
        Get
            Return MailID
        End Get
        Set(ByVal value As String)
            MailID = value
        End Set
    End Property

    Private UserFullName As String
    Public Property pUserFullName() As String
        Get
            Return UserFullName
        End Get
        Set(ByVal value As String)
            UserFullName = value
        End Set
    End Property

    Private ContactNo As String
    Public Property pContactNo() As String
        Get
            Return ContactNo
        End Get
        Set(ByVal value As String)
            ContactNo = value
        End Set
    End Property

    Private OnlineMessanger As String
    Public Property pOnlineMessanger() As String
        Get
            Return OnlineMessanger
        End Get
        Set(ByVal value As String)
            OnlineMessanger = value
        End Set
    End Property

    Private AppSkinType As String
    Public Property pAppSkinType() As String
        Get
            Return AppSkinType
        End Get
        Set(ByVal value As String)
            AppSkinType = value
        End Set
    End Property

    Private IpAddress As String
    Public Property pIpAddress() As String
        Get
            Return IpAddress
        End Get
        Set(ByVal value As String)
            IpAddress = value
        End Set
    End Property

    Private exeVersion As String
    Public Property pexeVersion() As String
        Get
            Return exeVersion
        End Get
        Set(ByVal value As String)
            exeVersion = value
        End Set
    End Property

    Private SystemName As String
    Public Property pSystemName() As String
        Get
            Return SystemName
        End Get
        Set(ByVal value As String)
            SystemName = value
        End Set
    End Property

    Private LastLogonDate As Date
    Public Property pLastLogonDate() As Date
        Get
            Return LastLogonDate
        End Get
        Set(ByVal value As Date)
            LastLogonDate = value
        End Set
    End Property

    Private NeberoIp As String
    Public Property pNeberoIp() As String
        Get
            Return NeberoIp
        End Get
        Set(ByVal value As String)
            NeberoIp = value
        End Set
    End Property


    Private mailFooter As String
    Public Property pmailFooter() As String
        Get
            Return mailFooter
        End Get
        Set(ByVal value As String)
            mailFooter = value
        End Set
    End Property


    Private UserType As String
    Public Property pUserType() As String
        Get
            Return UserType
        End Get
        Set(ByVal value As String)
            UserType = value
        End Set
    End Property


    Private TestingAllow As String
    Public Property pTestingAllow() As String
        Get
            Return TestingAllow
        End Get
        Set(ByVal value As String)
            TestingAllow = value
        End Set
    End Property

End Class

''' <summary>
''' Writes and deletes users through whatever procedure name the caller passes. There is no Try
''' here, so a SqlException reaches the caller.
''' </summary>
Public Class cls_users
    ''' <summary>
    ''' One routine serves both insert and update, and the procedure name decides which. The caller
    ''' owns the command and its connection, which must already be open.
    ''' </summary>
    Sub Insert_Update(ByVal obj As cls_users_Prp, ByVal cmd As SqlCommand, ProcedureName As String)

        ' CommandType.StoredProcedure makes ProcedureName the procedure to run. The method will
        ' run any procedure name the caller passes, as long as it accepts these parameters.
        cmd.CommandText = ProcedureName
        cmd.CommandType = CommandType.StoredProcedure
        ' The caller owns cmd and may reuse it. Without Clear, parameters from an earlier call
        ' would stay on the command, and adding @SNo or @UserName again would give the procedure
        ' duplicate names.
        cmd.Parameters.Clear()
        ' With pSNo at zero or below, @SNo is omitted, so an insert gets no key. An update
        ' therefore needs pSNo greater than zero.
        If obj.pSNo > 0 Then
            cmd.Parameters.AddWithValue("@SNo", obj.pSNo)
        End If
        ' Parameters bind to the procedure by name, not by position, so the order of these calls
        ' does not matter. AddWithValue infers the SQL type from each .NET value: String becomes
        ' nvarchar, sized to the value's length, and Int32 becomes int.
        cmd.Parameters.AddWithValue("@UserName", obj.pUserName)
        cmd.Parameters.AddWithValue("@Password", obj.pPassword)
        cmd.Parameters.AddWithValue("@description", obj.pdescription)
        ' Unlike @SNo, @UserID is always sent. For a new row with pSNo = 0 and pUserID = 5, the
        ' procedure gets @UserID = 5 and no @SNo at all.
        cmd.Parameters.AddWithValue("@UserID", obj.pUserID)
        cmd.Parameters.AddWithValue("@DepID", obj.pDepID)
        cmd.Parameters.AddWithValue("@xyz", obj.pxyz)
        cmd.Parameters.AddWithValue("@DeActivate", obj.pDeActivate)
        cmd.Parameters.AddWithValue("@LocationID", obj.pLocationID)
        cmd.Parameters.AddWithValue("@PasswordExpired", obj.pPasswordExpired)
        cmd.Parameters.AddWithValue("@MailID", obj.pMailID)
        cmd.Parameters.AddWithValue("@UserFullName", obj.pUserFullName)
        cmd.Parameters.AddWithValue("@ContactNo", obj.pContactNo)
        cmd.Parameters.AddWithValue("@OnlineMessanger", obj.pOnlineMessanger)
        cmd.Parameters.AddWithValue("@AppSkinType", obj.pAppSkinType)
        cmd.Parameters.AddWithValue("@IpAddress", obj.pIpAddress)
        cmd.Parameters.AddWithValue("@exeVersion", obj.pexeVersion)
        cmd.Parameters.AddWithValue("@SystemName", obj.pSystemName)
        ' Both dates must be set before the call. AddWithValue maps a Date to SQL datetime, which
        ' rejects the default Date.MinValue and throws.
        cmd.Parameters.AddWithValue("@LastLogonDate", obj.pLastLogonDate)
        cmd.Parameters.AddWithValue("@NeberoIp", obj.pNeberoIp)
        cmd.Parameters.AddWithValue("@MailFooter", obj.pmailFooter)
        ' Gets the same datetime mapping as @LastLogonDate.
        cmd.Parameters.AddWithValue("@PasswordChangedDate", obj.pPasswordChangedDate)
        cmd.Parameters.AddWithValue("@UserType", obj.pUserType)
        cmd.Parameters.AddWithValue("@TestingAllow", obj.pTestingAllow)

        ' The row count returned by ExecuteNonQuery is thrown away. The caller therefore cannot
        ' tell whether an update found a row to change. Any error from the procedure surfaces here
        ' as an exception.
        cmd.ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' Delete uses only pSNo from obj and ignores every other property. It shares the same
    ''' caller-owned command and open-connection contract as Insert_Update.
    ''' </summary>
    Sub Delete(ByVal obj As cls_users_Prp, ByVal cmd As SqlCommand, ProcedureName As String)
        cmd.CommandText = ProcedureName
        cmd.CommandType = CommandType.StoredProcedure
        ' Clear is needed here too. A command last used by Insert_Update would otherwise still
        ' carry about twenty-four parameters that the delete procedure does not expect.
        cmd.Parameters.Clear()
        ' There is no check for zero or below here. With pSNo = 0 the procedure receives @SNo = 0,
        ' and what that deletes is up to the procedure.
        cmd.Parameters.AddWithValue("@SNo", obj.pSNo)

        ' Like Insert_Update, this discards the affected-row count, so deleting a key that does
        ' not exist raises nothing here.
        cmd.ExecuteNonQuery()
    End Sub
End Class
End Namespace
