' Plain stand-in for the Crystal Reports viewer (CrystalDecisions.Windows.Forms), not SAP's product:
' a control that shows, read-only, the same plain text of the report that an export writes.

Imports System.Drawing
Imports System.Windows.Forms
Imports CrystalDecisions.CrystalReports.Engine

Namespace CrystalDecisions.Windows.Forms

    Public Class CrystalReportViewer
        Inherits UserControl

        Private ReadOnly txtReporte As New TextBox
        Private oFuente As Object

        Public Sub New()
            txtReporte.Multiline = True
            txtReporte.ReadOnly = True
            txtReporte.ScrollBars = ScrollBars.Both
            txtReporte.WordWrap = False
            txtReporte.Font = New Font(FontFamily.GenericMonospace, 9.0!)
            txtReporte.Dock = DockStyle.Fill
            Controls.Add(txtReporte)
        End Sub

        ''' <summary>The report shown; its plain text is taken when it is set.</summary>
        Public Property ReportSource As Object
            Get
                Return oFuente
            End Get
            Set(ByVal value As Object)
                oFuente = value
                Dim rpt = TryCast(value, ReportDocument)
                txtReporte.Text = If(rpt Is Nothing, "", rpt.TextoReporte())
                MyBase.Text = txtReporte.Text
            End Set
        End Property

    End Class

End Namespace
