Partial Public Class frmFacturacionMargenDemo
    Inherits Form

#Region "Inicio y datos de prueba"

    Private Sub frmFacturacionMargenDemo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CargarDatosDePrueba()
        LlenarEncabezado()
        LlenarGrid()
        ' Setting Checked only raises CheckedChanged when the value actually changes. The explicit
        ' call below makes sure visibility is applied even if the box was already checked.
        chkVerNuevos.Checked = True
        AplicarVisibilidadNuevos()
        If GridArti.Rows.Count > 0 Then
            ' Setting CurrentCell raises SelectionChanged, which already loads row 0. The call
            ' below repeats it so the panel gets painted either way.
            GridArti.CurrentCell = GridArti.Rows(0).Cells("CodigoArticulo")
            CargarRenglon(0)
        End If
        RecalcularTotales()
    End Sub

    ''' <summary>Construye un renglon demo tomando el articulo, el nombre y el precio
    ''' de la lista de precios de Direccion. nivel es el % de descuento que escogio el
    ''' vendedor (0 = sin escalar).</summary>
    Private Function DeLista(codigoEagle As String, cant As Decimal, nivel As Integer, Optional existencia As Decimal = 60, Optional especial As Decimal = 0) As RenglonDemo
        Dim lp = ListaPreciosDemo.Buscar(codigoEagle)
        Dim r As New RenglonDemo With {
            .Articulo = codigoEagle, .UnidadVta = "CUBETA", .ClaveUnidad = "H87", .CveProdServ = "15121500",
            .Division = "LU", .Depto = "10", .Familia = "LU-10-10", .Marca = "CHEVRON",
            .Cantidad = cant, .Existencia = existencia, .PorcDscto = nivel, .Iva = 16R, .PrecioEspecial = especial}
        ' With PrecioLista 0, Evaluar stops at step 2 and the row shows as "Sin lista". The cost
        ' fields keep their defaults.
        If lp Is Nothing Then
            r.Nombre = "(articulo fuera de la lista de precios)"
            r.PrecioLista = 0
            r.MbLista = 0
        Else
            r.Nombre = lp.Producto
            r.Grupo = lp.Grupo
            r.Empaque = lp.Empaque
            r.PrecioLista = lp.PrecioLista
            r.MbLista = lp.MbLista
            ' For a Costo of 1000 these lines give 1030.0000, 940.00 and 1120.00. CostoProm keeps
            ' 4 decimals while the min and max keep 2.
            r.CostoProm = Math.Round(lp.Costo * 1.03D, 4)   'promedio, ligeramente arriba del costo
            r.CostoMin = Math.Round(lp.Costo * 0.94D, 2)    'minimo (precio mas bajo reportado)
            r.CostoMax = Math.Round(lp.Costo * 1.12D, 2)    'maximo (precio mas alto reportado)
        End If
        Return r
    End Function

    Private Sub CargarDatosDePrueba()
        ' The list is cleared first so that a second load does not duplicate the demo rows.
        mDatos.Clear()
        'varios niveles de descuento y uno con precio especial pactado
        mDatos.Add(DeLista("257012-408", 40, 8, 78, 0))
        mDatos.Add(DeLista("223021-773", 12, 22, 52))
        mDatos.Add(DeLista("223022-773", 8, 34, 2))
        mDatos.Add(DeLista("257004-408", 30, 0, 130, 2650))
    End Sub

#End Region

#Region "Evaluacion de la politica"

    Private Function Evaluar(r As RenglonDemo) As Evaluacion
        Dim v As New Evaluacion
        ' 1) precio base de la venta
        If r.PrecioEspecial > 0 Then
            v.Base = r.PrecioEspecial : v.Origen = "Especial"
        ElseIf r.PrecioLista > 0 Then
            v.Base = r.PrecioLista : v.Origen = "Lista P1"
        Else
            v.Base = 0 : v.Origen = "Sin lista"
        End If
        v.Importe = Math.Round(v.Base * r.Cantidad, 2)
        ' "/" in VB is floating division, so an Integer 8 gives 0.08 and not 0. For example, 40
        ' units at 100 give an Importe of 4000.00, a Descuento of 320.00, IVA of 588.80 on
        ' 3680.00, and a Subtotal of 4268.80.
        v.Descuento = Math.Round(v.Importe * CDec(r.PorcDscto / 100), 2)
        ' IVA is charged on the amount after the discount, not on the gross Importe.
        v.ImpIva = Math.Round((v.Importe - v.Descuento) * CDec(r.Iva / 100), 2)
        v.Subtotal = v.Importe - v.Descuento + v.ImpIva
        ' Neto is the unit price after the discount, kept to 4 decimals. The margin and the
        ' last-sale comparison both use it.
        v.Neto = Math.Round(v.Base * CDec(1 - r.PorcDscto / 100), 4)
        v.Ultima = ListaPreciosDemo.UltimaVentaA(CLI_ID, ListaPreciosDemo.Buscar(r.Articulo))
        ' This is set before the early returns, so every Evaluacion carries the seller's limit
        ' (17), the same limit that PintarUltimaVenta and AplicarRol read.
        v.NivelMaxPropio = ListaPreciosDemo.NIVEL_MAX_VENDEDOR       'limite de la politica propia. Estatico en la demo.

        ' 2) sin precio de la lista -> no hay politica que calcular
        If r.PrecioLista <= 0 Then
            ' NIVEL_SIN_LISTA (-1) is the "no level" sentinel that NivelTexto, NivelColor,
            ' NivelLargo and PintarMargen test. Margen -999 is a second sentinel that LlenarGrid
            ' and PintarMargen turn into an empty cell or "--".
            v.CostoRef = 0 : v.Margen = -999 : v.Nivel = NIVEL_SIN_LISTA
            v.Autoriza = ListaPreciosDemo.Autoriza.FueraDeLista : v.HayPolitica = False : v.DentroPolitica = False
            v.Nota = "El articulo no esta en la lista de precios de Direccion." : Return v
        End If

        ' 3) el costo interno (lista de Direccion) y el margen calculado con lo que se le cobra REALMENTE al cliente (el precio como se facturo)
        v.CostoRef = r.CostoLista
        ' The margin is taken over the net unit price actually charged, not over the list price,
        ' and is computed in Double. For example, Neto 100 and CostoRef 80 give 0.20, which shows
        ' as "20.0%" with P1. Neto is never zero here only while PorcDscto stays below 100, which
        ' the 60 % cap in txtPorcDescuento_TextChanged ensures.
        v.Margen = CDbl(v.Neto - v.CostoRef) / CDbl(v.Neto)

        v.HayPolitica = True
        ' The minimum price sits at the policy limit and is rounded to one decimal. For example,
        ' list 1000 with limit 17 gives 1000 * 0.83 = 830.0.
        v.PrecioMin = Math.Round(r.PrecioLista * CDec(1 - v.NivelMaxPropio / 100), 1)
        v.DsctoMax = v.NivelMaxPropio

        ' 4) Precio Especial: si tiene precio especial pactado y no escalo, ese precio manda y no escala.
        If r.PrecioEspecial > 0 AndAlso r.PorcDscto = 0 Then
            v.Nivel = NIVEL_ESPECIAL
            v.Autoriza = ListaPreciosDemo.Autoriza.PasaDirecto : v.DentroPolitica = True
            ' This is the list level equivalent to the special price, rounded to a whole percent.
            ' For example, list 3000 and special 2650 give (1 - 0.8833) * 100 = 11.67, which
            ' rounds to 12.
            Dim dEsp As Integer = CInt(Math.Round((1 - CDbl(r.PrecioEspecial) / CDbl(r.PrecioLista)) * 100, 0))
            v.Nota = "Precio especial vigente del cliente (equivale a L" & dEsp & "): se respeta, no escala."
            Return v
        End If

        ' 5) escalar sobre la politica: nivel, quien autoriza, pasa o no
        v.Nivel = ListaPreciosDemo.NivelDeDescuento(r.PorcDscto)
        v.Autoriza = ListaPreciosDemo.QuienAutoriza(v.Nivel)
        ' Only PasaDirecto counts as inside the policy. Every other authorizer makes the strip
        ' button ask for authorization.
        v.DentroPolitica = (v.Autoriza = ListaPreciosDemo.Autoriza.PasaDirecto)
        ' Only the below-cost case writes a note. For any other level, Nota keeps its default.
        If v.Autoriza = ListaPreciosDemo.Autoriza.FueraDeLista Then v.Nota = "L" & v.Nivel & " esta abajo de L50, que es el costo. Ni Direccion General lo puede aplicar."
        Return v
    End Function

    ''' <summary>Nivel del renglon como se ve en la columna Autoriza del grid.</summary>
    Private Function NivelTexto(v As Evaluacion) As String
        Select Case v.Nivel
            Case NIVEL_SIN_LISTA : Return "Sin lista"
            Case NIVEL_ESPECIAL : Return "Especial"
            Case Else : Return "L" & v.Nivel & " - " & AutorizaCorto(v.Autoriza)
        End Select
    End Function

    Private Function AutorizaCorto(a As ListaPreciosDemo.Autoriza) As String
        Select Case a
            Case ListaPreciosDemo.Autoriza.PasaDirecto : Return "pasa solo"
            Case ListaPreciosDemo.Autoriza.Gerente : Return "Gerente"
            Case ListaPreciosDemo.Autoriza.DirectorVentas : Return "Dir. Ventas"
            Case ListaPreciosDemo.Autoriza.DirectorGeneral : Return "Dir. General"
            Case Else : Return "bajo costo"
        End Select
    End Function

    Private Function NivelColor(v As Evaluacion) As Color
        Select Case v.Nivel
            Case NIVEL_SIN_LISTA : Return Color.FromArgb(87, 79, 110)
            Case NIVEL_ESPECIAL : Return Color.FromArgb(26, 62, 110)
            Case Else
                Select Case v.Autoriza
                    Case ListaPreciosDemo.Autoriza.PasaDirecto : Return Color.FromArgb(15, 122, 90)
                    Case ListaPreciosDemo.Autoriza.Gerente : Return Color.FromArgb(168, 118, 10)
                    Case ListaPreciosDemo.Autoriza.DirectorVentas : Return Color.FromArgb(190, 82, 24)
                    Case ListaPreciosDemo.Autoriza.DirectorGeneral : Return Color.FromArgb(158, 29, 29)
                    Case Else : Return Color.FromArgb(120, 20, 20)
                End Select
        End Select
    End Function

    ''' <summary>Texto compacto del estado de la politica para la columna del grid (vendedor).</summary>
    Private Function EstadoPoliticaCorto(v As Evaluacion) As String
        If Not v.HayPolitica Then Return "Sin lista - autorizar"
        If v.Nivel = NIVEL_ESPECIAL Then Return "Especial - pasa"
        If v.DentroPolitica Then Return "L" & v.Nivel & " - pasa directo"
        Return "L" & v.Nivel & " - " & AutorizaCorto(v.Autoriza)
    End Function

    Private Function ColorPolitica(v As Evaluacion) As Color
        Return NivelColor(v)
    End Function

    Private Function NivelLargo(v As Evaluacion) As String
        Select Case v.Nivel
            Case NIVEL_SIN_LISTA : Return "FUERA DE LA LISTA - requiere autorizacion"
            Case NIVEL_ESPECIAL : Return "PRECIO ESPECIAL PACTADO - pasa sin escalar"
            Case Else
                If v.DentroPolitica Then Return "L" & v.Nivel & " - PASA DIRECTO (tu limite es L" & v.NivelMaxPropio & ")"
                Return "L" & v.Nivel & " - " & ListaPreciosDemo.TextoAutoriza(v.Autoriza)
        End Select
    End Function

#End Region

#Region "Pintado en pantalla"

    Private Sub LlenarEncabezado()
        TxtCliente.Text = CLI_ID : TxtRfcCliente.Text = CLI_RFC
        txtc_RegimenFiscal.Text = CLI_REGIMEN : txtRegimenFiscal.Text = CLI_REGIMEN_DESC
        TxtNombreCliente.Text = CLI_NOMBRE : TxtConcepto.Text = "VENTA DE LUBRICANTES"
        txtObservaciones.Text = "" : txtOC.Text = "OC-88421"
        txtCtaBancaria.Text = ""
        txtSerie.Text = SERIE : txtFolio.Text = FOLIO
        ' The due date is always 30 days after today, formatted dd/MM/yyyy regardless of culture.
        DpFecha.Value = Date.Today : txtFechaVence.Text = Date.Today.AddDays(CLI_PLAZO).ToString("dd/MM/yyyy") : txtPlazo.Text = CLI_PLAZO.ToString()
        txtTipoCambio.Text = "1.0000"
        TxtLimiteCreditoCliente.Text = "350,000.00" : TxtSaldoCliente.Text = "128,441.60" : txtSaldoDisponible.Text = "221,558.40"
    End Sub

    Private Sub LlenarGrid()
        GridArti.Rows.Clear()
        For Each r In mDatos
            Dim ev = Evaluar(r)
            Dim i = GridArti.Rows.Add()
            With GridArti.Rows(i)
                .Cells("CodigoArticulo").Value = r.Articulo
                .Cells("Descripcion").Value = r.Nombre
                .Cells("Cantidad").Value = r.Cantidad
                .Cells("ColDisponible").Value = r.Existencia
                .Cells("ColPendiente").Value = 0D
                .Cells("UnidadVta").Value = r.UnidadVta
                ' CObj gives both branches of If the same type. The cell is left blank instead of
                ' showing 0.
                .Cells("PrecioLista").Value = If(r.PrecioLista > 0, CObj(r.PrecioLista), CObj(""))
                .Cells("PrecioVta").Value = If(ev.Base > 0, CObj(ev.Base), CObj(""))
                .Cells("PorcDscto").Value = r.PorcDscto
                .Cells("Dscto").Value = ev.Descuento
                .Cells("iva").Value = r.Iva
                .Cells("ImpIVA").Value = ev.ImpIva
                .Cells("Importe").Value = ev.Importe
                .Cells("ColCosto").Value = If(ev.CostoRef > 0, CObj(ev.CostoRef), CObj(""))
                .Cells("ColMargen").Value = If(ev.Margen = -999, "", ev.Margen.ToString("P1"))
                ' El vendedor ve el Estado de la politica; Direccion ve el nivel y quien autoriza.
                If EsVendedor() Then
                    .Cells("ColAutoriza").Value = EstadoPoliticaCorto(ev)
                    .Cells("ColAutoriza").Style.ForeColor = ColorPolitica(ev)
                Else
                    .Cells("ColAutoriza").Value = NivelTexto(ev)
                    .Cells("ColAutoriza").Style.ForeColor = NivelColor(ev)
                End If
                .Cells("ColAutoriza").Style.Font = New Font("Tahoma", 8.25!, FontStyle.Bold)
                .Cells("ret").Value = 0D : .Cells("impRet").Value = 0D
                .Cells("subtotal").Value = ev.Subtotal
                .Cells("Colc_ClaveProdServ").Value = r.CveProdServ : .Cells("Colc_ClaveUnidad").Value = r.ClaveUnidad
                ' The 0.160000 rate is fixed text that matches the 16 set in DeLista. It is not
                ' derived from r.Iva.
                .Cells("Colc_Impuesto").Value = "002" : .Cells("Colc_TipoFactor").Value = "Tasa" : .Cells("Colc_Tasa").Value = "0.160000"
            End With
        Next
    End Sub

    Private Sub CargarRenglon(idx As Integer)
        If idx < 0 OrElse idx >= mDatos.Count Then Return
        ' Loading a row from the grid drops any pending new line. The strip button then reads
        ' "Actualizar" instead of "Agregar".
        mPendiente = Nothing
        PintarPanel(mDatos(idx))
    End Sub

    Private Sub PintarPanel(r As RenglonDemo)
        If r Is Nothing Then Return
        ' This flag stops txtPorcDescuento_TextChanged from treating the text written below as a
        ' user edit. It must be reset at the end of the sub.
        mCargando = True
        Dim v = Evaluar(r)
        TxtCodigoArticulo.Text = r.Articulo : TxtNombreArticulo.Text = r.Nombre : txtCveProdServ.Text = r.CveProdServ
        txtDivision.Text = r.Division : txtDepto.Text = r.Depto : txtFamilia.Text = r.Familia : txtMarca.Text = r.Marca
        CboUnidadVta.Items.Clear() : CboUnidadVta.Items.Add(r.UnidadVta) : CboUnidadVta.SelectedIndex = 0
        txtCantidad.Text = r.Cantidad.ToString("N0") : txtPedida.Text = "0" : txtDisponible.Text = r.Existencia.ToString("N0") : TxtExistencia.Text = r.Existencia.ToString("N0") : txt_EnTransito.Text = "0"
        TxtPrecio.Text = If(v.Base > 0, v.Base.ToString("N2"), "")
        ' Writing this text raises TextChanged, which is ignored here only because mCargando is
        ' True.
        txtPorcDescuento.Text = r.PorcDscto.ToString("0.##")
        ' Porcentaje del sobre pedido: solo si el checkbox esta prendido y con el % segun el tipo de flete
        txt_PorcSobrePedido.Text = If(chkSobrePedido.Checked, PorcFleteSel().ToString("N2"), "0.00")
        TxtImporte.Text = v.Importe.ToString("N2") : TxtDescuento.Text = v.Descuento.ToString("N2") : TxtImpIva.Text = v.ImpIva.ToString("N2") : txtRetencion.Text = "0.00" : TxtSubTotal.Text = v.Subtotal.ToString("N2")
        txtPrecioLista.Text = If(r.PrecioLista > 0, r.PrecioLista.ToString("N2"), "--")
        txtPrecioEspecial.Text = If(r.PrecioEspecial > 0, r.PrecioEspecial.ToString("N2"), "--")
        TxtCosto.Text = If(v.CostoRef > 0, v.CostoRef.ToString("N2"), "")
        txtCostoProm.Text = r.CostoProm.ToString("N2")
        txtCostoMin.Text = If(r.CostoMin > 0, r.CostoMin.ToString("N0"), "--")
        txtCostoMax.Text = If(r.CostoMax > 0, r.CostoMax.ToString("N0"), "--")
        txtPolPrecioLista.Text = If(r.PrecioLista > 0, r.PrecioLista.ToString("N2"), "--")

        PintarMargen(r, v)
        ' En modo nuevo el precio y el % de descuento son editables; el costo tambien, salvo para el vendedor.
        txtPorcDescuento.Enabled = chkVerNuevos.Checked AndAlso v.Base > 0 : TxtPrecio.ReadOnly = Not chkVerNuevos.Checked : TxtCosto.ReadOnly = (Not chkVerNuevos.Checked) OrElse EsVendedor()
        mCargando = False
    End Sub

    ''' <summary>Pinta el bloque "Ultima vez que se vendio a este cliente". Si es su
    ''' primera venta lo indica en gris. La nota compara lo que salio con el precio
    ''' de hoy.</summary>
    Private Sub PintarUltimaVenta(v As Evaluacion)
        If txtUltPrecio Is Nothing Then Return
        Dim u = v.Ultima
        If u Is Nothing OrElse Not u.Existe Then
            txtUltPrecio.Text = "--" : txtUltFecha.Text = "sin venta previa" : lblUltNota.Text = ""
            txtUltPrecio.ForeColor = SystemColors.GrayText : txtUltFecha.ForeColor = SystemColors.GrayText
            If txtUltPrecioD IsNot Nothing Then txtUltPrecioD.Text = "--" : txtUltPrecioD.ForeColor = SystemColors.GrayText
            Return
        End If
        txtUltPrecio.Text = u.Precio.ToString("N2")
        txtUltFecha.Text = u.Fecha.ToString("dd/MM/yyyy") & "   " & u.Folio
        txtUltPrecio.ForeColor = SystemColors.ControlText : txtUltFecha.ForeColor = SystemColors.ControlText
        If txtUltPrecioD IsNot Nothing Then txtUltPrecioD.Text = u.Precio.ToString("N2") & "  L" & u.Nivel : txtUltPrecioD.ForeColor = SystemColors.ControlText
        Dim nota = "Salio en L" & u.Nivel & " · " & u.Cantidad.ToString("N0") & " pz"
        ' Levels above the seller's limit (NivelMaxPropio) show who authorized them.
        If u.Nivel > ListaPreciosDemo.NIVEL_MAX_VENDEDOR Then nota &= " (lo autorizo " & AutorizaCorto(ListaPreciosDemo.QuienAutoriza(u.Nivel)) & ")"
        ' Precio neto de hoy (precio base menos el descuento que se pide)
        If v.Neto > 0 AndAlso u.Precio > 0 Then
            Dim difH = v.Neto - u.Precio
            ' A difference under half a cent counts as the same price.
            If Math.Abs(difH) < 0.005D Then
                nota &= " · mismo precio"
            ElseIf difH > 0 Then
                nota &= " · ahora " & difH.ToString("N2") & " arriba"
            Else
                nota &= " · ahora " & Math.Abs(difH).ToString("N2") & " abajo"
            End If
        End If
        lblUltNota.Text = nota
        lblUltNota.ForeColor = If(u.Nivel > ListaPreciosDemo.NIVEL_MAX_VENDEDOR, Color.FromArgb(168, 118, 10), SystemColors.GrayText)
    End Sub

    Private Sub PintarMargen(r As RenglonDemo, v As Evaluacion)
        ' Linea fina del precio con "Origen"
        lblOrigen.Text = v.Origen
        lblPolOrigen.Text = v.Origen
        ' El precio que se usa para calcular el margen segun la politica.
        txtPolPrecioEspecial.Text = If(v.Neto > 0, v.Neto.ToString("N2"), "--")
        ' Nivel del renglon: Lnn / Especial / --
        If v.Nivel = NIVEL_SIN_LISTA Then
            txtNivel.Text = "--"                                            'Sin nivel
        ElseIf v.Nivel = NIVEL_ESPECIAL Then
            txtNivel.Text = "Especial"                                      'Especial
        Else
            txtNivel.Text = "L" & v.Nivel
        End If

        ' Politica
        If v.HayPolitica Then
            txtDsctoMax.Text = "L" & v.NivelMaxPropio & "  (" & v.DsctoMax.ToString("N0") & " %)"
            txtPrecioMin.Text = v.PrecioMin.ToString("N2")
        Else
            txtDsctoMax.Text = "--"
            txtPrecioMin.Text = "--"
        End If
        PintarUltimaVenta(v)
        ' Un solo color coherente en todo el bloque de la politica
        Dim col = NivelColor(v)
        lblEstadoPolitica.Text = NivelLargo(v) : lblEstadoPolitica.ForeColor = col
        txtDsctoMax.ForeColor = col : txtPrecioMin.ForeColor = col : txtNivel.ForeColor = col
        ' Margen con el precio ya ajustado al cliente
        Dim colM = col
        If v.Margen = -999 Then txtMargenResultante.Text = "--" Else txtMargenResultante.Text = v.Margen.ToString("P1")
        txtMargenResultante.ForeColor = colM
        lblNivelAutoriza.Text = NivelLargo(v) : lblNivelAutoriza.ForeColor = colM
        ' El boton de la franja y su color dicen, sin que lean nada, si esto lo manda o lo resuelve uno solo
        Dim reqAut As Boolean = (chkVerNuevos.Checked AndAlso Not v.DentroPolitica)
        Dim esNuevo As Boolean = (mPendiente IsNot Nothing)
        If reqAut Then
            cmdAgregaaArt.Text = "Solicitar Aut."
            cmdAgregaaArt.BackColor = Color.FromArgb(255, 192, 128)
            cmdAgregaaArt.Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold)
        Else
            cmdAgregaaArt.Text = If(esNuevo, "Agregar", "Actualizar")
            cmdAgregaaArt.BackColor = Color.LightGreen
            cmdAgregaaArt.Font = New Font("Microsoft Sans Serif", 8.25!)
        End If
    End Sub

    Private Sub RecalcularTotales()
        Dim impTot As Decimal = 0, dsctoTot As Decimal = 0, ivaTot As Decimal = 0
        For Each r In mDatos
            Dim v = Evaluar(r)
            ' A row without a base price has Importe 0 and adds nothing to the totals.
            If v.Base > 0 Then impTot += v.Importe : dsctoTot += v.Descuento : ivaTot += v.ImpIva
        Next
        TxtTotRenglones.Text = mDatos.Count.ToString()
        ' Both totals count rows, not the quantity of pieces.
        TxtTotArticulos.Text = mDatos.Count.ToString()
        TxtTotSubTotal.Text = impTot.ToString("N2") : txtTotDescuentos.Text = dsctoTot.ToString("N2") : TxtTotImpIva.Text = ivaTot.ToString("N2")
        txtTotImporte.Text = (impTot - dsctoTot + ivaTot).ToString("N2")
    End Sub

    ''' <summary>Indica si la pantalla se ve como vendedor (todo indice distinto de Direccion).</summary>
    Private Function EsVendedor() As Boolean
        ' Only index ROL_DIRECCION (1) is the management view. A missing combo or any other
        ' index, including -1, gives the seller view, which hides cost and margin.
        Return cboVerComo Is Nothing OrElse cboVerComo.SelectedIndex <> ROL_DIRECCION
    End Function

    Private Sub AplicarRol()
        ' This runs during initialization, before the controls and grid columns exist. In that
        ' case it does nothing.
        If gbMargen Is Nothing OrElse gbPolitica Is Nothing OrElse GridArti Is Nothing OrElse GridArti.Columns.Count = 0 Then Return
        Dim vend = EsVendedor()
        Dim nuevos = (chkVerNuevos IsNot Nothing AndAlso chkVerNuevos.Checked)
        ' The seller never gets cost or margin. Cost and margin appear only when Nuevos is on and
        ' the management view is selected.
        gbPolitica.Visible = nuevos AndAlso vend                            'en Nuevos solo el vendedor ve el cuadro de la politica
        gbMargen.Visible = nuevos AndAlso Not vend                          'en Nuevos Direccion ve su cuadro del margen
        GridArti.Columns("ColCosto").Visible = nuevos AndAlso Not vend      'en Nuevos solo Direccion ve el costo
        GridArti.Columns("ColMargen").Visible = nuevos AndAlso Not vend     'en Nuevos solo Direccion ve el margen
        GridArti.Columns("ColAutoriza").HeaderText = If(vend, "Estado", "Autoriza")
        TxtCosto.ReadOnly = vend OrElse Not nuevos
        If lblLeyenda IsNot Nothing Then
            lblLeyenda.Text = If(vend,
                "DEMO · VENDEDOR: sin costo ni margen. Pasa directo hasta L" & ListaPreciosDemo.NIVEL_MAX_VENDEDOR & " de la lista de Direccion.",
                "DEMO · DIRECCION: costo de lista, costo promedio y margen. Nunca visible a un vendedor.")
        End If
    End Sub

#End Region

#Region "Controles"

    Private Sub cboVerComo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboVerComo.SelectedIndexChanged
        ' The grid is rebuilt because the ColAutoriza text and color depend on the role. Clearing
        ' the rows resets the current row.
        Dim pend = mPendiente
        AplicarRol() : LlenarGrid()
        mPendiente = pend
        MostrarPendienteORenglon()
        RecalcularTotales()
    End Sub

    ''' <summary>Tras reconstruir el grid se vuelve a pintar el renglon pendiente en el panel; si no
    ''' hay, se carga el renglon actual del grid.</summary>
    Private Sub MostrarPendienteORenglon()
        If mPendiente IsNot Nothing Then
            PintarPanel(mPendiente)
        ElseIf GridArti.CurrentRow IsNot Nothing Then
            CargarRenglon(GridArti.CurrentRow.Index)
        End If
    End Sub

    Private Sub chkSobrePedido_CheckedChanged(sender As Object, e As EventArgs) Handles chkSobrePedido.CheckedChanged
        If CboTipoFletePedido Is Nothing OrElse txt_PorcSobrePedido Is Nothing Then Return
        If chkSobrePedido.Checked Then
            CboTipoFletePedido.Enabled = True : CboTipoFletePedido.Visible = True   'se muestra el combo para elegir el flete
            txt_PorcSobrePedido.Text = PorcFleteSel().ToString("N2")                'el % segun el tipo de flete
        Else
            CboTipoFletePedido.Enabled = False : CboTipoFletePedido.Visible = False 'sin flete no hay % que llevar
            txt_PorcSobrePedido.Text = "0.00"
        End If
    End Sub

    Private Sub CboTipoFletePedido_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboTipoFletePedido.SelectedIndexChanged
        If txt_PorcSobrePedido IsNot Nothing AndAlso chkSobrePedido IsNot Nothing AndAlso chkSobrePedido.Checked Then
            txt_PorcSobrePedido.Text = PorcFleteSel().ToString("N2")
        End If
    End Sub

    ''' <summary>
    ''' Index 1 gives 10 and index 2 gives 15. Any other index, including no selection, gives 0.
    ''' </summary>
    Private Function PorcFleteSel() As Double
        Select Case CboTipoFletePedido.SelectedIndex
            Case 1 : Return 10
            Case 2 : Return 15
            Case Else : Return 0
        End Select
    End Function

    ''' <summary>Con Nuevos apagado no se ven el precio de lista ni la columna Autoriza;
    ''' con Nuevos prendido se ven. El boton del PDF dice que version se genera.</summary>
    Private Sub AplicarVisibilidadNuevos()
        If chkVerNuevos Is Nothing OrElse GridArti Is Nothing OrElse gbMargen Is Nothing OrElse gbPolitica Is Nothing OrElse btnGenerarPDF Is Nothing OrElse GridArti.Columns.Count = 0 Then Return
        Dim nuevos = chkVerNuevos.Checked
        GridArti.Columns("PrecioLista").Visible = nuevos
        GridArti.Columns("ColAutoriza").Visible = nuevos            'el encabezado Estado/Autoriza lo ajusta AplicarRol()
        btnGenerarPDF.Text = If(nuevos, "Generar PDF de la factura (propuesto)", "Generar PDF de la factura (como sale hoy)")
        ' AplicarRol runs last because it sets the header text and the role-dependent visibility
        ' on top of the Nuevos state.
        AplicarRol()
    End Sub
    Private Sub GridArti_SelectionChanged(sender As Object, e As EventArgs) Handles GridArti.SelectionChanged
        If mSuspenderSel OrElse GridArti.CurrentRow Is Nothing Then Return
        CargarRenglon(GridArti.CurrentRow.Index)
    End Sub

    ''' <summary>El vendedor cambia el % que pide y se recalcula el renglon en edicion:
    ''' el nivel, el estado y el boton de agregar o solicitar autorizacion.</summary>
    Private Sub txtPorcDescuento_TextChanged(sender As Object, e As EventArgs) Handles txtPorcDescuento.TextChanged
        If mCargando Then Return
        Dim r = RenglonActivo() : If r Is Nothing Then Return
        ' If TryParse fails, d stays 0. The value is then clamped to the 0-60 range.
        Dim d As Double = 0 : Double.TryParse(txtPorcDescuento.Text, d)
        If d < 0 Then d = 0
        If d > 60 Then d = 60       'tope de 60%
        r.PorcDscto = d
        RefrescarEdicion()
    End Sub

    Private Sub chkVerNuevos_CheckedChanged(sender As Object, e As EventArgs) Handles chkVerNuevos.CheckedChanged
        Dim pend = mPendiente
        AplicarVisibilidadNuevos()
        mPendiente = pend
        MostrarPendienteORenglon()
    End Sub
    ''' <summary>Al pulsar el botón de la franja, criterio usado:
    ''' - DentroPolitica o Nuevos apagado: pasa solo y se agrega o actualiza
    ''' - Fuera de politica: se abre la solicitud de autorizacion.</summary>
    Private Sub cmdAgregaaArt_Click(sender As Object, e As EventArgs) Handles cmdAgregaaArt.Click
        Dim r = RenglonActivo()
        If r Is Nothing Then MsgBox("Selecciona un articulo con el boton [...] o teclea su codigo y Enter.", MsgBoxStyle.Information, "Agregar Articulo") : Return
        If r.Cantidad <= 0 Then MsgBox("La cantidad debe ser mayor a cero.", MsgBoxStyle.Exclamation, "Agregar Articulo") : txtCantidad.Focus() : Return
        Dim v = Evaluar(r)
        Dim esNuevo As Boolean = (mPendiente IsNot Nothing)
        ' With Nuevos off, the policy is not checked at all.
        If v.DentroPolitica OrElse Not chkVerNuevos.Checked Then
            ' An existing row only gets a message here, and the grid is not rebuilt.
            If esNuevo Then AgregarPendienteAlDocumento() : MsgBox("Articulo agregado al documento", MsgBoxStyle.Information, "Agregar Articulo") Else MsgBox("Renglon actualizado", MsgBoxStyle.Information, "Agregar Articulo")
            Return
        End If
        Dim f As New frmSolicitaAutMargenDemo With {.Documento = "01E1COT00012847", .Articulo = r.Articulo, .Id_Cliente = CLI_ID, .NombreCliente = CLI_NOMBRE, .Sucursal = "GUADALAJARA", .Concepto = TxtConcepto.Text, .Total = v.Subtotal, .Autorizador = AUTORIZA_GERENTE, .Snapshot = ArmarSnapshot(r, v)}
        Dim res = f.ShowDialog(Me)
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
        f.Dispose()
        ' Only a pending new line is added after approval. An approved existing row is left as it
        ' is.
        If res = DialogResult.OK AndAlso esNuevo Then AgregarPendienteAlDocumento()
    End Sub

    ''' <summary>Agrega el renglon pendiente al documento y deja la ultima linea seleccionada.</summary>
    Private Sub AgregarPendienteAlDocumento()
        If mPendiente Is Nothing Then Return
        ' mPendiente is cleared before the grid is rebuilt, so the new row is neither pending nor
        ' added twice.
        mDatos.Add(mPendiente) : mPendiente = Nothing
        LlenarGrid()
        Dim last = mDatos.Count - 1
        ' The grid holds one row per item in mDatos, so the last index is valid. Setting
        ' CurrentCell raises SelectionChanged.
        GridArti.CurrentCell = GridArti.Rows(last).Cells("CodigoArticulo")
        CargarRenglon(last) : RecalcularTotales()
    End Sub

#End Region

End Class
