' Plain stand-in for the Crystal Reports runtime (CrystalDecisions.Shared), not SAP's product: only
' the enums that torreVio calls. See ReportDocument.vb for what the stand-in does.

Namespace CrystalDecisions.Shared

    ''' <summary>Format that an export asks for. The stand-in writes plain text for every format.</summary>
    Public Enum ExportFormatType
        PortableDocFormat = 5
    End Enum

    ''' <summary>How Load opens the .rpt file. The stand-in only records the path.</summary>
    Public Enum OpenReportMethod
        OpenReportByTempCopy = 1
    End Enum

End Namespace
