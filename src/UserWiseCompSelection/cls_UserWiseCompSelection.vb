' Saves or removes a user-to-company selection by running a caller-named stored procedure on a
' caller-supplied SqlCommand. Each method replaces the command's text, type and parameters before
' executing it.
Imports System.Data.SqlClient
Namespace UserWiseCompSelection
Public Class cls_UserWiseCompSelection_Prp

    Private UserID As Int32
    Public Property pUserID() As Int32
        Get
            Return UserID
        End Get
        Set(ByVal value As Int32)
            UserID = value
        End Set
    End Property

    Private CompID As Int32
    Public Property pCompID() As Int32
        Get
            Return CompID
        End Get
        Set(ByVal value As Int32)
            CompID = value
        End Set
    End Property
End Class

Public Class cls_UserWiseCompSelection
    Sub Insert_Update(ByVal obj As cls_UserWiseCompSelection_Prp, ByVal cmd As SqlCommand, ProcedureName As String)
        cmd.CommandText = ProcedureName
        cmd.CommandType = CommandType.StoredProcedure
        cmd.Parameters.Clear()
        ' @UserID is added only when positive, while @CompID is always sent, even when it is 0.
        If obj.pUserID > 0 Then
            cmd.Parameters.AddWithValue("@UserID", obj.pUserID)
        End If
        cmd.Parameters.AddWithValue("@CompID", obj.pCompID)

        cmd.ExecuteNonQuery()
    End Sub

    Sub Delete(ByVal obj As cls_UserWiseCompSelection_Prp, ByVal cmd As SqlCommand, ProcedureName As String)
        cmd.CommandText = ProcedureName
        cmd.CommandType = CommandType.StoredProcedure
        cmd.Parameters.Clear()
        ' For a pUserID of 0 or less, the procedure is executed with an empty parameter list.
        If obj.pUserID > 0 Then
            cmd.Parameters.AddWithValue("@UserID", obj.pUserID)
        End If
        cmd.ExecuteNonQuery()
    End Sub
End Class
End Namespace
