' Handles the capture panel and the document rows of the billing form: picking an article, editing
' quantity and price, removing rows, explaining a row's authorization and exporting a sample
' invoice PDF. An article picked by code or through the search dialog becomes a pending row
' (mPendiente) kept outside mDatos. RenglonActivo returns that pending row first, otherwise the
' grid's current row, and the edit handlers change whichever row it returns in place. Every edit
' goes through Evaluar and RefrescarEdicion, which repaint the panel and, only for rows already in
' mDatos, the grid row and the totals. mCargando must be true whenever code writes the text boxes,
' so the edit handlers ignore those writes.
Imports System.Text

Partial Public Class frmFacturacionMargenDemo
    Inherits System.Windows.Forms.Form

    ' Construye el texto explicito de la autorizacion: que fue, de donde se
    ' tomo cada precio y POR QUE se autoriza o se frena cada renglon.
    Private Function ArmarSnapshot(ByVal r As RenglonDemo, ByVal v As Evaluacion) As String
        ' The text has two branches, one for a seller (EsVendedor) and one for everyone else. Both
        ' branches end with the same lines for last sale and quantity, each line starting with CR
        ' LF.
        Dim sb As New StringBuilder
        If EsVendedor() Then
            ' Without a list-price policy the seller only sees the proposed base price, because
            ' there is no level to compare.
            If Not v.HayPolitica Then
                sb.Append("El articulo no tiene precio de lista para este cliente, ")
                sb.Append("por eso no puede pasar directo. Precio propuesto ")
                sb.Append(v.Base.ToString("N2")).Append(".")
            Else
                sb.Append("P. Lista ").Append(r.PrecioLista.ToString("N2"))
                sb.Append(" - se pide nivel L").Append(CStr(v.Nivel))
                sb.Append(" (").Append(r.PorcDscto.ToString("0.#")).Append("% dscto)")
                sb.Append(" - Precio al cliente ").Append(v.Neto.ToString("N2")).Append(". ")
                sb.Append("Mi limite es L").Append(CStr(v.NivelMaxPropio))
                sb.Append(" = ").Append(v.PrecioMin.ToString("N2")).Append(".")
                ' Distance between the seller's own minimum price and the net price. For example,
                ' PrecioMin 90.00 and Neto 85.00 give dif 5.00, so " Quedan 5.00 por debajo de mi
                ' limite." is appended. A zero or negative gap adds nothing.
                Dim dif As Decimal = v.PrecioMin - v.Neto
                If dif > 0 Then
                    sb.Append(" Quedan ").Append(dif.ToString("N2"))
                    sb.Append(" por debajo de mi limite.")
                End If
            End If
        Else
            ' A margin of -999.0 marks an article with no list-price level. RefrescarFilaGrid uses
            ' the same marker to leave the margin cell blank.
            If v.Margen = -999.0 Then
                sb.Append("FUERA DE LA LISTA: el articulo no esta en la lista ")
                sb.Append("de precios. Precio ").Append(v.Base.ToString("N2"))
                sb.Append(" - Costo promedio ").Append(r.CostoProm.ToString("N2")).Append(". ")
                sb.Append("No hay nivel que evaluar.")
            Else
                sb.Append("P. Lista ").Append(r.PrecioLista.ToString("N2"))
                sb.Append(" - Nivel L").Append(CStr(v.Nivel))
                sb.Append(" (").Append(r.PorcDscto.ToString("0.#")).Append("%)")
                sb.Append(" - Neto ").Append(v.Neto.ToString("N2"))
                sb.Append(" - Costo de lista ").Append(v.CostoRef.ToString("N2"))
                sb.Append(". Margen resultante ").Append(v.Margen.ToString("P1")).Append(". ")
                sb.Append(ListaPreciosDemo.TextoAutoriza(v.Autoriza)).Append(".")
            End If
        End If

        ' Ultima can be Nothing, so it is checked before Existe is read. Both the missing case and
        ' the not-existing case fall to the "no previous sale" text.
        If v.Ultima IsNot Nothing AndAlso v.Ultima.Existe Then
            sb.Append(Chr(13)).Append(Chr(10))
            sb.Append("Ultima venta a este cliente: ")
            sb.Append(v.Ultima.Precio.ToString("N2"))
            sb.Append(" (L").Append(CStr(v.Ultima.Nivel)).Append(") el ")
            sb.Append(v.Ultima.Fecha.ToString("dd/MM/yyyy"))
            sb.Append(" en ").Append(v.Ultima.Folio).Append(".")
        Else
            sb.Append(Chr(13)).Append(Chr(10))
            sb.Append("Sin venta previa de este articulo a este cliente.")
        End If
        sb.Append(Chr(13)).Append(Chr(10))
        sb.Append("Cantidad ").Append(r.Cantidad.ToString("N0")).Append(" ").Append(r.UnidadVta).Append(".")
        Return sb.ToString()
    End Function

    ' --- Eliminar renglon (el pendiente o el seleccionado) ---
    Private Sub cmdQuitarArt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdQuitarArt.Click
        ' A pending row is not in mDatos, so removing it only drops the reference. Focus then goes
        ' back to the first stored row, if there is one, without asking for confirmation.
        If mPendiente IsNot Nothing Then
            ' Descartar el renglon a medio captura y volver a lo autorizado.
            mPendiente = Nothing
            If mDatos.Count > 0 Then
                GridArti.CurrentCell = GridArti.Rows(0).Cells("CodigoArticulo")
                CargarRenglon(0)
            End If
            Exit Sub
        End If
        If GridArti.CurrentRow Is Nothing Then Exit Sub
        Dim gi As Integer = GridArti.CurrentRow.Index
        ' Guards against a current row index that has no matching entry in mDatos.
        If gi < 0 OrElse gi >= mDatos.Count Then Exit Sub
        If MsgBox("¿Eliminar el renglon " & mDatos(gi).Articulo & " del documento?",
                  vbYesNo + vbQuestion, "Eliminar Articulo") = vbNo Then Exit Sub
        ' Removing from mDatos and then rebuilding the whole grid keeps grid row indexes aligned
        ' with mDatos indexes, which RenglonActivo and RefrescarEdicion rely on.
        mDatos.RemoveAt(gi)
        LlenarGrid()
        RecalcularTotales()
        If mDatos.Count > 0 Then
            ' Stays on the same position, or on the new last row if the removed row was last. For
            ' example, deleting index 2 of 3 leaves Count 2, so ni = Min(2, 1) = 1.
            Dim ni As Integer = Math.Min(gi, mDatos.Count - 1)
            GridArti.CurrentCell = GridArti.Rows(ni).Cells("CodigoArticulo")
            CargarRenglon(ni)
        Else
            LimpiarPanel()
        End If
    End Sub

    ' Deja el panel en blanco (sin renglon cargado).
    Private Sub LimpiarPanel()
        ' Raised while the boxes are blanked so the TextChanged handlers do not treat the empty
        ' text as a user edit of the active row.
        mCargando = True
        Dim cajas() As TextBox = {TxtCodigoArticulo, TxtNombreArticulo, txtCveProdServ,
                                  txtDivision, txtDepto, txtFamilia, txtMarca, txtCantidad,
                                  txtDisponible, TxtExistencia, TxtPrecio, txtPorcDescuento,
                                  TxtImporte, TxtDescuento, TxtImpIva, TxtSubTotal,
                                  txtPrecioLista, txtPrecioEspecial, TxtCosto, txtCostoProm,
                                  txtCostoMin, txtCostoMax, txtMargenResultante,
                                  txtMargenObjetivo, txtBrecha}
        For Each cja As TextBox In cajas
            cja.Text = ""
        Next
        lblOrigen.Text = ""
        lblNivelAutoriza.Text = ""
        ' Puts the add button back into its default "Agregar" look, because no row is loaded.
        cmdAgregaaArt.Text = "Agregar"
        cmdAgregaaArt.BackColor = Color.LightGreen
        mCargando = False
    End Sub

    ' --- Buscar articulo ---
    Private Sub BtnBuscarArticulo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBuscarArticulo.Click
        AbrirBuscador(TxtCodigoArticulo.Text)
    End Sub

    Private Sub TxtCodigoArticulo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtCodigoArticulo.KeyDown
        ' Only Enter is handled. SuppressKeyPress stops the key from also reaching the text box.
        If e.KeyCode <> Keys.Return Then Exit Sub
        Dim txt As String = Trim(TxtCodigoArticulo.Text)
        e.SuppressKeyPress = True
        ' An empty code opens the search dialog with no filter. A code that PorCodigo does not
        ' find opens the dialog pre-filled with the typed text.
        If txt = "" Then
            AbrirBuscador("")
        Else
            Dim art As ArtCatalogoDemo.ArtInfo
            Me.Cursor = Cursors.WaitCursor
            Try
                art = ArtCatalogoDemo.PorCodigo(txt)
            Finally
                Me.Cursor = Cursors.Default
            End Try
            If art Is Nothing Then
                AbrirBuscador(txt)
            Else
                CargarArticuloElegido(art)
            End If
        End If
    End Sub

    Private Sub AbrirBuscador(ByVal textoInicial As String)
        Dim f As New frmSelArtMargenDemo
        ' If() turns a Nothing argument into an empty string before it is trimmed.
        f.TextoInicial = Trim(If(textoInicial, ""))
        Dim res As DialogResult = f.ShowDialog(Me)
        ' Seleccion is read before Dispose, so the chosen article survives the dialog. It is
        ' loaded only when the dialog returned OK and something was selected.
        Dim elegido As ArtCatalogoDemo.ArtInfo = f.Seleccion
        f.Dispose()
        If res = DialogResult.OK AndAlso elegido IsNot Nothing Then
            CargarArticuloElegido(elegido)
        End If
    End Sub

    ' Lleva al panel un articulo del catalogo para poder agregarlo.
    Private Sub CargarArticuloElegido(ByVal art As ArtCatalogoDemo.ArtInfo)
        ' Duplicate check ignores surrounding spaces and letter case, so " abc" and "ABC" count as
        ' the same article. A match selects the existing row instead of creating a second one.
        Dim ya As Integer = mDatos.FindIndex(Function(x) UCase(Trim(x.Articulo)) = UCase(Trim(art.Articulo)))
        If ya >= 0 Then
            mPendiente = Nothing
            GridArti.CurrentCell = GridArti.Rows(ya).Cells("CodigoArticulo")
            CargarRenglon(ya)
            MsgBox("El articulo ya esta en el documento; se seleccciono su renglon.",
                   vbInformation, "Agregar Articulo")
            Exit Sub
        End If
        ' Articulo nuevo: sale como candidato (renglon pendiente) para que el
        ' vendedor sepa si va a pasar. La cantidad arranca en 1.
        mPendiente = New RenglonDemo With {
            .Articulo = art.Articulo, .Nombre = art.Nombre, .UnidadVta = art.UnidadVta,
            .ClaveUnidad = art.ClaveUnidad, .CveProdServ = art.CveProdServ,
            .Division = art.Division, .Depto = art.Depto, .Familia = art.Familia,
            .Marca = art.Marca, .Cantidad = 1, .Existencia = art.Existencia,
            .CostoProm = art.CostoProm, .CostoMin = art.CostoMin, .CostoMax = art.CostoMax,
            .PrecioEspecial = art.PrecioEspecial, .PorcDscto = 0, .Iva = art.Iva}
        ' List data is filled in only when the price list knows the article. Otherwise PrecioLista
        ' and MbLista stay 0, so CostoLista returns 0. The list's product name is used only when
        ' the catalog name is missing or blank.
        Dim p As ListaPreciosDemo.Articulo = ListaPreciosDemo.Buscar(art.Articulo)
        If p IsNot Nothing Then
            mPendiente.PrecioLista = p.PrecioLista
            mPendiente.MbLista = p.MbLista
            mPendiente.Grupo = p.Grupo
            mPendiente.Empaque = p.Empaque
            If mPendiente.Nombre Is Nothing OrElse mPendiente.Nombre.Trim.Length = 0 Then mPendiente.Nombre = p.Producto
        End If
        ' mSuspenderSel is true only for the ClearSelection call, so anything that checks it
        ' during this selection change sees a clear made by code. Clearing the grid selection
        ' shows that the panel now holds the pending row rather than a grid row.
        mSuspenderSel = True
        GridArti.ClearSelection()
        mSuspenderSel = False
        PintarPanel(mPendiente)
    End Sub

    ' Renglon que esta abierto en captura: el pendiente o el seleccionado.
    Private Function RenglonActivo() As RenglonDemo
        If mPendiente IsNot Nothing Then Return mPendiente
        If GridArti.CurrentRow Is Nothing Then Return Nothing
        Dim gi As Integer = GridArti.CurrentRow.Index
        If gi < 0 OrElse gi >= mDatos.Count Then Return Nothing
        Return mDatos(gi)
    End Function

    ' --- Edicion ---
    Private Sub txtCantidad_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCantidad.TextChanged
        If mCargando Then Exit Sub
        Dim r As RenglonDemo = RenglonActivo()
        If r Is Nothing Then Exit Sub
        Dim n As Decimal = 0
        ' TryParse leaves n at 0 when the text is not a number, and negatives are clamped to 0.
        ' Typing letters therefore sets the quantity to 0.
        Decimal.TryParse(txtCantidad.Text, n)
        If n < 0 Then n = 0
        ' RenglonDemo is a class, so this changes the same object held in mDatos, or the pending
        ' row, directly.
        r.Cantidad = n
        RefrescarEdicion()
    End Sub

    Private Sub TxtPrecio_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtPrecio.TextChanged
        If mCargando Then Exit Sub
        Dim r As RenglonDemo = RenglonActivo()
        If r Is Nothing Then Exit Sub
        Dim n As Decimal = 0
        ' Commas are removed so that an amount shown with thousands grouping, such as 1,250.50,
        ' parses back as 1250.50 when comma is the group separator.
        Decimal.TryParse(TxtPrecio.Text.Replace(",", ""), n)
        If n < 0 Then n = 0
        ' Si el renglon tiene precio especial se cambia ese; si no, el de lista.
        If r.PrecioEspecial > 0 Then
            ' Con la caja vacia o en 0 el precio especial se conserva hasta que se capture otro.
            If n = 0 Then Exit Sub
            r.PrecioEspecial = n
        Else
            ' Without a special price, the typed value replaces the row's list price. A 0 here
            ' clears the list price.
            r.PrecioLista = n
        End If
        RefrescarEdicion()
    End Sub

    ' El costo no se edita a mano.
    Private Sub TxtCosto_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtCosto.TextChanged
        ' sin captura
    End Sub

    ' Recalcula totales y paneles de la linea abierta, sin mover el cursor.
    Private Sub RefrescarEdicion()
        Dim r As RenglonDemo = RenglonActivo()
        If r Is Nothing Then Exit Sub
        ' The row is evaluated once, and that same evaluation feeds both the panel boxes and the
        ' margin panel.
        Dim v As Evaluacion = Evaluar(r)
        ' Raised while the boxes are written, so their TextChanged handlers do not call back into
        ' this method.
        mCargando = True
        TxtImporte.Text = v.Importe.ToString("N2")
        TxtDescuento.Text = v.Descuento.ToString("N2")
        TxtImpIva.Text = v.ImpIva.ToString("N2")
        TxtSubTotal.Text = v.Subtotal.ToString("N2")
        PintarMargen(r, v)
        mCargando = False
        ' A pending row has no grid row and does not count toward the document totals. Only stored
        ' rows update their grid line and the totals.
        If mPendiente Is Nothing Then
            Dim gi As Integer = GridArti.CurrentRow.Index
            RefrescarFilaGrid(gi, r)
            RecalcularTotales()
        End If
    End Sub

    ' Pinta todas las columnas del grid en la fila i, segun la evaluacion
    ' vigente del renglon.
    Private Sub RefrescarFilaGrid(ByVal i As Integer, ByVal r As RenglonDemo)
        ' Ignores an index that is outside the grid.
        If i < 0 OrElse i >= GridArti.Rows.Count Then Exit Sub
        Dim v As Evaluacion = Evaluar(r)
        Dim fila As DataGridViewRow = GridArti.Rows(i)
        fila.Cells("Cantidad").Value = r.Cantidad
        ' CObj gives both If() branches the type Object, so a zero price shows as a blank cell
        ' instead of 0.
        fila.Cells("PrecioLista").Value = If(r.PrecioLista > 0, CObj(r.PrecioLista), "")
        fila.Cells("PrecioVta").Value = If(v.Base > 0, CObj(v.Base), "")
        fila.Cells("PorcDscto").Value = r.PorcDscto
        fila.Cells("Dscto").Value = v.Descuento
        fila.Cells("ImpIVA").Value = v.ImpIva
        fila.Cells("Importe").Value = v.Importe
        fila.Cells("ColCosto").Value = If(v.CostoRef > 0, CObj(v.CostoRef), "")
        fila.Cells("ColMargen").Value = If(v.Margen = -999.0, "", v.Margen.ToString("P1"))
        ' Sellers see the policy status text and colour. Other users see the level text and colour
        ' for the same evaluation.
        If EsVendedor() Then
            fila.Cells("ColAutoriza").Value = EstadoPoliticaCorto(v)
            fila.Cells("ColAutoriza").Style.ForeColor = ColorPolitica(v)
        Else
            fila.Cells("ColAutoriza").Value = NivelTexto(v)
            fila.Cells("ColAutoriza").Style.ForeColor = NivelColor(v)
        End If
        fila.Cells("subtotal").Value = v.Subtotal
    End Sub

    ' --- Catalogos (no disponibles en la demo sin SQL) ---
    Private Sub BtnBuscarCliente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBuscarCliente.Click, BtnDomicilioF.Click, btnCtaBancaria.Click
        MessageBox.Show("Los catalogos requieren conexion a SQL y estan fuera de esta demo.",
                        "Sin conexion", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ' --- Genera la factura de muestra (datos fijos de encabezado + datos
    '     de los renglones del grid) y la exporta a PDF. conNuevo
    '     refleja el estado propuesto.
    Private Sub btnGenerarPDF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGenerarPDF.Click
        Dim conNuevo As Boolean = chkVerNuevos.Checked
        ' CreateDirectory returns the desktop folder, creating it if it does not exist. The
        ' _propuesto or _actual suffix keeps the two variants of the same series and folio from
        ' overwriting each other.
        Dim ruta As String = IO.Path.Combine(IO.Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.Desktop)).FullName,
            "DEMO_Factura_" & SERIE & FOLIO & If(conNuevo, "_propuesto", "_actual") & ".pdf")
        ' Any failure while building the PDF is shown to the user, and the open prompt is skipped.
        Try
            GenerarPDF(ruta, conNuevo)
        Catch ex As Exception
            MessageBox.Show("No se pudo generar el PDF:" & vbCrLf & ex.Message,
                            "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
        If MessageBox.Show("PDF generado en:" & vbCrLf & ruta & vbCrLf & vbCrLf & "¿Abrirlo?",
                           "Factura generada", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = DialogResult.Yes Then
            Try
                NetFunciones.AbrirConAplicacion(ruta)
            Catch ex As Exception
                MessageBox.Show("El archivo quedo en el escritorio pero no se pudo abrir: " & ex.Message,
                                "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try
        End If
    End Sub

    Private Sub GenerarPDF(ByVal ruta As String, ByVal conNuevo As Boolean)
        ' Encabezado de muestra (fijo). Nada de esto va a SQL.
        Dim d As New Dictionary(Of String, Object)
        ' Header keys are added with Add, which throws if a key repeats, so each key is entered
        ' once here. The totals further down are set through the indexer, which adds or
        ' overwrites.
        d.Add("versionCfdi", "CFDI 4.0")
        d.Add("uuid", "MAQUETA-0000-0000-0000-SIN-TIMBRAR")
        d.Add("fechatimbrado", "")
        d.Add("sellocfd", "[ MAQUETA - documento no timbrado ]")
        d.Add("sellosat", "[ MAQUETA - documento no timbrado ]")
        d.Add("nocertificado", "00001000000000000000")
        d.Add("nocertificadosat", "00001000000000000000")
        d.Add("cadenasat", "[ MAQUETA - documento no timbrado ]")
        d.Add("nombreempresa", EMP_NOMBRE)
        d.Add("telefonoempresa", "TEL. (000) 555-0100")
        d.Add("detalle1", EMP_DIR)
        d.Add("detalle2", EMP_DIR2)
        d.Add("rfcempresa", EMP_RFC)
        d.Add("lugarexpedicion", "99999")
        d.Add("expedidoEn", "CIUDAD MUESTRA, ESTADO MUESTRA")
        d.Add("regimenfiscal", "601 General de Ley Personas Morales")
        d.Add("usocfdi", "G01 Adquisición de mercancías")
        d.Add("metodopago", "PPD Pago en parcialidades")
        d.Add("formapago", "99 Por definir")
        d.Add("noctapago", "0")
        d.Add("c_moneda", "MXN")
        d.Add("moneda", "PESOS")
        d.Add("observaciones", "")
        d.Add("tipodocto", "FACTURA")
        d.Add("seriefiscal", SERIE)
        d.Add("folio", FOLIO)
        ' The full month name comes from the current culture and is uppercased.
        d.Add("fecha", DateTime.Now.ToString("dd/MMMM/yyyy HH:mm:ss").ToUpper())
        d.Add("movimiento", "MAQUETA")
        d.Add("id_cliente", CLI_ID)
        d.Add("nombre", CLI_NOMBRE)
        d.Add("regimen_cliente", "601 - General de Ley Personas Morales")
        d.Add("rfc", CLI_RFC)
        d.Add("direccion", "CALLE EJEMPLO KM 1")
        d.Add("entrecalles", "CALLE UNO Y CALLE DOS")
        d.Add("colonia", "CENTRO")
        d.Add("ciudad", "POBLADO EJEMPLO")
        d.Add("edo", "ESTADO EJEMPLO")
        d.Add("pais", "MEXICO")
        d.Add("cp", CLI_CP)
        d.Add("tipocredito", "CREDITO")
        d.Add("plazo", CLI_PLAZO.ToString)
        ' Due date is today plus CLI_PLAZO days.
        d.Add("fechavence", DateTime.Today.AddDays(CLI_PLAZO).ToString("dd/MMMM/yyyy").ToUpper())
        d.Add("concepto", "VENTA DE LUBRICANTES")
        ' VENDEDOR is split at its first hyphen into id and name. Without a hyphen, IndexOf gives
        ' -1, so both values become the whole trimmed text.
        d.Add("id_vendedor", VENDEDOR.Split("-"c)(0).Trim)
        d.Add("nombrevendedor", VENDEDOR.Substring(VENDEDOR.IndexOf("-"c) + 1).Trim)
        d.Add("emailvendedor", "")
        ' Placeholder that is replaced with the real row count after the loop.
        d.Add("renglones", "0")
        d.Add("caso", "0")
        d.Add("serviciotaller", "")
        d.Add("mecanico", "")
        d.Add("oc", "OC-88421")
        d.Add("Cfdi_Rel", "")
        d.Add("Cfdi_TipoRelacion", "")
        d.Add("text_cCPorte", "")

        ' Renglones: los del documento (los mismos del grid). Un renglon sin
        ' precio no entra a la factura (seria un 0.00).
        Dim items As New List(Of FacturaRptMargenDemo.Renglon)
        Dim pSub As Decimal = 0
        Dim pDto As Decimal = 0
        Dim pIva As Decimal = 0
        ' Totals are rebuilt from mDatos through Evaluar rather than read from the grid. A row
        ' whose base price is 0 or less is left out of both the items and the totals.
        For Each r As RenglonDemo In mDatos
            Dim v As Evaluacion = Evaluar(r)
            If v.Base <= 0 Then Continue For
            pSub += v.Importe
            pDto += v.Descuento
            pIva += v.ImpIva
            Dim ren As New FacturaRptMargenDemo.Renglon
            ren.ClaveProdServ = r.CveProdServ
            ren.ClaveUnidad = r.ClaveUnidad
            ren.Articulo = r.Articulo
            ren.UnidadVta = r.UnidadVta
            ren.Descripcion = r.Nombre
            ren.Cantidad = r.Cantidad
            ren.PrecioVenta = v.Base
            ren.PrecioLista = r.PrecioLista
            ren.PorcDscto = r.PorcDscto
            ren.DescuentoArt = v.Descuento
            ren.ImpuestoArt = v.ImpIva
            ren.ImporteArt = v.Importe
            ren.TasaIva = r.Iva
            items.Add(ren)
        Next
        ' Total is subtotal minus discounts plus VAT. For example, 1000.00 - 100.00 + 144.00 gives
        ' 1044.00.
        Dim pTot As Decimal = (pSub - pDto) + pIva
        d("renglones") = items.Count.ToString
        ' The amounts are stored as Double in the dictionary that is passed to Exportar.
        d("subtotal") = CDbl(pSub)
        d("descuentos") = CDbl(pDto)
        d("impuestos") = CDbl(pIva)
        d("impuestosret") = CDbl(0)
        d("total") = CDbl(pTot)
        d("importeconletra") = ImporteLetra(pTot)

        FacturaRptMargenDemo.Exportar(ruta, d, items, conNuevo)
    End Sub

    ' Monto en letra estilo del SAE: "( 9,787 PESOS 74/100 M.N. )".
    Private Function ImporteLetra(ByVal m As Decimal) As String
        ' Splits the amount into whole pesos and cents. For example, 1234.50 gives enteros 1234
        ' and centavos Round(0.50 * 100) = 50, which produces "( 1,234 PESOS 50/100 M.N. )". The
        ' group separator follows the current culture.
        Dim enteros As Long = CLng(Math.Floor(m))
        Dim centavos As Integer = CInt(Math.Round((m - enteros) * 100D, 0))
        Return "( " & enteros.ToString("N0") & " PESOS " & centavos.ToString("00") & "/100 M.N. )"
    End Function

    ' ============================================================================
    '  TIPOS LOCALES
    ' ============================================================================

    Private Class RenglonDemo
        ''' <summary>
        ''' Mutable row of the document. The grid, the panel, the PDF and the authorization text all
        ''' read these fields, and the edit handlers change them in place.
        ''' </summary>
        Public Articulo As String
        Public Nombre As String
        Public UnidadVta As String
        Public ClaveUnidad As String
        Public CveProdServ As String
        Public Division As String
        Public Depto As String
        Public Familia As String
        Public Marca As String
        Public Cantidad As Decimal
        Public Existencia As Decimal
        Public PrecioLista As Decimal
        ''' <summary>
        ''' Margin fraction from the price list, used to derive CostoLista.
        ''' </summary>
        Public MbLista As Double
        Public CostoProm As Decimal
        Public CostoMin As Decimal
        Public CostoMax As Decimal
        Public PrecioEspecial As Decimal
        Public PorcDscto As Double
        Public Iva As Double
        Public Grupo As String
        Public Empaque As String

        ''' <summary>
        ''' List cost derived from price and margin, rounded to 2 decimals. For example, PrecioLista
        ''' 100 and MbLista 0.25 give 100 * 0.75 = 75.00. It returns 0 when either value is 0 or
        ''' less.
        ''' </summary>
        Public ReadOnly Property CostoLista As Decimal
            Get
                If PrecioLista <= 0 OrElse MbLista <= 0 Then Return 0
                Return Math.Round(PrecioLista * CDec(1 - MbLista), 2)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Result of Evaluar for one row. As a structure it is copied on each assignment, so callers
    ''' that need fresh values call Evaluar again.
    ''' </summary>
    Private Structure Evaluacion
        Public Base As Decimal
        Public Origen As String
        Public Neto As Decimal
        Public Descuento As Decimal
        Public Importe As Decimal
        Public ImpIva As Decimal
        Public Subtotal As Decimal
        Public CostoRef As Decimal
        ''' <summary>
        ''' -999.0 marks a row with no list level, and both the explanation text and the grid check
        ''' for it.
        ''' </summary>
        Public Margen As Double
        Public Nota As String
        Public Nivel As Integer
        Public Autoriza As ListaPreciosDemo.Autoriza
        Public NivelMaxPropio As Integer
        Public PrecioMin As Decimal
        Public DsctoMax As Double
        Public DentroPolitica As Boolean
        Public HayPolitica As Boolean
        ''' <summary>
        ''' Last sale of the article to this client. It can be Nothing, and callers check it before
        ''' reading Existe.
        ''' </summary>
        Public Ultima As ListaPreciosDemo.UltimaVenta
    End Structure

End Class
