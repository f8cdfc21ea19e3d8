''' <summary>Gastos (expense requests): the request form is reached from the main window's menu, files
''' its requests and edits their receipts against the stand-in host.</summary>
<Collection("Ventanas")>
Public Class GastosTests
    Implements IDisposable

    ''' <summary>Each test starts and leaves the program as a fresh start finds it.</summary>
    Public Sub New()
        Dispose()
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("es-MX")
    End Sub

    ''' <summary>The culture the program's users run it in (dates as dd/MM/yyyy), restored after each test.</summary>
    Private ReadOnly Cultura As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture

    Public Sub Dispose() Implements IDisposable.Dispose
        If Cultura IsNot Nothing Then Threading.Thread.CurrentThread.CurrentCulture = Cultura
        torreVio.My.MyProject.Forms.MdiPrincipal.Close()
        SqlClient.SqlConnection.ClearAllPools()
        Servidor.OlvidarRespuestas()
    End Sub

    ''' <summary>The signed-in user is employee 7 (requests are made in his name), the lists of the
    ''' combos, and the deposit account of the employee (a valid BANORTE CLABE).</summary>
    Private Shared Sub Catalogos()
        Servidor.Responder("NombresUsuarioWeb", Tabla({"id", "nombre", "id_empleado"}, {"ADMIN", "ADMINISTRADOR", "7"}))
        Servidor.Responder("Sucursales", Tabla({"Id", "Id_Sucursal"}, {"1", "MTY"}, {"2", "GDL"}))
        Servidor.Responder("Gob_empresas", Tabla({"Id_Empresa", "Empresa"}, {"1", "TORRE VIO SA DE CV"}))
        Servidor.Responder("Gto_SP_CuentasDeposito_PorEmpleado", Tabla({"Clabe", "Titular", "Banco"}, {Clabe, "JUAN PEREZ", "BANORTE"}))
    End Sub

    ''' <summary>18 digits whose check digit (weights 3, 7, 1) is right.</summary>
    Private Const Clabe As String = "072580001234567895"

    ''' <summary>Opens the form from the Gastos menu and hands it back.</summary>
    Private Shared Function Abrir() As torreVio.SolicitudDeGastos
        Catalogos()
        Dim Principal = torreVio.My.MyProject.Forms.MdiPrincipal
        Principal.Show()
        Using A As New Avisos(DialogResult.OK)
            Opcion(Principal.MnuGastos, "Solicitud de Gastos").PerformClick()
            Application.DoEvents()
            Assert.Empty(A.Mensajes)
        End Using
        Return Principal.MdiChildren.OfType(Of torreVio.SolicitudDeGastos)().Single()
    End Function

    ''' <summary>Types in a request for the user's own trip of today, with the 25 words of comment it asks for.</summary>
    Private Shared Sub Capturar(F As torreVio.SolicitudDeGastos)
        Using A As New Avisos(DialogResult.OK)
            Pulsar(F, "CmdNuevo")
            Assert.Empty(A.Mensajes)
        End Using
        F.txtMonto.Text = "1500"
        F.TxtConcepto.Text = "VISITA A CLIENTES"
        F.txtComentarios.Text = String.Join(" ", Enumerable.Repeat("RUTA FORANEA DIA 11 TEPATITLAN ALIMENTOS", 5))
    End Sub

    ''' <summary>A new request fills in the requester's deposit account, and once typed in, it goes
    ''' to COMP_SP_Inserta_Gasto with its amount, concept, comment, account and travel dates; the
    ''' form goes back to its list of the user's requests.</summary>
    <Fact>
    Public Sub UnaSolicitudNuevaLlegaAlHostConSuCuentaYFechasDeViaje()
        Dim F = Abrir()
        Servidor.LimpiarRegistro()
        Capturar(F)
        Assert.Equal(Clabe, F.CmbClabeDestino.Text)
        Assert.Equal("JUAN PEREZ", F.txtTitularDestino.Text)
        Assert.Equal("BANORTE", F.txtBancoDestino.Text)
        Assert.NotEmpty(LineasQueContienen("RPC Gto_SP_CuentasDeposito_PorEmpleado @Id_Empleado=7"))

        Servidor.LimpiarRegistro()
        Using A As New Avisos(DialogResult.OK)
            Pulsar(F, "CmdAceptar")
            Assert.Empty(A.Mensajes)
        End Using
        Assert.Single(LineasQueContienen("from gastos  where estatus in ('RECHAZADA','POR COMPROBAR') AND TPO_GASTO= 'SOLICITUD DE GASTOS'"), Function(L) L.EndsWith("@Id_Empresa='1', @Id_Solicita=7"))
        Dim Alta = LineasQueContienen("RPC COMP_SP_Inserta_Gasto").Single()
        Assert.Contains("@Id_Empresa='1', @Sucursal='MTY', @Solicitud=7, @Solicitante='ADMINISTRADOR', @Monto='1500', @Concepto='VISITA A CLIENTES', @Comentarios='RUTA FORANEA", Alta)
        Assert.Contains("@Moneda='PESOS', @TipoCambio='1.0', @Usuario='ADMIN', @TipoGasto='SOLICITUD DE GASTOS', @CuentaCargo='1105.01.7', @Id_Empleado='7'", Alta)
        Dim Hoy = Date.Today.ToString("yyyy-MM-dd")
        Assert.Contains("@CuentaDestino='" & Clabe & "', @BeneficiarioDestino='JUAN PEREZ', @BancoDestino='BANORTE', @FechaSalida='" & Hoy & " 00:00:00.000', @FechaRetorno='" & Hoy & " 00:00:00.000'", Alta)
        Assert.Single(LineasQueContienen("FROM  gastos WHERE"), Function(L) L.Contains("AND id_solicita = 7 ORDER BY"))
        Assert.Same(F.TabIndice, F.SSTab.SelectedTab)
    End Sub

    ''' <summary>A requester with 2 requests still to prove gets no new one,
    ''' and a CLABE whose check digit is wrong is refused before anything is filed.</summary>
    <Fact>
    Public Sub LaSolicitudSeNiegaConDosAbiertasOConClabeInvalida()
        Dim F = Abrir()
        Capturar(F)
        Servidor.Responder("gastos", Tabla({"Solcitudes"}, {"2"}))
        Servidor.LimpiarRegistro()
        Using A As New Avisos(DialogResult.OK)
            Pulsar(F, "CmdAceptar")
            Assert.StartsWith("El número máximo de solicitudes sin comprobar es 2", A.Mensajes.Single())
        End Using
        Assert.Empty(LineasQueContienen("COMP_SP_Inserta_Gasto"))

        Capturar(F)
        Servidor.Responder("gastos", Tabla({"Solcitudes"}, {"0"}))
        F.CmbClabeDestino.Text = Clabe.Substring(0, 17) & "4"
        Servidor.LimpiarRegistro()
        Using A As New Avisos(DialogResult.OK)
            Pulsar(F, "CmdAceptar")
            Assert.StartsWith("La CLABE no es valida", A.Mensajes.Single())
        End Using
        Assert.Empty(LineasQueContienen("COMP_SP_Inserta_Gasto"))
    End Sub

    ''' <summary>A request to prove, as the list reads it from gastos (amount first: the approved
    ''' amount is read from the same table), and its receipts as ComprobacionGastos gives them.</summary>
    Private Shared Sub SolicitudPorComprobar(ParamArray Comprobantes As Object()())
        Dim Lista = Tabla({"monto", "Id_Empresa", "id_sucursal", "Solicitud", "solicita", "concepto", "Poliza_PSG", "Poliza_CPSG", "Poliza_CMG", "Poliza_CCMG", "comentarios", "Estatus",
                           "moneda", "fum", "id_usuario", "id_solicita", "TPO_GASTO", "Clabe_Destino", "Titular_Destino", "Deposito_Realizado", "FechaLimiteComp"},
                          {"1500", "1", "MTY", "125", "ADMINISTRADOR", "VISITA A CLIENTES", "", "", "", "", "", "POR COMPROBAR", "PESOS", "", "ADMIN", "7", "SOLICITUD DE GASTOS", Clabe, "JUAN PEREZ", "1", ""})
        Lista.Columns.Add("fecha", GetType(Date))
        Lista.Rows(0)("fecha") = Date.Today
        Servidor.Responder("gastos", Lista)
        Dim Recibos = Tabla({"Solicitud", "Renglon", "Cuenta", "TipoGasto", "Estatus", "Iva8", "Iva16", "Subtotal", "Total", "EsXML", "Xml"}, Comprobantes)
        Recibos.Columns.Add("Fecha", GetType(Date))
        For Each R As DataRow In Recibos.Rows
            R("Fecha") = Date.Today
        Next
        Servidor.Responder("ComprobacionGastos", Recibos)
    End Sub

    ''' <summary>Opens Solicitud de Gastos, lists the requests and clicks the button on the first one,
    ''' with no box shown.</summary>
    Private Shared Function PulsarEnLaPrimera(Boton As String) As torreVio.SolicitudDeGastos
        Dim F = Abrir()
        Using A As New Avisos(DialogResult.OK)
            Pulsar(F, "CmdRefrescar")
            F.Grid.CurrentCell = F.Grid.Rows(0).Cells("Col_id")
            Pulsar(F, Boton)
            Assert.Empty(A.Mensajes)
        End Using
        Return F
    End Function

    ''' <summary>Opens the proving page of the listed request, with its receipts.</summary>
    Private Shared Function Comprobar() As torreVio.SolicitudDeGastos
        Dim F = PulsarEnLaPrimera("CmdActualizar")
        Assert.Same(F.TabComprobacion, F.SSTab.SelectedTab)
        F.dgvComprobante.CurrentCell = F.dgvComprobante.Rows(0).Cells("Col_Renglon")
        Return F
    End Function

    ''' <summary>Modificar opens frmModificaComprobacionGasto with the receipt's amounts; its new
    ''' subtotal and VAT are saved to that row of ComprobacionGastos with their total, and the
    ''' receipts are read again.</summary>
    <Fact>
    Public Sub ModificarUnComprobanteGuardaSusImportesYRecargaLaLista()
        SolicitudPorComprobar({"125", "1", "6101.01", "GASOLINA", "POR VERIFICAR", "0", "16", "100", "116", "0", ""})
        Dim F = Comprobar()
        Assert.Equal("1,500.00", F.txtCompMonto.Text)
        Assert.Equal("1,384.00", F.txtfaltaxComprobar.Text)
        Servidor.LimpiarRegistro()
        Dim Mostrado As String = ""
        Using A As New Avisos(DialogResult.OK, Sub(D)
                                                   Dim M = CType(D, torreVio.frmModificaComprobacionGasto)
                                                   Mostrado = String.Join("|", M.txtSolicitud.Text, M.txtRenglon.Text, M.txtSubtotalACompo.Text, M.txtIVA16.Text, M.txtIVA8.Text, M.txtTotalAComp.Text)
                                                   M.txtSubtotalACompo.Text = "200"
                                                   M.txtIVA16.Text = "32"
                                                   M.cmdGuardar.PerformClick()
                                               End Sub)
            Pulsar(F, "BtnModificarGasto")
            Assert.Empty(A.Mensajes)
        End Using
        Assert.Equal("125|1|100.00|16.00|0.00|116.00", Mostrado)
        Dim Registro = Servidor.Registro()
        Assert.Equal(2, Registro.Count)
        Assert.StartsWith("SQL Update ComprobacionGastos Set Subtotal = @Subtotal", Registro(0))
        Assert.EndsWith("@Subtotal=200, @Iva16=32, @Iva8=0.00, @Total=232.00, @Solicitud='125', @Renglon='1'", Registro(0))
        Assert.Equal("SQL select * from ComprobacionGastos where Solicitud = @Solicitud  order by fecha | @Solicitud='125'", Registro(1))
    End Sub

    ''' <summary>An approved receipt is locked: Modificar says so and opens no dialog.</summary>
    <Fact>
    Public Sub UnComprobanteAprobadoNoSeModifica()
        SolicitudPorComprobar({"125", "1", "6101.01", "GASOLINA", "APROBADO", "0", "16", "100", "116", "0", ""})
        Dim F = Comprobar()
        Servidor.LimpiarRegistro()
        Dim Dialogos = 0
        Using A As New Avisos(DialogResult.OK, Sub(D)
                                                   Dialogos += 1
                                                   D.DialogResult = DialogResult.Cancel
                                               End Sub)
            Pulsar(F, "BtnModificarGasto")
            Assert.Equal({"Solo se puede modificar comprobaciones con estatus diferente al de APROBADO."}, A.Mensajes)
        End Using
        Assert.Equal(0, Dialogos)
        Assert.Empty(Servidor.Registro())
    End Sub

    ''' <summary>A receipt whose subtotal is typed with a letter O for a zero is refused with a
    ''' message, and nothing is registered.</summary>
    <Fact>
    Public Sub UnComprobanteConSubtotalNoNumericoNoSeRegistra()
        SolicitudPorComprobar({"125", "1", "6101.01", "GASOLINA", "POR VERIFICAR", "0", "16", "100", "116", "0", ""})
        Dim F = Comprobar()
        F.txtSubtotalACompo.Text = "1O0"
        F.txtTotalAComp.Text = "116"
        Servidor.LimpiarRegistro()
        Using A As New Avisos(DialogResult.OK)
            Pulsar(F, "BtnRegistroComporbacion")
            Assert.Equal({"El Subtotal debe ser una cantidad correcta."}, A.Mensajes)
        End Using
        Assert.Empty(LineasQueContienen("COMP_SP_ABC_Comprobacion_Gastos"))
    End Sub

    ''' <summary>Aprobar Gasto: the request is picked from the requests' list and the form shows it
    ''' with its requester, amount and kind; the paying accounts of its kind are offered, the finance
    ''' comment of the request shows with who authorized it, and Aceptar sends the request, the
    ''' approved amount, the chosen account, the payment date and the comment to
    ''' COMP_SP_Aprueba_Gasto and closes the form.</summary>
    <Fact>
    Public Sub UnGastoSeApruebaConSuMontoCuentaYFechaDePago()
        Dim F = AbrirAprobacion()
        Assert.EndsWith("| @nombre='B%', @empresa='1'", LineasQueContienen("from PagoSolcitudesGastosCajaChica").Single())
        Assert.EndsWith("| @s='125'", LineasQueContienen("FROM Gastos g").Single())
        Assert.Equal({"125", "ANA RUIZ", "1,350.00", "1,350.00", "SOLICITUD DE GASTOS"}, {F.txtAprSolicitud.Text, F.txtAprSolicita.Text, F.txtAprMonto.Text, F.txtMontoAprobado.Text, F.lblTpoGastoAprobado.Text})
        Assert.Equal("BANORTE 1234", F.CmbCTA_ABONO.Text)
        Assert.Equal("Autorizó: MARIA LOPEZ" & vbCrLf & "REVISADO POR FINANZAS", F.txtComentarioFinanzas.Text)
        F.txtMontoAprobado.Text = "1200.50"
        F.CmbCTA_ABONO.SelectedIndex = 1
        F.DpFecha.Value = #12/15/2026#
        F.txtComentarioAdmin.Text = " PAGO SEMANAL "
        Servidor.LimpiarRegistro()
        Using A As New Avisos(DialogResult.OK)
            Pulsar(F, "CmdAceptar")
            Assert.Empty(A.Mensajes)
        End Using
        Assert.Equal("RPC COMP_SP_Aprueba_Gasto @Id_Empresa='1', @Solicitud='125', @Monto=1200.5, @Cuenta='1102.02', @Id_Usuario='" & torreVio.NetVariables.Glb_Id_Usuario & "', @FechaPago='2026-12-15', @Comentario='PAGO SEMANAL'", Servidor.Registro().Single())
        Assert.True(F.IsDisposed)
    End Sub

    ''' <summary>An approval without an amount is not sent: the form says so and stays open.</summary>
    <Fact>
    Public Sub UnGastoSinMontoNoSeAprueba()
        Dim F = AbrirAprobacion()
        F.txtMontoAprobado.Text = ""
        Servidor.LimpiarRegistro()
        Using A As New Avisos(DialogResult.OK)
            Pulsar(F, "CmdAceptar")
            Assert.Equal({"El Monto no debe ser vacio o en cero "}, A.Mensajes)
        End Using
        Assert.Empty(Servidor.Registro())
        Assert.True(F.Visible)
        F.Close()
    End Sub

    ''' <summary>Opens Aprobar Gasto from the Gastos menu, picking the second of two requests from the
    ''' requests' list, with two paying accounts and the request's finance comment.</summary>
    Private Shared Function AbrirAprobacion() As torreVio.frmAprSolGasto
        Catalogos()
        Servidor.Responder("COMP_SP_Listar_Solicitudes_Origen", Tabla({"EsAbierta", "Solicitud", "Solicitante", "Fecha", "Monto", "Estatus", "Tpo_Gasto"},
                                                                      {0, "124", "JUAN PEREZ", #12/1/2026#, 800D, "AUTORIZADA_FINANZAS", "CAJA CHICA"},
                                                                      {0, "125", "ANA RUIZ", #12/2/2026#, 1350D, "AUTORIZADA_FINANZAS", "Solicitud de Gastos"}))
        Servidor.Responder("PagoSolcitudesGastosCajaChica", Tabla({"Cuenta", "Nombre"}, {"1102.01", "BANORTE 1234"}, {"1102.02", "BBVA 5678"}))
        Servidor.Responder("Gastos", Tabla({"c", "aut"}, {"REVISADO POR FINANZAS", "MARIA LOPEZ"}))
        Return AbrirConSelector(Of torreVio.frmAprSolGasto)(torreVio.My.MyProject.Forms.MdiPrincipal.MnuGastos, "Aprobar Gasto",
                                                            Sub(Lista)
                                                                Dim Grid = Ctl(Of DataGridView)(Lista, "Grid")
                                                                Grid.CurrentCell = Grid.Rows(1).Cells("ColSolicitud")
                                                                Pulsar(Lista, "cmdAceptar")
                                                            End Sub)
    End Function

    ''' <summary>Imprimir of a request not yet finished writes it as a web page and hands it to the
    ''' desktop's browser, from where it is printed.</summary>
    <Fact>
    Public Sub LaSolicitudSeImprimeEnElNavegador()
        SolicitudPorComprobar({"125", "1", "6101.01", "GASOLINA", "POR VERIFICAR", "0", "16", "100", "116", "0", ""})
        Servidor.Responder("fn_GastoLimiteComprobacionEstimado(Solicitud)", Tabla({"id_sucursal", "fecha", "solicita", "concepto", "comentarios", "moneda", "monto", "estatus", "TPO_GASTO",
            "MONTO_APROBADO", "Clabe_Destino", "Titular_Destino", "Banco_Destino", "fecha_salida", "fecha_retorno", "FechaLimiteComp", "FechaLimiteEst"},
            {"MTY", Date.Today, "ADMINISTRADOR", "VISITA A CLIENTES", "", "PESOS", 1500D, "POR COMPROBAR", "SOLICITUD DE GASTOS", 1500D, Clabe, "JUAN PEREZ", "BANORTE", Nothing, Nothing, Nothing, Nothing}))
        PulsarEnLaPrimera("CmdReporte")
        Assert.Contains("VISITA A CLIENTES", IO.File.ReadAllText(Abierto(IO.Path.Combine(IO.Path.GetTempPath(), "SolGasto_125_*.html"))))
    End Sub

    ''' <summary>Verificar Gasto (for a user allowed to) of a locked request lists its receipts; Ver
    ''' Factura of one proved with a CFDI writes the invoice as a web page and hands it to the
    ''' desktop's browser.</summary>
    <Fact>
    Public Sub LaFacturaDeUnComprobanteSeAbreEnElNavegador()
        SolicitudPorComprobar({"125", "1", "6101.01", "GASOLINA", "POR VERIFICAR", "0", "16", "100", "116", "1",
            "<cfdi:Comprobante xmlns:cfdi=""http://www.sat.gob.mx/cfd/4"" Serie=""G"" Folio=""77"" Total=""116.00""><cfdi:Emisor Rfc=""GAS010101AAA"" Nombre=""GASOLINERA""/></cfdi:Comprobante>"})
        Servidor.ResponderSalida("GastoComprobacionBloqueada", "@iBloqueada", 1)
        Servidor.Responder("@Parametro='VERIFICAR_GASTOS'", Tabla({"Permisos"}, {1})) 'the user may verify expenses
        Dim F = Abrir()
        Assert.True(Ctl(Of Button)(F, "BtnVerificarGasto").Visible)
        Using A As New Avisos(DialogResult.OK)
            Pulsar(F, "CmdRefrescar")
            F.Grid.CurrentCell = F.Grid.Rows(0).Cells("Col_id")
            Pulsar(F, "BtnVerificarGasto")
            F.dgvVerificacion.CurrentCell = F.dgvVerificacion.Rows(0).Cells("Col_Renglon_VRF")
            Pulsar(F, "btnVerFacturaPDF")
            Assert.Empty(A.Mensajes)
        End Using
        Assert.Contains("GASOLINERA", IO.File.ReadAllText(Abierto(IO.Path.Combine(IO.Path.GetTempPath(), "Factura_G77_*.html"))))
    End Sub
End Class
