' Stand-in for Crystal Reports (CrystalDecisions.Shared and CrystalDecisions.ReportSource), which can't be had here.
Namespace CrystalDecisions.[Shared]

    Public Enum ExportFormatType
        PortableDocFormat = 5
    End Enum

End Namespace

Namespace CrystalDecisions.ReportSource

    ' The code only imports this namespace; this empty interface is here so the Imports resolve.
    Public Interface IReportSource
    End Interface

End Namespace
