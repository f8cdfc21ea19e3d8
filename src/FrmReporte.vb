''' <summary>
''' Report window: its Visor shows the report that the caller sets as ReportSource
''' (Crystal stand-in viewer in stubs/CrystalReports).
''' </summary>
Public Class FrmReporte

End Class
