' Declares part of a Windows Forms window class: one text box and a set of form-level fields,
' whose values last as long as the form instance, so a value set in one event handler can be read
' later by another.
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports System.Net.Mail
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Drawing.Printing
Imports System.Security.Cryptography.X509Certificates
Imports System.Net.Security
Imports System.Xml.Serialization
Imports torreVio.ServicioTimbradoCFDI33
Imports ThoughtWorks.QRCode.Codec.QRCodeEncoder
Imports lib_q.math
Imports lib_q.pdf
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports lib_r.math

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRemisionesInterCias
	Inherits System.Windows.Forms.Form

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	Friend WithEvents txtId_EmpresaExistencia As System.Windows.Forms.TextBox

#Region "VARIABLES"
	Private PedidoVenta As String
	Private EstatusPedidoVenta As String
	Private NumDocto As String
	Private Movimiento As String

	Private AccionPedidoVenta As Integer
	Private AccionPedidoVentaDet As Integer

	''' <summary>
	''' Kept at form level, one transaction object can span several method calls on this form, not
	''' just a single method.
	''' </summary>
	Private Transa As SqlTransaction

	''' <summary>
	''' These fields keep a reference to a data row between calls, so a later step can read that
	''' row.
	''' </summary>
	Private RowTemDetalle As DataRow
	Private rowTempCredito As DataRow


	Private iSelectTab As Integer

	''' <summary>
	''' Stored at form level, this table can be read by any method of the form.
	''' </summary>
	Private dtInfoArticuloVenta As DataTable

	Private sRFC_ClienteSel As String
	Private dTotalSel As Double
	Private sUUIDRelCANCSel As String
	Private sCancelableSel As String
	Private sAcuseCancSel As String
	Private scMotivoCANC_CFDIsel As String
	Private sMotivoCANC_CFDI_sel As String

#End Region
End Class
