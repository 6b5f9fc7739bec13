Option Strict On

Imports System
Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.Drawing.Printing
Imports System.Runtime.Serialization
Imports CrystalDecisions.[Shared]
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports.Engine
Imports System.ComponentModel.Design

<Global.System.Drawing.ToolboxBitmapAttribute(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")> _
Public Class CachedrptInvoice
	Inherits System.ComponentModel.Component
	Implements ICachedReport

    ''' <summary>
    ''' Runs only the base Component constructor; no report is built until CreateReport is called.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Hidden from the property grid and from designer serialization; the getter always returns
    ''' True, and the empty setter discards any assigned value.
    ''' </summary>
    <Browsable(False)>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Overridable Property IsCacheable() As Boolean Implements ICachedReport.IsCacheable
        Get
            Return True
        End Get
        Set(value As Boolean)
        End Set
    End Property

    <Browsable(False)>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Overridable Property ShareDBLogonInfo() As Boolean Implements ICachedReport.ShareDBLogonInfo
        Get
            ' False means each cached report keeps its own database logon instead of sharing one.
            Return False
        End Get
        Set(value As Boolean)
        End Set
    End Property

    ''' <summary>
    ''' As with the other properties, the setter ignores assignments, so reading this always gives
    ''' CachedReportConstants.DEFAULT_TIMEOUT.
    ''' </summary>
    <Browsable(False)>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Overridable Property CacheTimeOut() As TimeSpan Implements ICachedReport.CacheTimeOut
        Get
            Return CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set(value As TimeSpan)
        End Set
    End Property

	''' <summary>
	''' Each call builds a new rptInvoice instead of reusing one, so every caller gets a separate
	''' ReportDocument instance.
	''' </summary>
	Public Overridable Function CreateReport() As ReportDocument Implements ICachedReport.CreateReport
		Dim rptDoc As rptInvoice = New rptInvoice()
        ' Passes on this component's Site so the new report joins the same container.
        rptDoc.Site = Site
		Return rptDoc
	End Function

	''' <summary>
	''' The request argument is never read, so every request gets the same Nothing result.
	''' </summary>
	Public Overridable Function GetCustomizedCacheKey(request As RequestContext) As String Implements ICachedReport.GetCustomizedCacheKey
		' Nothing means no customized key is supplied for any request.
		Dim key As String = Nothing
		Return key
	End Function
End Class
