' Holds one invoice header (number, date, company, group, totals, tax, and audit users and times)
' and writes it by running a caller-named stored procedure on a caller-supplied SqlCommand.
' Insert_Update sends every property. It then reads back the integer the procedure places in the
' @ScopeID output parameter into the caller's ScopeID variable. That value can be used in later
' calls on the same command or transaction. Delete removes the header by serial number.
Imports System.Data.SqlClient

Namespace clsInvoice
Public Class cls_InvoiceMaster_Prp

    Private SNo As Int32
    Public Property pSNo() As Int32
        Get
            Return SNo
        End Get
        Set(ByVal value As Int32)
            SNo = value
        End Set
    End Property

    Private InvoiceNo As Int32
    Public Property pInvoiceNo() As Int32
        Get
            Return InvoiceNo
        End Get
        Set(ByVal value As Int32)
            InvoiceNo = value
        End Set
    End Property

    Private InvoiceDate As Date
    Public Property pInvoiceDate() As Date
        Get
            Return InvoiceDate
        End Get
        Set(ByVal value As Date)
            InvoiceDate = value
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

    Private GroupID As Int32
    Public Property pGroupID() As Int32
        Get
            Return GroupID
        End Get
        Set(ByVal value As Int32)
            GroupID = value
        End Set
    End Property

    ''' <summary>
    ''' Amounts and the tax percentage are Double and are passed to the procedure exactly as set.
    ''' Nothing in this class computes TaxAmt or GrandTotal from the other values.
    ''' </summary>
    Private SubTotal As Double
    Public Property pSubTotal() As Double
        Get
            Return SubTotal
        End Get
        Set(ByVal value As Double)
            SubTotal = value
        End Set
    End Property

    Private TaxPerc As Double
    Public Property pTaxPerc() As Double
        Get
            Return TaxPerc
        End Get
        Set(ByVal value As Double)
            TaxPerc = value
        End Set
    End Property

    Private TaxAmt As Double
    Public Property pTaxAmt() As Double
        Get
            Return TaxAmt
        End Get
        Set(ByVal value As Double)
            TaxAmt = value
        End Set
    End Property

    Private GrandTotal As Double
    Public Property pGrandTotal() As Double
        Get
            Return GrandTotal
        End Get
        Set(ByVal value As Double)
            GrandTotal = value
        End Set
    End Property

    Private EnterByUserID As Int32
    Public Property pEnterByUserID() As Int32
        Get
            Return EnterByUserID
        End Get
        Set(ByVal value As Int32)
            EnterByUserID = value
        End Set
    End Property
    Private LastModifiedByUserID As Int32
    Public Property pLastModifiedByUserID() As Int32
        Get
            Return LastModifiedByUserID
        End Get
        Set(ByVal value As Int32)
            LastModifiedByUserID = value
        End Set
    End Property
    ''' <summary>
    ''' EnteredON and LastModifiedON are sent exactly as the caller sets them, and no timestamp is
    ''' generated here.
    ''' </summary>
    Private EnteredON As Date
    Public Property pEnteredON() As Date
        Get
            Return EnteredON
        End Get
        Set(ByVal value As Date)
            EnteredON = value
        End Set
    End Property
    Private LastModifiedON As Date
    Public Property pLastModifiedON() As Date
        Get
            Return LastModifiedON
        End Get
        Set(ByVal value As Date)
            LastModifiedON = value
        End Set
    End Property
End Class

Public Class cls_InvoiceMaster

    ''' <summary>
    ''' ScopeID is ByRef, so the value read from the output parameter lands in the caller's
    ''' variable.
    ''' </summary>
    Sub Insert_Update(ByRef ScopeID As Integer, ByVal obj As cls_InvoiceMaster_Prp, ByVal cmd As SqlCommand, ProcedureName As String)
        cmd.CommandText = ProcedureName
        cmd.CommandType = CommandType.StoredProcedure
        cmd.Parameters.Clear()
        ' Every property is sent on each call, including @SNo when it is 0.
        cmd.Parameters.AddWithValue("@SNo", obj.pSNo)
        cmd.Parameters.AddWithValue("@InvoiceNo", obj.pInvoiceNo)
        cmd.Parameters.AddWithValue("@InvoiceDate", obj.pInvoiceDate)
        cmd.Parameters.AddWithValue("@CompID", obj.pCompID)
        cmd.Parameters.AddWithValue("@GroupID", obj.pGroupID)
        cmd.Parameters.AddWithValue("@SubTotal", obj.pSubTotal)
        cmd.Parameters.AddWithValue("@TaxPerc", obj.pTaxPerc)
        cmd.Parameters.AddWithValue("@TaxAmt", obj.pTaxAmt)
        cmd.Parameters.AddWithValue("@GrandTotal", obj.pGrandTotal)
        cmd.Parameters.AddWithValue("@EnterByUserID", obj.pEnterByUserID)
        cmd.Parameters.AddWithValue("@LastModifiedByUserID", obj.pLastModifiedByUserID)
        cmd.Parameters.AddWithValue("@EnteredON", obj.pEnteredON)
        cmd.Parameters.AddWithValue("@LastModifiedON", obj.pLastModifiedON)
        ' @ScopeID is added with no value and Output direction. The procedure fills it during
        ' ExecuteNonQuery, and it can only be read after that call returns.
        cmd.Parameters.Add("@ScopeID", SqlDbType.Int).Direction = ParameterDirection.Output
        cmd.ExecuteNonQuery()

        ' If the procedure leaves @ScopeID unassigned, it comes back as DBNull and ScopeID becomes
        ' 0; a returned 57 gives ScopeID = 57. CInt would throw on DBNull, so the check comes
        ' first.
        If IsDBNull(cmd.Parameters("@ScopeID").Value) Then
            ScopeID = 0
        Else
            ScopeID = CInt(cmd.Parameters("@ScopeID").Value)
        End If

    End Sub
    Sub Delete(ByVal obj As cls_InvoiceMaster_Prp, ByVal cmd As SqlCommand, ProcedureName As String)
        cmd.CommandText = ProcedureName
        cmd.CommandType = CommandType.StoredProcedure
        cmd.Parameters.Clear()
        ' Only the serial number identifies the invoice to delete.
        cmd.Parameters.AddWithValue("@SNo", obj.pSNo)
        cmd.ExecuteNonQuery()
    End Sub
End Class
End Namespace
