''' <summary>
''' What every test class does to the program's windows and to the host: hand in a table, find a
''' control, click a button or a grid cell, wait for a background task, read the host's record.
''' </summary>
Public Module Ventanas

    ''' <summary>A table of the host: column names, then one array of values a row. Each column takes
    ''' the type of its first row's value (text when there is none); Nothing is a NULL.</summary>
    Public Function Tabla(Columnas As String(), ParamArray Filas As Object()()) As DataTable
        Dim T As New DataTable
        For i = 0 To Columnas.Length - 1
            T.Columns.Add(Columnas(i), If(Filas.Length > 0 AndAlso Filas(0)(i) IsNot Nothing, Filas(0)(i).GetType(), GetType(String)))
        Next
        For Each F In Filas
            T.Rows.Add(F.Select(Function(V) If(V, DBNull.Value)).ToArray())
        Next
        Return T
    End Function

    ''' <summary>The one control of that name on the form or inside it.</summary>
    Public Function Ctl(Of T As Control)(Forma As Control, Nombre As String) As T
        Return CType(Forma.Controls.Find(Nombre, True).Single(), T)
    End Function

    ''' <summary>The item of that text in the menu.</summary>
    Public Function Opcion(Menu As ToolStripMenuItem, Texto As String) As ToolStripItem
        For Each Item As ToolStripItem In Menu.DropDownItems
            If Item.Text = Texto Then Return Item
        Next
        Throw New Xunit.Sdk.XunitException("No hay opción " & Texto)
    End Function

    ''' <summary>The control and every control inside it, at any depth.</summary>
    Public Function Todos(C As Control) As IEnumerable(Of Control)
        Return C.Controls.Cast(Of Control)().SelectMany(Function(H) {H}.Concat(Todos(H)))
    End Function

    ''' <summary>Answers Mono's file dialog with a path: types it in and presses its accept button.</summary>
    Public Sub ElegirArchivo(Dialogo As Form, Ruta As String)
        Dim Controles = Todos(Dialogo).ToList()
        Dim Nombre = Controles.OfType(Of ComboBox)().FirstOrDefault(Function(C) C.DropDownStyle = ComboBoxStyle.DropDown)
        If Nombre Is Nothing Then Return
        Nombre.Text = Ruta
        Controles.OfType(Of Button)().First(Function(B) B.Text.Replace("&", "") = "Save" OrElse B.Text.Replace("&", "") = "Open").PerformClick()
    End Sub

    ''' <summary>Runs the button's Click even where Mono's PerformClick would skip it (a window an
    ''' earlier modal box left disabled).</summary>
    Public Sub Pulsar(Forma As Control, Nombre As String)
        GetType(Button).GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Ctl(Of Button)(Forma, Nombre), {EventArgs.Empty})
    End Sub

    ''' <summary>Clicks the content (button, link) of a grid cell, as a user does.</summary>
    Public Sub ClicContenido(Grid As DataGridView, Columna As String, Fila As Integer)
        Grid.CurrentCell = Grid.Rows(Fila).Cells(Columna)
        GetType(DataGridView).GetMethod("OnCellContentClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Grid, {New DataGridViewCellEventArgs(Grid.Columns(Columna).Index, Fila)})
    End Sub

    ''' <summary>Clicks a column's header, as a user does to sort the grid by it.</summary>
    Public Sub ClicEncabezado(Grid As DataGridView, Columna As String)
        GetType(DataGridView).GetMethod("OnColumnHeaderMouseClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Grid,
            {New DataGridViewCellMouseEventArgs(Grid.Columns(Columna).Index, -1, 5, 5, New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))})
    End Sub

    ''' <summary>Leaves the box as the user does when the focus moves on: its LostFocus runs.</summary>
    Public Sub Salir(Caja As Control)
        GetType(Control).GetMethod("OnLostFocus", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Caja, {EventArgs.Empty})
    End Sub

    ''' <summary>Double-clicks a grid cell as a user does: Mono raises CellDoubleClick (and never
    ''' CellContentDoubleClick for a text cell).</summary>
    Public Sub DobleClic(Grid As DataGridView, Columna As String, Fila As Integer)
        Grid.CurrentCell = Grid.Rows(Fila).Cells(Columna)
        GetType(DataGridView).GetMethod("OnCellDoubleClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Grid, {New DataGridViewCellEventArgs(Grid.Columns(Columna).Index, Fila)})
    End Sub

    ''' <summary>Clicks the form's mail button, ticks the first contact that FrmSelContactos lists
    ''' and answers the boxes with Yes; gives back the boxes' texts.</summary>
    Public Function CorreoAlPrimerContacto(Forma As Form) As List(Of String)
        Using A As New Avisos(DialogResult.Yes, Sub(Dialogo)
                                                    Dim Contactos = CType(Dialogo, torreVio.FrmSelContactos)
                                                    Contactos.Grid.Rows(0).Cells("ColSel").Value = True
                                                    Contactos.cmdAceptar.PerformClick()
                                                End Sub)
            Ctl(Of Button)(Forma, "cmdEnviarEmailContactos").PerformClick()
            Return A.Mensajes
        End Using
    End Function

    ''' <summary>Answers an input box (InputBox) with the text given and its OK button.</summary>
    Public Function Contestar(Texto As String) As Action(Of Form)
        Return Sub(Caja)
                   Todos(Caja).OfType(Of TextBox)().Single().Text = Texto
                   Todos(Caja).OfType(Of Button)().First(Function(B) B.Text.Replace("&", "") = "OK").PerformClick()
               End Sub
    End Function

    ''' <summary>A failure inside a dialog's steps, kept for the test to raise after the dialog closed.</summary>
    Private Fallo As Exception

    ''' <summary>Runs a dialog's steps once the box-answering tick has returned (Mono), so that the
    ''' boxes and dialogs those steps open are answered too; a failure is kept and closes the dialog.</summary>
    Public Function Luego(Pasos As Action(Of Form)) As Action(Of Form)
        Fallo = Nothing
        Return Sub(F) F.BeginInvoke(New MethodInvoker(Sub()
                                                          Try
                                                              Pasos(F)
                                                          Catch Ex As Exception
                                                              Fallo = Ex
                                                              F.DialogResult = DialogResult.Cancel
                                                          End Try
                                                      End Sub))
    End Function

    ''' <summary>Raises the failure that Luego kept, if any.</summary>
    Public Sub SinFallos()
        If Fallo IsNot Nothing Then Throw New Xunit.Sdk.XunitException("En el diálogo: " & Fallo.ToString())
    End Sub

    ''' <summary>Opens the form of a main-window menu entry that first asks for its record in a picker:
    ''' Elegir picks it there as a user does; the form opened for it is handed back.</summary>
    Public Function AbrirConSelector(Of T As Form)(Menu As ToolStripMenuItem, Texto As String, Elegir As Action(Of Form)) As T
        Dim Principal = torreVio.My.MyProject.Forms.MdiPrincipal
        Principal.Show()
        Servidor.LimpiarRegistro()
        Using A As New Avisos(DialogResult.OK, Luego(Elegir))
            Opcion(Menu, Texto).PerformClick()
            SinFallos()
            Assert.Empty(A.Mensajes)
        End Using
        Return Principal.MdiChildren.OfType(Of T)().Single()
    End Function

    ''' <summary>Answers SP_ReporteCFDI_33_A for a stamped invoice, as the host gives its CFDI rows to print or
    ''' mail it: one row with the invoice's customer, its seller and the seller's address.</summary>
    Private Sub ResponderReporteDeFactura(Movimiento As String, Cliente As String, Vendedor As String, CorreoVendedor As String)
        Dim Columnas = {"version_cfdi", "uuid", "fechatimbrado", "sellocfd", "sellosat", "nocertificado", "nocertificadosat", "cadenasat", "nombreempresa",
            "detalle1", "telefonoempresa", "detalle2", "rfcempresa", "lugarexpedicion", "regimenfiscal", "usocfdi", "metodopago", "formapago", "noctapago",
            "moneda", "c_Moneda", "tcambio", "observaciones", "tipodocto", "seriefiscal", "folio", "movimiento", "id_cliente", "nombre", "cli_RegimenFiscal",
            "rfc", "direccion", "entrecalles", "colonia", "ciudad", "edo", "pais", "cp", "tipocredito", "plazo", "concepto", "id_vendedor", "nombrevendedor",
            "emailvendedor", "c_claveprodserv", "c_claveunidad", "articulo", "descripcion", "unidadvta", "cantidad", "precioventa", "importeart", "ivaart",
            "impuesto", "impuestoart", "descuentoart", "subtotalart", "subtotal", "impuestos", "impuestosret", "descuentos", "renglones", "caso",
            "serviciotaller", "mecanico", "Cfdi_TipoRelacion", "CFDI_Relacionados", "cbb", "fecha", "fechavence", "total"}
        Servidor.Responder("SP_ReporteCFDI_33_A @Movimiento='" & Movimiento & "'", Tabla(Columnas, Columnas.Select(Function(C)
            Select Case C
                Case "movimiento" : Return CObj(Movimiento)
                Case "id_cliente" : Return Cliente
                Case "id_vendedor" : Return Vendedor
                Case "emailvendedor" : Return CorreoVendedor
                Case "c_Moneda" : Return "MXN"
                Case "fecha", "fechavence", "fechatimbrado" : Return New Date(2024, 3, 5)
                Case "plazo", "renglones" : Return 1
                Case "tcambio", "cantidad", "precioventa", "importeart", "ivaart", "impuesto", "impuestoart", "descuentoart", "subtotalart",
                     "subtotal", "impuestos", "impuestosret", "descuentos", "total" : Return 116D
                Case Else : Return ""
            End Select
        End Function).ToArray()))
    End Sub

    ''' <summary>Email a Contactos on the grid's first two invoices, one after the other, each mailed to
    ''' the first contact. Each invoice ({movement, customer, seller, seller's address}) answers its
    ''' CFDI rows; each mail copies its own seller, not the one of the invoice mailed before, and the
    ''' second carries its own XML.</summary>
    Public Sub MandarDosFacturasConSuVendedor(Forma As Form, Aviso As String, ParamArray Facturas As String()())
        For Each Factura In Facturas
            ResponderReporteDeFactura(Factura(0), Factura(1), Factura(2), Factura(3))
        Next
        Dim Grid = Ctl(Of DataGridView)(Forma, "Grid")
        Using Buzon As New BuzonSmtp(26)
            For Each Fila In {0, 1}
                Grid.CurrentCell = Grid.Rows(Fila).Cells("ColVenta")
                Assert.Matches(Aviso, CorreoAlPrimerContacto(Forma).Last())
            Next
            Assert.Equal(2, Buzon.Recibidos.Count)
            Assert.Contains(Facturas(0)(3), Buzon.Recibidos(0).Para)
            Assert.Contains(Facturas(1)(3), Buzon.Recibidos(1).Para)
            Assert.DoesNotContain(Facturas(0)(3), Buzon.Recibidos(1).Para)
            Assert.Contains("name=" & Facturas(1)(0) & ".XML", Buzon.Recibidos(1).Texto)
        End Using
    End Sub

    ''' <summary>Lets the window run until the condition holds (30 s at most).</summary>
    Public Sub Esperar(Listo As Func(Of Boolean))
        Dim Limite = Now.AddSeconds(30)
        Do Until Listo() OrElse Now > Limite
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Assert.True(Listo(), "la tarea no terminó")
    End Sub

    ''' <summary>The host's record lines that begin with this text.</summary>
    Public Function Lineas(Inicio As String) As List(Of String)
        Return Servidor.Registro().Where(Function(L) L.StartsWith(Inicio)).ToList()
    End Function

    ''' <summary>The host's record lines that hold this text anywhere.</summary>
    Public Function LineasQueContienen(Texto As String) As List(Of String)
        Return Servidor.Registro().Where(Function(L) L.Contains(Texto)).ToList()
    End Function

    ''' <summary>Adds the article typed in a sale form (Agregar); the retail check answers whether it is
    ''' retail and the quantity to take.</summary>
    Public Sub AgregarArticuloConMenudeo(Forma As Form, Menudeo As String, Cantidad As Decimal)
        Servidor.ResponderSalida("SPR_EsArticuloMenudeo", "@msg", Menudeo)
        Servidor.ResponderSalida("SPR_EsArticuloMenudeo", "@iCantidadN", Cantidad)
        Using A As New Avisos(DialogResult.OK)
            Ctl(Of Button)(Forma, "cmdAgregaaArt").PerformClick()
            Assert.Empty(A.Mensajes)
        End Using
    End Sub
End Module
