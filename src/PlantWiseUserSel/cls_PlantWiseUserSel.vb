' Carries a plant, location and user triple in a property object and writes it by running a
' caller-named stored procedure on a caller-supplied SqlCommand. The caller owns the command, its
' connection and any transaction. Each method overwrites the command's text, type and parameter
' list before executing, so one command can be reused across calls.
Imports System.Data.SqlClient
Namespace PlantWiseUserSel
Public Class cls_PlantWiseUserSel_Prp

    Private PlantID As Int32
    Public Property pPlantID() As Int32
        Get
            Return PlantID
        End Get
        Set(ByVal value As Int32)
            PlantID = value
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

    Private LocationID As Int32
    Public Property pLocationID() As Int32
        Get
            Return LocationID
        End Get
        Set(ByVal value As Int32)
            LocationID = value
        End Set
    End Property

End Class

Public Class cls_PlantWiseUserSel
    Sub Insert_Update(ByVal obj As cls_PlantWiseUserSel_Prp, ByVal cmd As SqlCommand, ProcedureName As String)
        cmd.CommandText = ProcedureName
        cmd.CommandType = CommandType.StoredProcedure
        cmd.Parameters.Clear()

        ' UserID is sent only when positive. An unset Int32 property is 0, so a fresh object calls
        ' the procedure without @UserID, while @PlantID and @LocationID are always sent.
        If obj.pUserID > 0 Then
            cmd.Parameters.AddWithValue("@UserID", obj.pUserID)
        End If
        cmd.Parameters.AddWithValue("@PlantID", obj.pPlantID)
        cmd.Parameters.AddWithValue("@LocationID", obj.pLocationID)

        cmd.ExecuteNonQuery()
    End Sub

    Sub Delete(ByVal obj As cls_PlantWiseUserSel_Prp, ByVal cmd As SqlCommand, ProcedureName As String)
        cmd.CommandText = ProcedureName
        cmd.CommandType = CommandType.StoredProcedure
        cmd.Parameters.Clear()
        ' With pUserID at 0 or less, the procedure runs with no parameters at all.
        If obj.pUserID > 0 Then
            cmd.Parameters.AddWithValue("@UserID", obj.pUserID)
        End If
        cmd.ExecuteNonQuery()
    End Sub
End Class
End Namespace
