Option Explicit On
Partial Class frmAnalisisCobranzaDetalle
    Inherits System.Windows.Forms.Form

    Private WithEvents Grid As System.Windows.Forms.DataGridView
    Private WithEvents BtnExcelDet As System.Windows.Forms.Button
End Class
