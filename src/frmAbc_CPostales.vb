' Maintains a catalogue of postal codes. Country, state and city combos filter an active-record
' grid, new records are inserted and selected ones are removed through stored-procedure helpers.
' AccionCpostales holds the mode: 0 idle, 1 new record, with 2 used after a delete. Every
' Activa/DesActiva helper reads or follows that mode to decide which buttons and fields are
' usable. The combos cascade on LostFocus: country fills states, state fills cities, and a typed
' postal code fills state and city. iChange gates that cascade while the form loads. EstableceSql
' and AsignaParametros must be used together, because the text references placeholders that only
' AsignaParametros binds.
Imports System.Data.SqlClient

Public Class frmAbc_CPostales
    ''' <summary>
    ''' Mode of the data panel. CmdCancela resets modes 1 and 2, and CmdAceptar inserts only in mode
    ''' 1 and just resets in mode 3.
    ''' </summary>
    Dim AccionCpostales As Integer
    Dim iID As Integer
    Dim sOpcion As String
    Dim sArticulo As String
    Dim BtnCancelar As Boolean

    Private Sub frmAbc_CPostales_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The profile is trimmed and upper-cased before comparing, so " incluyente" also matches;
        ' other profiles skip EvaluarAcciones entirely.
        If UCase(Trim(Glb_TipoPerfil)) = "INCLUYENTE" Then
            EvaluarAcciones(Name, cmdNuevo, Nothing, Nothing, cmdEliminar)
        End If

        ' With iChange at 0 the LostFocus handlers do nothing, so filling the combos here cannot
        ' cascade; the CboEstadoC_LostFocus call below runs while it is still 0, so its body is
        ' skipped.
        iChange = 0
        FormateaGrid()
        pubRellenarCboCatalogos(cboPaisC, "PAIS", False)
        pubRellenarCboTipoAsenta(CmbTipoAsenta, False)
        CboEstadoC_LostFocus(sender, e)
        iChange = 1
        ' Selecting the first country does not itself load states; that only happens when cboPaisC
        ' loses focus with iChange at 1.
        If cboPaisC.Items.Count > 0 Then
            cboPaisC.SelectedIndex = 0
        End If
        iID = 0
    End Sub

    Private Sub frmAbc_CPostales_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        ' Errors are skipped so each remaining line still runs, e.g. when a very small form yields
        ' a negative height. With Height 300 and FrameAcciones 60, SSTab becomes 200.
        On Error Resume Next
        SSTab.Height = Me.Height - FrameAcciones.Height - 40
        Grid.Height = SSTab.Height - FrameConsultas.Height - 40
        Grid.Width = SSTab.Width - FrmDatos.Width - 20
        FrmDatos.Height = SSTab.Height - FrameConsultas.Height - 35
        FrmDatos.Location = New System.Drawing.Point((SSTab.Width - FrmDatos.Width) - 10, 0)
    End Sub

    Private Sub FormateaGrid()
        Grid.DefaultCellStyle.Font = New Font("Arial", 8.25, FontStyle.Regular)
    End Sub

    Private Sub ActivaControles()
        FrmDatos.Enabled = True
        txtCodigoPostal.Enabled = True
        CmbTipoAsenta.Enabled = True
        txtAsentamiento.Enabled = True
    End Sub

    Private Sub DesActivaControles()
        FrmDatos.Enabled = False
        txtCodigoPostal.Enabled = False
        CmbTipoAsenta.Enabled = False
        txtAsentamiento.Enabled = False
    End Sub

    Private Sub ActivaAcciones()
        cmdNuevo.Enabled = True
        cmdEliminar.Enabled = True
        cmdRefrescar.Enabled = True
        BtnExportarAExcel.Enabled = True
        TxtFiltro.Enabled = True
        CmdSalir.Visible = True
    End Sub

    Private Sub ActivaOpciones()
        ' Aceptar and Cancela are usable only while a record is being edited (mode other than 0).
        If AccionCpostales = 0 Then
            CmdSalir.Visible = True
            CmdAceptar.Enabled = False
            CmdCancela.Enabled = False
        Else
            CmdAceptar.Enabled = True
            CmdCancela.Enabled = True
        End If
    End Sub

    Private Sub DesActivaAcciones()
        cmdNuevo.Enabled = False
        cmdEliminar.Enabled = False
        cmdRefrescar.Enabled = False
        BtnExportarAExcel.Enabled = False
        TxtFiltro.Enabled = False
        CmdSalir.Visible = False
    End Sub

    Private Sub Reset()
        txtCodigoPostal.Text = ""
        txtAsentamiento.Text = ""
        CmbTipoAsenta.Text = ""
    End Sub

    Private Sub cmdRefrescar_Click(sender As Object, e As EventArgs) Handles cmdRefrescar.Click
        RellenaGrid()
    End Sub

    Private Sub cmdNuevo_Click(sender As Object, e As EventArgs) Handles cmdNuevo.Click
        ' The mode must be set before ActivaOpciones, which reads it to enable Aceptar and
        ' Cancela.
        AccionCpostales = 1
        DesActivaAcciones()
        ActivaOpciones()
        ActivaControles()
        Reset()
        FrmDatos.Enabled = True
        Text = My.Application.Info.ProductName + " (Nuevo Registro)"
    End Sub

    Private Sub BtnExportarAExcel_Click(sender As Object, e As EventArgs) Handles BtnExportarAExcel.Click
        If MsgBox("Deseas exportar la informacion mostrada en el Grid a Microsoft Excel", vbQuestion + vbYesNo, "Exportar a Excel") = MsgBoxResult.Yes Then
            Cursor = Cursors.WaitCursor
            Exporta_a_Excel(Grid)
            Cursor = Cursors.Default
        End If
    End Sub

    Private Sub CmdCancela_Click(sender As Object, e As EventArgs) Handles CmdCancela.Click
        ' Only modes 1 and 2 restore the idle layout; in mode 0 just the title is reset.
        Select Case AccionCpostales
            Case 1, 2
                AccionCpostales = 0
                Reset()
                ActivaAcciones()
                ActivaOpciones()
                DesActivaControles()
        End Select
        Text = My.Application.Info.ProductName
    End Sub

    Private Sub cmdEliminar_Click(sender As Object, e As EventArgs) Handles cmdEliminar.Click
        On Error GoTo L0
        ' Helper result: element 0 is a numeric status where 0 means success, element 1 the
        ' message shown otherwise.
        Dim sHf(4) As String

        If Grid.Rows.Count < 1 Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", vbInformation, "Celda Invalida")
            Exit Sub
        End If
        ' The ColId text is converted implicitly to Integer. Any failure here, such as no current
        ' cell, jumps to L0 and shows the error.
        iID = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColId").Value.ToString())

        ' Without the ELIMINA_CPOSTAL permission, the supervisor dialog is opened for that key,
        ' and the delete continues only if it leaves the global Supervisor as "SI".
        If Not ChecaPermisoDeUsuario(Glb_Usuario, "ELIMINA_CPOSTAL") Then
            frmSupervisor.txtPermisoAutorizacion.Text = "ELIMINA_CPOSTAL"
            frmSupervisor.ShowDialog()
            If Supervisor <> "SI" Then
                MsgBox("No Tienes Permiso de Realizar Esta Operacion ", vbCritical, "Permiso Denegado")
                Exit Sub
            End If
        End If

        sHf = GRAL_SP_EliminaCPostales(iID)
        If Val(sHf(0)) = 0 Then
            MsgBox("El Registro Ha Sido Dado De baja Correctamente", vbInformation, "Registro de CPostales")
            RellenaGrid()
            ' Mode 2 makes the following CmdCancela call run its reset branch, returning the form
            ' to idle after the grid reloads.
            AccionCpostales = 2
            CmdCancela_Click(sender, e)
        Else
            MsgBox(sHf(1), vbInformation, "Registro de CPostales")
        End If

        Exit Sub
L0:
        MsgBox(Err().Description, vbOKOnly, "Error ( Eliminar Registro)")
    End Sub

    Private Sub CmdAceptar_Click(sender As Object, e As EventArgs) Handles CmdAceptar.Click
        ' Checks stop at the first empty field, in the order country, state, city, settlement
        ' type, settlement, postal code.
        If cboPaisC.Text.Trim.Length <= 0 Then
            MsgBox("Debes especificar el Pais", vbExclamation, "Operacion Cancelada")
            Exit Sub
        End If
        If CboEstadoC.Text.Trim.Length <= 0 Then
            MsgBox("Debes especificar el Estado", vbExclamation, "Operacion Cancelada")
            Exit Sub
        End If
        If CboCiudadC.Text.Trim.Length <= 0 Then
            MsgBox("Debes especificar la Ciudad", vbExclamation, "Operacion Cancelada")
            Exit Sub
        End If
        If CmbTipoAsenta.Text.Trim.Length <= 0 Then
            MsgBox("Debes especificar el tipo de asentamiento", vbExclamation, "Campos incompletos")
            Exit Sub
        End If
        If txtAsentamiento.Text.Trim.Length <= 0 Then
            MsgBox("Debes Especificar el campo Asentamiento", vbExclamation, "Campos incompletos")
            Exit Sub
        End If
        If txtCodigoPostal.Text.Trim.Length <= 0 Then
            MsgBox("Debes Especificar el CP", vbExclamation, "Campos incompletos")
            Exit Sub
        End If

        Dim sPar(7) As String
        Dim sHf(4) As String

        ' The country is sent as the combo's SelectedValue key and the state is trimmed; city,
        ' type, settlement and postal code go as typed text. Only six of the eight slots are
        ' filled.
        sPar(0) = cboPaisC.SelectedValue.Trim
        sPar(1) = CboEstadoC.Text.Trim
        sPar(2) = CboCiudadC.Text
        sPar(3) = CmbTipoAsenta.Text
        sPar(4) = txtAsentamiento.Text
        sPar(5) = txtCodigoPostal.Text

        ' On a failed insert, Exit Sub keeps mode 1 and the "Nuevo Registro" title so the user can
        ' correct and retry.
        Select Case AccionCpostales
            Case 1
                sHf = GRAL_SP_InsertaCPostales(sPar)
                If Val(sHf(0)) = 0 Then
                    MsgBox("El Registro con CP " & Trim(txtCodigoPostal.Text) & "   Ha Sido Dado De Alta Correctamente", vbInformation, "Registro de Promocion")
                    CmdCancela_Click(sender, e)
                Else
                    MsgBox(sHf(1), vbInformation, "Registro de CPostales")
                    Exit Sub
                End If
            Case 3
                Reset()
                ActivaAcciones()
                ActivaOpciones()
            Case 4
        End Select
        Text = My.Application.Info.ProductName
    End Sub

    Private Sub RellenaGrid()

        Dim Sql As String
        Dim renglon As Integer

        ' The reader is opened before the wait cursor is shown and the grid is cleared; the title
        ' then reports the row count, e.g. 3 rows give "( 3 Combos Encontrados)".
        Sql = EstableceSql()

        Dim sqlCmd As New SqlCommand(Sql, Glb_cnnServer)
        AsignaParametros(sqlCmd)
        Dim RegEntero As SqlDataReader = sqlCmd.ExecuteReader()
        Cursor = Cursors.WaitCursor
        Grid.Rows.Clear()

        If RegEntero.HasRows Then
            While RegEntero.Read()
                ' Values are added positionally, so this order must match the grid's column order;
                ' Fum passes through Pub_Muestra_Fecha with 0.
                Grid.Rows.Add(RegEntero.Item("Id"), RegEntero.Item("d_codigo"), Trim(RegEntero.Item("d_pais")), Trim(RegEntero.Item("d_estado")), Trim(RegEntero.Item("d_mnpio")), RegEntero.Item("d_tipo_asenta"), RegEntero.Item("d_asenta"), Trim(RegEntero.Item("id_usuario")), Pub_Muestra_Fecha(RegEntero.Item("Fum"), 0))
                renglon += 1
            End While
        End If

        Text = My.Application.Info.ProductName + " ( " & renglon & " Combos Encontrados)"

        Cursor = Cursors.Default
        RegEntero.Close()
        RegEntero = Nothing
    End Sub

    Private Function EstableceSql(Optional ByVal Id As Integer = 0) As String

        Dim Sql As String = ""
        ' coalesce gives id_usuario and fum non-null defaults, so the Trim and date formatting in
        ' the grid always receive a value.
        Sql = Sql & " select id,d_codigo ,d_pais, d_estado ,d_mnpio,d_tipo_asenta,d_asenta,coalesce(id_usuario,'') id_usuario,coalesce(fum,'1990/01/01') fum "
        Sql = Sql & " From CPostales "
        Sql = Sql & " Where d_codigo <> 0 "
        Sql = Sql & " and estatus = 1"
        Sql = Sql & " And d_pais = @pais "
        Sql = Sql & " And d_estado = @estado "
        Sql = Sql & " And d_mnpio = @mnpio "

        ' A positive Id selects one record by its number appended to the text. Otherwise the
        ' postal-code and settlement filters are substring matches, e.g. "44" in txtCP_C gives
        ' d_codigo like '%44%'.
        If Id > 0 Then
            Sql = Sql & " And id like " & Id
        Else
            If Len(Trim(txtCP_C.Text)) > 0 Then
                Sql = Sql & " And d_codigo like '%' + @cp + '%' "
            End If

            If Len(Trim(TxtFiltro.Text)) > 0 Then
                Sql = Sql & " And d_asenta Like '%' + @filtro + '%' "
            End If
        End If

        Sql = Sql & "Order By d_codigo ,d_estado ,d_mnpio,d_tipo_asenta,d_asenta "
        Return Sql
    End Function

    Private Sub AsignaParametros(ByVal sqlCmd As SqlCommand)
        ' All five parameters are always added, whichever placeholders EstableceSql included.
        ' Country uses the SelectedValue key, matching how inserts store it.
        sqlCmd.Parameters.AddWithValue("@pais", Trim(CStr(cboPaisC.SelectedValue)))
        sqlCmd.Parameters.AddWithValue("@estado", Trim(CboEstadoC.Text))
        sqlCmd.Parameters.AddWithValue("@mnpio", Trim(CboCiudadC.Text))
        sqlCmd.Parameters.AddWithValue("@cp", Trim(txtCP_C.Text))
        sqlCmd.Parameters.AddWithValue("@filtro", Trim(TxtFiltro.Text))
    End Sub

    Public Function TraerDatosServicio() As Boolean
        On Error GoTo L0
        Dim Sql As String

        ' Looks up record iID, still filtered by the current country, state and city. If several
        ' rows match, the last one read fills the fields; the result is True when any row was
        ' found.
        Sql = EstableceSql(iID)

        Dim sqlCmd As New SqlCommand(Sql, Glb_cnnServer)
        AsignaParametros(sqlCmd)
        Dim RegEntero As SqlDataReader = sqlCmd.ExecuteReader()
        TraerDatosServicio = False

        If RegEntero.HasRows Then
            While RegEntero.Read()
                CmbTipoAsenta.Text = Trim(RegEntero.Item("d_tipo_asenta"))
                txtCodigoPostal.Text = RegEntero.Item("d_codigo")
                txtAsentamiento.Text = Trim(RegEntero.Item("d_asenta"))
            End While
            TraerDatosServicio = True
        End If

        RegEntero.Close()
        RegEntero = Nothing
        Exit Function
L0:
        ' The error path closes the reader if it was opened and reports failure through both the
        ' return value and a message.
        If RegEntero IsNot Nothing Then RegEntero.Close()
        RegEntero = Nothing
        TraerDatosServicio = False
        MsgBox(Err().Description, vbOKOnly, "Error (TraerDatosServicio)")
    End Function

    Private Sub CmdCancela_MouseEnter(sender As Object, e As EventArgs) Handles CmdCancela.MouseEnter
        ' BtnCancelar is True while the pointer is over Cancela or Salir and False once it leaves
        ' either.
        BtnCancelar = True
    End Sub

    Private Sub CmdCancela_MouseHover(sender As Object, e As EventArgs) Handles CmdCancela.MouseHover
        BtnCancelar = True
    End Sub

    Private Sub CmdCancela_MouseLeave(sender As Object, e As EventArgs) Handles CmdCancela.MouseLeave
        BtnCancelar = False
    End Sub

    Private Sub CmdSalir_MouseEnter(sender As Object, e As EventArgs) Handles CmdSalir.MouseEnter
        BtnCancelar = True
    End Sub

    Private Sub CmdSalir_MouseHover(sender As Object, e As EventArgs) Handles CmdSalir.MouseHover
        BtnCancelar = True
    End Sub

    Private Sub CmdSalir_MouseLeave(sender As Object, e As EventArgs) Handles CmdSalir.MouseLeave
        BtnCancelar = False
    End Sub

    Private Sub CmdSalir_Click(sender As Object, e As EventArgs) Handles CmdSalir.Click
        ' Clears the data fields before closing the form.
        Reset()
        Me.Close()
    End Sub

    Private Sub Grid_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles Grid.CellContentClick

    End Sub
    ''' <summary>
    ''' Shared, so one iChange value is used by every instance of this form.
    ''' </summary>
    Private Shared iChange As Integer
    Private Sub CboEstadoC_LostFocus(sender As Object, e As EventArgs) Handles CboEstadoC.LostFocus
        If iChange = 1 Then
            If Len(Trim(CboEstadoC.Text)) > 0 Then
                ' Cities are loaded for the country key and the state text; an empty state leaves
                ' the city list as it was.
                pubRellenarCboCiudades(CboCiudadC, cboPaisC.SelectedValue, CboEstadoC.Text, False)
            End If
        End If
    End Sub
    Private Sub cboPaisC_LostFocus(sender As Object, e As EventArgs) Handles cboPaisC.LostFocus
        If iChange = 1 Then
            If Len(Trim(cboPaisC.Text)) > 0 Then
                pubRellenarCboEstados(CboEstadoC, cboPaisC.SelectedValue, False)
            End If
        End If
    End Sub

    Private Sub txtCP_C_LostFocus(sender As Object, e As EventArgs) Handles txtCP_C.LostFocus
        Dim C_PostalC As String()
        If iChange = 1 Then
            If Len(Trim(txtCP_C.Text)) > 0 Then
                ' The lookup returns the state at index 0 and the city at index 1, which are
                ' written as combo text without reloading the city list; cboAsentaC is passed to
                ' it along with the country key and code.
                C_PostalC = GRAL_SP_Cbo_CPostal_Info(cboAsentaC, cboPaisC.SelectedValue, txtCP_C.Text)
                CboEstadoC.Text = C_PostalC(0)
                CboCiudadC.Text = C_PostalC(1)
            End If
        End If
    End Sub

End Class
