' Holds one invoice detail row's values and passes them to stored procedures that the caller
' names, using a SqlCommand the caller supplies. Insert_Update sends every property as a parameter
' of the same name, adds an output @ScopeID, runs the procedure and returns that output through
' its ByRef argument. Delete sends only the detail key. The caller owns the command's connection
' and any transaction, which must be ready before either call.
Imports System.Data.SqlClient

Namespace clsInvoice

    ''' <summary>
    ''' Plain value holder; unset fields keep their type defaults (0, 0.0 or the earliest Date) and
    ''' are sent to the procedure as they are.
    ''' </summary>
    Public Class cls_InvoiceDetails_Prp

#Region "Declaration"
        Private SNo As Integer
        Private CompID As Integer
        Private GroupID As Integer
        Private ReturnTypeID As Integer
        Private ReturnDetailSno As Integer
        Private DueDate As Date
        Private Amount As Double
        Private DetailID As Integer
#End Region

#Region "Property"


        Public Property pSNo() As Integer
            Get
                Return SNo
            End Get
            Set(ByVal value As Integer)
                SNo = value
            End Set
        End Property
        Public Property pCompID() As Integer
            Get
                Return CompID
            End Get
            Set(ByVal value As Integer)
                CompID = value
            End Set
        End Property
        Public Property pGroupID() As Integer
            Get
                Return GroupID
            End Get
            Set(ByVal value As Integer)
                GroupID = value
            End Set
        End Property
        Public Property pReturnTypeID() As Integer
            Get
                Return ReturnTypeID
            End Get
            Set(ByVal value As Integer)
                ReturnTypeID = value
            End Set
        End Property
        Public Property pReturnDetailSno() As Integer
            Get
                Return ReturnDetailSno
            End Get
            Set(ByVal value As Integer)
                ReturnDetailSno = value
            End Set
        End Property
        Public Property pDueDate() As Date
            Get
                Return DueDate
            End Get
            Set(ByVal value As Date)
                DueDate = value
            End Set
        End Property
        Public Property pAmount() As Double
            Get
                Return Amount
            End Get
            Set(ByVal value As Double)
                Amount = value
            End Set
        End Property
        Public Property pDetailID() As Integer
            Get
                Return DetailID
            End Get
            Set(ByVal value As Integer)
                DetailID = value
            End Set
        End Property
#End Region

    End Class

  
    Public Class cls_InvoiceDetails

#Region "Insert/Update Stored Procedure"

        ''' <summary>
        ''' Returns its result through ScopeID rather than a return value, so callers must pass a
        ''' variable to receive it.
        ''' </summary>
        Public Sub Insert_Update(ByRef ScopeID As Integer, ByVal obj As cls_InvoiceDetails_Prp, ByVal cmd As SqlCommand, ByVal ProcedureName As String)

            cmd.CommandText = ProcedureName
            cmd.CommandType = CommandType.StoredProcedure
            ' Clearing first lets one command be reused across rows; without it, parameters left
            ' from an earlier call would be sent again alongside the new ones.
            cmd.Parameters.Clear()

            cmd.Parameters.AddWithValue("@SNo", obj.pSNo)
            cmd.Parameters.AddWithValue("@CompID", obj.pCompID)
            cmd.Parameters.AddWithValue("@GroupID", obj.pGroupID)
            cmd.Parameters.AddWithValue("@ReturnTypeID", obj.pReturnTypeID)
            cmd.Parameters.AddWithValue("@ReturnDetailSno", obj.pReturnDetailSno)
            cmd.Parameters.AddWithValue("@DueDate", obj.pDueDate)
            cmd.Parameters.AddWithValue("@Amount", obj.pAmount)
            cmd.Parameters.AddWithValue("@DetailID", obj.pDetailID)

            ' Declared with no input value; only the procedure sets it, so it stays DBNull if the
            ' procedure never assigns it.
            cmd.Parameters.Add("@ScopeID", SqlDbType.Int).Direction = ParameterDirection.Output
            cmd.ExecuteNonQuery()
            ' CType on DBNull would throw, so an unassigned output becomes 0; callers can treat 0
            ' as no identity returned.
            If IsDBNull(cmd.Parameters("@ScopeID").Value) Then
                ScopeID = 0
            Else : ScopeID = CType(cmd.Parameters("@ScopeID").Value, Integer)
            End If

        End Sub

#End Region

#Region "Delete Stored Procedure"
        ''' <summary>
        ''' Only pDetailID is read; every other property of obj is ignored here.
        ''' </summary>
        Public Sub Delete(ByVal obj As cls_InvoiceDetails_Prp, ByVal cmd As SqlCommand, ByVal ProcedureName As String)

            cmd.CommandText = ProcedureName
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@DetailID", obj.pDetailID)
            ' The affected-row count is discarded, so deleting a DetailID that matches no row
            ' finishes silently.
            cmd.ExecuteNonQuery()

        End Sub
#End Region

    End Class

End Namespace
