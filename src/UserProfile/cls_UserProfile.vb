' Holds a user's profile settings (active company, active year and two menu strings) and saves or
' deletes them through a caller-supplied SqlCommand running a caller-named stored procedure. Both
' methods reset the command's text, type and parameter list first, then execute with
' ExecuteNonQuery. The caller therefore controls the connection, the transaction and which
' procedures are used.
Imports System.Data.SqlClient
Namespace UserProfile
Public Class cls_UserProfile_Prp

    Private ID As Int32
    Public Property pID() As Int32
        Get
            Return ID
        End Get
        Set(ByVal value As Int32)
            ID = value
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

    Private ActiveCompID As Int32
    Public Property pActiveCompID() As Int32
        Get
            Return ActiveCompID
        End Get
        Set(ByVal value As Int32)
            ActiveCompID = value
        End Set
    End Property


    Private ActiveYearID As Int32
    Public Property pActiveYearID() As Int32
        Get
            Return ActiveYearID
        End Get
        Set(ByVal value As Int32)
            ActiveYearID = value
        End Set
    End Property

    Private MenuType As String
    Public Property pMenuType() As String
        Get
            Return MenuType
        End Get
        Set(ByVal value As String)
            MenuType = value
        End Set
    End Property

    Private MenuSearchType As String
    Public Property pMenuSearchType() As String
        Get
            Return MenuSearchType
        End Get
        Set(ByVal value As String)
            MenuSearchType = value
        End Set
    End Property
End Class

Public Class cls_UserProfile
    Sub Insert_Update(ByVal obj As cls_UserProfile_Prp, ByVal cmd As SqlCommand, ProcedureName As String)
        cmd.CommandText = ProcedureName
        cmd.CommandType = CommandType.StoredProcedure
        cmd.Parameters.Clear()
        ' @ID is added only for a positive pID, so a fresh object with pID 0 calls the procedure
        ' without it; the other five values are sent on every call.
        If obj.pID > 0 Then
            cmd.Parameters.AddWithValue("@ID", obj.pID)
        End If

        cmd.Parameters.AddWithValue("@UserID", obj.pUserID)
        cmd.Parameters.AddWithValue("@ActiveCompID", obj.pActiveCompID)
        cmd.Parameters.AddWithValue("@ActiveYearID", obj.pActiveYearID)
        ' pMenuType and pMenuSearchType start as Nothing. SqlClient leaves out a parameter whose
        ' value is Nothing, so an unset menu string reaches the procedure as if the parameter were
        ' missing.
        cmd.Parameters.AddWithValue("@MenuType", obj.pMenuType)
        cmd.Parameters.AddWithValue("@MenuSearchType", obj.pMenuSearchType)


        cmd.ExecuteNonQuery()
    End Sub

    Sub Delete(ByVal obj As cls_UserProfile_Prp, ByVal cmd As SqlCommand, ProcedureName As String)
        cmd.CommandText = ProcedureName
        cmd.CommandType = CommandType.StoredProcedure
        cmd.Parameters.Clear()
        ' Unlike the save path, delete always sends @ID, including when it is 0.
        cmd.Parameters.AddWithValue("@ID", obj.pID)

        cmd.ExecuteNonQuery()
    End Sub
End Class
End Namespace
