' Loads a list of sales documents into the grid from an SQL query and handles the toolbar buttons
' that act on the selected row. RellenaGrid runs the query built by EstableceSql, adds one
' formatted row per record and colours it by status. The New, Modify, View and Delete handlers set
' the shared AccionPedidoVenta mode to 1, 2, 3 or 4, take the document id from the ColVenta cell
' of the current row and then load data or change which controls are enabled. Modify accepts only
' documents in CAPTURA that the customer has not authorized. Delete cancels a quote directly, but
' for an invoice it opens a revocation request form.
Option Explicit On

Imports System.Drawing.Printing.PrintDocument

Imports System.Data.SqlClient
Imports System.Math

Partial Public Class frmSGE
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the grid from scratch on every call. Each reader record becomes one row whose 27
    ''' values must follow the grid's column order, because Rows.Add places them by position.
    ''' </summary>
    Sub RellenaGrid()

        ' Any failure while querying, reading or filling jumps to L0. There the cursor is
        ' restored, the reader is closed if it was opened, and the error text is shown.
        On Error GoTo L0

        Dim sSql As String

        sSql = ""

        '   Establece las condiciones de consulta
        sSql = EstableceSql()

        '   Inicializa los controles
        Dim sqlClt As New SqlClient.SqlCommand
        sqlClt.CommandText = sSql
        ' ExecuteReader runs before Grid.Rows.Clear, so if the query fails the grid keeps the rows
        ' it already had.
        sqlClt.Connection = Glb_cnnServer()
        Dim Dr As SqlClient.SqlDataReader = sqlClt.ExecuteReader()

        Dim Renglon As Integer = 0

        Me.Cursor = Cursors.WaitCursor

        Grid.Rows.Clear()
        Dim gArticuloCliente As String = ""
        Dim gEstatusDocto As String = ""

        ' The reader is forward-only, so the total is unknown in advance. The loop raises Maximum
        ' one step ahead of Value, so Value never goes past Maximum. After 3 records both are 3.
        Barra.Value = 0

        If Dr.HasRows Then

            While Dr.Read()
                '       Avanza la barra de progreso
                Barra.Value = Renglon
                gEstatusDocto = Trim(Dr("Autorizado"))
                ' Dates and amounts reach the grid as formatted text: Fecha as dd/MM/yyyy, Fum
                ' with the time, and amounts with two decimals through FormatNumber. Later readers
                ' of these cells, such as the export and the authorization form, therefore get
                ' strings, not numbers.
                gArticuloCliente = Trim(Dr("Accion"))
                ' agrega los elementos al GRID

                Grid.Rows.Add(Trim(gArticuloCliente),        '0 La accion a realizar
                              gEstatusDocto,        '1 Autorizado / No Autorizado
                              Trim(Dr("TipoDocto")),            '2 Documento
                              Trim(Dr("id_sucursal")),               '3 Sucursal
                              Trim(Dr("TipoServicio")),     '4 Tipo de Servicio
                              Trim(Dr("MovimientoTaller")),     '5 Movimiento del taller
                              Trim(Dr("Caso")),                 '6 Caso
                              Trim(Dr("movimiento")),               '7 Documento
                              Trim(Dr("Estatus")),                  '8 Estatus
                              Format(Dr("Fecha"), "dd/MM/yyyy"),            '9 Fecha del Documento
                              Trim(Dr("Poliza")),            '10 Poliza
                              Trim(Dr("CPoliza")),
                              Trim(Dr("Id_Cliente")),           '12 Cliente
                              Trim(Dr("NombreCliente")),
                              Trim(Dr("Concepto")),         '14 Concepto
                              Trim(Dr("Renglones")),           '15 Renglones
                              FormatNumber(Dr("cantidad"), 2),   '16 Importe
                              FormatNumber(Dr("SubTotal"), 2),   '17 Subtotal
                              FormatNumber(Dr("impuestoart"), 2),   '18 Iva
                              FormatNumber(Dr("descuentoart"), 2),   '19 Descuento
                              FormatNumber(Dr("neto"), 2),   '20 Neto
                              Trim(Dr("Moneda")),               '21 Moneda
                              Trim(Dr("Tcambio")),              '22 Tipo de cambio
                              Trim(Dr("TipoCredito")),          '23 CONTADO / CREDITO
                              Format(Dr("Fum"), "dd/MM/yyyy HH:mm:ss"),            '24 Fum
                              Trim(Dr("id_Usuario")),           '25 Usuario
                              Trim(Dr("RFC"))                   '26 RFC
                                )

                'Cambia el Color del Renglon
                If Trim(Dr("Estatus")).ToString.ToUpper = "CAPTURA" Then
                    ' The row colour follows the trimmed, upper-cased Estatus. CAPTURA gets light
                    ' grey, ACTUALIZAD and NORMAL light yellow, CANCELADO black with white text
                    ' and REVOCADO maroon with white text. Any other value keeps the grid's
                    ' default style. Grid.Rows.Count - 1 is always the row just added.
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightGray
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.Black
                ElseIf Trim(Dr("Estatus")).ToString.ToUpper = "ACTUALIZAD" Then
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightYellow
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.Black
                ElseIf Trim(Dr("Estatus")).ToString.ToUpper = "NORMAL" Then
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightYellow
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.Black
                ElseIf Trim(Dr("Estatus")).ToString.ToUpper = "CANCELADO" Then
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Black
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.White
                ElseIf Trim(Dr("Estatus")).ToString.ToUpper = "REVOCADO" Then
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Maroon
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.White
                End If
                ' These cell styles are set after the row style, so the three cells keep their own
                ' colours whatever the status is.
                Grid.Rows(Grid.Rows.Count - 1).Cells("ColTipoServicio").Style.BackColor = Color.LightGreen
                Grid.Rows(Grid.Rows.Count - 1).Cells("ColServicio").Style.BackColor = Color.LightGreen
                Grid.Rows(Grid.Rows.Count - 1).Cells("ColTipoDocto").Style.BackColor = Color.White
                Grid.Rows(Grid.Rows.Count - 1).Cells("ColTipoDocto").Style.ForeColor = Color.DarkBlue
                Renglon = Renglon + 1
                Barra.Maximum = Barra.Value + 1       ' OJO : Avanza el maximo de la barra
                Barra.Value = Barra.Value + 1         ' Avanza la barra de progreso
            End While

        End If

        Me.Cursor = Cursors.Default

        ' For this company id, columns 4 to 6 (service type, workshop movement and case, by
        ' position) are hidden after filling. Nothing here shows them again.
        If Glb_Id_Empresa = "EAGLE" Then
            Grid.Columns(4).Visible = False
            Grid.Columns(5).Visible = False
            Grid.Columns(6).Visible = False
        End If

        'Pinta el cuantos registros hay en la consulta
        Me.Text = My.Application.Info.ProductName + " (" & Renglon & ") Documentos Encontrados "

        ' Renglon has already been written into the title, so 12 records give "(12) Documentos
        ' Encontrados".
        Dr.Close()
        Dr = Nothing

        Exit Sub

' Dr may not have been assigned if the failure happened before ExecuteReader returned, hence the
' IsNot Nothing check before closing it.
L0:
        Me.Cursor = Cursors.Default

        If Dr IsNot Nothing Then Dr.Close()
        Dr = Nothing

        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( RellenaGrid )")
        Exit Sub
    End Sub



    ''' <summary>
    ''' Asks for confirmation, then passes the grid and this form to Conexiones.ExportaraExcel with
    ''' an empty third argument. A wait cursor is shown while the export runs.
    ''' </summary>
    Private Sub BtnExportarAExcel_Click(sender As Object, e As EventArgs) Handles BtnExportarAExcel.Click

        If MsgBox("Deseas exportar la informacion mostrada en el Grid a Microsoft Excel", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Exportar a Excel") = MsgBoxResult.Yes Then


            Me.Cursor = Cursors.WaitCursor
            Call Conexiones.ExportaraExcel(Grid, Me, "")
            Me.Cursor = Cursors.Default

        End If

    End Sub

    Private Sub CmdSalir_Click(sender As Object, e As EventArgs) Handles CmdSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Mode 1 means add. The form is cleared through Reset, resetArticulo and ResetTABS after the
    ''' enable calls, and focus moves to the date so the user starts with the header.
    ''' </summary>
    Private Sub cmdNuevo_Click(sender As Object, e As EventArgs) Handles cmdNuevo.Click

        '   Actualiza el valor de ACCION a AGREGAR
        AccionPedidoVenta = 1

        '   Activa los TAB Selecionados
        DesActivaAcciones()
        ActivaOpciones()
        ActivaControles()
        Reset()
        resetArticulo()
        ResetTABS()
        DpFecha.Focus()
        Me.Text = My.Application.Info.ProductName + " ( Nuevo DOCUMENTO )"


    End Sub

    ''' <summary>
    ''' Mode 2 means edit. The fields are cleared before the load so nothing from a previously shown
    ''' document remains. The id is read from the ColVenta cell of the row that holds the current
    ''' cell.
    ''' </summary>
    Private Sub cmdModificar_Click(sender As Object, e As EventArgs) Handles cmdModificar.Click

        If Grid.Rows.Count < 1 Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", MsgBoxStyle.Information, "Celda Invalida")
            Exit Sub
        End If

        AccionPedidoVenta = 2

        Reset()
        resetArticulo()

        '   Recupera los Datos Generales

        PedidoVenta = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColVenta").Value.ToString()

        Dim EstatusDoc() As String

        '   Recupera el Estatus del PedidoVenta
        EstatusDoc = Conexiones.DameEstatusPedidoVenta(PedidoVenta)
        ' DameEstatusPedidoVenta returns a string array. Here index 1 is taken as the status and
        ' index 3 as the authorization flag.
        EstatusPedidoVenta = EstatusDoc(1)

        'validamos que el pedido no este autorizado
        Dim sAutorizadoDoc As String

        ' The status check runs first. A document outside CAPTURA therefore reports the status
        ' message even if it is also authorized, and only a CAPTURA document whose flag is not "1"
        ' reaches the load.
        sAutorizadoDoc = EstatusDoc(3).ToString.Trim

        '   Verifica el Estatus de la Partida
        If UCase(Trim(EstatusPedidoVenta)) <> "CAPTURA" Then
            '       Indica el mensaje de ERROR y sale
            MsgBox("El Documento Seleccionado : " & Trim(PedidoVenta) & " No Presenta un Estatus de Captura, no es Posible Modificarlo", MsgBoxStyle.Critical, "Estatus Incorrecto")
            Exit Sub
        End If

        If sAutorizadoDoc.ToString.Trim = "1" Then

            '       Indica el mensaje de ERROR y sale
            MsgBox("El Documento Seleccionado : " & Trim(PedidoVenta) & " ya fue autorizado por el Cliente, no es Posible Modificarlo", MsgBoxStyle.Critical, "Estatus Incorrecto")
            Exit Sub

        End If


        ' TraerDatosPedidoVenta fills the form and reports whether the document was found. The
        ' enable and disable sequence runs only on success, so a failed load leaves the toolbar
        ' state as it was.
        If TraerDatosPedidoVenta(PedidoVenta) Then
            DesActivaAcciones()
            ActivaOpciones()
            ActivaControles()
            ResetTABS()

            Me.Text = My.Application.Info.ProductName + " ( Modificar Documento )"
        Else
            MsgBox("El Documento Seleccionado No Se Localizo, Refresca Datos e Intenta de Nuevo", MsgBoxStyle.Critical, "DOCUMENTO no Localizado")
        End If


    End Sub

    ''' <summary>
    ''' Mode 3 is read-only viewing. Unlike Modify, it skips Reset and the status checks, and it
    ''' calls DesActivaControles instead of ActivaControles so the loaded values cannot be edited.
    ''' </summary>
    Private Sub cmdConsultar_Click(sender As Object, e As EventArgs) Handles cmdConsultar.Click

        If Grid.Rows.Count < 1 Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", MsgBoxStyle.Information, "Celda Invalida")
            Exit Sub
        End If

        AccionPedidoVenta = 3

        PedidoVenta = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColVenta").Value.ToString()
        '   trae los datos del Documento Seleccionado

        '   Busca y carga el PedidoVenta
        If TraerDatosPedidoVenta(PedidoVenta) Then
            DesActivaControles()
            ActivaOpciones()
            DesActivaAcciones()
            ResetTABS()
            Me.Text = My.Application.Info.ProductName + " ( Consultando DOCUMENTO )"
        Else
            MsgBox("El DOCUMENTO Seleccionado no se localizo, refresca los datos e intenta de nuevo", MsgBoxStyle.Critical, "DOCUMENTO no Localizado")
        End If

    End Sub

    ''' <summary>
    ''' Mode 4. AccionPedidoVenta is set before the error handler is installed and before any check,
    ''' so it stays 4 even when the method exits early.
    ''' </summary>
    Private Sub cmdEliminar_Click(sender As Object, e As EventArgs) Handles cmdEliminar.Click

        Dim EstatusDoc() As String
        AccionPedidoVenta = 4

        On Error GoTo L0

        Dim iRenglon As Integer
        Dim sDocumento, EstatusActual, sTipoDocto As String
        ' The row comes from CurrentRow, not CurrentCell as in Modify and View. A negative index
        ' stops the action with a message.
        iRenglon = Grid.CurrentRow.Index

        '   Toma el Documento Actual Seleccionado de la FuenteOferta
        If iRenglon < 0 Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", MsgBoxStyle.Information, "Celda Invalida")
            Exit Sub

        End If
        sDocumento = Grid.Rows(iRenglon).Cells("ColVenta").Value

        ' In this method indexes 1, 2, 4 and 5 give the status, document type, authorization and
        ' action. The last two go into fields declared outside this method.
        EstatusDoc = Conexiones.DameEstatusPedidoVenta(sDocumento)

        EstatusActual = EstatusDoc(1)
        sTipoDocto = EstatusDoc(2)
        sAutorizado = EstatusDoc(4)
        sAccion = EstatusDoc(5)
        ' A quote that is not cancelled is cancelled only after a Yes answer. The grid is reloaded
        ' only when CLI_SP_CancelaCotizacionoFactura returns True, and a False result shows
        ' nothing here.
        If sTipoDocto.Trim.ToUpper = "COTIZACION" Then

            If EstatusActual.Trim.ToUpper <> "CANCELADO" Then


                If MsgBox("Deseas Cancelar  el Documento : " & Trim(sDocumento) & " ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Confirmar") = MsgBoxResult.No Then
                    Exit Sub

                End If

                If Conexiones.CLI_SP_CancelaCotizacionoFactura(Trim(sDocumento.Trim)) Then
                    MsgBox("La Cotizacion se cancelo satisfactoriamente ", MsgBoxStyle.Exclamation, "Atencion")
                    RellenaGrid()

                End If

            Else

                If EstatusActual.Trim.ToUpper = "CANCELADO" Then
                    MsgBox("La Cotizacion ya ha sido  CANCELADA ", MsgBoxStyle.Exclamation, "Estatus Incorrecto")
                End If
            End If

        ElseIf sTipoDocto.Trim.ToUpper = "FACTURA" Then
            ' An invoice cannot be cancelled directly. While it is neither cancelled nor revoked,
            ' a REVOCAR request for the FACTURAS table is prepared. If one is already pending, a
            ' second one is sent only if the user answers Yes.
            If EstatusActual.Trim.ToUpper <> "CANCELADO" And EstatusActual.Trim.ToUpper <> "REVOCADO" Then

                '   Si es Factura Verifica que no exista una Solicitud Pendiente de Autorización
                If Conexiones.ExisteCliSolicitudAutorizacion(sDocumento, "FACTURAS", "REVOCAR") Then

                    '   Ya Existe una Solicitud de Autorizacion para el Mismo Documento.
                    If MsgBox("Ya existe una Solicitud de Cancelacion previa pendiente de revisar. ¿Deseeas enviar otra nuevamente? ", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Solicitud de Autorizacion ") = MsgBoxResult.No Then
                        Exit Sub
                    End If

                End If

                FrmCliSolicitaAutorizacion.txtTipoAutorizacion.Text = "REVOCAR"
                ' The form's document field gets the document type from ColTipoDocto, while
                ' txtMovimiento below gets the document id. txtTotal gets the grid's formatted
                ' amount text.
                FrmCliSolicitaAutorizacion.txtDocumento.Text = Grid.Rows(iRenglon).Cells("ColTipoDocto").Value     ' Documento
                FrmCliSolicitaAutorizacion.txtId_Cliente.Text = Grid.Rows(iRenglon).Cells("ColCliente").Value        ' Cliente
                FrmCliSolicitaAutorizacion.TxtCliente.Text = Grid.Rows(iRenglon).Cells("ColNombreCliente").Value   ' Nombre del Cliente
                FrmCliSolicitaAutorizacion.txt_Id_Sucursal.Text = Grid.Rows(iRenglon).Cells("ColSucursal").Value     ' Sucursal
                FrmCliSolicitaAutorizacion.txtTotal.Text = Grid.Rows(iRenglon).Cells("ColImporte").Value            ' Importe
                FrmCliSolicitaAutorizacion.txtTabla.Text = "FACTURAS"
                FrmCliSolicitaAutorizacion.txtDeptoAutoriza.Text = "ALMACEN"
                FrmCliSolicitaAutorizacion.txtMovimiento.Text = sDocumento         ' Movimiento
                FrmCliSolicitaAutorizacion.txtConcepto.Text = Grid.Rows(iRenglon).Cells("ColConcepto").Value
                FrmCliSolicitaAutorizacion.txtFechaSolicitud.Text = Format(Date.Now, "dd/MM/yyyy HH:mm:ss")  ' Fecha
                FrmCliSolicitaAutorizacion.BackColor = Color.Maroon
                FrmCliSolicitaAutorizacion.Opacity = 0.9
                ' The request form opens modally. This grid is not refreshed afterwards, so the
                ' invoice keeps its shown status until the next fill.
                FrmCliSolicitaAutorizacion.ShowDialog()


            Else

                If EstatusActual.Trim.ToUpper = "CANCELADO" Or EstatusActual.Trim.ToUpper = "REVOCADO" Then
                    MsgBox("La Factura ya ha sido  REVOCADA ", MsgBoxStyle.Exclamation, "Estatus Incorrecto")
                End If
            End If

        End If

        ' Document types other than COTIZACION and FACTURA reach this point without any message or
        ' action.
        Exit Sub

' Any error in the deletion flow ends here with its description. The caption names quote
' cancellation even when the invoice path failed.
L0:
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( Cancelar Cotizacion )")


    End Sub


End Class
