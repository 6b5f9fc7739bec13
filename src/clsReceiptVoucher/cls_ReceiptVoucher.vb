Imports System.Data.SqlClient

Namespace clsReceiptVoucher

    ''' <summary>
    ''' Property holder passed to cls_ReceiptVoucher. Cash and cheque fields are always sent
    ''' together, whatever pType holds.
    ''' </summary>
    Public Class cls_ReceiptVoucher_Prp

#Region "Declaration"
        Private SNo As Integer
        Private VoucherNo As Integer
        Private VoucherDate As Date
        Private CompID As Integer
        Private GroupID As Integer
        Private Type As String
        ''' <summary>
        ''' Amounts are Double, so AddWithValue sends them as SQL float rather than decimal. For
        ''' example, 1250.5 arrives as a float parameter.
        ''' </summary>
        Private CashAmount As Double
        Private ChequeNo As String
        Private ChequeDate As Date
        Private ChequeAmount As Double
        Private Narration As String
        Private EnterByUserID As Integer
        ''' <summary>
        ''' Audit fields are copied straight through. The caller must fill both user IDs and both
        ''' dates, because nothing here stamps the current user or time.
        ''' </summary>
        Private EnteredON As Date
        Private LastModifiedByUserID As Integer
        Private LastModifiedON As Date      
#End Region

#Region "Property"


        ''' <summary>
        ''' Each property only reads or writes its backing field, with no checks or defaults, so
        ''' whatever the caller assigns is exactly what reaches the procedure.
        ''' </summary>
        Public Property pSNo() As Integer
            Get
                Return SNo
            End Get
            Set(ByVal value As Integer)
                SNo = value
            End Set
        End Property
        Public Property pVoucherNo() As Integer
            Get
                Return VoucherNo
            End Get
            Set(ByVal value As Integer)
                VoucherNo = value
            End Set
        End Property
        Public Property pVoucherDate() As Date
            Get
                Return VoucherDate
            End Get
            Set(ByVal value As Date)
                VoucherDate = value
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
        Public Property pType() As String
            Get
                Return Type
            End Get
            Set(ByVal value As String)
                Type = value
            End Set
        End Property
        Public Property pCashAmount() As Double
            Get
                Return CashAmount
            End Get
            Set(ByVal value As Double)
                CashAmount = value
            End Set
        End Property
        Public Property pChequeNo() As String
            Get
                Return ChequeNo
            End Get
            Set(ByVal value As String)
                ChequeNo = value
            End Set
        End Property
        Public Property pChequeDate() As Date
            Get
                Return ChequeDate
            End Get
            Set(ByVal value As Date)
                ChequeDate = value
            End Set
        End Property
        Public Property pChequeAmount() As Double
            Get
                Return ChequeAmount
            End Get
            Set(ByVal value As Double)
                ChequeAmount = value
            End Set
        End Property
        Public Property pNarration() As String
            Get
                Return Narration
            End Get
            Set(ByVal value As String)
                Narration = value
            End Set
        End Property
        Public Property pEnterByUserID() As Integer
            Get
                Return EnterByUserID
            End Get
            Set(ByVal value As Integer)
                EnterByUserID = value
            End Set
        End Property
        Public Property pEnteredON() As Date
            Get
                Return EnteredON
            End Get
            Set(ByVal value As Date)
                EnteredON = value
            End Set
        End Property
        Public Property pLastModifiedByUserID() As Integer
            Get
                Return LastModifiedByUserID
            End Get
            Set(ByVal value As Integer)
                LastModifiedByUserID = value
            End Set
        End Property
        Public Property pLastModifiedON() As Date
            Get
                Return LastModifiedON
            End Get
            Set(ByVal value As Date)
                LastModifiedON = value
            End Set
        End Property
#End Region

    End Class

    ''' <summary>
    ''' Sends a voucher to a stored procedure over a command the caller supplies. Setting the
    ''' connection, any transaction and opening it are the caller's job, since ExecuteNonQuery needs
    ''' an open connection.
    ''' </summary>
    Public Class cls_ReceiptVoucher

#Region "Insert/Update Stored Procedure"

        Public Sub Insert_Update(ByRef ScopeID As Integer, ByVal obj As cls_ReceiptVoucher_Prp, ByVal cmd As SqlCommand, ByVal ProcedureName As String)

            cmd.CommandText = ProcedureName
            ' With StoredProcedure, CommandText is the procedure name alone. ProcedureName must
            ' name a procedure whose parameter names match the ones added below.
            cmd.CommandType = CommandType.StoredProcedure
            ' Clears parameters from any earlier use of the same command, so names are not added
            ' twice.
            cmd.Parameters.Clear()

            ' AddWithValue infers each SQL type from the .NET type: Integer becomes int, Date
            ' becomes datetime, Double becomes float, and String becomes nvarchar sized to the
            ' value.
            cmd.Parameters.AddWithValue("@SNo", obj.pSNo)
            cmd.Parameters.AddWithValue("@VoucherNo", obj.pVoucherNo)
            cmd.Parameters.AddWithValue("@VoucherDate", obj.pVoucherDate)
            cmd.Parameters.AddWithValue("@CompID", obj.pCompID)
            cmd.Parameters.AddWithValue("@GroupID", obj.pGroupID)
            ' If a string property is Nothing, AddWithValue sends no value for it. The procedure
            ' then needs a default for that parameter, or the call fails.
            cmd.Parameters.AddWithValue("@Type", obj.pType)
            cmd.Parameters.AddWithValue("@CashAmount", obj.pCashAmount)
            cmd.Parameters.AddWithValue("@ChequeNo", obj.pChequeNo)
            ' Every Date property must be set, even for a cash-only voucher. An unset Date falls
            ' in year 1, outside the SQL datetime range, and the call fails.
            cmd.Parameters.AddWithValue("@ChequeDate", obj.pChequeDate)
            cmd.Parameters.AddWithValue("@ChequeAmount", obj.pChequeAmount)
            cmd.Parameters.AddWithValue("@Narration", obj.pNarration)
            cmd.Parameters.AddWithValue("@EnterByUserID", obj.pEnterByUserID)
            cmd.Parameters.AddWithValue("@EnteredON", obj.pEnteredON)
            cmd.Parameters.AddWithValue("@LastModifiedByUserID", obj.pLastModifiedByUserID)
            cmd.Parameters.AddWithValue("@LastModifiedON", obj.pLastModifiedON)


            ' The output value is only available after ExecuteNonQuery returns.
            cmd.Parameters.Add("@ScopeID", SqlDbType.Int).Direction = ParameterDirection.Output
            ' The count of rows affected is ignored. Success is judged only by the absence of an
            ' exception and by the output value.
            cmd.ExecuteNonQuery()
            ' DBNull means the procedure left @ScopeID unset, and this maps it to 0, so a caller
            ' cannot tell that case from a real ID of 0. For example, a procedure that assigns 42
            ' gives ScopeID 42, while one that assigns nothing gives 0.
            If IsDBNull(cmd.Parameters("@ScopeID").Value) Then
                ScopeID = 0
            Else : ScopeID = CType(cmd.Parameters("@ScopeID").Value, Integer)
            End If

        End Sub

#End Region

#Region "Delete Stored Procedure"
        ''' <summary>
        ''' Only pSNo is sent to pick the row to delete. ScopeID is not assigned here.
        ''' </summary>
        Public Sub Delete(ByRef ScopeID As Integer, ByVal obj As cls_ReceiptVoucher_Prp, ByVal cmd As SqlCommand, ByVal ProcedureName As String)

            cmd.CommandText = ProcedureName
            cmd.CommandType = CommandType.StoredProcedure
            ' Clearing is needed here too. After an Insert_Update on the same command, its sixteen
            ' parameters, including the @ScopeID output, would otherwise be sent along with the
            ' delete call.
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@SNo", obj.pSNo)
            ' The return value is ignored, so a missing row raises no error here unless the
            ' procedure itself raises one.
            cmd.ExecuteNonQuery()

        End Sub
#End Region

    End Class

End Namespace
