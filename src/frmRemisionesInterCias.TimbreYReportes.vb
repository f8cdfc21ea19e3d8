' Handles a grid of sales documents: it cancels a fiscal stamp, filters by stamp status, downloads
' a document's XML and prints Crystal reports. The cancel handler copies the selected row into
' shared Glb_ globals and into the text boxes of FrmMsgEstatusCFDI, then opens that dialog
' modally. The XML and cancel handlers both key a document as venta plus cliente, trimmed. Rpts
' gets its SQL from SqlReportes, copies each reader row into a typed DataTable, loads the chosen
' .rpt into the shared Reporte object and shows it in a new FrmReporte.
Imports System.Data
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Partial Public Class frmRemisionesInterCias
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies the selected row into the Glb_ cancel globals and builds the document key by joining
    ''' venta and cliente, so venta "F100" and cliente "C7" give "F100C7". It fills the status
    ''' dialog only after the document passes the type check and the UUID check.
    ''' </summary>
    Private Sub btnCancelaTimbre_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim i As Integer
        i = Grid.CurrentRow.Index

        If i >= 0 Then
            Dim sVenta, sSucursal, sMovimiento As String
            Dim sEsCancelable As String
            Dim sAcuse As String
            Dim arEstatus() As String
            sVenta = Grid.Rows(i).Cells("ColVenta").Value.ToString.Trim
            sSucursal = Grid.Rows(i).Cells("ColSucursal").Value.ToString.Trim
            Glb_UUID_Cfdi = Grid.Rows(i).Cells("ColUUID").Value.ToString.Trim
            Glb_Rfc_R_Cfdi = Grid.Rows(i).Cells("ColRFC").Value.ToString.Trim
            Glb_Rfc_E_Cfdi = Glb_Rfc_Empresa
            Glb_Total_Cfdi = Grid.Rows(i).Cells("ColImporte").Value.ToString.Trim
            Glb_Id_Cliente_Cfdi = Grid.Rows(i).Cells("ColCliente").Value.ToString.Trim
            Glb_Cliente_Cfdi = Grid.Rows(i).Cells("ColNombreCliente").Value.ToString.Trim

            ' A related UUID cell can hold Nothing, and calling ToString on it would throw, so an
            ' empty string stands for having no related document.
            If IsNothing(Grid.Rows(i).Cells("ColUUID_RelCANC").Value) = True Then
                Glb_UUID_Rel_CFDI = ""
            Else
                Glb_UUID_Rel_CFDI = Grid.Rows(i).Cells("ColUUID_RelCANC").Value.ToString.Trim
            End If

            Glb_Cve_Documento_Cfdi = Trim(sVenta) + Trim(Glb_Id_Cliente_Cfdi)

            sMovimiento = Grid.Rows(i).Cells("ColEstatus").Value.ToString.Trim
            ' This cell is assigned without ToString or Trim, so it goes through VB's implicit
            ' conversion to String.
            sEsCancelable = Grid.Rows(i).Cells("ColTipoCanc").Value
            sAcuse = Grid.Rows(i).Cells("ColAcuseCANC").Value.ToString.Trim
            Glb_cMotivoCANC_CFDI = Grid.Rows(i).Cells("ColcMotivoCANC").Value.ToString.Trim
            Glb_MotivoCANC_CFDI = Grid.Rows(i).Cells("ColMotivoCANC").Value.ToString.Trim
            ' The status read from the grid is replaced by element 1 of this result, so the dialog
            ' shows the status that DameEstatusPedidoVenta returns; the array needs at least three
            ' elements.
            arEstatus = DameEstatusPedidoVenta(sVenta)
            sMovimiento = arEstatus(1)
            ' Element 2 is trimmed and uppercased before the comparison, so " factura " passes,
            ' while any other document type stops here.
            If Not (UCase(Trim(arEstatus(2))) = "FACTURA") Then
                MsgBox("El documento seleccionado no es valido, favor de revizar su informacion", MsgBoxStyle.Exclamation, "Operacion Cancelada")
                Exit Sub
            End If
            ' A row with a blank UUID stops here before the dialog opens.
            If Glb_UUID_Cfdi.TrimEnd.Trim.Length <= 0 Then
                MsgBox("El documento seleccionado tiene timbre Fiscal, favor de revizar su informacion", MsgBoxStyle.Exclamation, "Operacion Cancelada")
                Exit Sub
            End If

            FrmMsgEstatusCFDI.txtUUID.Text = Glb_UUID_Cfdi
            FrmMsgEstatusCFDI.txtRFC_E.Text = Glb_Rfc_E_Cfdi
            FrmMsgEstatusCFDI.txtRFC_R.Text = Glb_Rfc_R_Cfdi
            FrmMsgEstatusCFDI.txtTotal.Text = Glb_Total_Cfdi
            FrmMsgEstatusCFDI.txt_Id_Sucursal.Text = sSucursal
            FrmMsgEstatusCFDI.txtId_Cliente.Text = Glb_Id_Cliente_Cfdi
            FrmMsgEstatusCFDI.txtCliente.Text = Glb_Cliente_Cfdi
            FrmMsgEstatusCFDI.txtMovimiento.Text = Glb_Cve_Documento_Cfdi
            FrmMsgEstatusCFDI.txtsysEstatus.Text = sMovimiento
            ' The document type code sent to the dialog is always the fixed value "I".
            FrmMsgEstatusCFDI.txtTipoCFDI.Text = "I"
            FrmMsgEstatusCFDI.txtsys_EsCancelable.Text = sEsCancelable
            FrmMsgEstatusCFDI.txtsys_CveMotivoCanc.Text = Glb_cMotivoCANC_CFDI
            FrmMsgEstatusCFDI.txtSys_NuevoCFDI.Text = Glb_UUID_Rel_CFDI
            FrmMsgEstatusCFDI.txtsys_MotivoCanc.Text = Glb_MotivoCANC_CFDI
            ' ShowDialog blocks until the dialog closes, and the Glb_ values set above remain set
            ' afterwards.
            FrmMsgEstatusCFDI.ShowDialog()

        End If

    End Sub


    ''' <summary>
    ''' This box and chk_Fact_SinAcuse exclude each other. If the other box was checked, unchecking
    ''' it fires its handler, which enables the dates; the lines after that disable them again, so
    ''' they end up disabled.
    ''' </summary>
    Private Sub chkFactPendTimbrar_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFactPendTimbrar.CheckedChanged
        If chkFactPendTimbrar.Checked = True Then
            chk_Fact_SinAcuse.Checked = False

            DpFechaIni.Enabled = False
            DpFechaFin.Enabled = False

        Else

            DpFechaIni.Enabled = True
            DpFechaFin.Enabled = True

        End If
    End Sub

    ''' <summary>
    ''' This mirrors the handler above: unchecking the other box comes first, and the date pickers
    ''' are disabled after it, so they end up disabled.
    ''' </summary>
    Private Sub chk_Fact_SinAcuse_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_Fact_SinAcuse.CheckedChanged
        If chk_Fact_SinAcuse.Checked = True Then
            chkFactPendTimbrar.Checked = False

            DpFechaIni.Enabled = False
            DpFechaFin.Enabled = False

        Else

            DpFechaIni.Enabled = True
            DpFechaFin.Enabled = True

        End If
    End Sub

    Private Sub BtnXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Starting at -1 means that when there is no current row the rest of the handler is
        ' skipped.
        Dim i As Integer = -1
        Dim sVenta, sCliente, sMovimiento As String
        Dim Str_XML As String

        If Not IsNothing(Grid.CurrentRow) Then i = Grid.CurrentRow.Index
        If i >= 0 Then
            sVenta = Grid.Rows(i).Cells("ColVenta").Value
            sCliente = Grid.Rows(i).Cells("ColCliente").Value
            ' This is the same venta plus cliente key that the cancel handler builds, and
            ' DescargarXML looks the XML up by it.
            sMovimiento = sVenta.Trim + sCliente.Trim

            Str_XML = DescargarXML(sMovimiento.Trim)
            ' When DescargarXML returns an empty string, no file dialog is shown.
            If Len(Str_XML) > 0 Then
                With SaveFileDialog1
                    ' Reset clears the filter and file name left over from earlier uses of the
                    ' shared dialog.
                    .Reset()
                    .Filter = "Ficheros de texto (*.xml)|*.xml"
                    .FileName = sMovimiento.Trim + ".xml"

                    'guardamos el archivo
                    If .ShowDialog = DialogResult.OK Then
                        ' WriteAllText is called with append set to True, so deleting an existing
                        ' file first keeps the old content from staying in front of the new XML.
                        If My.Computer.FileSystem.FileExists(.FileName) Then

                            My.Computer.FileSystem.DeleteFile(.FileName)
                            My.Computer.FileSystem.WriteAllText(.FileName, Str_XML, True)
                        Else
                            My.Computer.FileSystem.WriteAllText(.FileName, Str_XML, True)
                        End If
                    End If

                End With
            End If

        End If
    End Sub

    Private Sub CmdReporteResumido_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Option 1 is the summary report, and it has no document key.
        Rpts(1, "")


    End Sub

    ''' <summary>
    ''' Builds and shows one of four report layouts. iOpt picks the .rpt file and the title, and
    ''' both iOpt and sCve_Documento go to SqlReportes to build the query.
    ''' </summary>
    Public Sub Rpts(ByVal iOpt As Integer, ByVal sCve_Documento As String)
        Dim StrCompras, Str_Titulo As String
        StrCompras = SqlReportes(iOpt, sCve_Documento)
        Dim Dt As New DataTable
        Dim Rdr As SqlDataReader


        Dim DtRow As DataRow

        Dim Frm As FrmReporte

        ' All four options fill the same typed table. The file name ends with Glb_Prefijo_Reporte,
        ' so option 3 with prefix "A" loads "rptRepDoctosClientesDet_A.rpt".
        Select Case iOpt
            Case 1
                Dt = New dsClientes.RptRepVentasDataTable
                NombreReporteCrystal = "rptRepDoctosClientes_" + Glb_Prefijo_Reporte + ".rpt"
                Str_Titulo = "Reporte RESUMIDO del : " + Format(DpFechaIni.Value, "dd/MM/yyyy") + " Al " + Format(DpFechaFin.Value, "dd/MM/yyyy") + ", Estatus = " + Trim(CboEstatusConsulta.Text) & ""

            Case 2
                Dt = New dsClientes.RptRepVentasDataTable
                NombreReporteCrystal = "rptRepDoctosClientesVend_" + Glb_Prefijo_Reporte + ".rpt"
                Str_Titulo = "Reporte RESUMIDO por VENDEDOR del : " + Format(DpFechaIni.Value, "dd/MM/yyyy") + " Al " + Format(DpFechaFin.Value, "dd/MM/yyyy") + ", Estatus = " + Trim(CboEstatusConsulta.Text) & ""

            Case 3
                Dt = New dsClientes.RptRepVentasDataTable
                NombreReporteCrystal = "rptRepDoctosClientesDet_" + Glb_Prefijo_Reporte + ".rpt"
                Str_Titulo = "Reporte DETALLADO del : " + Format(DpFechaIni.Value, "dd/MM/yyyy") + " Al " + Format(DpFechaFin.Value, "dd/MM/yyyy") + ", Estatus = " + Trim(CboEstatusConsulta.Text) & ""

            Case 4
                Dt = New dsClientes.RptRepVentasDataTable
                NombreReporteCrystal = "rptRepDoctosClientesDetVend_" + Glb_Prefijo_Reporte + ".rpt"
                Str_Titulo = "Reporte DETALLADO por VENDEDOR del : " + Format(DpFechaIni.Value, "dd/MM/yyyy") + " Al " + Format(DpFechaFin.Value, "dd/MM/yyyy") + ", Estatus = " + Trim(CboEstatusConsulta.Text) & ""

        End Select
        Dim Cmd As New SqlCommand(StrCompras, Glb_cnnServer())
        Rdr = Cmd.ExecuteReader()

        ' Clears the new table before rows are added.
        Dt.Rows.Clear()

        If Rdr.HasRows Then
            While Rdr.Read

                DtRow = Dt.NewRow

                ' The two result shapes use different column names. Options 1 and 2 (summary) read
                ' id_Cliente, NombreCliente, cotizacion, Cantidad and impuesto. Options 3 and 4
                ' (detail) read Cve_Documento, Cliente, Nombre, Pedida and ImpIva, plus article
                ' columns.
                If iOpt = 1 Or iOpt = 2 Then
                    DtRow("movimiento") = Trim(Rdr("movimiento").ToString)
                    DtRow("Folio") = Trim(Rdr("Folio").ToString)
                    ' Dates are stored as text in year/month/day form with slashes.
                    DtRow("Fecha") = Format(Rdr("Fecha"), "yyyy/MM/dd")
                    DtRow("Cliente") = Trim(Rdr("id_Cliente").ToString)
                    DtRow("Nombre") = Trim(Rdr("NombreCliente").ToString)
                    DtRow("Referencia") = Trim(Rdr("cotizacion").ToString)
                    DtRow("Concepto") = Trim(Rdr("Concepto").ToString)
                    DtRow("TipoDocto") = Trim(Rdr("TipoDocto").ToString)
                    DtRow("TipoCredito") = Trim(Rdr("TipoCredito").ToString)
                    DtRow("Sucursal") = Trim(Rdr("Id_Sucursal").ToString)
                    DtRow("Estatus") = Trim(Rdr("Estatus").ToString)
                    DtRow("Id_Usuario") = Trim(Rdr("Id_Usuario").ToString)

                    ' Amounts are stored as text rounded to two decimals, so 1234.5 becomes
                    ' "1,234.50" where the culture groups with commas.
                    DtRow("Pedida") = FormatNumber(Rdr("Cantidad"), 2)
                    DtRow("SubTotal") = FormatNumber(Rdr("SubTotal"), 2)
                    DtRow("Descuento") = FormatNumber(Rdr("Descuento"), 2)
                    DtRow("ImpIva") = FormatNumber(Rdr("impuesto"), 2)
                    DtRow("Importe") = FormatNumber(Rdr("Importe"), 2)
                    ' Moneda and TC are filled only in the summary branch.
                    DtRow("Moneda") = Rdr("Moneda")
                    DtRow("TC") = FormatNumber(Rdr("TCambio"), 2)

                Else
                    ' The detail branch adds article columns and TipoPago but no Moneda or TC.
                    DtRow("Movimiento") = Trim(Rdr("Cve_Documento").ToString)
                    DtRow("Folio") = Trim(Rdr("Folio").ToString)
                    DtRow("Fecha") = Format(Rdr("Fecha"), "yyyy/MM/dd")
                    DtRow("Cliente") = Trim(Rdr("Cliente").ToString)
                    DtRow("Nombre") = Trim(Rdr("Nombre").ToString)
                    DtRow("TipoDocto") = Trim(Rdr("TipoDocto").ToString)
                    DtRow("TipoCredito") = Trim(Rdr("TipoCredito").ToString)
                    DtRow("TipoPago") = Trim(Rdr("TipoPago").ToString)
                    DtRow("Estatus") = Trim(Rdr("Estatus").ToString)
                    DtRow("Id_Usuario") = Trim(Rdr("Id_Usuario").ToString)
                    DtRow("Articulo") = Trim(Rdr("Articulo").ToString)
                    DtRow("Descripcion") = Trim(Rdr("Descripcion").ToString)
                    DtRow("UnidadVta") = Trim(Rdr("UnidadVta").ToString)

                    DtRow("Pedida") = FormatNumber(Rdr("Pedida"), 2)
                    DtRow("SubTotal") = FormatNumber(Rdr("SubTotal"), 2)
                    DtRow("Descuento") = FormatNumber(Rdr("Descuento"), 2)
                    DtRow("ImpIva") = FormatNumber(Rdr("ImpIva"), 2)
                    DtRow("Importe") = FormatNumber(Rdr("Importe"), 2)
                End If
                Dt.Rows.Add(DtRow)

            End While
        End If
        ' The reader is closed here, after the last row is copied and before the report is loaded.
        Rdr.Close()
        Rdr = Nothing

        'Instanciar el formulario de reporte
        Frm = New FrmReporte

        'Se carga el reporte 
        Reporte.Load(IO.Path.Combine(GlbRutaAccesoReportes, Glb_Modulo, NombreReporteCrystal))

        ' Formula fields take Crystal formula text, so each value is wrapped in single quotes to
        ' become a string literal.
        Reporte.DataDefinition.FormulaFields("Empresa").Text = "'" + Trim(Glb_Id_Empresa) + "'"
        Reporte.DataDefinition.FormulaFields("DetallesEmpresa").Text = "'" + Trim(Glb_DomicilioEmpresa) + "'"
        Reporte.DataDefinition.FormulaFields("MensajeEmpresa").Text = "'" + Trim(Glb_MensajeEmpresa) + "'"
        Reporte.DataDefinition.FormulaFields("NombreUsuario").Text = "'" + Trim(Glb_NombreUsuario) + "'"
        ' Only the vendor layouts, options 2 and 4, get the title as their Filtro formula.
        If iOpt = 2 Or iOpt = 4 Then
            Reporte.DataDefinition.FormulaFields("Filtro").Text = "'" + Trim(Str_Titulo) + "'"
        End If
        ' The table is bound after the formula fields are set.
        Reporte.SetDataSource(Dt)
        Frm.Text = Trim(Str_Titulo)
        'Direccionamos el reporte hacia el lector del formulario
        Frm.Visor.ReportSource = Reporte
        Frm.WindowState = FormWindowState.Maximized 'para que se maximize en el form
        ' Show is not modal, so the method returns while the report stays open, and the shared
        ' Reporte object is what the viewer displays.
        Frm.Show()
        ' The cursor is set back to the default after the report window is shown.
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub
End Class
