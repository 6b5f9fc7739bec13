' Records which year ID a user has selected, keyed by a serial number, and saves or deletes it by
' running a caller-named stored procedure on a caller-supplied SqlCommand. Each method clears the
' command's parameters and resets its text and type, so the same command can be passed from call
' to call.
Imports System.Data.SqlClient
Namespace UserWiseYearSelection
Public Class cls_UserWiseYearSelection_Prp

    Private SNo As Int32
    Public Property pSNo() As Int32
        Get
            Return SNo
        End Get
        Set(ByVal value As Int32)
            SNo = value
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

    Private YearID As Int32
    Public Property pYearID() As Int32
        Get
            Return YearID
        End Get
        Set(ByVal value As Int32)
            YearID = value
        End Set
    End Property
End Class

Public Class cls_UserWiseYearSelection
    Sub Insert_Update(ByVal obj As cls_UserWiseYearSelection_Prp, ByVal cmd As SqlCommand, ProcedureName As String)
        cmd.CommandText = ProcedureName
        cmd.CommandType = CommandType.StoredProcedure
        cmd.Parameters.Clear()
        ' @SNo is sent only for a positive serial number, so an object with pSNo left at 0 calls
        ' the procedure without it.
        If obj.pSNo > 0 Then
            cmd.Parameters.AddWithValue("@SNo", obj.pSNo)
        End If
        cmd.Parameters.AddWithValue("@UserID", obj.pUserID)
        cmd.Parameters.AddWithValue("@YearID", obj.pYearID)

        cmd.ExecuteNonQuery()
    End Sub

    Sub Delete(ByVal obj As cls_UserWiseYearSelection_Prp, ByVal cmd As SqlCommand, ProcedureName As String)
        cmd.CommandText = ProcedureName
        cmd.CommandType = CommandType.StoredProcedure
        cmd.Parameters.Clear()
        ' Delete identifies the rows by user, not by pSNo, and sends nothing when pUserID is 0 or
        ' less.
        If obj.pUserID > 0 Then
            cmd.Parameters.AddWithValue("@UserID", obj.pUserID)
        End If
        cmd.ExecuteNonQuery()
    End Sub
End Class
End Namespace
