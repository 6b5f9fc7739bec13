''' <summary>
''' The printing data set: its tables carry the report's columns, and the print code builds
''' the rows from them.
''' </summary>
Public Class DataSetPrinting
    Inherits DataSet

    ''' <summary>
    ''' One flat row shape: invoice totals, a return's name, type, due date and amount, and the
    ''' account's and company's details all sit in the same row.
    ''' </summary>
    Public Class SaleInvoicePrintDataTable
        Inherits DataTable

        ''' <summary>
        ''' Each field keeps the column object made in the constructor, so code can read and fill
        ''' rows by column rather than by name; being ReadOnly, they are set only there.
        ''' </summary>
        Public ReadOnly SNoColumn, InvoiceNoColumn, InvoiceDateColumn, SubTotalColumn, taxPercColumn, TaxAmountColumn, GrandTotalColumn,
            RetunNameColumn, ReturnTypeColumn, DueDateColumn, AmountColumn,
            AccNameColumn, AccAddressColumn, AccEmailColumn, AccPhoneNoColumn, AccPANColumn, AccGSTINColumn,
            CompNameColumn, CompAddressColumn, CompGSTINColumn, CompPanColumn As DataColumn

        Public Sub New()
            MyBase.New("SaleInvoicePrint")
            SNoColumn = Columns.Add("SNo", GetType(Integer))
            InvoiceNoColumn = Columns.Add("InvoiceNo", GetType(String))
            InvoiceDateColumn = Columns.Add("InvoiceDate", GetType(Date))
            SubTotalColumn = Columns.Add("SubTotal", GetType(Decimal))
            taxPercColumn = Columns.Add("taxPerc", GetType(Decimal))
            TaxAmountColumn = Columns.Add("TaxAmount", GetType(Decimal))
            GrandTotalColumn = Columns.Add("GrandTotal", GetType(Decimal))
            RetunNameColumn = Columns.Add("RetunName", GetType(String))
            ReturnTypeColumn = Columns.Add("ReturnType", GetType(String))
            DueDateColumn = Columns.Add("DueDate", GetType(Date))
            AmountColumn = Columns.Add("Amount", GetType(Decimal))
            AccNameColumn = Columns.Add("AccName", GetType(String))
            AccAddressColumn = Columns.Add("AccAddress", GetType(String))
            AccEmailColumn = Columns.Add("AccEmail", GetType(String))
            AccPhoneNoColumn = Columns.Add("AccPhoneNo", GetType(String))
            AccPANColumn = Columns.Add("AccPAN", GetType(String))
            AccGSTINColumn = Columns.Add("AccGSTIN", GetType(String))
            CompNameColumn = Columns.Add("CompName", GetType(String))
            CompAddressColumn = Columns.Add("CompAddress", GetType(String))
            CompGSTINColumn = Columns.Add("CompGSTIN", GetType(String))
            CompPanColumn = Columns.Add("CompPan", GetType(String))
        End Sub
    End Class
End Class
