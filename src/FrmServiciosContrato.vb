' Manages service contracts and the machines attached to each one. The list tab loads rows from
' ServiciosContrato, filtered by contract text, status and client. The data tab creates, edits or
' shows one contract and attaches machines to it in ServiciosContratoMaq. Nuevo, Modificar and
' Consultar each set Accion and then switch tabs through ResetTABS(1); Modificar and Consultar
' first load the record and its machine grid with TraerDatos. CmdAceptar_Click branches on Accion
' to insert or update through SP_InsertaServicioContrato or SP_UpdateServicioContrato, and
' Regresar returns to the list. The shared Accion and sMovimiento carry the current operation and
' movement between handlers, while the client and machine selector dialogs pass their picks back
' through global variables.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Windows.Forms
Imports CrystalDecisions.Shared
Imports Newtonsoft.Json

Public Class FrmServiciosContrato
    Private EstatusServicio, EstatusImpresion As String
    Private Folio As Integer
    ''' <summary>
    ''' Holds the current operation: 1 new, 2 modify, 3 consult, 4 delete and 0 cancelled.
    ''' CmdAceptar_Click validates the fields only for 1 and 2 and saves only for 1 and 2. After a
    ''' successful insert it becomes 2, so the next Aceptar on the same screen goes down the update
    ''' branch.
    ''' </summary>
    Private Shared Accion As Integer
    Private Shared Id_Maquinaria As Integer
    Private Shared Id_Recepcion As Integer
    Private rowTemp As DataRow
    ''' <summary>
    ''' Holds the movement key of the contract last opened by Modificar, Consultar or Eliminar, and
    ''' TraerDatos rewrites it from the database. Selecting a grid row does not change it, so the
    ''' report button always uses the last contract opened, not the highlighted row.
    ''' </summary>
    Private Shared sMovimiento As String = "000000"
    ''' <summary>
    ''' Is 0 while the Load handler sets the status filter's index, and 1 from then on.
    ''' </summary>
    Private Shared iChange As Integer
    ''' <summary>
    ''' The column names must match the designer's columns. With On Error GoTo, the first missing
    ''' name jumps to the message box and skips every alignment and font line after it.
    ''' </summary>
    Private Sub FormateaGrid()
        On Error GoTo Err_Renamed


        '--- MAIN GRID
        GridServicios.Columns("ColMovimiento").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        GridServicios.Columns("ColIdCliente").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        GridServicios.Columns("ColNomCliente").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        GridServicios.Columns("ColContrato").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        GridServicios.Columns("ColFechaContrato").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        GridServicios.Columns("ColConcepto").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        GridServicios.Columns("ColNumMaquinas").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        GridServicios.Columns("ColEstatus").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        GridServicios.Columns("ColFumS").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        GridServicios.Columns("ColIdUsuarioS").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        GridServicios.DefaultCellStyle.Font = New Font("Arial", 8.25, FontStyle.Regular)
        '---------------------------------------------------------------------------


        '--- GRID DE MAQUINARIAS
        GridMaquinaria.Columns("ColId_Maquinaria").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        GridMaquinaria.Columns("ColTipoMaquinaria").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        GridMaquinaria.Columns("ColMarca").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        GridMaquinaria.Columns("ColModelo").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        GridMaquinaria.Columns("ColSerie").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        GridMaquinaria.Columns("ColSerieMotor").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        GridMaquinaria.Columns("ColSerieTransmision").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        GridMaquinaria.Columns("ColFum").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        GridMaquinaria.Columns("ColUsuario").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        GridMaquinaria.DefaultCellStyle.Font = New Font("Arial", 8.25, FontStyle.Regular)

        Exit Sub
Err_Renamed:
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error ( " & "FormateaGrid" & " )")
    End Sub
    ''' <summary>
    ''' Chooses buttons from the tab that is selected at the moment of the call, so callers must
    ''' swap tabs before calling it. On the list tab the record buttons and Salir appear; on the
    ''' data tab only Aceptar and Cancela appear. Refrescar is shown in every case, and any other
    ''' tab name changes nothing else.
    ''' </summary>
    Private Sub ActivaAcciones()
        CmdRefrescar.Visible = True
        If SSTab.SelectedTab.Name.Trim.ToUpper = "TABSERVICIOS" Then
            CmdNuevo.Visible = True
            CmdModificar.Visible = True
            CmdConsultar.Visible = True
            CmdEliminar.Visible = True
            CmdAceptar.Visible = False
            CmdCancela.Visible = False
            CmdSalir.Visible = True
        ElseIf SSTab.SelectedTab.Name.Trim.ToUpper = "TABDATOS" Then
            CmdNuevo.Visible = False
            CmdModificar.Visible = False
            CmdConsultar.Visible = False
            CmdEliminar.Visible = False
            CmdAceptar.Visible = True
            CmdCancela.Visible = True
            CmdSalir.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Hides only the data tab's confirm buttons and leaves every other button as it is.
    ''' </summary>
    Private Sub DesActivaAcciones()
        CmdAceptar.Visible = False
        CmdCancela.Visible = False
    End Sub
    ''' <summary>
    ''' Machine add and remove stay disabled until a contract with a movement is loaded.
    ''' ActivaOpciones turns them back on after TraerDatos or a successful insert.
    ''' </summary>
    Private Sub DesActivaOpciones()
        btnAgregarMaq.Enabled = False
        BtnEliminarMaq.Enabled = False
    End Sub
    ''' <summary>
    ''' Clears fields only while the data tab is selected; from the list tab it does nothing. It
    ''' also empties Glb_IdCliente, the global the client selector writes into.
    ''' </summary>
    Private Sub Reset()
        If SSTab.SelectedTab.Name.Trim.ToUpper = "TABDATOS" Then
            Txt_Movto.Text = ""
            TxtId_Cliente.Text = ""
            TxtNomCliente.Text = ""
            DpFechaContrato.Value = Date.Today
            TxtConcepto.Text = ""
            cmbEstatus.Text = ""
            Glb_IdCliente = ""

            'datos extra
            txt_Id_Maquinaria.Text = ""
            txtMarca.Text = ""
            txtModelo.Text = ""
            txtTipoMaquinaria.Text = ""
            txtSerie.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Unlocks the contract header fields for entry; cmbEstatus is not among them.
    ''' </summary>
    Private Sub ActivaControles()
        TxtId_Cliente.Enabled = True
        BtnBuscaCliente.Enabled = True
        DpFechaContrato.Enabled = True
        TxtConcepto.Enabled = True
        txtContrato.Enabled = True
    End Sub

    ''' <summary>
    ''' Locks the same header fields for consult mode and after returning to the list.
    ''' </summary>
    Private Sub DesActivaControles()
        TxtId_Cliente.Enabled = False
        BtnBuscaCliente.Enabled = False
        DpFechaContrato.Enabled = False
        TxtConcepto.Enabled = False
        txtContrato.Enabled = False
    End Sub


    ''' <summary>
    ''' The profile check runs before On Error is set, so an error inside EvaluarAcciones is not
    ''' caught by this handler's message box. The list grid is not filled here; it fills when
    ''' Refrescar is pressed.
    ''' </summary>
    Private Sub FrmPedidosServicioTaller_Load(ByVal sender As System.Object,
                                              ByVal e As System.EventArgs) Handles MyBase.Load
        If UCase(Trim(Glb_TipoPerfil)) = "INCLUYENTE" Then NetFunciones.EvaluarAcciones(Name, CmdNuevo, CmdModificar, CmdConsultar, CmdEliminar)
        On Error GoTo Err_Renamed
        iChange = 0
        ' Option 0 leaves only the list tab attached to SSTab.
        ResetTABS(0)
        DesActivaOpciones()

        CboEstatus.SelectedIndex = 1
        iChange = 1

        Call FormateaGrid()

        Exit Sub
Err_Renamed:
        MsgBox(Err.Description)
    End Sub
    ''' <summary>
    ''' Heights come from the form height less the fixed panels and a 40-pixel margin. For example,
    ''' a 600-pixel form with an 80-pixel FrmOpcPedidos gives SSTab 480, and a 60-pixel
    ''' FrameConsultas then gives GridServicios 380. On Error Resume Next skips any assignment that
    ''' fails, and the lines after it still run.
    ''' </summary>
    Private Sub FrmServiciosContrato_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        On Error Resume Next
        SSTab.Height = Me.Height - FrmOpcPedidos.Height - 40
        GridServicios.Height = SSTab.Height - FrameConsultas.Height - 40
        GridMaquinaria.Height = SSTab.Height - GpoE.Height - FrameArticulos.Height - 40

    End Sub
    ''' <summary>
    ''' Lists the machines attached to the movement in Txt_Movto, so that box must already hold the
    ''' movement; TraerDatos fills it before calling here. The inner joins drop any attached machine
    ''' that lacks a brand, model or machine type row, and machine id 0 is excluded.
    ''' </summary>
    Private Sub RellenaGridMaquinas()
        On Error GoTo Err_Renamed
        Dim sSQL As String = ""
        sSQL = sSQL & "  Select  M1.Id_Maquinaria, "
        sSQL = sSQL & " M1.Serie,"
        sSQL = sSQL & " M3.Modelo,"
        sSQL = sSQL & " M4.TipoMaquinaria,"
        sSQL = sSQL & " M2.Marca, S.id_usuario,S.Fum,S.Movimiento,S.Estatus "
        sSQL = sSQL & " From  ServiciosContratoMaq S"
        sSQL = sSQL & " inner join Maquinaria M1 on S.Id_Maquinaria = M1.Id_Maquinaria "
        sSQL = sSQL & " inner join Marcas M2 on M1.id_marca                       =   M2.id_marca         "
        sSQL = sSQL & " inner join ModeloMaquinaria M3 on M1.Id_Modelo            =   M3.Id_Modelo        "
        sSQL = sSQL & " inner join TipoMaquinaria   M4 on M3.Id_TipoMaquinaria    =   M4.Id_TipoMaquinaria"
        sSQL = sSQL & " Where M1.id_Maquinaria <> 0"
        sSQL = sSQL & " and S.Movimiento =@Movimiento"

        sSQL = sSQL & " Order By M1.id_maquinaria                                                         "

        Dim Comando As New SqlCommand(sSQL, Glb_cnnServer)
        Comando.Parameters.AddWithValue("@Movimiento", Txt_Movto.Text.Trim)
        ' The reader opens before the wait cursor is set, so a slow query runs with the normal
        ' cursor.
        Dim Tabla As SqlDataReader = Comando.ExecuteReader
        Dim iRowCount As Integer = 0

        Cursor = Cursors.WaitCursor

        ' The grid is cleared even when no rows come back, so an empty movement shows an empty
        ' grid and a count of 0 in the title.
        GridMaquinaria.Rows.Clear()
        If Tabla.HasRows Then
            While Tabla.Read
                If UCase(Trim(Tabla.Item("Estatus"))) = "CAPTURA" Then
                End If

                ' Values are placed by position: id, type, brand, model, series, two empty cells
                ' and then date and user. The two Nothing values fill the engine-series and
                ' transmission-series columns, which this query does not select.
                GridMaquinaria.Rows.Add(Tabla.Item("Id_Maquinaria"), Trim(Tabla.Item("TipoMaquinaria")),
                                       Trim(Tabla.Item("Marca")),
                                       Trim(Tabla.Item("Modelo")), Trim(Tabla.Item("Serie")), Nothing, Nothing,
                                       Format(Tabla.Item("fum"), "dd/MM/yyyy HH:mm:ss"), Trim(Tabla.Item("Id_Usuario")))
                iRowCount += 1
            End While
        End If

        ' For example, three attached machines give the title "<product> (3) Maquinas en Servicio
        ' por Contrato".
        Me.Text = My.Application.Info.ProductName & " (" & CStr(iRowCount) & ") Maquinas en Servicio por Contrato"

        Cursor = Cursors.Default

        ' The reader must be closed before the shared connection runs another reader, because a
        ' SqlConnection without multiple active result sets allows only one open reader.
        Tabla.Close()
        Tabla = Nothing
        Exit Sub
Err_Renamed:
        Tabla = Nothing
        Cursor = Cursors.Default
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( " & "RellenaGridMaquina" & " )")
    End Sub

    'Proceso Final de la Recepcion
    Private Function InsertaMaquina(ByVal sTipo As String,
                                    ByVal sDepto As String,
                                    ByVal sConcepto As String) As Boolean

        ' Returns True only when the insert completes. Any failure, including CInt on text that is
        ' not a number, goes to the handler, which restores the cursor and returns False. sTipo
        ' becomes the row's Estatus; sDepto and sConcepto are not used.
        Dim bRes As Boolean = False

        On Error GoTo Err_Renamed
        Cursor = Cursors.WaitCursor
        ' The machine picked with the finder joins the contract's movement, with sTipo as its status.
        Dim Comando As New SqlCommand("Insert Into ServiciosContratoMaq (Movimiento, Id_Maquinaria, Estatus, Id_Usuario, Fum) Values (@Movimiento, @Id_Maquinaria, @Estatus, @Usuario, GetDate())", Glb_cnnServer)
        Comando.Parameters.AddWithValue("@Movimiento", Txt_Movto.Text.Trim)
        Comando.Parameters.AddWithValue("@Id_Maquinaria", CInt(txt_Id_Maquinaria.Text))
        Comando.Parameters.AddWithValue("@Estatus", sTipo)
        Comando.Parameters.AddWithValue("@Usuario", Glb_Usuario)
        Comando.ExecuteNonQuery()
        Cursor = Cursors.Default
        Return True

        Exit Function

Err_Renamed:
        Cursor = Cursors.Default
        bRes = False
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( " & "InsertaMaquina" & " )")
        Return bRes

    End Function
    ''' <summary>
    ''' The add button is enabled only after a contract is loaded or inserted, so Txt_Movto already
    ''' holds the movement the new row is tied to. The grid is reloaded only when the insert reports
    ''' success.
    ''' </summary>
    Private Sub btnAgregarMaq_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAgregarMaq.Click
        If txt_Id_Maquinaria.Text.Trim.Length <= 0 Then
            MsgBox("Seleccione una Maquina ", MsgBoxStyle.Information, "Atencion")
            Exit Sub
        End If
        ' Machines added here get the status CAPTURA. The list's NMaq count includes only rows
        ' whose status is 'Activo', so these machines are not counted there.
        If InsertaMaquina("CAPTURA", "", "") Then RellenaGridMaquinas()
    End Sub

    Private Sub CmdSalir_Click(ByVal sender As System.Object,
                               ByVal e As System.EventArgs) Handles CmdSalir.Click
        Me.Close()
    End Sub
    Private Function EstableceSqlReporte(ByVal iOpt As Integer) As String
        Dim sSQl As String = ""

        If iOpt = 1 Then
            sSQl = sSQl & " Select  R.movimiento,R.Folio,R.Id_Maquinaria,R.Folio,R.FechaRecepcion,coalesce(P.CodigoAutorizacion,0) as CodigoAutorizacion, "
            sSQl = sSQl & " R.Concepto,R.Comentarios,C.id_cliente,C.nombre as Cliente,"
            sSQl = sSQl & " ST.Id_Sucursal as Taller,SP.Id_Sucursal as Almacen ,E.Id_Empresa, "
            sSQl = sSQl & " M2.marca,T.TipoMaquinaria,m3.modelo,M.serie,U.nombre as Recibio,"
            sSQl = sSQl & " (Select CoalEsce (Max( FolioCaso),0) From CrmCasos Where ServicioTaller = R.movimiento) As Caso ,"
            sSQl = sSQl & " P.Pedido,p.fecha as fechapedido,pd.Articulo,a.nombre as Descripcion,Pd.Pedida as cantidad,Pd.recibida as Entregada ,Pd.Pendiente as pendiente,devuelta, pd.Costo as precio ,pd.ImpIvaPrecioVenta as impuesto ,Pd.ImportePrecioVenta   as Importe,"
            sSQl = sSQl & " P.totalPrecioVenta,C.RFC as RFC_Cli,"
            sSQl = sSQl & " C.direccion + ' ' + C.entrecalles + ' ' + C.colonia + ' ' + C.ciudad + ' ' + C.edo + ' ' + C.pais + '      CP ' + C.cpostal  as DirCliente, "
            sSQl = sSQl & " Ta.solicitante,U2.nombre as Autorizo,Em.Nombre  as Mecanico "
            sSQl = sSQl & " From RecepcionMaquinaria R  "
            sSQl = sSQl & " inner join NombresUsuarioWeb U on r.id_usuario_Recibio=u.id  "
            sSQl = sSQl & " inner join Maquinaria M on M.Id_Maquinaria = R.Id_Maquinaria  "
            sSQl = sSQl & " inner join Clientes C on M.id_cliente=C.Id_cliente   "
            sSQl = sSQl & " inner join Marcas M2 on M.id_marca=M2.Id_marca  "
            sSQl = sSQl & " inner join ModeloMaquinaria  M3 on M.Id_Modelo =M3.Id_modelo "
            sSQl = sSQl & " inner join TipoMaquinaria T on T.Id_TipoMaquinaria = M3.Id_TipoMaquinaria "
            sSQl = sSQl & " inner join Empresas  E on E.Id = R.Id_Empresa  "
            sSQl = sSQl & " inner join Sucursales  ST on ST.Id  = R.Id_sucursal_Taller and ST.Id_Empresa=E.Id_empresa "
            sSQl = sSQl & " inner join Sucursales  SP on SP.Id = R.Id_sucursal_Proveedor  and SP.Id_Empresa=E.Id_empresa"
            sSQl = sSQl & " inner join PedidosTaller  P on r.Movimiento  = P.Movimiento"
            sSQl = sSQl & " inner join PedidosTallerDet  Pd on P.pedido   = pd.pedido  "
            sSQl = sSQl & " inner join Articulos A  on Pd.Articulo=A.Articulo "
            sSQl = sSQl & " left join  NomEmpleados Em  on R.id_empleado=Em.Id_Empleado  "
            sSQl = sSQl & " left join  TareasAumentosLimites  Ta on Ta.idAumento =p.CodigoAutorizacion  "
            sSQl = sSQl & " left join NombresUsuarioWeb U2 on Ta.idResponsable=U2.id   "


            sSQl = sSQl & " where P.pedido ='" & sMovimiento.Trim.Trim & "'"
            sSQl = sSQl & " Order By R.folio,Pd.Renglon"
        ElseIf iOpt = 2 Then
            sSQl = sSQl & " Select"
            sSQl = sSQl & " coalesce((select nombre   from NomEmpleados "
            sSQl = sSQl & " where Id_Empleado=R.id_empleado),'No Especificado') as Mecanico,"
            sSQl = sSQl & " coalesce((select FolioCaso from crmcasos where ServicioTaller=R.movimiento),0) as Caso,"
            sSQl = sSQl & " R.movimiento, R.tipoServicio, R.Id_Maquinaria, R.Folio, R.FechaRecepcion, R.Concepto,"
            sSQl = sSQl & " R.Comentarios,C.id_cliente,C.nombre as Cliente, r.id_empleado,  ST.Id_Sucursal as Sucursal_Taller,"
            sSQl = sSQl & " SP.Id_Sucursal as Sucursal_Proveedor ,E.Id_Empresa as Empresa,  M2.marca,T.TipoMaquinaria,m3.modelo,"
            sSQl = sSQl & " M.serie,U.nombre as Recibio,   R.CANTIDADARTICULOS, R.NumPEDIDOS as pedidos, R.CostoNeto as CostoTotal ,"
            sSQl = sSQl & " P.Estatus,R.Estatus as EstatusServicio,P.tipo as TipoPedido,P.fecha as FechaPedido , P.pedido AS PEDIDO,"
            sSQl = sSQl & " PD.articulo ,PD.Descripcion ,"
            sSQl = sSQl & " PD.PEDIDA AS CANTIDAD , PD.Costo,PD.ImporteCosto,PD.ImpIvaCosto ,PD.PrecioVenta,PD.ImpIvaPrecioVenta,PD.ImportePrecioVenta ,  "
            sSQl = sSQl & " PD.SubtotalCosto,PD.SubtotalPrecioVenta ,  Pd.Factura  , PD.Cotizacion "
            sSQl = sSQl & " From RecepcionMaquinaria R   "
            sSQl = sSQl & " inner join NombresUsuarioWeb U on r.id_usuario_Recibio=u.id   "
            sSQl = sSQl & " inner join Maquinaria M on M.Id_Maquinaria = R.Id_Maquinaria   "
            sSQl = sSQl & " inner join  Clientes C on M.id_cliente=C.Id_cliente    "
            sSQl = sSQl & " inner join Marcas M2 on M.id_marca=M2.Id_marca   "
            sSQl = sSQl & " inner join ModeloMaquinaria  M3 on M.Id_Modelo =M3.Id_modelo  "
            sSQl = sSQl & " inner join TipoMaquinaria T on T.Id_TipoMaquinaria = M3.Id_TipoMaquinaria  "
            sSQl = sSQl & " inner join Empresas  E on E.Id = R.Id_Empresa   "
            sSQl = sSQl & " inner join Sucursales  ST on ST.Id  = R.Id_sucursal_Taller and ST.Id_Empresa=E.Id_empresa  "
            sSQl = sSQl & " inner join Sucursales  SP on SP.Id = R.Id_sucursal_Proveedor  and SP.Id_Empresa=E.Id_empresa "
            sSQl = sSQl & " inner join PedidosTaller  P on r.Movimiento  = P.Movimiento   and P.estatus='ACTUALIZAD' "
            sSQl = sSQl & " inner join PedidosTallerDet  PD on PD.pedido  = P.pedido  "
            sSQl = sSQl & " inner join Articulos A  on pd.Articulo=A.Articulo  "
            sSQl = sSQl & " where R.Folio= " & Me.GridServicios.Rows(Me.GridServicios.CurrentCell.RowIndex).Cells("ColFolioServicio").Value
            sSQl = sSQl & " order by pedido,Articulo "

        End If
        Return sSQl
    End Function
    ''' <summary>
    ''' Acts only while the list tab is selected and refuses when sMovimiento is blank after
    ''' trimming. Glb_TipoConexion picks the local or remote base address from the settings. For
    ''' example, a movement of "000123" ends the address with "?Id=1&amp;sMT=000123".
    ''' </summary>
    Private Sub BtnReporteResumido_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdReporte.Click
        Select Case SSTab.SelectedTab.Name.Trim.ToUpper
            Case "TABSERVICIOS"
                If sMovimiento.Trim.Length <= 0 Then
                    MsgBox("No ahi ningun registro seleccionado, verifica la informacion", MsgBoxStyle.Exclamation, "Reporte de Servicios")
                    Exit Sub
                End If
                'reporte detallado
                Dim sRuta As String
                If Trim(UCase(Glb_TipoConexion)) = "LOCAL" Then
                    sRuta = My.Settings.UrlReportesLocal & "?"
                Else
                    sRuta = My.Settings.UrlReportesRemota & "?"
                End If

                ' The default browser opens the page, passing the movement as sMT.
                NetFunciones.AbrirConAplicacion(sRuta & "Id=1&sMT=" & sMovimiento.Trim)
        End Select
    End Sub

    Private Sub CmdRefrescar_Click(sender As Object, e As EventArgs) Handles CmdRefrescar.Click
        RellenaGrid()
    End Sub
    ''' <summary>
    ''' Builds the list query from the filters that are filled in. All four parameters are always
    ''' bound, even when a filter is skipped. A parameter that the text does not reference is simply
    ''' left unused by the server.
    ''' </summary>
    Private Sub RellenaGrid()
        On Error GoTo Err_Renamed
        Dim sSQL As String = " Select S.Movimiento,S.Id_Cliente,C.Nombre,"
        sSQL = sSQL & " S.Contrato,S.FechaContrato,S.Concepto,"
        ' NMaq is a correlated count of the contract's attached machines whose status is 'Activo'.
        ' Coalesce turns a missing count into 0.
        sSQL = sSQL & " Coalesce((Select Count(M.Id_Maquinaria) From  ServiciosContratoMaq M Where M.Movimiento = S.Movimiento and M.Estatus='Activo'),0) as NMaq,"
        sSQL = sSQL & " S.Estatus, S.Fum, S.Id_Usuario"
        sSQL = sSQL & " From ServiciosContrato S"
        sSQL = sSQL & " INNER JOIN Clientes C on S.Id_Cliente = C.Id_Cliente"
        sSQL = sSQL & " Where "
        sSQL = sSQL & " S.Id_Empresa=@Id_Empresa"

        ' The contract filter is a substring match, because the parameter is wrapped in % on both
        ' sides: "A12" matches "CA123".
        If TxtContratoFiltro.Text.Trim.Length > 0 Then sSQL = sSQL & " And S.Contrato like '%' + @Contrato + '%'"

        If Trim(CboEstatus.Text) <> "TODOS" Then sSQL = sSQL & " And S.Estatus = @Estatus                     "

        ' The client filter checks the untrimmed length and binds the untrimmed text, so a box
        ' holding only spaces still adds the condition.
        If txtId_ClienteFiltro.Text.Length > 0 Then sSQL = sSQL & " And  C.id_cliente =@Id_Cliente         "

        sSQL = sSQL & " Order By S.FechaContrato"

        Dim Comando As New SqlCommand(sSQL, Glb_cnnServer)
        Comando.Parameters.AddWithValue("@Id_Empresa", Glb_Id_Empresa.Trim)
        Comando.Parameters.AddWithValue("@Contrato", TxtContratoFiltro.Text.Trim)
        Comando.Parameters.AddWithValue("@Estatus", CboEstatus.Text)
        Comando.Parameters.AddWithValue("@Id_Cliente", txtId_ClienteFiltro.Text)
        Dim Tabla As SqlDataReader = Comando.ExecuteReader
        Dim iRowCount As Integer = 0

        Cursor = Cursors.WaitCursor
        If GridServicios.Rows.Count >= 0 Then GridServicios.Rows.Clear()

        If Tabla.HasRows Then
            While Tabla.Read
                ' Values are placed by position in the designer's column order: movement, client
                ' id, name, contract, date, concept, machine count, status, date modified and
                ' user.
                GridServicios.Rows.Add(Trim(Tabla.Item("Movimiento")), Trim(Tabla.Item("Id_Cliente")), Trim(Tabla.Item("Nombre")),
                                       Trim(Tabla.Item("Contrato")), Format(Tabla.Item("FechaContrato"), "dd/MM/yyyy"), Trim(Tabla.Item("Concepto")),
                                       Tabla.Item("NMaq"), Trim(Tabla.Item("Estatus")), Format(Tabla.Item("fum"), "dd/MM/yyyy HH:mm:ss"),
                                       Tabla.Item("Id_Usuario"))

                ' Colors only the first five cells by status, after trimming and upper-casing it.
                ' A status outside these three keeps the grid's default colors.
                Select Case Trim(UCase(Tabla.Item("Estatus")))
                    Case "ACTIVO"

                        GridServicios.Rows(GridServicios.Rows.Count - 1).Cells(0).Style.BackColor = Color.DarkSlateGray
                        GridServicios.Rows(GridServicios.Rows.Count - 1).Cells(0).Style.ForeColor = Color.White
                        GridServicios.Rows(GridServicios.Rows.Count - 1).Cells(1).Style.BackColor = Color.DarkSlateGray
                        GridServicios.Rows(GridServicios.Rows.Count - 1).Cells(1).Style.ForeColor = Color.White
                        GridServicios.Rows(GridServicios.Rows.Count - 1).Cells(2).Style.BackColor = Color.DarkSlateGray
                        GridServicios.Rows(GridServicios.Rows.Count - 1).Cells(2).Style.ForeColor = Color.White
                        GridServicios.Rows(GridServicios.Rows.Count - 1).Cells(3).Style.BackColor = Color.DarkSlateGray
                        GridServicios.Rows(GridServicios.Rows.Count - 1).Cells(3).Style.ForeColor = Color.White
                        GridServicios.Rows(GridServicios.Rows.Count - 1).Cells(4).Style.BackColor = Color.DarkSlateGray
                        GridServicios.Rows(GridServicios.Rows.Count - 1).Cells(4).Style.ForeColor = Color.White
                    Case "CANCELADO"
                        GridServicios.Rows(GridServicios.Rows.Count - 1).Cells(0).Style.BackColor = Color.Yellow
                        GridServicios.Rows(GridServicios.Rows.Count - 1).Cells(0).Style.ForeColor = Color.Black
                        GridServicios.Rows(GridServicios.Rows.Count - 1).Cells(1).Style.BackColor = Color.Yellow
                        GridServicios.Rows(GridServicios.Rows.Count - 1).Cells(1).Style.ForeColor = Color.Black
                        GridServicios.Rows(GridServicios.Rows.Count - 1).Cells(2).Style.BackColor = Color.Yellow
                        GridServicios.Rows(GridServicios.Rows.Count - 1).Cells(2).Style.ForeColor = Color.Black
                        GridServicios.Rows(GridServicios.Rows.Count - 1).Cells(3).Style.BackColor = Color.Yellow
                        GridServicios.Rows(GridServicios.Rows.Count - 1).Cells(3).Style.ForeColor = Color.Black
                        GridServicios.Rows(GridServicios.Rows.Count - 1).Cells(4).Style.BackColor = Color.Yellow
                        GridServicios.Rows(GridServicios.Rows.Count - 1).Cells(4).Style.ForeColor = Color.Black
                    Case "SUSPENDIDO"
                        GridServicios.Rows(GridServicios.Rows.Count - 1).Cells(0).Style.BackColor = Color.SaddleBrown
                        GridServicios.Rows(GridServicios.Rows.Count - 1).Cells(0).Style.ForeColor = Color.White
                        GridServicios.Rows(GridServicios.Rows.Count - 1).Cells(1).Style.BackColor = Color.SaddleBrown
                        GridServicios.Rows(GridServicios.Rows.Count - 1).Cells(1).Style.ForeColor = Color.White
                        GridServicios.Rows(GridServicios.Rows.Count - 1).Cells(2).Style.BackColor = Color.SaddleBrown
                        GridServicios.Rows(GridServicios.Rows.Count - 1).Cells(2).Style.ForeColor = Color.White
                        GridServicios.Rows(GridServicios.Rows.Count - 1).Cells(3).Style.BackColor = Color.SaddleBrown
                        GridServicios.Rows(GridServicios.Rows.Count - 1).Cells(3).Style.ForeColor = Color.White
                        GridServicios.Rows(GridServicios.Rows.Count - 1).Cells(4).Style.BackColor = Color.SaddleBrown
                        GridServicios.Rows(GridServicios.Rows.Count - 1).Cells(4).Style.ForeColor = Color.White
                End Select

                ' For CANCELADO the row's default style becomes black with red text. The cell
                ' styles set above take precedence over the row default, so cells 0 to 4 stay
                ' yellow and black while the rest of the row turns black and red.
                Select Case Trim(UCase(Tabla.Item("Estatus")))
                    Case "CANCELADO"
                        GridServicios.Rows(GridServicios.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Black
                        GridServicios.Rows(GridServicios.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.Red

                End Select

                iRowCount += 1
            End While
        End If

        ' Shows how many contracts were read, for example "(12) Registros Encontrados".
        Me.Text = My.Application.Info.ProductName & " (" & CStr(iRowCount) & ") Registros Encontrados "

        Cursor = Cursors.Default

        Tabla.Close()
        Tabla = Nothing
        Exit Sub
Err_Renamed:
        Tabla = Nothing
        Cursor = Cursors.Default
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error (RellenaGridServicios)")
    End Sub

    Private Sub GridServicios_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GridServicios.CellContentClick
    End Sub
    ''' <summary>
    ''' Pages are shown or hidden by setting their Parent. A page whose Parent is Nothing is
    ''' detached from SSTab, which removes it from the strip.
    ''' </summary>
    Public Sub ResetTABS(ByVal iOpc As Integer)
        'Opc = 0 , Tabs Principales,Datos y Servicios
        '------------------------------------------------------
        'Opc = 1, Tabs Servicios
        '------------------------------------------------------
        'Opc = 2, Tabs Datos
        '------------------------------------------------------
        Select Case iOpc
            Case 0
                TabServicios.Parent = SSTab
                TabDatos.Parent = Nothing
                DesActivaAcciones()
            Case 1

                Select Case SSTab.SelectedTab.Name.Trim.ToUpper
                    Case "TABSERVICIOS"
                        ' The services tab leaves first, as in option 2: Mono's TabControl shows
                        ' a page added to an empty control, but not one that only moves into the
                        ' selected index when the selected page is removed.
                        TabServicios.Parent = Nothing
                        TabDatos.Parent = SSTab
                        ' ActivaAcciones reads SelectedTab, so it runs after the swap to pick the
                        ' data tab's Aceptar and Cancela.
                        ActivaAcciones()
                        CmdSalir.Visible = False
                End Select
            Case 2
                Select Case SSTab.SelectedTab.Name.Trim.ToUpper
                    Case "TABSERVICIOS"

                        AccionPedidos = 0
                        ' Already on the services tab (after Eliminar), the tabs stay as they
                        ' are and only the data tab's buttons are hidden.
                        DesActivaAcciones()
                    Case "TABDATOS"
                        DesActivaAcciones()
                        ' The data tab is detached before the list tab is attached again, so the
                        ' list tab is the only page when it returns.
                        TabDatos.Parent = Nothing
                        TabServicios.Parent = SSTab
                End Select
        End Select
    End Sub

    Private Sub cmdBuscaClienteFiltro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        On Error Resume Next
        frmSelCliente.ShowDialog()
        txtId_ClienteFiltro.Text = Glb_IdCliente
        Call CLI_SP_TraerDatosxCliente(Trim(txtId_ClienteFiltro.Text))
        txtClienteFiltro.Text = Glb_NombreCliente
        CmdRefrescar.Focus()
    End Sub

    ''' <summary>
    ''' A blank id clears both boxes. Otherwise the client is looked up through
    ''' CLI_SP_TraerDatosxCliente and the name is copied from Glb_NombreCliente. On Error Resume
    ''' Next lets a failed lookup leave the name from the previous lookup.
    ''' </summary>
    Private Sub TxtId_Cliente_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtId_Cliente.LostFocus
        On Error Resume Next
        If TxtId_Cliente.Text.Trim.Length <= 0 Then
            TxtId_Cliente.Text = ""
            TxtNomCliente.Text = ""
            Exit Sub
        End If

        Call CLI_SP_TraerDatosxCliente(Trim(TxtId_Cliente.Text))
        TxtNomCliente.Text = Glb_NombreCliente

    End Sub

    Private Sub CmdNuevo_Click(ByVal sender As System.Object,
                               ByVal e As System.EventArgs) Handles CmdNuevo.Click

        ' Accion 1 sends the next Aceptar to the insert branch, which also runs the required-field
        ' checks.
        Accion = 1
        ActivaControles()
        ' The data tab is not attached yet, so Reset clears nothing here. The fields were cleared
        ' when the data tab was last left, because Regresar calls Reset before ResetTABS(2).
        Call Reset()
        ResetTABS(1)
        ' Date.Now overrides whatever date the picker held.
        DpFechaContrato.Value = Date.Now
        ' Sets the status that the Aceptar check requires for a new contract.
        cmbEstatus.Text = "ACTIVO"
        Me.Text = My.Application.Info.ProductName & " ( Nuevo Regsitro de Servicio por Contrato)"


    End Sub
    Private Sub ActivaOpciones()
        btnAgregarMaq.Enabled = True
        BtnEliminarMaq.Enabled = True
    End Sub

    ''' <summary>
    ''' Needs at least one grid row and takes the movement from the current row's ColMovimiento
    ''' cell. A user without the MODIFICAR_SERVICIOxCONTRATO permission can continue only if the
    ''' supervisor dialog sets Supervisor to "SI".
    ''' </summary>
    Private Sub CmdModificar_Click(ByVal sender As System.Object,
                               ByVal e As System.EventArgs) Handles CmdModificar.Click
        If GridServicios.Rows.Count < 1 Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", MsgBoxStyle.Information, "Celda Invalida")
            Exit Sub
        End If
        Accion = 2
        sMovimiento = GridServicios.Rows(GridServicios.CurrentCell.RowIndex).Cells("ColMovimiento").Value
        If Not ChecaPermisoDeUsuario(Glb_Usuario, "MODIFICAR_SERVICIOxCONTRATO") Then
            frmSupervisor.txtPermisoAutorizacion.Text = "MODIFICAR_SERVICIOxCONTRATO"
            frmSupervisor.ShowDialog()

            If Supervisor <> "SI" Then
                MsgBox("No Tienes Permiso de Realizar Esta Operacion ( MODIFICAR_SERVICIOxCONTRATO ) ", MsgBoxStyle.Critical, "Permiso Denegado")
                Exit Sub
            End If
        End If
        ' Supervisor is set back to "NO" so that one approval is not carried into the next
        ' permission check.
        Supervisor = "NO"
        ' The data tab opens only if the movement is found. Otherwise the form stays on the list
        ' and shows a message.
        If TraerDatos(sMovimiento) Then
            ActivaOpciones()
            ResetTABS(1)
            Me.Text = My.Application.Info.ProductName & "( " & "Modificar Datos de Contrato por Servicio " & " " & sMovimiento & " )"
        Else
            MsgBox("El Registro de movimiento " & sMovimiento & " No Ha Sido Localizado, Revice su informacion ", MsgBoxStyle.Critical, "Registro no Localizado")
        End If
    End Sub
    ''' <summary>
    ''' Loads the contract by company and movement into the data tab's fields. If more than one row
    ''' matched, the fields would keep the values of the last row read. It returns True when at
    ''' least one row was read. Any error, such as a NULL Contrato or Concepto that cannot be
    ''' assigned to a text box, goes to the handler and returns False.
    ''' </summary>
    Private Function TraerDatos(ByVal sMovto As String) As Boolean
        On Error GoTo Err_Renamed

        Dim sSQL As String = ""
        sSQL = sSQL & " Select S.Movimiento,S.Id_Cliente,C.Nombre, S.Contrato,S.FechaContrato,S.Concepto, "
        sSQL = sSQL & " Coalesce((Select Count(M.Id_Maquinaria) From  ServiciosContratoMaq M Where M.Movimiento = S.Movimiento And M.Estatus='Activo'),0) as NMaq, "
        sSQL = sSQL & " S.Estatus, S.Fum, S.Id_Usuario"
        sSQL = sSQL & " From ServiciosContrato S "
        sSQL = sSQL & " INNER JOIN Clientes C on S.Id_Cliente = C.Id_Cliente "
        sSQL = sSQL & " Where  S.Id_Empresa=@Id_Empresa "

        sSQL = sSQL & " and S.Movimiento =@Movimiento"

        sSQL = sSQL & " Order By S.FechaContrato"

        Dim Comando As New SqlCommand(sSQL, Glb_cnnServer)
        Comando.Parameters.AddWithValue("@Id_Empresa", Glb_Id_Empresa)
        Comando.Parameters.AddWithValue("@Movimiento", sMovto.Trim)
        Dim Tabla As SqlDataReader = Comando.ExecuteReader
        Dim iRowCount As Integer = 0

        If Tabla.HasRows Then
            While Tabla.Read
                iRowCount = iRowCount + 1

                Txt_Movto.Text = Trim(Tabla.Item("Movimiento"))

                ' The status is upper-cased before it is written into cmbEstatus.
                cmbEstatus.Text = (Trim(Tabla.Item("Estatus"))).ToUpper
                DpFechaContrato.Value = Tabla.Item("FechaContrato")
                ' sMovimiento is rewritten with the trimmed value from the database, which
                ' replaces the untrimmed cell value the caller passed.
                sMovimiento = Trim(Tabla.Item("Movimiento"))
                TxtId_Cliente.Text = Trim(Tabla.Item("Id_Cliente"))
                TxtNomCliente.Text = Trim(Tabla.Item("Nombre"))
                txtContrato.Text = Tabla.Item("Contrato")
                TxtConcepto.Text = Tabla.Item("Concepto")
            End While
            TraerDatos = True
        Else
            TraerDatos = False
        End If


        ' The reader is closed before RellenaGridMaquinas opens its own reader on the same
        ' connection. That grid reads the movement from Txt_Movto, which this loop has just
        ' filled.
        Tabla.Close()
        Tabla = Nothing
        If TraerDatos Then RellenaGridMaquinas()
        Return TraerDatos
Err_Renamed:
        Tabla = Nothing
        TraerDatos = False
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error (TraerDatos)")
        Return TraerDatos

    End Function

    ''' <summary>
    ''' Loads the record like Modificar but without a permission check, then locks the header
    ''' fields. With Accion 3, a later Aceptar skips both the validation and the save and only runs
    ''' Regresar.
    ''' </summary>
    Private Sub CmdConsultar_Click(ByVal sender As System.Object,
                           ByVal e As System.EventArgs) Handles CmdConsultar.Click
        If GridServicios.Rows.Count < 1 Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", MsgBoxStyle.Information, "Celda Invalida")
            Exit Sub
        End If
        Accion = 3

        sMovimiento = GridServicios.Rows(GridServicios.CurrentCell.RowIndex).Cells("ColMovimiento").Value


        If TraerDatos(sMovimiento) Then
            ActivaOpciones()
            DesActivaControles()
            ResetTABS(1)
            Me.Text = My.Application.Info.ProductName & "( " & "Consultando Datos de Recepcion de Maquinaria" & " " & "Folio" & " " & Trim(sMovimiento) & " )"
        Else
            MsgBox("El Registro de Recepcion de Maquinaria Folio : " & Trim(sMovimiento) & " No Ha Sido Localizada, Refresca Los Datos", MsgBoxStyle.Critical, "Registro no Localizado")
        End If
    End Sub

    ''' <summary>
    ''' Always asks for supervisor approval, with no per-user permission check first. Any answer
    ''' other than No to the confirmation goes ahead.
    ''' </summary>
    Private Sub CmdEliminar_Click(ByVal sender As System.Object,
                                 ByVal e As System.EventArgs) Handles CmdEliminar.Click
        If GridServicios.Rows.Count < 1 Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", MsgBoxStyle.Information, "Celda Invalida")
            Exit Sub
        End If
        Accion = 4
        sMovimiento = GridServicios.Rows(GridServicios.CurrentCell.RowIndex).Cells("ColMovimiento").Value
        frmSupervisor.txtPermisoAutorizacion.Text = "ELIMINAR_SERVICIOxCONTRATO"
        frmSupervisor.ShowDialog()
        If Supervisor <> "SI" Then
            MsgBox("No Tienes Permiso de Realizar Esta Operacion ( Eliminar Registro ) ", MsgBoxStyle.Critical, "Permiso Denegado")
            Exit Sub
        End If
        Supervisor = "NO"
        Dim Serie As String

        If MsgBox("Desea Eliminar el Registro de  Recepcion de Maquinaria Folio: " & Id_Recepcion & " con Serie : " & Serie & " ?", vbQuestion + vbYesNo, "Eliminar el Registro con Folio'" & Trim(Id_Recepcion) & "'") <> vbNo Then
            If Eliminar(sMovimiento) Then
                MsgBox("El Registro se elimino Satisfactoriamente con Folio:" & Txt_Movto.Text & " Ha Sido Eliminado Correctamente", MsgBoxStyle.Information, "Recpecion  Eliminada")
                Reset()
                ' Runs from the list tab, so ResetTABS(2) only hides the confirm buttons, and
                ' Reset clears nothing.
                ResetTABS(2)
                DesActivaControles()
                ActivaAcciones()
                DesActivaOpciones()
            End If
            Me.Text = My.Application.Info.ProductName & "( " & "Eliminar Resgistro de Recepcion de Maquinaria Folio " & ": " & Trim(Id_Recepcion) & " )"
            ' With Accion 4 the validation block and both save cases are skipped, so this call
            ' comes down to Regresar.
            CmdAceptar_Click(sender, e)
        End If
    End Sub
    Private Function Eliminar(ByVal Movto As String) As Boolean


        On Error GoTo Err_Renamed

        Eliminar = True
        Exit Function
Err_Renamed:
        MsgBox(Err.Description, vbCritical, "Error ( EliminarRecepcionMaquinaira)")
        Eliminar = False
        Return Eliminar
    End Function

    ''' <summary>
    ''' Validates the header only for insert and update, then packs it into ParamEnc by position.
    ''' Slot 6 is never filled. The date goes in through implicit conversion to text, which uses the
    ''' current culture's format.
    ''' </summary>
    Private Sub CmdAceptar_Click(ByVal sender As System.Object,
                                     ByVal e As System.EventArgs) Handles CmdAceptar.Click

        If Accion = 1 Or Accion = 2 Then

            If Len(Trim(TxtId_Cliente.Text)) <= 0 Then
                MsgBox("El cliente no ha sido especificado para realizar el alta, Verifica la informacion", MsgBoxStyle.Information, "Cliente Obligatorio")
                Exit Sub
            End If
            If Len(Trim(TxtConcepto.Text)) <= 0 Then
                MsgBox("El Concepto no ha sido especificado , Verifica la informacion", MsgBoxStyle.Information, "Concepto Obligatorio")
                Exit Sub
            End If
            If Len(Trim(txtContrato.Text)) <= 0 Then
                MsgBox("El Contrato no ha sido especificado y es necesario para continuar , Verifica la informacion", MsgBoxStyle.Information, "Contrato Obligatorio")
                Exit Sub
            End If
            ' This requires the data tab's status, which Nuevo sets to ACTIVO and TraerDatos to
            ' the record's.
            If Len(Trim(cmbEstatus.Text)) <= 0 Then
                MsgBox("El Contrato no ha sido especificado y es necesario para continuar , Verifica la informacion", MsgBoxStyle.Information, "Contrato Obligatorio")
                Exit Sub
            End If
        End If
        Dim ParamEnc(0 To 6) As String
        Dim resParamEnc(0 To 4) As String
        ParamEnc(0) = Glb_Id_Empresa.Trim
        ParamEnc(1) = txtContrato.Text
        ParamEnc(2) = TxtId_Cliente.Text
        ' The concept is stored upper-cased, which also covers pasted text that the KeyPress
        ' handler never sees.
        ParamEnc(3) = TxtConcepto.Text.Trim.ToUpper
        ParamEnc(4) = DpFechaContrato.Value
        ParamEnc(5) = cmbEstatus.Text
        Select Case Accion
            Case 1
                ' Slot 0 of the result holds the new movement and slot 2 the status code, where 0
                ' means success. Val gives 0 for "0" and also for text that has no leading digits.
                resParamEnc = SP_InsertaServicioContrato(ParamEnc)
                If Val(resParamEnc(2)) = 0 Then
                    Txt_Movto.Text = resParamEnc(0)

                    MsgBox("El Movimiento " & Trim(Txt_Movto.Text) & "   Ha Sido Dado De Alta Correctamente",
                           MsgBoxStyle.Information, "Contrato por Servicio")
                    Cursor = Cursors.Default
                    FrameArticulos.Enabled = True
                    ActivaOpciones()

                    ' The form stays on the data tab so machines can be added to the new movement
                    ' right away. Accion becomes 2, so a further Aceptar updates instead of
                    ' inserting again.
                    Accion = 2
                    Exit Sub


                Else
                    MsgBox("El Movimiento no pudo registrarse Correctamente, verifique informacion e intente nuevamente ", MsgBoxStyle.Exclamation, "Contrato por Servicio")
                    Exit Sub


                End If
            Case 2

                ' Answering No leaves the form on the data tab with everything unchanged.
                If MsgBox("Deseas Modificar el registro de Servicio por Contrato para el Cliente: " & TxtNomCliente.Text & " , con Movimiento [" & Txt_Movto.Text.Trim & "] ?", vbQuestion + vbYesNo, "Confirmar") = vbNo Then
                    Exit Sub
                End If
                If Actualizar(sMovimiento) Then
                    MsgBox("Los Datos se Actualizaron Satisfactoriamente ", MsgBoxStyle.Information, "Actualizacion de Datos de Maquinaria ")
                End If
                resParamEnc = SP_UpdateServicioContrato(ParamEnc)
                ' A nonzero code keeps the data tab open so the user can correct and retry.
                ' Success falls through to Regresar.
                If Val(resParamEnc(2)) <> 0 Then
                    MsgBox("El documento no se actualizo verifique informacion  ", MsgBoxStyle.Information, "Error al Actualizar Documento")
                    Exit Sub
                End If

        End Select

        Regresar()

    End Sub
    ''' <summary>
    ''' The order matters. Reset runs while the data tab is still selected, so it clears the fields.
    ''' ResetTABS(2) then swaps back to the list, and only after that can ActivaAcciones see the
    ''' list tab and show its buttons.
    ''' </summary>
    Public Sub Regresar()

        Reset()
        ResetTABS(2)
        ActivaAcciones()
        DesActivaOpciones()
        Me.Text = My.Application.Info.ProductName
        DesActivaControles()
    End Sub
    Private Function Actualizar(ByVal sMov As String) As Boolean
        Actualizar = True
    End Function

    Private Function Insertar(ByVal iFolioCaso As Integer) As Boolean
        '-- Variable de retorno
        On Error GoTo Err_Renamed
        Insertar = False

        Insertar = True

        Exit Function

Err_Renamed:
        Insertar = False
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( InsertarRegistroServicioxContrato )")

    End Function


    ''' <summary>
    ''' Nothing is rolled back. A contract inserted earlier in this visit, and any machines already
    ''' attached, remain in the database.
    ''' </summary>
    Private Sub CmdCancela_Click(ByVal sender As System.Object,
                                     ByVal e As System.EventArgs) Handles CmdCancela.Click
        'Termina y cancela
        Accion = 0
        MsgBox("Accion Cancelada", MsgBoxStyle.Exclamation, "Cancelar")
        Regresar()

    End Sub

    ''' <summary>
    ''' The selector is modal, and its pick is read from the Glb_IdCliente and Glb_NombreCliente
    ''' globals after it closes.
    ''' </summary>
    Private Sub BtnBuscaCliente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBuscaCliente.Click
        On Error Resume Next

        frmSelCliente.ShowDialog()
        TxtId_Cliente.Text = Glb_IdCliente
        TxtNomCliente.Text = Glb_NombreCliente.Trim
        TxtId_Cliente.Focus()

    End Sub

    ''' <summary>
    ''' Passes the client id into the machine selector, then reads the pick from globals once the
    ''' selector closes. A selected id of 0 leaves txt_Id_Maquinaria blank, so btnAgregarMaq then
    ''' refuses to add.
    ''' </summary>
    Private Sub BtnBuscaMaquinaria_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error Resume Next
        If TxtId_Cliente.Text.Trim.Length <= 0 Then
            MsgBox("Seleccione un Cliente ", MsgBoxStyle.Information, "Atencion")
            TxtId_Cliente.Focus()

        End If

        frmSelMaquinaria.TxtId_cliente.Text = TxtId_Cliente.Text
        frmSelMaquinaria.ShowDialog()

        If iId_MaquinariaSel = 0 Then
            txt_Id_Maquinaria.Text = ""
        Else
            txt_Id_Maquinaria.Text = iId_MaquinariaSel

        End If

        txtMarca.Text = sMarca
        txtModelo.Text = sModelo
        txtSerie.Text = sSerieMaquinaria
        txtTipoMaquinaria.Text = sTipoMaquinaria
        txt_Id_Maquinaria.Focus()

    End Sub

    ''' <summary>
    ''' Replaces a typed lowercase letter with its uppercase form at the caret, or over the
    ''' selection, and sets Handled so the original key is not inserted.
    ''' </summary>
    Private Sub TxtConcepto_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtConcepto.KeyPress
        If Char.IsLower(e.KeyChar) Then
            TxtConcepto.SelectedText = Char.ToUpper(e.KeyChar)
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Fills the client filter from the selector, looks up the name for that id, and moves focus to
    ''' Refrescar. The list itself is reloaded only when Refrescar is pressed.
    ''' </summary>
    Private Sub cmdBuscaClienteFiltro_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBuscaClienteFiltro.Click
        On Error Resume Next
        frmSelCliente.ShowDialog()
        txtId_ClienteFiltro.Text = Glb_IdCliente
        Call CLI_SP_TraerDatosxCliente(Trim(txtId_ClienteFiltro.Text))
        txtClienteFiltro.Text = Glb_NombreCliente
        CmdRefrescar.Focus()
    End Sub
End Class
