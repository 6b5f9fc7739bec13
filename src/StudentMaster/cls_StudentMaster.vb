' Passes one student record to a stored procedure whose name the caller supplies, through a
' SqlCommand the caller also supplies and must already have tied to an open connection. The class
' keeps no state of its own: the caller owns the connection, any transaction and the command, and
' gets no result back, only whatever exception the database call raises. Insert_Update binds every
' property of cls_StudentMaster_Prp by parameter name, while Delete binds only the student ID.
Imports System.Data.SqlClient
Namespace StudentMaster
Public Class cls_StudentMaster

    ''' <summary>
    ''' Insert and update share this one body; the procedure named by ProcedureName decides what is
    ''' done with the bound values, since the method itself never branches.
    ''' </summary>
    Public Sub Insert_Update(ByVal obj As cls_StudentMaster_Prp, ByVal cmd As SqlCommand, ByVal ProcedureName As String)
        cmd.CommandText = ProcedureName
        cmd.CommandType = CommandType.StoredProcedure
        ' The command may still carry parameters from an earlier call, so clearing first keeps a
        ' single @StudentID and stops stale values from reaching this procedure.
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("@StudentID", obj.pStudentID)
        cmd.Parameters.AddWithValue("@StudentCardNo", obj.pStudentCardNo)
        ' A String property left as Nothing gives a parameter whose value is Nothing, which
        ' SqlClient does not send at all, so the procedure then uses its own default for that
        ' parameter or fails if it has none.
        cmd.Parameters.AddWithValue("@FirstName", obj.pFirstName)
        cmd.Parameters.AddWithValue("@LastName", obj.pLastName)
        cmd.Parameters.AddWithValue("@LocalAddress", obj.pLocalAddress)
        cmd.Parameters.AddWithValue("@PermanentAddress", obj.pPermanentAddress)
        cmd.Parameters.AddWithValue("@Gender", obj.pGender)
        ' Date properties that were never set hold 1 Jan 0001, and AddWithValue passes that value
        ' through unchanged.
        cmd.Parameters.AddWithValue("@DOB", obj.pDOB)
        cmd.Parameters.AddWithValue("@DOJ", obj.pDOJ)
        cmd.Parameters.AddWithValue("@PhoneNo", obj.pPhoneNo)
        cmd.Parameters.AddWithValue("@EmailID", obj.pEmailID)
        cmd.Parameters.AddWithValue("@Nationality", obj.pNationality)
        cmd.Parameters.AddWithValue("@FatherName", obj.pFatherName)
        cmd.Parameters.AddWithValue("@FatherOccupation", obj.pFatherOccupation)
        cmd.Parameters.AddWithValue("@FatherMobileNo", obj.pFatherMobileNo)
        cmd.Parameters.AddWithValue("@MotherName", obj.pMotherName)
        cmd.Parameters.AddWithValue("@MotherOccupation", obj.pMotherOccupation)
        cmd.Parameters.AddWithValue("@MotherMobileNo", obj.pMotherMobileNo)
        cmd.Parameters.AddWithValue("@CourseID", obj.pCourseID)
        cmd.Parameters.AddWithValue("@ClassID", obj.pClassID)
        cmd.Parameters.AddWithValue("@ProgrammeID", obj.pProgrammeID)
        cmd.Parameters.AddWithValue("@IsUseHostel", obj.pIsUseHostel)
        cmd.Parameters.AddWithValue("@HostelID", obj.pHostelID)
        cmd.Parameters.AddWithValue("@HostelRoomNo", obj.pHostelRoomNo)
        cmd.Parameters.AddWithValue("@IsUseTransport", obj.pIsUseTransport)
        cmd.Parameters.AddWithValue("@TransportID", obj.pTransportID)
        cmd.Parameters.AddWithValue("@AadharCardNo", obj.pAadharCardNo)
        cmd.Parameters.AddWithValue("@BloodGroup", obj.pBloodGroup)
        cmd.Parameters.AddWithValue("@AgentID", obj.pAgentID)
        cmd.Parameters.AddWithValue("@EnterbyUserID", obj.pEnterbyUserID)
        cmd.Parameters.AddWithValue("@LastModifiedByUserID", obj.pLastModifiedByUserID)
        cmd.Parameters.AddWithValue("@EnteredON", obj.pEnteredON)
        cmd.Parameters.AddWithValue("@LastModifiedON", obj.pLastModifiedON)
        cmd.ExecuteNonQuery()
    End Sub

    Public Sub Delete(ByVal obj As cls_StudentMaster_Prp, ByVal cmd As SqlCommand, ByVal ProcedureName As String)
        cmd.CommandText = ProcedureName
        cmd.CommandType = CommandType.StoredProcedure
        cmd.Parameters.Clear()
        ' Only the ID reaches the procedure here; every other property of obj is ignored.
        cmd.Parameters.AddWithValue("@StudentID", obj.pStudentID)
        cmd.ExecuteNonQuery()
    End Sub

End Class
End Namespace
