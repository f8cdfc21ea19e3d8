Imports System.Data.SqlClient
Partial Public Class SolicitudDeGastos
    Inherits System.Windows.Forms.Form

    '== VARIABLES QUE DEFINEN LA ACCION DEL FORMULARIO
    '-----------------------------------------------

    ' Solicitud de Gastos elegida como origen para ligar este deposito del empleado

    ' Cuentas bancarias de deposito del empleado solicitante (catalogo Gto_CuentasDeposito)


    ''' <summary>
    ''' Returns True only when the query yields at least one row. An empty result also returns
    ''' False, but DtPoliza is left cleared. Any runtime error jumps to L0, shows the message and
    ''' returns False.
    ''' </summary>
    Private Function GeneraReportePolizaActualizada(Poliza As String, TpoGasto As String) As Boolean
        On Error GoTo L0

        Dim Comando As SqlCommand
        Dim strSql As String
        Dim Dr As SqlDataReader
        Dim TotalIngresos As Decimal

        Dim Registros As Boolean

        GeneraReportePolizaActualizada = False

        '-- SE INICIAAN VARIABLES
        TotalIngresos = 0
        Registros = False

        Me.Cursor = Cursors.WaitCursor
        '-- SE ESTABLECE CONSULTA PARA ENCABEZADOS
        strSql = EstableceSqlPoliza(Poliza, TpoGasto)

        '-- EJECUTA CONSULTA
        Comando = New SqlCommand(strSql, Glb_cnnServer)
        Dr = Comando.ExecuteReader()
        ' Rows are cleared only after ExecuteReader succeeds, so a failing query leaves the
        ' previous report rows in DtPoliza.
        DtPoliza.Rows.Clear()

        '-- VALIDA SI EXISTEN REGISTROS
        If Dr.HasRows Then

            '-- SE BARREN LOS DATOS DE LA CONSULTA
            Do While Dr.Read()

                '-- SE MANDAN ASIGNAR LOS VALORES A LA FILA
                rowTemp = DtPoliza.NewRow
                rowTemp("Empresa") = Trim(Dr.Item("id_empresa"))
                rowTemp("Sucursal") = Trim(Dr.Item("id_Sucursal"))
                ' Fecha, Debe and Haber are stored as formatted text, e.g. 1234.5 becomes
                ' "1,234.50" under a culture that uses a comma for grouping. Consumers of DtPoliza
                ' receive strings, not numbers.
                rowTemp("Fecha") = Format(Dr.Item("Fecha"), "yyyy/MM/dd")
                rowTemp("Poliza") = Trim(Dr.Item("Poliza"))
                rowTemp("Serie") = Dr.Item("Serie")
                rowTemp("Numero") = Dr.Item("Numero")
                rowTemp("Usuario") = Dr.Item("Usuario")
                rowTemp("ConceptoPoliza") = Dr.Item("Concepto")
                rowTemp("Referencia") = Dr.Item("Referencia")
                rowTemp("Renglon") = Dr.Item("Renglon")
                rowTemp("id_cuentaCtb") = Trim(Dr.Item("id_cuentaCtb"))
                rowTemp("Nombre") = Trim(Dr.Item("NomCuentactb"))
                rowTemp("ConceptoDet") = Trim(Dr.Item("concepto"))
                rowTemp("Debe") = FormatNumber(Dr.Item("Debe"), 2)
                rowTemp("Haber") = FormatNumber(Dr.Item("Haber"), 2)

                '-- SE AGREGA LA FILA A LA TABLA
                DtPoliza.Rows.Add(rowTemp)

                Registros = True

            Loop

            '-- SE INICIALIZA COMO VERDADERO LA GENERACION DE LOS MOVIMIENTOS
            GeneraReportePolizaActualizada = True

        End If

        '-- SE OCULTA EL MENSAJE DE ESPERA
        Dr.Close()
        Dr = Nothing
        Me.Cursor = Cursors.Default

        Exit Function
L0:
        If Dr IsNot Nothing AndAlso Not Dr.IsClosed Then Dr.Close()
        Dr = Nothing
        '-- SE OCULTA EL MENSAJE DE ESPERA
        Me.Cursor = Cursors.Default
        MsgBox(Err.Description, , "Error ( GeneraReportePoliza )")

    End Function

    Private Sub CmbMoneda_SelectedIndexChanged_1(sender As Object, e As EventArgs) Handles CmbMoneda.SelectedIndexChanged

        ' Any currency other than "PESOS" clears the exchange rate and waits for manual entry.
        ' PESOS fixes it at 1.0 and locks the box.
        If CmbMoneda.Text <> "PESOS" Then
            txtTcambio.Text = ""
            txtTcambio.Enabled = True
            txtTcambio.Focus()
        Else
            txtTcambio.Text = "1.0"
            txtTcambio.Enabled = False
        End If
    End Sub

    Private Sub CmbTipoGasto_SelectedValueChanged(sender As Object, e As EventArgs) Handles CmbTipoGasto.SelectedValueChanged

        ' These two expense types take a typed concept instead of an imported XML voucher.
        If CmbTipoGasto.Text = "GASTOS NO DEDUCIBLES" Or CmbTipoGasto.Text = "DEPOSITOS NO IDENTIFICADOS" Then
            ActivaComprobante("Concepto del Gasto:")
        Else
            DesactivaComprobante()
        End If

    End Sub

    ''' <summary>
    ''' The XML import is disabled whenever the voucher box is used for free text.
    ''' </summary>
    Private Sub ActivaComprobante(etiqueta As String)
        lblConcepto.Text = etiqueta
        txtComprobante.Enabled = True
        BtnImportarXML.Enabled = False
        txtComprobante.Text = ""
        txtComprobante.Focus()
    End Sub

    ''' <summary>
    ''' Free-text entry still stays on for the two typed-concept expense types and for bank
    ''' deposits. Only other cases switch the box to the XML path, with the textbox disabled.
    ''' </summary>
    Private Sub DesactivaComprobante()

        If CmbTipoGasto.Text = "GASTOS NO DEDUCIBLES" Or CmbTipoGasto.Text = "DEPOSITOS NO IDENTIFICADOS" Or ChkDepositoBancario.Checked = True Then
            lblConcepto.Text = "Concepto del Gasto:"
            BtnImportarXML.Enabled = False
            txtComprobante.Enabled = True
            txtComprobante.Text = ""
        Else
            lblConcepto.Text = "Ruta Comrpobante:"
            BtnImportarXML.Enabled = True
            txtComprobante.Enabled = False
            txtComprobante.Text = ""
        End If

    End Sub

    Private Sub ChkDepositoBancario_CheckedChanged(sender As Object, e As EventArgs) Handles ChkDepositoBancario.CheckedChanged

        ' Un cambio de estado (marcar o desmarcar) limpia cualquier ligada previa
        SolicitudOrigenLigar = ""
        ' The link button works only while the deposit box is checked, and its caption resets
        ' because any previous link was just dropped.
        BtnBuscarEnBanco.Enabled = ChkDepositoBancario.Checked
        BtnBuscarEnBanco.Text = "Ligar a solicitud origen..."

        If ChkDepositoBancario.Checked Then
            dtComprobacion.Enabled = True
            ActivaComprobante("Num. Referencia:")
            CargarDepositoBancario(CmbTipoGasto)

            MsgBox("Al registrar el deposito se contabilizara en su fecha (poliza DSG) y quedara" & vbCrLf & "conciliable el mismo dia. Verifique que la FECHA del deposito sea la correcta:" & vbCrLf & "si su periodo contable ya esta cerrado, el registro se rechazara." & vbCrLf & vbCrLf &
                   "Una vez registrado, el renglon del deposito no se podra borrar ni modificar" & vbCrLf & "desde la pantalla; una correccion tendria que hacerse por Contabilidad.", vbInformation, "Deposito bancario")
        Else
            ' Unchecking puts the deposit date back to now, so a date picked for a deposit does
            ' not carry over.
            dtComprobacion.Value = Date.Now
            dtComprobacion.Enabled = False
            DesactivaComprobante()

            CargaComprobacionGasto()

        End If
    End Sub

    Private Sub BtnBuscarEnBanco_Click(sender As Object, e As EventArgs) Handles BtnBuscarEnBanco.Click

        If ChkDepositoBancario.Checked Then
            Dim importeDep As Decimal = 0
            ' A blank or non-numeric amount is passed to the selector as 0.
            If IsNumeric(txtTotalAComp.Text) Then importeDep = CDec(txtTotalAComp.Text)

            Dim modalSol As New FrmSelSolicitudOrigen
            modalSol.Importe = importeDep
            modalSol.FechaDeposito = dtComprobacion.Value.Date
            modalSol.SolicitudAbierta = txtCompSolicitud.Text

            If modalSol.ShowDialog(Me) = DialogResult.OK Then
                ' Cancelling, or confirming with a blank selection, keeps whatever link was set
                ' before.
                If Len(Trim(modalSol.SolicitudSel)) > 0 Then
                    SolicitudOrigenLigar = modalSol.SolicitudSel
                    BtnBuscarEnBanco.Text = "Origen: " & modalSol.SolicitudSel
                End If
            End If

            ' ShowDialog does not dispose the form, so it is released here explicitly.
            modalSol.Dispose()
        End If

    End Sub

    Private Sub cmb_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbTpoGastoSol.SelectedIndexChanged

        Dim iOpc As Integer = CmbTpoGastoSol.SelectedIndex

        ' Cases 0 and 1 both call CargaComboGasto. Which employee list appears depends on
        ' SolGtsOtros, not on the index. Any other index loads nothing, but visibility is still
        ' applied below.
        Select Case iOpc
            Case 0 ' GASTOS
                CargaComboGasto()
            Case 1 ' OTROS GASTOS
                CargaComboGasto()
            Case 2 ' CAJA CHICA 
                PubRellenaCajaChica(CmbSolicitaGasto)
                btnBuscaSolicita.Enabled = False
        End Select

        ' Visibilidad de controles segun el tipo de solicitud
        AplicaVisibilidadClabe()

        ' Para 'Solicitud de gastos' (registro): cargar las cuentas de deposito del beneficiario
        Dim idEmp As Integer
        ' This mirrors the check in CmbSolicitaGasto_SelectedIndexChanged, because either combo
        ' may change first. Keep both in step. TryParse skips selected values that are not
        ' integers, so no query runs with a bad id.
        If AccionSolicitudGasto = 1 AndAlso UCase(Trim(CmbTpoGastoSol.Text)) = "SOLICITUD DE GASTOS" _
           AndAlso CmbSolicitaGasto.SelectedValue IsNot Nothing _
           AndAlso Integer.TryParse(CmbSolicitaGasto.SelectedValue.ToString(), idEmp) Then
            CargaCuentasDeposito(idEmp)
        End If

    End Sub


    Private Sub CargaComboGasto()
        If SolGtsOtros Then 'L'OPCION "OTROS GASTOS" SOLO PUEDE SOLICITAR A NOMBRE PROPIO, LO QUE NO DEJA QUE ALGUIEN REALICE SOLICITUDES NO PERTENECIENTES A OTROS GASTOS
            SetComboEmpleadoUnico(CmbSolicitaGasto, Glb_Id_Empleado_Logueado, Glb_NombreUsuario) 'OTROS GASTOS: solicita a nombre propio.
            btnBuscaSolicita.Enabled = True
        Else 'GASTOS DEDUCIBLES : 
            cargaEmpleadoGasto(CmbSolicitaGasto) ' solo carga si el id Glb_Id_Empleado_Logueado está en administrativoOperaciones
            btnBuscaSolicita.Enabled = False
        End If
    End Sub


    ''' <summary>
    ''' Valida una CLABE interbancaria (18 digitos) con su digito verificador (algoritmo ponderado 3-7-1).
    ''' Detecta capturas invalidas antes de guardar o depositar.
    ''' </summary>
    Private Function ClabeValida(clabe As String) As Boolean
        ' Example: seventeen 1s weighted 3,7,1 give 5*(3+7+1)+3+7 = 65. So veri = (10-5) Mod 10 =
        ' 5, and "11111111111111111" followed by 5 is accepted.
        clabe = Trim(clabe)
        If clabe.Length <> 18 Then Return False

        Dim dig(17) As Integer
        For i As Integer = 0 To 17
            If Not Char.IsDigit(clabe(i)) Then Return False
            dig(i) = Integer.Parse(clabe(i).ToString())
        Next

        Dim pesos() As Integer = {3, 7, 1}
        Dim suma As Integer = 0
        For i As Integer = 0 To 16
            ' Each product is reduced Mod 10 before summing, e.g. 9*7 = 63 counts as 3.
            suma += (dig(i) * pesos(i Mod 3)) Mod 10
        Next

        ' The outer Mod 10 turns a sum ending in 0 into check digit 0 rather than 10.
        Dim veri As Integer = (10 - (suma Mod 10)) Mod 10
        Return veri = dig(17)
    End Function

    ''' <summary>
    ''' Deduce el banco mexicano a partir de los primeros 3 digitos de la CLABE.
    ''' Sirve para pre-llenar el Banco cuando la cuenta no existe en el catalogo.
    ''' </summary>
    Private Function BancoDesdeClabe(clabe As String) As String
        clabe = Trim(clabe)
        ' Fewer than 3 characters, or an unlisted prefix, yields an empty bank name.
        If clabe.Length < 3 Then Return ""
        Dim pref As String = clabe.Substring(0, 3)
        Select Case pref
            Case "002" : Return "BANAMEX"
            Case "012" : Return "BBVA"
            Case "014" : Return "SANTANDER"
            Case "021" : Return "HSBC"
            Case "030" : Return "BANBAJIO"
            Case "036" : Return "INBURSA"
            Case "042" : Return "MIFEL"
            Case "044" : Return "SCOTIABANK"
            Case "058" : Return "BANREGIO"
            Case "059" : Return "INVEX"
            Case "062" : Return "AFIRME"
            Case "072" : Return "BANORTE"
            Case "127" : Return "AZTECA"
            Case "137" : Return "BANCOPPEL"
            Case "138" : Return "ABC CAPITAL"
            Case "646" : Return "STP"
            Case "706" : Return "ARCUS"
            Case "710" : Return "NVIO"
            Case Else : Return ""
        End Select
    End Function

    ''' <summary>
    ''' Consulta el catalogo de cuentas de deposito del empleado y llena el combo de CLABE.
    ''' Cada cuenta lleva su titular y banco asociados; se aplican al elegirla.
    ''' </summary>
    Private Sub CargaCuentasDeposito(idEmpleado As Integer)
        Try
            ' This flag stops the CLABE combo handlers from filling Titular and Banco while items
            ' are cleared and added one by one.
            cargandoCuentas = True
            CmbClabeDestino.Items.Clear()
            txtTitularDestino.Text = ""
            txtBancoDestino.Text = ""

            dtCuentasDeposito = New DataTable
            Using cmd As New SqlCommand("Gto_SP_CuentasDeposito_PorEmpleado", Glb_cnnServer)
                cmd.CommandType = CommandType.StoredProcedure
                cmd.Parameters.AddWithValue("@Id_Empleado", idEmpleado)
                Using da As New SqlDataAdapter(cmd)
                    da.Fill(dtCuentasDeposito)
                End Using
            End Using

            For Each dr As DataRow In dtCuentasDeposito.Rows
                CmbClabeDestino.Items.Add(Trim(dr("Clabe").ToString()))
            Next

            ' The flag is reset before SelectedIndex = 0, so that selection does fill Titular and
            ' Banco from the first account.
            cargandoCuentas = False

            If CmbClabeDestino.Items.Count > 0 Then
                CmbClabeDestino.SelectedIndex = 0
            Else
                CmbClabeDestino.Text = ""
            End If
        Catch ex As Exception
            ' Reset here too, or the CLABE handlers would stay blocked after a failed load.
            cargandoCuentas = False
            MsgBox("No se pudieron cargar las cuentas de deposito: " & ex.Message, MsgBoxStyle.Exclamation, "Cuentas de deposito")
        End Try
    End Sub

    ''' <summary>
    ''' Al capturar/elegir una CLABE pre-llena Titular y Banco desde el catalogo.
    ''' Si la CLABE no esta en el catalogo, intenta deducir el banco desde la clabe.
    ''' </summary>
    Private Sub AplicaCuentaDesdeClabe(clabe As String)
        clabe = Trim(clabe)
        Dim encontrada As Boolean = False

        If dtCuentasDeposito IsNot Nothing Then
            For Each dr As DataRow In dtCuentasDeposito.Rows
                ' If the catalog has duplicate CLABEs, the first matching row wins.
                If Trim(dr("Clabe").ToString()) = clabe Then
                    txtTitularDestino.Text = Trim(dr("Titular").ToString())
                    txtBancoDestino.Text = Trim(dr("Banco").ToString())
                    ' A catalog row with a blank bank falls back to the prefix lookup.
                    If Trim(txtBancoDestino.Text) = "" Then txtBancoDestino.Text = BancoDesdeClabe(clabe)
                    encontrada = True
                    Exit For
                End If
            Next
        End If

        ' Titular is not touched here, so it keeps its current value.
        If Not encontrada Then
            ' CLABE nueva: solo pre-llena el banco; Titular se captura a mano
            txtBancoDestino.Text = BancoDesdeClabe(clabe)
        End If
    End Sub

    ''' <summary>
    ''' Muestra el bloque CLABE / Titular / Banco y sus leyendas solo cuando el
    ''' tipo de solicitud sea 'Solicitud de gastos' (renglon de transferencia).
    ''' </summary>
    Private Sub AplicaVisibilidadClabe()
        ' The match is case-insensitive and trimmed, but otherwise the combo text must equal this
        ' exact wording.
        Dim esSolicitud As Boolean = UCase(Trim(CmbTpoGastoSol.Text)) = "SOLICITUD DE GASTOS"

        lblFechaSalida.Visible = esSolicitud
        DpFechaSalida.Visible = esSolicitud
        lblFechaRetorno.Visible = esSolicitud
        DpFechaRetorno.Visible = esSolicitud
        lblPalabrasComentario.Visible = esSolicitud

        lblClabeDestino.Visible = esSolicitud
        CmbClabeDestino.Visible = esSolicitud
        lblTitularDestino.Visible = esSolicitud
        txtTitularDestino.Visible = esSolicitud
        lblBancoDestino.Visible = esSolicitud
        txtBancoDestino.Visible = esSolicitud
        lblAdvClabe.Visible = esSolicitud

    End Sub

    ''' <summary>
    ''' Selecting an item raises this and TextChanged, so the fill runs twice. It sets the same
    ''' values both times.
    ''' </summary>
    Private Sub CmbClabeDestino_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbClabeDestino.SelectedIndexChanged
        If cargandoCuentas Then Exit Sub
        AplicaCuentaDesdeClabe(Trim(CmbClabeDestino.Text))
    End Sub

    ''' <summary>
    ''' This runs on every keystroke. The bank appears once the first three digits match a known
    ''' prefix.
    ''' </summary>
    Private Sub CmbClabeDestino_TextChanged(sender As Object, e As EventArgs) Handles CmbClabeDestino.TextChanged
        If cargandoCuentas Then Exit Sub
        AplicaCuentaDesdeClabe(Trim(CmbClabeDestino.Text))
    End Sub

    Private Sub CmbSolicitaGasto_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbSolicitaGasto.SelectedIndexChanged
        Dim idEmp As Integer
        If AccionSolicitudGasto = 1 AndAlso UCase(Trim(CmbTpoGastoSol.Text)) = "SOLICITUD DE GASTOS" _
           AndAlso CmbSolicitaGasto.SelectedValue IsNot Nothing _
           AndAlso Integer.TryParse(CmbSolicitaGasto.SelectedValue.ToString(), idEmp) Then
            CargaCuentasDeposito(idEmp)
        End If
    End Sub

    ''' <summary>
    ''' Abre un modal para escribir el nombre de un empleado/usuario y seleccionarlo
    ''' de una tabla de coincidencias. Devuelve True y el Id/Nombre elegidos.
    ''' incluirTodos = True agrega una opcion 'TODOS' al listado.
    ''' </summary>
    Private Function BuscarEmpleadoModal(incluirTodos As Boolean, ByRef idSel As Integer, ByRef nombreSel As String) As Boolean
        Dim idElegido As Integer = -1
        Dim nombreElegido As String = ""
        Dim aceptado As Boolean = False

        Dim modal As New Form
        modal.Text = "Buscar empleado"
        modal.StartPosition = FormStartPosition.CenterParent
        modal.FormBorderStyle = FormBorderStyle.FixedDialog
        modal.MinimizeBox = False
        modal.MaximizeBox = False
        modal.ClientSize = New Size(520, 430)

        Dim lblTexto As New Label
        lblTexto.Text = "Escriba el nombre del empleado:"
        lblTexto.Location = New Point(12, 12)
        lblTexto.AutoSize = True

        Dim txtNombre As New TextBox
        txtNombre.Location = New Point(12, 32)
        txtNombre.Size = New Size(496, 24)

        Dim gridRes As New DataGridView
        gridRes.Location = New Point(12, 66)
        gridRes.Size = New Size(496, 312)
        gridRes.ReadOnly = True
        gridRes.AllowUserToAddRows = False
        gridRes.MultiSelect = False
        gridRes.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        gridRes.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        gridRes.RowHeadersVisible = False

        Dim btnTodos As New Button
        btnTodos.Text = "TODOS"
        btnTodos.Location = New Point(12, 388)
        btnTodos.Size = New Size(90, 32)
        btnTodos.Visible = incluirTodos

        Dim btnAceptar As New Button
        btnAceptar.Text = "Seleccionar"
        btnAceptar.Location = New Point(286, 388)
        btnAceptar.Size = New Size(110, 32)

        Dim btnCancelar As New Button
        btnCancelar.Text = "Cancelar"
        btnCancelar.Location = New Point(400, 388)
        btnCancelar.Size = New Size(108, 32)

        modal.Controls.AddRange(New Control() {lblTexto, txtNombre, gridRes, btnTodos, btnAceptar, btnCancelar})

        ' The grid is re-queried on every keystroke. The result must contain ID_Num and Nombre
        ' columns for selection to work.
        Dim recargaGrid As Action(Of String) = Sub(filtro)
                                                   Dim dt As DataTable = ConsultaReporteEmpleados(filtro)
                                                   gridRes.DataSource = dt
                                                   If gridRes.Columns.Contains("ID_Num") Then gridRes.Columns("ID_Num").Visible = False
                                               End Sub

        recargaGrid.Invoke("")
        AddHandler txtNombre.TextChanged, Sub(s, ev) recargaGrid.Invoke(Trim(txtNombre.Text))

        Dim aceptarSeleccion As Action =
            Sub()
                ' With no current row, Seleccionar and double-click do nothing and the dialog
                ' stays open.
                If gridRes.CurrentRow IsNot Nothing Then
                    idElegido = CInt(gridRes.CurrentRow.Cells("ID_Num").Value)
                    nombreElegido = Trim(gridRes.CurrentRow.Cells("Nombre").Value.ToString())
                    aceptado = True
                    modal.Close()
                End If
            End Sub

        AddHandler btnAceptar.Click, Sub(s, ev) aceptarSeleccion.Invoke()
        AddHandler gridRes.CellDoubleClick, Sub(s, ev) aceptarSeleccion.Invoke()
        AddHandler btnTodos.Click, Sub(s, ev)
                                       idElegido = 0
                                       nombreElegido = "TODOS"
                                       aceptado = True
                                       modal.Close()
                                   End Sub
        AddHandler btnCancelar.Click, Sub(s, ev) modal.Close()

        ' Enter selects the current row.
        modal.AcceptButton = btnAceptar
        modal.ShowDialog()
        modal.Dispose()

        idSel = idElegido
        nombreSel = nombreElegido
        Return aceptado
    End Function

    ''' <summary>
    ''' Deja el combo con SOLO la persona elegida, seleccionada, evitando el listado
    ''' completo de empleados que CargaComboGasto metia en el combo.
    ''' </summary>
    Private Sub SetComboEmpleadoUnico(ByRef combo As ComboBox, id As Integer, nombre As String)
        ' The old binding is detached first so the new one-row table fully replaces the list. The
        ' column names must match DisplayMember and ValueMember.
        combo.DataSource = Nothing
        Dim dt As New DataTable
        dt.Columns.Add("Nombre", GetType(String))
        dt.Columns.Add("valor", GetType(Integer))
        dt.Rows.Add(nombre, id)
        combo.DataSource = dt
        combo.DisplayMember = "Nombre"
        combo.ValueMember = "valor"
    End Sub

    Private Sub btnBuscaSolicitante_Click(sender As Object, e As EventArgs) Handles btnBuscaSolicitante.Click
        ' Busca solo en el combo 
        Dim idEmp As Integer
        Dim nombError As String = ""
        If BuscarEmpleadoModal(True, idEmp, nombError) Then
            SetComboEmpleadoUnico(CmbSolicitanteConsulta, idEmp, nombError)
        End If
    End Sub

    Private Sub btnBuscaSolicita_Click(sender As Object, e As EventArgs) Handles btnBuscaSolicita.Click
        ' Otros gastos / caja chica: solo en el combo de solicitante
        Dim idEmp As Integer
        Dim nombError As String = ""
        If BuscarEmpleadoModal(False, idEmp, nombError) Then
            SetComboEmpleadoUnico(CmbSolicitaGasto, idEmp, nombError)
        End If
    End Sub

    ''' <summary>
    ''' Registrar el pago (deposito) de la solicitud seleccionada en el grid:
    ''' abre el modal con los datos del beneficiario y escribe el renglon de
    ''' banco (cargo al monto) en la poliza DSG-solicitud.
    ''' </summary>
    Private Sub btnRegistraPago_Click(sender As Object, e As EventArgs) Handles btnRegistraPago.Click

        If Grid.Rows.Count = 0 OrElse Grid.CurrentCell Is Nothing Then
            MsgBox("Seleccione una solicitud.", MsgBoxStyle.Information, "Registro de pago")
            Exit Sub
        End If

        Dim fila As Integer = Grid.CurrentCell.RowIndex
        Dim idSol As String = Trim(Grid.Rows(fila).Cells("Col_id").Value.ToString())
        If idSol = "" Then Exit Sub

        Dim estatus As String = UCase(Trim(Grid.Rows(fila).Cells("Col_Estatus").Value.ToString()))
        ' Only these three statuses are rejected. Any other status text, including one not listed,
        ' proceeds to payment.
        If estatus = "CAPTURA" Or estatus = "AUTORIZADA_FINANZAS" Or estatus = "ELIMINADA" Then
            MsgBox("Solo se puede registrar el depósito de solicitudes ya autorizadas por Administración.", MsgBoxStyle.Information, "Registro de pago")
            Exit Sub
        End If

        Dim solicitante As String = Trim(Grid.Rows(fila).Cells("Col_Solicitante").Value.ToString())
        Dim titular As String = Trim(Grid.Rows(fila).Cells("Col_TitularDestino").Value.ToString())
        Dim clabe As String = Trim(Grid.Rows(fila).Cells("Col_ClabeDestino").Value.ToString())
        Dim monto As String = Trim(Grid.Rows(fila).Cells("Col_Monto").Value.ToString())
        ' Only "SÍ" with the accent counts as paid. "SI" reads as unpaid.
        Dim pagado As Boolean = (UCase(Trim(Grid.Rows(fila).Cells("Col_Pagado").Value.ToString())) = "SÍ")

        ' The grid reloads only when the payment dialog reports success.
        If MostrarModalPago(idSol, solicitante, titular, clabe, monto, pagado) Then
            RellenaGrid()
        End If

    End Sub


End Class
