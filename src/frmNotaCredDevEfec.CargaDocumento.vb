' Handles the consult and cancel actions on the grid of documents and loads a selected document
' into the capture controls. The document must have CveTipoDocto 'NCR_DEVEFEC' and belong to
' Glb_Id_Empresa. The consult button reads the key of the current row and calls TraerDatosDocto.
' The form switches to consult mode only when that call reports the document was found.
' TraerDatosDocto fills the customer, payment, amount and balance controls, and calls
' TraerListCFDIRelacionados for version 3.3 documents. The cancel button looks up the document's
' status and then either cancels directly or fills and opens an authorization request form. All
' queries run on the shared connection Conexiones.Glb_cnnServer.
Imports System.Data.SqlClient
Imports VB = Microsoft.VisualBasic
Partial Public Class frmNotaCredDevEfec
    Inherits System.Windows.Forms.Form

    'Para Nota de Credito Devolucion en Efectivo

#Region "METODOS PARA ACCIONES DEL GRID EN CONSULTA SOLAMENTE"
    ''' <summary>
    ''' The guard only checks that the grid has rows; the row used is the one holding the current
    ''' cell.
    ''' </summary>
    Private Sub cmdConsultar_Click(sender As Object, e As EventArgs) Handles cmdConsultar.Click
        If Grid.Rows.Count < 1 Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", MsgBoxStyle.Information, "Celda Invalida")
            Exit Sub
        End If

        'Creación del TAB 
        AccionPedidoVenta = 3 ' PARA CONSULTAR
        ' The key is trimmed and stored in the form field Cve_DoctoNCR, then passed to the loader.
        Cve_DoctoNCR = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColCve_Documento").Value.ToString)
        ' A False result covers both "not found" and an error already reported by TraerDatosDocto;
        ' in either case the form's mode is left as it was.
        If TraerDatosDocto(Cve_DoctoNCR) = True Then

            ' Capture controls are disabled and options enabled before the tabs are reset and the
            ' title changes to consult mode.
            DesActivaControles()
            ActivaOpciones()
            DesActivaAcciones()
            ResetTABS()
            Me.Text = My.Application.Info.ProductName & " ( Consultando DOCUMENTO )"
        Else
            MsgBox("El DOCUMENTO Seleccionado no se localizo, refresca los datos e intenta de nuevo", MsgBoxStyle.Critical, "DOCUMENTO no Localizado")
            Exit Sub
        End If
    End Sub

    Private Sub cmdEliminar_Click(sender As Object, e As EventArgs) Handles cmdEliminar.Click
        'Cancela el Movimiento (Metodo y Proceso Para Generar la Poliza Contable Inversa)

        Dim ix As Integer

        ' AccionPedidoVenta is set to 4 before any validation, so it keeps that value even when
        ' the sub exits early.
        AccionPedidoVenta = 4
        ' From here, any runtime error jumps to hayerror and is shown as a message. This includes
        ' a Nothing CurrentRow or a status array with fewer than six elements.
        On Error GoTo hayerror
        ix = Grid.CurrentRow.Index
        If ix < 0 Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", MsgBoxStyle.Information, "Celda Invalida")
            Exit Sub
        End If
        Dim strDocumento As String = Grid.Rows(ix).Cells("ColCve_Documento").Value
        Dim sSituacion As String
        Dim strId_DoctoAuto As String

        ' The status array is read by position: 1 is the status, 2 is the id sent to the
        ' authorization form, and 4 and 5 go into the form fields sAutorizado and sAccion.
        Dim arrDatos() As String = Conexiones.DameEstatusCLI_EdoCta(strDocumento)
        sSituacion = arrDatos(1)
        strId_DoctoAuto = arrDatos(2)
        sAutorizado = arrDatos(4)
        sAccion = arrDatos(5)

        'Buscar si hay solicitudes previas sin revisar..
        If Conexiones.ExisteCliSolicitudAutorizacion(strDocumento, "CLI_EdoCta", "CANCELAR") Then
            ' A pending request only produces a warning; answering Yes continues into the same
            ' cancel-or-authorize branch below.
            If MsgBox("Ya existe una Solicitud de Cancelacion previa pendiente de revisar. ¿Deseeas enviar otra nuevamente? ", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Solicitud de Autorizacion ") = MsgBoxResult.No Then
                Exit Sub
            End If
        End If

        ' Only a status of CAPTURA (trimmed, any case) is cancelled directly; every other status
        ' goes to an authorization request.
        If VB.UCase(Trim(sSituacion)) = "CAPTURA" Then
            If MsgBox("Deseas Cancelar  el Documento : " & Trim(strDocumento) & " ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Confirmar") = vbNo Then
                Exit Sub
            End If
            ' InputBox returns an empty string when the user presses Cancel, so that case and a
            ' blank reason both abort below.
            Dim strRazonCancela As String = InputBox("Razon de Cancelacion:", "Cancelar Movimiento : " & strDocumento.Trim, "")
            If strRazonCancela.Trim.Length = 0 Then
                MsgBox("La operacion solicitada ha sido cancelada ", vbInformation, "Cancelacion de Movimiento")
                Exit Sub
            End If
            'validar que no sea mas de 200
            If strRazonCancela.Trim.Length > 200 Then
                MsgBox("La Razon de cancelacion  es demasiado extensa, intente nuevamente ", vbInformation, "Cancelacion de Movimiento")
                Exit Sub
            End If
            ' On a False result the sub exits without a message of its own and without refreshing
            ' the grid.
            If Not Conexiones.CLI_SP_CancelaNotaCreditoCargo(strDocumento.Trim, strRazonCancela.Trim) Then
                Exit Sub
            End If
            MsgBox("El movimiento " & strDocumento.Trim & " se cancelo satisfactoriamente ", MsgBoxStyle.Exclamation, "Atencion")
            ' The grid is reloaded so the cancelled document shows its new state.
            RellenaGrid()
        Else
            'Enviar Mensaje de Autorizacion
            FrmCliSolicitaCancelacion.txtTipoAutorizacion.Text = "CANCELAR"
            ' txtDocumento receives the id from the status lookup, while txtMovimiento receives
            ' the document key from the grid.
            FrmCliSolicitaCancelacion.txtDocumento.Text = strId_DoctoAuto
            FrmCliSolicitaCancelacion.txtId_Cliente.Text = Grid.Rows(ix).Cells("ColCliente").Value
            FrmCliSolicitaCancelacion.TxtCliente.Text = Grid.Rows(ix).Cells("ColNombreCliente").Value
            FrmCliSolicitaCancelacion.txt_Id_Sucursal.Text = Grid.Rows(ix).Cells("ColSucursal").Value
            FrmCliSolicitaCancelacion.txtTotal.Text = Grid.Rows(ix).Cells("ColTotal").Value
            FrmCliSolicitaCancelacion.txtTabla.Text = "CLI_EdoCta"
            FrmCliSolicitaCancelacion.txtDeptoAutoriza.Text = "CONTROL"
            FrmCliSolicitaCancelacion.txtMovimiento.Text = strDocumento
            FrmCliSolicitaCancelacion.txtConcepto.Text = Grid.Rows(ix).Cells("ColConcepto").Value
            ' The request timestamp is day-first with a 24-hour clock, for example 05/03/2024
            ' 14:07:09.
            FrmCliSolicitaCancelacion.txtFechaSolicitud.Text = Format(Date.Now, "dd/MM/yyyy HH:mm:ss")
            FrmCliSolicitaCancelacion.BackColor = Color.Maroon
            FrmCliSolicitaCancelacion.Opacity = 0.9
            ' The dialog is modal; the grid is not refreshed after it closes.
            FrmCliSolicitaCancelacion.ShowDialog()
        End If
        ' Exit Sub stops the normal path from falling into the error handler.
        Exit Sub
hayerror:
        MsgBox(Err.Description, , "Error ( Cancelar Cotizacion )")
    End Sub
#End Region
#Region "METODOS PARA TRAER DATOS DEL MOVIMIENTO DEL GRID A LA CAPTURA"
    ''' <summary>
    ''' The function returns True only when the query returned at least one row. iOpcEx1 mirrors
    ''' that result: it is set to 0 on entry and to 1 when rows were found.
    ''' </summary>
    Public Function TraerDatosDocto(Cve_DoctoNCR As String) As Boolean
        Dim Sqlst As String = ""
        Dim BuscarDatosDocto As SqlCommand
        Dim BuscarDatosDoctoReader As SqlDataReader

        Dim bRes As Boolean
        On Error GoTo hayerror
        iOpcEx1 = 0

        Sqlst = ""
        ' The Coalesce defaults guarantee non-null values for the combo boxes and the version
        ' check: version '0', method 'PUE', form '99', use 'G02', currency 'MXN' and country
        ' 'MEX'.
        Sqlst += " Select Coalesce(Doc.TempAccion,'') as Accion,Coalesce(Doc.TempAutorizado,'') as Autorizado, coalesce(doc.version_cfdi,'0') as version_cfdi ,"
        Sqlst += " doc.id_Sucursal,cve_documento,Doc.Fecha,Doc.tipodoc as Tipo,Doc.sEstatus AS ESTATUS,Doc.Referencia, "
        Sqlst += " Coalesce(c.c_Pais,'MEX') as c_Pais, "
        Sqlst += " Coalesce(doc.c_MetodoPago,'PUE') as c_MetodoPago,Coalesce(doc.c_FormaPago,'99') as c_FormaPago, "
        Sqlst += " Coalesce(doc.c_UsoCFDI,'G02') as c_UsoCFDI,Coalesce(doc.c_Moneda,'MXN') as c_Moneda, "
        Sqlst += " doc.serie,doc.numero as Folio ,Doc.Id_Cliente,C.NOMBRE as NombreCliente,C.Rfc,doc.id_vendedor,"
        Sqlst += " Coalesce(c.direccion,'') as direccion , Coalesce(c.entrecalles,'') entrecalles ,Coalesce(c.colonia,'') colonia, Coalesce(c.ciudad,'') ciudad, Coalesce(c.edo,'') edo, Coalesce(c.c_pais,'MEX') c_pais,Coalesce(c.CPostal,'') CPostal,"
        Sqlst += " Concepto, doc.moneda, doc.tcambio, doc.importe, doc.iva, doc.total, doc.saldodocto,"
        Sqlst += " coalesce(cfdi_uuid,'') as cfdi_uuid,coalesce(cfdi_canc_acuse,'') as cfdi_canc_acuse,"
        ' These four subqueries sum SaldoDocto over the same client, branch and currency where the
        ' status is ACTUALIZAD or REVOCADO. They produce all charges, charges not yet due, overdue
        ' charges, and credits with a negative balance. A charge due yesterday gives Datediff = 1
        ' and counts as overdue; one due today gives 0 and counts as normal.
        Sqlst += " (select CoalEsce(Sum(d.SaldoDocto),0)  From CLI_EdoCta d where d.id_cliente = C.id_cliente and d.Id_Sucursal =doc.id_sucursal and d.moneda =doc.moneda and d.sEstatus IN ('ACTUALIZAD','REVOCADO') and D.CARGO>0) as saldoactual, "
        Sqlst += " (select CoalEsce(Sum(d.SaldoDocto),0)  From CLI_EdoCta d where d.id_cliente = C.id_cliente and d.Id_Sucursal =doc.id_sucursal and d.moneda =doc.moneda and d.sEstatus IN ('ACTUALIZAD','REVOCADO') and Datediff(Day,d.fechavence,GETDATE())<=0 and D.CARGO>0) as saldoNormal, "
        Sqlst += " (select CoalEsce(Sum(d.SaldoDocto),0)  From CLI_EdoCta d where d.id_cliente = C.id_cliente and d.Id_Sucursal =doc.id_sucursal and d.moneda =doc.moneda and d.sEstatus IN ('ACTUALIZAD','REVOCADO') and Datediff(Day,d.fechavence,GETDATE())>0 and D.CARGO>0)  As saldoVencido, "
        Sqlst += " (select CoalEsce(Sum(d.SaldoDocto),0)  From CLI_EdoCta d where d.id_cliente = C.id_cliente and d.Id_Sucursal =doc.id_sucursal and d.moneda =doc.moneda and d.sEstatus IN ('ACTUALIZAD','REVOCADO') and D.abono>0 and d.saldodocto <0) as saldoafavor, "
        Sqlst += " Doc.importe, Doc.iva, Doc.total,"
        Sqlst += " Coalesce(Doc.Poliza,'') as Poliza,Coalesce(Doc.PolizaCancelacion,'') as PolizaCancelacion, "
        Sqlst += " Doc.fum, Doc.id_usuario"
        Sqlst += " From CLI_EdoCta  Doc "
        ' The company filter appears in both the join and the WHERE clause, so the document and
        ' its customer row are matched for the same Id_Empresa.
        Sqlst += " inner join Clientes C on Doc.id_cliente=C.id_cliente AND DOC.ID_EMPRESA=@Id_Empresa"
        Sqlst += " Where Doc.CveTipoDocto in ('NCR_DEVEFEC') "
        Sqlst += " And Doc.Id_Empresa =@Id_Empresa"
        Sqlst += " And Doc.Cve_Documento= @Cve_Documento"

        BuscarDatosDocto = New SqlCommand(Sqlst, Conexiones.Glb_cnnServer)
        BuscarDatosDocto.Parameters.AddWithValue("@Id_Empresa", Glb_Id_Empresa.Trim)
        BuscarDatosDocto.Parameters.AddWithValue("@Cve_Documento", Trim(Cve_DoctoNCR))
        BuscarDatosDoctoReader = BuscarDatosDocto.ExecuteReader
        bRes = False
        If BuscarDatosDoctoReader.HasRows Then
            ' If several rows matched, each overwrites the controls, so the last row read remains.
            While BuscarDatosDoctoReader.Read
                DpFecha.Value = CDate(BuscarDatosDoctoReader.Item("Fecha"))

                cboSucursal.Text = Trim(CStr(BuscarDatosDoctoReader.Item("id_sucursal")))
                txtMovimiento.Text = Trim(CStr(BuscarDatosDoctoReader.Item("cve_documento")))
                txtFolio.Text = Trim(CStr(BuscarDatosDoctoReader.Item("Folio")))
                txtSerie.Text = (BuscarDatosDoctoReader.Item("Serie")).ToString.Trim
                If (Me.TxtCliente.Text.Trim = "000000") Then iCambiaCliente = 1
                TxtConcepto.Text = (BuscarDatosDoctoReader.Item("Concepto")).ToString.Trim
                TxtCliente.Text = Trim(CStr(BuscarDatosDoctoReader.Item("Id_Cliente")))
                TxtRfcCliente.Text = Trim(CStr(BuscarDatosDoctoReader.Item("Rfc")))
                TxtNombreCliente.Text = Trim(CStr(BuscarDatosDoctoReader.Item("NombreCliente")))
                txtDirCli.Text = Trim(CStr(BuscarDatosDoctoReader.Item("Direccion")))
                txtCiudadCli.Text = Trim(CStr(BuscarDatosDoctoReader.Item("Ciudad")))
                txtEntreCallesCli.Text = Trim(CStr(BuscarDatosDoctoReader.Item("entrecalles")))
                txtColoniaCli.Text = Trim(CStr(BuscarDatosDoctoReader.Item("Colonia")))
                CmbEstadocli.Text = Trim(CStr(BuscarDatosDoctoReader.Item("edo")))
                CboPaisCli.SelectedValue = Trim(CStr(BuscarDatosDoctoReader.Item("c_Pais")))


                txtCPCli.Text = Trim(CStr(BuscarDatosDoctoReader.Item("CPostal")))
                CboMetodoPago.SelectedValue = Trim(CStr(BuscarDatosDoctoReader.Item("c_MetodoPago")))
                cboUsoCfdi.SelectedValue = Trim(CStr(BuscarDatosDoctoReader.Item("c_UsoCFDI")))
                ' Unlike the neighbouring combos, the payment form value is assigned as returned,
                ' without CStr or Trim.
                CboFormaPago.SelectedValue = BuscarDatosDoctoReader.Item("c_FormaPago")
                CboMoneda.SelectedValue = Trim(CStr(BuscarDatosDoctoReader.Item("c_Moneda")))
                ' FormatCurrency uses the current culture's currency format with two decimals.
                txtImporte.Text = FormatCurrency(BuscarDatosDoctoReader.Item("importe"), 2)
                TxtImpIva.Text = FormatCurrency(BuscarDatosDoctoReader.Item("iva"), 2)
                txtTotal.Text = FormatCurrency(BuscarDatosDoctoReader.Item("Total"), 2)
                txtTipoCambio.Text = Trim(CStr(BuscarDatosDoctoReader.Item("tcambio")))

                ' The vendor list is refilled for this client and branch before the stored vendor
                ' is selected, so the selection is made against that list.
                Conexiones.pubRellenarCboVendedores(CboVendedor, False, RTrim(TxtCliente.Text), CStr(BuscarDatosDoctoReader.Item("Id_Sucursal")))
                CboVendedor.SelectedValue = BuscarDatosDoctoReader.Item("id_vendedor")

                ' Version 3.3 loads the related CFDI and hides gbReferencia, and 3.2 shows it; any
                ' other value, including the default '0', leaves its visibility unchanged.
                If Trim(CStr(BuscarDatosDoctoReader.Item("version_cfdi"))) = "3.3" Then
                    TraerListCFDIRelacionados(txtMovimiento.Text) 'mando a llamar desde aqui todas las relaciones
                    gbReferencia.Visible = False
                ElseIf Trim(CStr(BuscarDatosDoctoReader.Item("version_cfdi"))) = "3.2" Then
                    gbReferencia.Visible = True
                End If

                ' These boxes show the four balances computed by the subqueries, formatted as
                ' currency.
                TxtSaldoActual.Text = FormatCurrency(BuscarDatosDoctoReader.Item("saldoactual"), 2)
                TxtSaldoNormal.Text = FormatCurrency(BuscarDatosDoctoReader.Item("saldoNormal"), 2)
                TxtSaldoVencido.Text = FormatCurrency(BuscarDatosDoctoReader.Item("saldoVencido"), 2)
                TxtSaldoPorAplicar.Text = FormatCurrency(BuscarDatosDoctoReader.Item("saldoafavor"), 2)

            End While

            bRes = True

            iOpcEx1 = 1
        End If
        ' The reader is closed on both the success and error paths, so later commands can use the
        ' shared connection.
        BuscarDatosDoctoReader.Close()
        BuscarDatosDoctoReader = Nothing
        Return bRes

hayerror:
        If BuscarDatosDoctoReader IsNot Nothing Then BuscarDatosDoctoReader.Close()
        BuscarDatosDoctoReader = Nothing
        bRes = False
        ' The error message is shown and False is returned, which the consult button treats as
        ' "not found".
        MsgBox(Err.Description, , "Error ( TraerDatosDocto )")
        Return bRes
    End Function
    ''' <summary>
    ''' Fills the related-invoice boxes from Cli_CFDI_Relacionados joined to CLI_EdoCta. When
    ''' several relations exist, only the last row read remains in the boxes; when none exist, the
    ''' boxes are cleared.
    ''' </summary>
    Public Sub TraerListCFDIRelacionados(ByVal Movimiento As String)
        Dim Sqlst As String = ""
        Dim BuscarCargosRel As SqlCommand
        Dim BuscarCargosRelReader As SqlDataReader


        On Error GoTo hayerror

        Sqlst = "  Select R.Cve_Documento,R.Cve_Documento_Rel,R.UUID_Rel , Coalesce(C.SerieFiscal,'') as Serie,C.Numero as Folio"
        Sqlst += " FROM Cli_CFDI_Relacionados  R Inner join CLI_EdoCta C on R.Cve_Documento_Rel= C.Cve_Documento "
        Sqlst += " where R.Cve_Documento =@Cve_Documento"


        BuscarCargosRel = New SqlCommand(Sqlst, Glb_cnnServer)
        ' A Nothing argument is sent as an empty string, which yields no rows and therefore
        ' cleared boxes.
        BuscarCargosRel.Parameters.AddWithValue("@Cve_Documento", If(Movimiento, ""))

        BuscarCargosRelReader = BuscarCargosRel.ExecuteReader
        ' dtRelCfdi is emptied on every call, while the loop below writes its results only to the
        ' text boxes.
        dtRelCfdi.Rows.Clear()
        If BuscarCargosRelReader.HasRows Then
            While BuscarCargosRelReader.Read

                txtMovimientoFactura.Text = Trim(CStr(BuscarCargosRelReader("Cve_Documento_Rel")))
                txtUUIDFact.Text = Trim(CStr(BuscarCargosRelReader("UUID_Rel")))
                ' Serie arrives coalesced to an empty string, but Folio is not coalesced, and
                ' neither value is trimmed.
                txtSerieFactura.Text = BuscarCargosRelReader("Serie")
                txtFolioFactura.Text = BuscarCargosRelReader("Folio")

            End While

        Else
            txtMovimientoFactura.Text = ""
            txtUUIDFact.Text = ""
            txtSerieFactura.Text = ""
            txtFolioFactura.Text = ""
        End If
        BuscarCargosRelReader.Close()
        BuscarCargosRelReader = Nothing


        Exit Sub

hayerror:
        ' The handler restores the default cursor, closes the reader if it was opened, and reports
        ' the error.
        Me.Cursor = Windows.Forms.Cursors.Default
        If BuscarCargosRelReader IsNot Nothing Then BuscarCargosRelReader.Close()
        BuscarCargosRelReader = Nothing
        MsgBox(Err.Description, , "Error ( TraerListCFDIRelacionados )")

    End Sub
#End Region


End Class
