' Lists the documents of type 'NC_CHQ_DEV' in CLI_EdoCta for the current company and handles the
' toolbar actions on the selected grid row. EstableceSql builds the query text from the filter
' controls. RellenaGrid binds the matching parameters, runs the query and fills and colors Grid.
' The new, modify and consult handlers set AccionPedidoVenta to 1, 2 or 3 before switching control
' state, and modify and consult load the row's key through TraerDatosDocto. The cancel handler
' sets it to 4 and then either cancels a CAPTURA document directly and reloads the grid, or opens
' the authorization-request form.
Imports System.Data.SqlClient

Partial Public Class frmNC_ChequeDevuelto
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Returns two SELECTs joined with UNION ALL inside the derived table Xa, so that one ORDER BY
    ''' sorts both. The first branch returns non-CAPTURA rows and the second returns CAPTURA rows.
    ''' Only the first branch takes the status filter and the date range, so documents in CAPTURA
    ''' are listed whatever dates are chosen. Parameters are added to the text only when their
    ''' filter is active, and RellenaGrid supplies all of them.
    ''' </summary>
    Private Function EstableceSql() As String
        Dim Sql  As String 

        Sql = " Select  * From " 
        Sql = Sql + " ( Select  " 
        Sql = Sql + " Coalesce(Doc.TempAccion,'') as Accion,Coalesce(Doc.TempAutorizado,'') as Autorizado,doc.id_Sucursal,cve_documento,Doc.Fecha,Doc.tipodoc as Tipo,Doc.sEstatus AS ESTATUS,Doc.Referencia, "
        Sql = Sql + " doc.serie,doc.numero as Folio ,Doc.Id_Cliente,C.NOMBRE as NombreCliente,C.RFC,doc.id_vendedor,"
        Sql = Sql + " Concepto, doc.moneda, doc.tcambio, doc.importe, doc.iva, doc.total, doc.saldodocto,coalesce(cfdi_uuid,'') as cfdi_uuid,coalesce(cfdi_canc_acuse,'') as cfdi_canc_acuse,"
        Sql = Sql + " Coalesce(Doc.Poliza,'') as Poliza,Coalesce(Doc.PolizaCancelacion,'') as PolizaCancelacion, "
        Sql = Sql + " Doc.fum, Doc.id_usuario "
        Sql = Sql + " From CLI_EdoCta Doc   "
        Sql = Sql + " inner join  Clientes C on C.id_cliente=Doc.id_cliente  "
        Sql = Sql + " Where Doc.Id_Empresa = @Id_Empresa AND Doc.CveTipoDocto = 'NC_CHQ_DEV'"
        If Trim(CboEstatusConsulta.Text) <> "TODOS" And Trim(CboEstatusConsulta.Text) <> "TODAS" And Trim(CboEstatusConsulta.Text) <> ""
           Sql = Sql + " And Doc.sEstatus       = @Estatus"
        End If
        ' CAPTURA rows are excluded here because the second branch supplies them; without this,
        ' UNION ALL would list each one twice.
        Sql = Sql + " And Doc.sEstatus       <> 'CAPTURA'"

        If CboVendedorConsulta.Text.Trim().ToUpper() <> "TODOS"
           Sql = Sql + " And Doc.id_vendedor     = @Id_Vendedor"
        End If

        If cboMonedaConsulta.Text.Trim().ToUpper() <> "TODOS" And cboMonedaConsulta.Text.Trim().ToUpper() <> "TODAS" And cboMonedaConsulta.Text.Trim() <> ""
           Sql = Sql + " And Doc.c_Moneda     = @Moneda"
        End If

        If TxtClienteConsulta.Text.Trim().Length > 0
           Sql = Sql + " And Doc.id_cliente     = @Id_Cliente"
        End If

        ' A SelectedValue of 0 in the branch combo means all branches, so no branch condition is
        ' added.
        If CboSucursalConsulta.SelectedValue <> 0 
           Sql = Sql + " And Doc.Id_sucursal   = @Id_Sucursal"
        End If

        ' These three cases exclude each other, and the pending-stamp checkbox wins if both are
        ' checked. Only when neither checkbox is checked is the date range applied. A uuid that is
        ' null or empty counts as not stamped, and a cancellation acuse that is null or empty
        ' counts as missing.
        If chkFactPendTimbrar.Checked 
           Sql = Sql + " AND  coalesce((select cfdi_uuid  from CLI_EdoCta where cve_documento = Doc.cve_documento ),'') =''"
            Sql = Sql + " AND Doc.Estatus='ACTUALIZAD'"
        Else If chk_Fact_SinAcuse.Checked 
            Sql = Sql + " AND coalesce((select cfdi_canc_acuse from CLI_EdoCta where cve_documento =  Doc.cve_documento ),'')  =''"
            Sql = Sql + " AND Doc.Estatus='CANCELADO'"
        Else
            ' The range is inclusive at both ends: from 00:00:00 on the start date to 23:59:59 on
            ' the end date, with each date written as yyyy/MM/dd inside the SQL text.
            Sql = Sql + " And Doc.Fecha >= '" & Format( DpFechaIni.Value,"yyyy/MM/dd" ) & " 00:00:00'"
            Sql = Sql + " And Doc.Fecha <= '" & Format(DpFechaFin.Value, "yyyy/MM/dd" ) & " 23:59:59'"
        End If

        ' Second branch: drafts only. It repeats the seller, currency, client, branch and checkbox
        ' filters, but it has no status condition and no date condition.
        Sql = Sql + " union all "
        Sql = Sql + " Select Coalesce(Doc.TempAccion,'') as Accion,Coalesce(Doc.TempAutorizado,'') as Autorizado,doc.id_Sucursal,cve_documento,Doc.Fecha,Doc.tipodoc as Tipo,Doc.sEstatus AS ESTATUS,Doc.Referencia, "
        Sql = Sql + " doc.serie,doc.numero as Folio ,Doc.Id_Cliente,C.NOMBRE as NombreCliente,C.RFC,doc.id_vendedor,"
        Sql = Sql + " Concepto, doc.moneda, doc.tcambio, doc.importe, doc.iva, doc.total, doc.saldodocto,coalesce(cfdi_uuid,'') as cfdi_uuid,coalesce(cfdi_canc_acuse,'') as cfdi_canc_acuse,"
        Sql = Sql + " Coalesce(Doc.Poliza,'') as Poliza,Coalesce(Doc.PolizaCancelacion,'') as PolizaCancelacion, "
        Sql = Sql + " Doc.fum, Doc.id_usuario "
        Sql = Sql + " From CLI_EdoCta Doc   "
        Sql = Sql + " inner join  Clientes C on C.id_cliente=Doc.id_cliente "
        Sql = Sql + " Where Doc.Id_Empresa = @Id_Empresa AND Doc.CveTipoDocto = 'NC_CHQ_DEV'"
        Sql = Sql + " And Doc.sEstatus       = 'CAPTURA'"

        If CboVendedorConsulta.Text.Trim().ToUpper() <> "TODOS"
           Sql = Sql + " And Doc.id_vendedor     = @Id_Vendedor"
        End If

        If cboMonedaConsulta.Text.Trim().ToUpper() <> "TODOS" And cboMonedaConsulta.Text.Trim().ToUpper() <> "TODAS" And cboMonedaConsulta.Text.Trim() <> ""
           Sql = Sql + " And Doc.c_Moneda     = @Moneda"
        End If

        If TxtClienteConsulta.Text.Trim().Length > 0
           Sql = Sql + " And Doc.id_cliente     = @Id_Cliente"
        End If
 
        If CboSucursalConsulta.SelectedValue <> 0 
           Sql = Sql + " And Doc.Id_sucursal   = @Id_Sucursal"
        End If

        ' Same checkbox conditions as the first branch, but there is no Else here. With both boxes
        ' unchecked, drafts of every date are included.
        If chkFactPendTimbrar.Checked
           Sql = Sql + " AND  coalesce((select cfdi_uuid  from CLI_EdoCta where cve_documento = Doc.Cve_Documento ),'') =''"
            Sql = Sql + " AND Doc.Estatus='ACTUALIZAD'"
        Else If chk_Fact_SinAcuse.Checked 
            Sql = Sql + " AND coalesce((select cfdi_canc_acuse from CLI_EdoCta where cve_documento = Doc.Cve_Documento ),'')  =''"
            Sql = Sql + " AND Doc.Estatus='CANCELADO'"
        End If

        ' Final order across both branches: Tipo, then date, branch, status and client.
        Sql = Sql + ") Xa   Order By Xa.Tipo,Xa.Fecha Asc,Xa.ID_SUCURSAL,Xa.ESTATUS,  Xa.id_Cliente Asc "

        EstableceSql = Sql

    End Function

    ''' <summary>
    ''' Runs the query from EstableceSql and rebuilds Grid with one row per record. It colors each
    ''' row by status, advances the progress bar, and writes the count into the form title. Any
    ''' runtime error jumps to L0, which restores the cursor, closes the reader if one is open, and
    ''' shows the error text.
    ''' </summary>
    Public Sub RellenaGrid() 
        On Error GoTo L0
        Dim Sql As String = ""

        Sql = EstableceSql()

        Dim Cmd as SqlCommand = New SqlCommand( Sql,Glb_cnnServer() )
        ' All six parameters are always added because the SQL text may use any subset of them. For
        ' seller and currency, a null SelectedValue becomes an empty string.
        Cmd.Parameters.AddWithValue("@Id_Empresa", Glb_Id_Empresa.Trim())
        Cmd.Parameters.AddWithValue("@Estatus", Trim(CboEstatusConsulta.Text))
        Cmd.Parameters.AddWithValue("@Id_Vendedor", If(CboVendedorConsulta.SelectedValue, "").ToString().Trim())
        Cmd.Parameters.AddWithValue("@Moneda", If(cboMonedaConsulta.SelectedValue, "").ToString())
        Cmd.Parameters.AddWithValue("@Id_Cliente", TxtClienteConsulta.Text.Trim())
        Cmd.Parameters.AddWithValue("@Id_Sucursal", CboSucursalConsulta.Text.Trim())
        Dim Rs As SqlDataReader = Cmd.ExecuteReader() 

        Dim Contador as Integer = 0
        Dim cAutoriza As String = ""
        Dim cAccion As String = ""
        Dim UUID As String = ""
        Dim AcuseCancelacion As String = ""

        Me.Cursor = Cursors.WaitCursor 
        ' The grid is cleared first so that a refresh replaces the rows instead of adding to them.
        Grid.Rows.Clear()        
        Barra.Value = 0

        if Rs.HasRows
           Do While Rs.Read()
              ' Value always equals the number of rows already added. With a forward-only reader
              ' the total is not known in advance, so Maximum grows by one per row.
              Barra.Value = Contador        

              cAutoriza = Trim(Rs.Item("Autorizado"))
              cAccion = Trim(Rs.Item("Accion"))
              UUID = trim(Rs.Item("cfdi_uuid"))
              AcuseCancelacion = trim(Rs.Item("cfdi_canc_acuse"))

              ' The argument order must match the grid's column order. Text values are trimmed,
              ' dates are shown as dd/MM/yyyy, fum includes the time, and amounts are shown with
              ' two decimals.
              Grid.Rows.Add(Trim(cAccion),
                            Trim(cAutoriza),
                            Trim(Rs.Item("id_sucursal")),
                            Trim(Rs.Item("cve_documento")),
                            Trim(Rs.Item("Tipo")),
                            Trim(UUID),
                            Trim(Rs.Item("Estatus")),
                            Trim(AcuseCancelacion),
                            Format(Rs.Item("Fecha"), "dd/MM/yyyy"),
                            Trim(Rs.Item("Serie")),
                            Trim(Rs.Item("Folio")),
                            Trim(Rs.Item("Poliza")),
                            Trim(Rs.Item("PolizaCancelacion")),
                            Trim(Rs.Item("Id_Cliente")),
                            Trim(Rs.Item("NombreCliente")),
                            Trim(Rs.Item("Concepto")),
                            FormatNumber(Rs.Item("importe"), 2),
                            FormatNumber(Rs.Item("iva"), 2),
                            FormatNumber(Rs.Item("total"), 2),
                            FormatNumber(Rs.Item("saldodocto"), 2),
                            Trim(Rs.Item("Moneda")),
                            Trim(Rs.Item("Tcambio")),
                            Format(Rs.Item("Fum"), "dd/MM/yyyy HH:mm:ss"),
                            Trim(Rs.Item("id_Usuario")),
                            Trim(Rs.Item("RFC"))
                           )

              ' Row colors by status: CAPTURA is gray; ACTUALIZAD and NORMAL are light yellow;
              ' CANCELADO and ELIMINADO are black with white text. Any other status keeps the
              ' grid's default style.
              If Trim(Rs.Item("Estatus")).ToString().ToUpper() = "CAPTURA"
                 Grid.Rows( Grid.Rows.Count - 1 ).DefaultCellStyle.BackColor = Color.LightGray
                 Grid.Rows( Grid.Rows.Count - 1 ).DefaultCellStyle.ForeColor = Color.Black 
              Else If Trim(Rs.Item("Estatus")).ToString().ToUpper() = "ACTUALIZAD"
                 Grid.Rows( Grid.Rows.Count - 1 ).DefaultCellStyle.BackColor = Color.LightYellow
                 Grid.Rows( Grid.Rows.Count - 1 ).DefaultCellStyle.ForeColor = Color.Black
              Else If Trim(Rs.Item("Estatus")).ToString().ToUpper() = "NORMAL"
                 Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightYellow
                 Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.Black
              Else If Trim(Rs.Item("Estatus")).ToString().ToUpper() = "CANCELADO"
                 Grid.Rows( Grid.Rows.Count - 1 ).DefaultCellStyle.BackColor = Color.Black
                 Grid.Rows( Grid.Rows.Count - 1 ).DefaultCellStyle.ForeColor = Color.White
              Else If UCase(Trim(Rs.Item("Estatus"))) = "ELIMINADO"
                 Grid.Rows( Grid.Rows.Count - 1 ).DefaultCellStyle.BackColor = Color.Black
                 Grid.Rows( Grid.Rows.Count - 1 ).DefaultCellStyle.ForeColor = Color.White
              End If

              ' Tipo comes from tipodoc. Rows whose Tipo is 'NC_CHQ_DEV' get their type, serie and
              ' folio cells in light yellow with dark blue text, and every other Tipo gets sea
              ' green with black text.
              If Trim(Rs.Item("Tipo")) = "NC_CHQ_DEV"
                 Grid.Rows( Grid.Rows.Count - 1 ).Cells("ColTipoDocto").Style.BackColor = Color.LightYellow
                 Grid.Rows( Grid.Rows.Count - 1 ).Cells("ColSerie").Style.BackColor     = Color.LightYellow
                 Grid.Rows( Grid.Rows.Count - 1 ).Cells("ColFolio").Style.BackColor     = Color.LightYellow          

                 Grid.Rows( Grid.Rows.Count - 1 ).Cells("ColTipoDocto").Style.ForeColor = Color.DarkBlue
                 Grid.Rows( Grid.Rows.Count - 1 ).Cells("ColSerie").Style.ForeColor     = Color.DarkBlue
                 Grid.Rows( Grid.Rows.Count - 1 ).Cells("ColFolio").Style.ForeColor     = Color.DarkBlue          
              Else
                 Grid.Rows( Grid.Rows.Count - 1 ).Cells("ColTipoDocto").Style.BackColor = Color.LightSeaGreen
                 Grid.Rows( Grid.Rows.Count - 1 ).Cells("ColSerie").Style.BackColor     = Color.LightSeaGreen
                 Grid.Rows( Grid.Rows.Count - 1 ).Cells("ColFolio").Style.BackColor     = Color.LightSeaGreen          

                 Grid.Rows( Grid.Rows.Count - 1 ).Cells("ColTipoDocto").Style.ForeColor = Color.Black
                 Grid.Rows( Grid.Rows.Count - 1 ).Cells("ColSerie").Style.ForeColor     = Color.Black
                 Grid.Rows( Grid.Rows.Count - 1 ).Cells("ColFolio").Style.ForeColor     = Color.Black          

              End If

              Contador = Contador + 1
              ' Maximum is raised before Value is increased, so Value never goes above Maximum. A
              ' ProgressBar throws when Value is set past Maximum.
              Barra.Maximum = Barra.Value + 1
              Barra.Value = Barra.Value + 1

           Loop
        End If

        Me.Cursor = Cursors.Default


        ' The title shows how many rows were loaded. It shows 0 when the reader had no rows,
        ' because the loop is skipped.
        Me.Text = My.Application.Info.ProductName & " (" & Contador & ") Documentos Encontrados "

        Rs.Close()
        Rs = Nothing
        Return

' Error exit: puts the cursor back, so a failed query does not leave the wait cursor on screen.
L0:
        Me.Cursor = Cursors.Default
        If Rs IsNot Nothing Then Rs.Close()
        Rs = Nothing
        MsgBox(Err.Description)
    End Sub

    ''' <summary>
    ''' Asks for confirmation and then hands the whole grid, as currently shown, to Exporta_a_Excel,
    ''' with the wait cursor on during the export.
    ''' </summary>
    Private Sub BtnExporta_a_Excel_Click(sender As Object, e As EventArgs) Handles BtnExporta_a_Excel.Click
        If MsgBox("Deseas exportar la informacion mostrada en el Grid a Microsoft Excel",vbQuestion + vbYesNo,"Exportar a Excel") = vbYes
           Me.Cursor = Cursors.WaitCursor 
           Exporta_a_Excel( Grid )
           Me.Cursor = Cursors.Default 
        End If
    End Sub

    Private Sub CmdSalir_Click(sender As Object, e As EventArgs) Handles CmdSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' New mode (AccionPedidoVenta = 1): enables the editing controls and the options, clears the
    ''' form and its tabs, then puts focus on the date.
    ''' </summary>
    Private Sub cmdNuevo_Click(sender As Object, e As EventArgs) Handles cmdNuevo.Click
        AccionPedidoVenta = 1

        Call DesActivaAcciones()
        Call ActivaOpciones()

        Call ActivaControles()

        Call Reset()
        Call ResetTABS()

        DpFecha.Focus()

            
        Me.Text = My.Application.Info.ProductName + " ( Nuevo DOCUMENTO )"

    End Sub

    ''' <summary>
    ''' Modify mode (AccionPedidoVenta = 2). It is refused when the grid is empty, when the stored
    ''' status is not CAPTURA, or when the acuse flag in Datos(3) is "1". These checks read the
    ''' current database values through DameEstatusCLI_EdoCta, not the values shown in the grid.
    ''' </summary>
    Private Sub cmdModificar_Click(sender As Object, e As EventArgs) Handles cmdModificar.Click
        If Grid.Rows.Count < 1
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion",MsgBoxStyle.Information,"Celda Invalida")
            Exit Sub
        End If

        AccionPedidoVenta = 2
        ' Reset runs before the checks, so the form is cleared even when the edit is then refused.
        Reset()
      
        ' The key is taken from the row of the current cell and kept in DoctoNCA, which is then
        ' used for the lookups below.
        DoctoNCA = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColCve_Documento").Value.ToString())
        Dim Datos() As String

        Datos = DameEstatusCLI_EdoCta( DoctoNCA )

        EstatusPedidoVenta = Datos(1)
        Dim esConAcuse As String = Datos(3).ToString().Trim()

        If UCase(Trim(EstatusPedidoVenta)) <> "CAPTURA"
           MsgBox("El Documento Seleccionado : " + Trim(DoctoNCA) + " No Presenta un Estatus de Captura, no es Posible Modificarlo",vbCritical,"Estatus Incorrecto")
           Exit Sub
        End If

        If esConAcuse.ToString().Trim() = "1"
           MsgBox("El Documento Seleccionado : " + Trim(DoctoNCA) + " ya fue autorizado por el Cliente, no es Posible Modificarlo",vbCritical,"Estatus Incorrecto")
           Exit Sub
        End If

        ' The controls are enabled only when TraerDatosDocto reports that the document was found
        ' and loaded. Otherwise the user is asked to refresh.
        If TraerDatosDocto( DoctoNCA ) = True
           Call DesActivaAcciones()
           Call ActivaOpciones()

           Call ActivaControles()
                                            
           Call ResetTABS()

           Me.Text = My.Application.Info.ProductName + " ( Modificar Documento )"
        Else
           MsgBox("El Documento Seleccionado No Se Localizo, Refresca Datos e Intenta de Nuevo",vbCritical,"DOCUMENTO no Localizado")
           Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Consult mode (AccionPedidoVenta = 3): loads the selected document the same way as modify,
    ''' but with the editing controls and actions disabled. There is no status check.
    ''' </summary>
    Private Sub cmdConsultar_Click(sender As Object, e As EventArgs) Handles cmdConsultar.Click
        If Grid.Rows.Count < 1
           MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion",MsgBoxStyle.Information,"Celda Invalida")
           Exit Sub
        End If

        AccionPedidoVenta = 3                
        DoctoNCA = Trim( Grid.Rows( Grid.CurrentCell.RowIndex ).Cells("ColCve_Documento").Value.ToString() ) 

        If TraerDatosDocto( DoctoNCA ) = True
           Call DesActivaControles()
           Call ActivaOpciones()
           Call DesActivaAcciones()

           Call ResetTABS()

           Me.Text = My.Application.Info.ProductName + " ( Consultando DOCUMENTO )"
        Else
           MsgBox("El DOCUMENTO Seleccionado no se localizo, refresca los datos e intenta de nuevo",vbCritical,"DOCUMENTO no Localizado")
           Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Cancel mode (AccionPedidoVenta = 4). A document in CAPTURA is cancelled directly after
    ''' asking for a reason. Any other status goes through an authorization request instead. Errors
    ''' jump to L0 and are shown in a message box.
    ''' </summary>
    Private Sub cmdEliminar_Click(sender As Object, e As EventArgs) Handles cmdEliminar.Click
        AccionPedidoVenta = 4

        On Error GoTo L0
        Dim Index As Integer = Grid.CurrentRow.Index
        Dim Cve_Documento As String

        ' An Index below zero means no usable current row, so nothing is read and the handler
        ' exits.
        If Index < 0
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion",MsgBoxStyle.Information,"Celda Invalida")
            Exit Sub
        Else
            Cve_Documento   = Grid.Rows(Index).Cells("ColCve_Documento").Value

            Dim Datos() As String
            Dim Estatus As String
            Dim Movimiento As String                
 
            ' Fields read from the status array: Datos(1) is the status and Datos(2) is the
            ' movement. Datos(4) and Datos(5) go into the form fields sAutorizado and sAccion.
            Datos = DameEstatusCLI_EdoCta( Cve_Documento )

            Estatus = Datos(1)
            Movimiento = Datos(2)
            sAutorizado = Datos(4)
            sAccion     = Datos(5)
            ' If a CANCELAR request for this document is already pending, the user must confirm
            ' before going on. This check runs before the status is looked at, so it applies to
            ' both paths below.
            If ExisteCliSolicitudAutorizacion(Cve_Documento,"CLI_EdoCta","CANCELAR") = True 
               If MsgBox("Ya existe una Solicitud de Cancelacion previa pendiente de revisar. ¿Deseeas enviar otra nuevamente? ",vbYesNo + vbQuestion, "Solicitud de Autorizacion ") = vbNo 
                  Exit Sub
               End If
            End If
            

            If UCase(Trim(Estatus)) = "CAPTURA"
               If MsgBox("Deseas Cancelar  el Documento : " + Trim(Cve_Documento) + " ?",vbQuestion + vbYesNo,"Confirmar") = vbNo 
                     Exit Sub
               Else
                  Dim Referencia = ""

                  ' The reason is trimmed and must be between 1 and 200 characters. Pressing
                  ' Cancel in the InputBox returns an empty string, so it is handled the same as a
                  ' blank reason.
                  Referencia = InputBox("Razon de Cancelacion:", "Cancelar Movimiento : " + Cve_Documento.Trim(), "" )

                  If Referencia.Trim().Length = 0 Then
                     MsgBox("La operacion solicitada ha sido cancelada ", MsgBoxStyle.Information, "Cancelacion de Movimiento")
                     Exit Sub
                  Else
                     If Referencia.Trim().Length > 200 Then                          
                        MsgBox("La Razon de cancelacion  es demasiado extensa, intente nuevamente ", MsgBoxStyle.Information, "Cancelacion de Movimiento")
                        Exit Sub
                     End If

                     ' When the helper returns False, the handler just exits. When it succeeds, a
                     ' confirmation is shown and RellenaGrid reloads the grid so the new status
                     ' appears.
                     If CLI_SP_CancelaNotaCreditoCargo( Cve_Documento.Trim(),Referencia.Trim() ) = False
                         Exit Sub
                     Else
                         MsgBox("El movimiento " + Cve_Documento.Trim() + " se cancelo satisfactoriamente ", MsgBoxStyle.Exclamation, "Atencion")
                         RellenaGrid()
                     End If

                  End If
               End If
            Else
               ' For any status other than CAPTURA, the authorization form is filled in from the
               ' selected grid row and the status lookup. The request is for CANCELAR, the
               ' department is CONTROL, txtDocumento receives the movement from Datos(2), and
               ' txtMovimiento receives the document key. The form is then shown modally.
               FrmCliSolicitaAutorizacion.txtTipoAutorizacion.Text = "CANCELAR"
               FrmCliSolicitaAutorizacion.txtDocumento.Text        = Movimiento 
               FrmCliSolicitaAutorizacion.txtId_Cliente.Text       = Grid.Rows(Index).Cells("ColCliente").Value       
               FrmCliSolicitaAutorizacion.TxtCliente.Text          = Grid.Rows(Index).Cells("ColNombreCliente").Value       
               FrmCliSolicitaAutorizacion.txt_Id_Sucursal.Text     = Grid.Rows(Index).Cells("ColSucursal").Value
               FrmCliSolicitaAutorizacion.txtTotal.Text            = Grid.Rows(Index).Cells("ColTotal").Value
               FrmCliSolicitaAutorizacion.txtTabla.Text            = "CLI_EdoCta"
               FrmCliSolicitaAutorizacion.txtDeptoAutoriza.Text    = "CONTROL"
               FrmCliSolicitaAutorizacion.txtMovimiento.Text       = Cve_Documento
               FrmCliSolicitaAutorizacion.txtConcepto.Text         = Grid.Rows(Index).Cells("ColConcepto").Value 
               FrmCliSolicitaAutorizacion.txtFechaSolicitud.Text   = Format(Date.Now, "dd/MM/yyyy HH:mm:ss")

               FrmCliSolicitaAutorizacion.BackColor = Color.Maroon
               FrmCliSolicitaAutorizacion.Opacity = 0.9
               FrmCliSolicitaAutorizacion.ShowDialog()
            End If
        End If

        Exit Sub
L0:
            MsgBox( Err.Description , vbOKOnly, "Error ( Cancelar Cotizacion )")  
    End Sub


End Class
