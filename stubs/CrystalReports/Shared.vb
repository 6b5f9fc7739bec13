' Stand-in for Crystal Reports (a report engine and viewer): plain replacement that carries the data; not the real library.
' The export formats the program names, and the two plain types it refers to.

Namespace CrystalDecisions.[Shared]

    Public Enum ExportFormatType
        PortableDocFormat = 1
        WordForWindows = 2
        Excel = 3
        ExcelRecord = 4
    End Enum

    ''' <summary>Only named by the program (in an attribute); it carries nothing.</summary>
    Public Class ExportOptions
    End Class

    ''' <summary>A request for a cached report; it carries nothing here.</summary>
    Public Class RequestContext
    End Class

End Namespace
