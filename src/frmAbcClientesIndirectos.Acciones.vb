' Runs the actions of the indirect-client catalog form. Each button puts a mode number in
' AccionClientes: 1 new, 2 modify, 3 view, 4 delete, 5 credits. It then switches the form's
' controls and tabs, and cmdAceptar_Click checks the fields and calls InsertaCliente or
' ModificaCliente. Deleting only marks the row, and it needs both a supervisor permission dialog
' and zero rows in Cli_Edocta. Clicks on grid cells open related dialogs, chosen by column name.
' Tab changes are gated by iSelectTab, which ResetTABS sets so that SStab_Selecting lets only
' programmatic selections through.
Imports System.Data.SqlClient

Partial Public Class frmAbcClientesIndirectos
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Updates the Clientes row that matches Glb_Id_Empresa and the trimmed txtCliente text, using
    ''' the values in the form's controls. Any runtime error jumps to Errtrap, which returns False
    ''' and shows the error text. Success returns True before that label is reached.
    ''' </summary>
    Private Function ModificaCliente(ByVal Cliente As Integer) As Boolean

        On Error GoTo Errtrap
        Dim Sql As String
        Dim cmdPRM As New SqlCommand
        Sql = " "
        Sql = Sql & " Update Clientes Set "
        Sql = Sql & " tipo          = @tipo,         "
        Sql = Sql & " nombre        = @nombre,      "
        Sql = Sql & " nomcorto      = @nomcorto,  "
        Sql = Sql & " direccion     = @direccion,   "
        Sql = Sql & " entrecalles   = @entrecalles, "
        Sql = Sql & " colonia       = @colonia,      "
        Sql = Sql & " ciudad        = @ciudad,       "
        ' pais is filled from sat.c_Pais using the same code as c_Pais. If the code has no match
        ' there, the subquery yields NULL.
        Sql = Sql & " pais          = (Select P.c_Pais From sat.c_Pais P Where P.c_Pais=@c_Pais),"
        Sql = Sql & " c_Pais        = @c_Pais,"
        Sql = Sql & " edo           = @edo,       "
        Sql = Sql & " cpostal       = @cpostal,  "
        Sql = Sql & " rfc           = @rfc,          "
        Sql = Sql & " telefono      = @telefono,    "
        Sql = Sql & " telefono2     = @telefono2,    "
        Sql = Sql & " email         = @email,        "
        Sql = Sql & " internet      = @internet,     "
        Sql = Sql & " fax           = @fax,          "
        Sql = Sql & " ctactb1       = @ctactb1,"
        Sql = Sql & " ctactb2       = @ctactb2,"
        Sql = Sql & " ClabeNombre = @ClabeNombre,"
        Sql = Sql & " id_precio        = @id_precio,        "
        ' Plazo and limit are written into the SQL text through Val, which reads only the leading
        ' number. For example "30 dias" becomes 30, and empty text becomes 0.
        Sql = Sql & " plazo       = " & Val(TxtPlazo.Text) & ","
        Sql = Sql & " limitecredito       = " & Val(txtLimite.Text) & ","

        Sql = Sql & " diaconsulta   = @diaconsulta,                    "
        Sql = Sql & " diarevision   = @diarevision,                    "
        Sql = Sql & " diapago       = @diapago,                        "
        Sql = Sql & " MetodoDePago = @MetodoDePago,             "
        Sql = Sql & " NumCtaPago = @NumCtaPago,                   "
        ' fum is written as today's date only, as a yyyy/MM/dd literal taken from the client
        ' machine. EliminaCliente uses the server's GetDate() instead.
        Sql = Sql & " fum           = '" & Format(Date.Today, "yyyy/MM/dd") & "',       "
        Sql = Sql & " id_usuario    = @id_usuario"
        Sql = Sql & " Where id_empresa = @id_empresa "
        Sql = Sql & " and id_cliente = @id_cliente "

        cmdPRM = New SqlCommand(Sql, Glb_cnnServer)
        ' Each text is trimmed and then cut to the length used here. For example, a 14-character
        ' short name keeps only its first 10 characters.
        cmdPRM.Parameters.AddWithValue("@tipo", Mid(Trim(txtTipoCliente.Text), 1, 10))
        cmdPRM.Parameters.AddWithValue("@nombre", Mid(Trim(txtNombre.Text), 1, 100))
        cmdPRM.Parameters.AddWithValue("@nomcorto", Mid(Trim(txtNombreCorto.Text), 1, 10))
        cmdPRM.Parameters.AddWithValue("@direccion", Mid(Trim(txtDireccion.Text), 1, 100))
        cmdPRM.Parameters.AddWithValue("@entrecalles", Mid(Trim(txtEntreCalles.Text), 1, 100))
        cmdPRM.Parameters.AddWithValue("@colonia", Mid(Trim(txtColonia.Text), 1, 30))
        cmdPRM.Parameters.AddWithValue("@ciudad", Mid(Trim(txtCiudad.Text), 1, 40))
        ' Concatenating with "" turns a Nothing SelectedValue, when no country is selected, into
        ' an empty string parameter.
        cmdPRM.Parameters.AddWithValue("@c_Pais", "" & CmbPais.SelectedValue)
        cmdPRM.Parameters.AddWithValue("@edo", Mid(Trim(CmbEstado.Text), 1, 20))
        cmdPRM.Parameters.AddWithValue("@cpostal", Mid(Trim(txtCodigoPostal.Text), 1, 6))
        cmdPRM.Parameters.AddWithValue("@rfc", Mid(Trim(TxtRfc.Text), 1, 20))
        cmdPRM.Parameters.AddWithValue("@telefono", Mid(Trim(txtTelefono1.Text), 1, 20))
        cmdPRM.Parameters.AddWithValue("@telefono2", Mid(Trim(TxtTelefono2.Text), 1, 20))
        cmdPRM.Parameters.AddWithValue("@email", Mid(Trim(TxtEmail.Text), 1, 50))
        cmdPRM.Parameters.AddWithValue("@internet", Mid(Trim(TxtInternet.Text), 1, 50))
        cmdPRM.Parameters.AddWithValue("@fax", Mid(Trim(txtFax.Text), 1, 20))
        cmdPRM.Parameters.AddWithValue("@ctactb1", Mid(Trim(TxtCuentaContable1.Text), 1, 20))
        cmdPRM.Parameters.AddWithValue("@ctactb2", Mid(Trim(TxtCuentaContable2.Text), 1, 20))
        cmdPRM.Parameters.AddWithValue("@ClabeNombre", Trim(txtClabe.Text))
        cmdPRM.Parameters.AddWithValue("@id_precio", CboLista.SelectedValue)
        ' Day names are stored upper-cased, so "lunes" is saved as "LUNES".
        cmdPRM.Parameters.AddWithValue("@diaconsulta", CboDiaConsulta.Text.Trim.ToUpper)
        cmdPRM.Parameters.AddWithValue("@diarevision", CboDiaRevision.Text.Trim.ToUpper)
        cmdPRM.Parameters.AddWithValue("@diapago", CboDiaPago.Text.Trim.ToUpper)
        cmdPRM.Parameters.AddWithValue("@MetodoDePago", "" & CboMetodoPago.SelectedValue)
        cmdPRM.Parameters.AddWithValue("@NumCtaPago", txtCtaBancaria.Text.Trim)
        cmdPRM.Parameters.AddWithValue("@id_usuario", "" & Glb_Usuario)
        cmdPRM.Parameters.AddWithValue("@id_empresa", Trim(Glb_Id_Empresa))
        cmdPRM.Parameters.AddWithValue("@id_cliente", Trim(txtCliente.Text))
        cmdPRM.ExecuteNonQuery()
        Return True

' Reached only through On Error when a statement above fails. The normal path leaves through
' Return True.
Errtrap:
        ModificaCliente = False
        MsgBox(Err.Description, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error ( ModificaCliente )")
    End Function

    ''' <summary>
    ''' Marks the client as deleted rather than removing the row. It sets estatus to ELIMINADO and
    ''' records the server time and the current user. It returns False and shows the error text if
    ''' the update throws.
    ''' </summary>
    Private Function EliminaCliente(ByVal Cliente As String) As Boolean
        On Error GoTo Errtrap
        Dim Sql As String
        Dim cmdPRM As New SqlCommand
        Sql = ""
        Sql = Sql & " Update  Clientes Set estatus='ELIMINADO',fum=GetDate(),Id_Usuario=@Id_Usuario"
        Sql = Sql & " Where Id_Empresa =@Id_Empresa and Id_Cliente = @Id_Cliente"
        cmdPRM = New SqlCommand(Sql, Glb_cnnServer)
        cmdPRM.Parameters.AddWithValue("@Id_Usuario", "" & Glb_Usuario)
        cmdPRM.Parameters.AddWithValue("@Id_Empresa", "" & Glb_Id_Empresa)
        cmdPRM.Parameters.AddWithValue("@Id_Cliente", "" & Cliente)
        cmdPRM.ExecuteNonQuery()
        Return True
Errtrap:
        EliminaCliente = False
        MsgBox(Err.Description, , "Error ( EliminaCliente )")
    End Function

    ''' <summary>
    ''' Counts the client's rows in Cli_Edocta for the current company. It returns True only when
    ''' the count is zero. Otherwise it shows the count in a message and returns False.
    ''' </summary>
    Private Function SePuedeEliminar(ByVal Cliente As String) As Boolean
        Dim bPasa As Boolean
        bPasa = False
        Dim cmdCAT As SqlCommand
        Dim Sql As String
        Dim Registros As Int64

        Sql = ""
        Sql = Sql & " Select Count (*) As Registros  "
        Sql = Sql & " From Cli_Edocta Where Id_Empresa = @Id_Empresa and Id_Cliente = @Id_Cliente"
        cmdCAT = New SqlCommand(Sql, Glb_cnnServer)
        cmdCAT.Parameters.AddWithValue("@Id_Empresa", Trim(Glb_Id_Empresa))
        cmdCAT.Parameters.AddWithValue("@Id_Cliente", Trim(Cliente))
        ' ExecuteScalar returns an Object, which is converted implicitly to Int64 for the
        ' comparison below.
        Registros = cmdCAT.ExecuteScalar

        If Registros >= 1 Then
            bPasa = False
            MsgBox("No se puede eliminar el cliente, tiene " & Registros & " en la tabla de 'Cli_Edocta'.", vbCritical + vbOKOnly, Me.Text)
        Else
            bPasa = True
        End If
        Return bPasa
    End Function

    ''' <summary>
    ''' Sets AccionClientes before calling ResetTABS, because ResetTABS reads the mode to decide
    ''' which tab to show. Mode 1 shows the General tab.
    ''' </summary>
    Private Sub cmdNuevo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdNuevo.Click
        AccionClientes = 1 'ACCION_ALTA
        DesActivaAcciones()
        ActivaOpciones()
        ActivaControles()
        Reset()
        ResetTABS()
        ' Runs after Reset, so the new record starts with the first state and the first status in
        ' their lists.
        CmbEstado.SelectedIndex = 0
        cmbEstatus.SelectedIndex = 0
        Me.Text = My.Application.Info.ProductName & " ( Registrar Nuevo Cliente )"

    End Sub

    ''' <summary>
    ''' Loads the selected client through TraerDatosCliente and opens it for editing. txtCliente is
    ''' locked because ModificaCliente finds the row by that text. cmdSalir stays disabled until
    ''' cmdAceptar_Click or cmdCancela_Click enables it again.
    ''' </summary>
    Private Sub cmdModificar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdModificar.Click
        If Grid.Rows.Count < 1 Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", vbOKOnly + vbInformation, "Celda Invalida")
            Exit Sub
        End If

        AccionClientes = 2 'ACCION_MODIFICACION
        ' CodCliente is a form-level field read from the ColIdCliente cell of the row that holds
        ' the current cell. The delete and view handlers reuse it.
        CodCliente = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColIdCliente").Value.ToString
        If TraerDatosCliente(CodCliente) = True Then
            ActivaControles()
            txtCliente.Enabled = False
            ResetTABS()
            ActivaOpciones()
            DesActivaAcciones()
            Me.Text = My.Application.Info.ProductName & " ( Modificar Informacion del Cliente )"
            cmdSalir.Enabled = False
        Else
            MsgBox("El Cliente : " & Trim(CodCliente) & " No Ha Sido Localizado, Refresca Los Datos", vbOKOnly + vbCritical, "Proveedor no Localizado")
        End If

    End Sub

    ''' <summary>
    ''' Same flow as modify, except that DesActivaControles makes the loaded data read-only. The
    ''' exit button stays enabled.
    ''' </summary>
    Private Sub cmdConsultar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdConsultar.Click
        If Grid.Rows.Count <= 1 Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", vbOKOnly + vbInformation, "Celda Invalida")
            Exit Sub
        End If

        AccionClientes = 3 'ACCION_CONSULTA
        CodCliente = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColIdCliente").Value.ToString
        If TraerDatosCliente(CodCliente) = True Then
            DesActivaControles()
            ResetTABS()
            ActivaOpciones()
            DesActivaAcciones()
            Me.Text = My.Application.Info.ProductName & " ( Consultando Cliente )"
        Else
            MsgBox("El Cliente : " & Trim(CodCliente) & " No Ha Sido Localizado, Refresca Los Datos", vbOKOnly + vbCritical, "Proveedor no Localizado")
        End If

    End Sub

    ''' <summary>
    ''' Deletion order: user confirmation, then the supervisor dialog with permission
    ''' ELIMINA_CLIENTE, then SePuedeEliminar, then EliminaCliente. Any refusal along the way stops
    ''' the deletion.
    ''' </summary>
    Private Sub cmdEliminar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdEliminar.Click
        If Grid.Rows.Count < 1 Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", vbOKOnly + vbInformation, "Celda Invalida")
            Exit Sub
        End If

        AccionClientes = 4 'ACCION_ELIMINACION
        CodCliente = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColIdCliente").Value.ToString

        If MsgBox("Deseas Eliminar El Cliente ?", vbQuestion + vbYesNo, "Confirmar") = vbYes Then
            frmSupervisor.txtPermisoAutorizacion.Text = "ELIMINA_CLIENTE"
            frmSupervisor.ShowDialog()
            If Supervisor = "SI" Then

                ' Supervisor is set back to "NO" at once, so the next protected action needs a new
                ' approval.
                Supervisor = "NO"
                ' When the client has Cli_Edocta rows, the user sees SePuedeEliminar's count
                ' message and then this cancellation message.
                If SePuedeEliminar(Trim(CodCliente)) = False Then
                    MsgBox("No Se puede Eliminar El Cliente :" & Trim(txtCliente.Text) & " " & txtNombre.Text.Trim.ToUpper & " ?", vbInformation + vbOKOnly, "Accion Cancelada")
                    Exit Sub
                Else
                    If EliminaCliente(Trim(CodCliente)) = True Then
                        MsgBox("El Cliente Se Elimino Correctamente", vbInformation + vbOKOnly, "Cliente Eliminado")
                    End If
                End If
            Else
                MsgBox("No Tienes Permiso de Eliminar Cliente", vbOKOnly + vbCritical, "Permiso Denegado")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Confirms the new or modify mode. In modes 1 and 2 it first checks the required fields in
    ''' order and stops at the first empty one. An empty RFC is the exception: after the message it
    ''' is filled with a fixed value and saving goes on.
    ''' </summary>
    Private Sub cmdAceptar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdAceptar.Click

        'inicializamos algunos controles 
        If AccionClientes = 1 Or AccionClientes = 2 Then
            If txtLimite.Text.Trim.Length <= 0 Then
                FormatCurrency(0, 2)
            End If
            If TxtPlazo.Text.Trim.Length <= 0 Then
                ' An empty plazo becomes "0", so Val in ModificaCliente writes 0.
                TxtPlazo.Text = 0
            End If
        End If


        If AccionClientes = 1 Or AccionClientes = 2 Then
            If Len(Trim(txtNombre.Text)) <= 0 Then
                MsgBox("El Campo Nombre es obligatorio  ", vbInformation + vbOKOnly, "Informacion incompleta ")
                Exit Sub
            End If
            If Len(Trim(TxtRfc.Text)) <= 0 Then
                MsgBox("El Campo Rfc es obligatorio  ", vbInformation + vbOKOnly, "Informacion incompleta ")
                ' Execution does not stop here, so a record with no RFC is saved with this fixed
                ' value.
                TxtRfc.Text = "XAXX010101000"
            End If
            If Len(Trim(txtDireccion.Text)) <= 0 Then
                MsgBox("El Campo Direccion es obligatorio  ", vbInformation + vbOKOnly, "Informacion incompleta ")
                Exit Sub
            End If
            If Len(Trim(txtColonia.Text)) <= 0 Then
                MsgBox("El Campo Colonia es obligatorio  ", vbInformation + vbOKOnly, "Informacion incompleta ")
                Exit Sub
            End If
            If Len(Trim(txtCodigoPostal.Text)) <= 0 Then
                MsgBox("El Campo CPostal es obligatorio  ", vbInformation + vbOKOnly, "Informacion incompleta ")
                Exit Sub
            End If
            If Len(Trim(txtCiudad.Text)) <= 0 Then
                MsgBox("El Campo Ciudad es obligatorio  ", vbInformation + vbOKOnly, "Informacion incompleta ")
                Exit Sub
            End If
            If Len(Trim(CmbEstado.Text)) <= 0 Then
                MsgBox("El Campo Estado es obligatorio  ", vbInformation + vbOKOnly, "Informacion incompleta ")
                Exit Sub
            End If
            If Len(RTrim(txtCodigoPostal.Text)) <= 0 Then
                MsgBox("El Codigo Postal es Obligatorio", vbCritical + vbOKOnly, "Codigo Postal Incorrecto")
                txtCodigoPostal.Focus()
                Exit Sub
            End If

            If Len(Trim(CmbPais.Text)) <= 0 Then
                MsgBox("El Campo Pais es obligatorio  ", vbInformation + vbOKOnly, "Informacion incompleta ")
                Exit Sub
            End If
        End If

        ' Mode 1 inserts, and mode 2 asks for confirmation before it updates. If the user answers
        ' No to that question, the code still falls through to the reset below, so the unsaved
        ' edits are dropped.
        Select Case AccionClientes
            Case 1 'ACCION_ALTA
                If InsertaCliente() = True Then
                    MsgBox("El Cliente : " & Trim(txtNombre.Text) & " se registro correctamente", vbInformation + vbOKOnly, "Cliente registrado correctamente")
                Else
                    Exit Sub
                End If

            Case 2 'ACCION_MODIFICACION
                If MsgBox("Desea guardar los cambios del cliente : " & Trim(txtCliente.Text) & " " & UCase(txtNombre.Text) & " ?", vbQuestion + vbYesNo, "Confirmar") = vbYes Then
                    If ModificaCliente(Trim(txtCliente.Text)) = True Then
                        MsgBox("El cliente : " & Trim(txtCliente.Text) & " fue modificado Correctamente", vbInformation + vbOKOnly, "Cliente modificado correctamente")
                    Else
                        Exit Sub
                    End If
                End If

            Case 3 'ACCION_CONSULTA
            ' Mode 4 has no work here, because deletion is finished inside cmdEliminar_Click.
            Case 4
                ' el evento de baja se realiza desde el evento click de la opcion ("Eliminar") del catalogo

            Case 5
        End Select

        ' This runs after a successful insert or update, or for any other action, so the fields
        ' are cleared and the grid reloaded. A failed insert or update keeps the entered fields.
        Reset()
        ActivaAcciones()
        DesActivaOpciones()
        ' The mode returns to Ninguno before ResetTABS, so ResetTABS selects TabIndice.
        ' RellenaGrid then reloads the list so it shows the saved data.
        AccionClientes = NetEnum.AccionFormulario.Ninguno
        ResetTABS()
        RellenaGrid()
        cmdSalir.Enabled = True
        Me.Text = My.Application.Info.ProductName & " Catalogo de Clientes "
    End Sub


    ''' <summary>
    ''' Reloads the grid with no change of mode.
    ''' </summary>
    Private Sub cmdRefrescar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdRefrescar.Click
        RellenaGrid()
    End Sub

    ''' <summary>
    ''' Drops whatever is being edited and restores browse mode. It does not reload the grid. The
    ''' "Accion Cancelada" message appears for modes 1, 2 and 4 to 7. View mode 3 and no mode at all
    ''' cancel silently.
    ''' </summary>
    Private Sub cmdCancela_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCancela.Click

        Select Case AccionClientes
            Case 1, 2, 4 To 7
                MsgBox("Accion Cancelada", vbExclamation + vbOKOnly, "Cancelar")
        End Select

        Reset()
        ActivaAcciones()
        DesActivaOpciones()
        AccionClientes = NetEnum.AccionFormulario.Ninguno
        ResetTABS()
        cmdSalir.Enabled = True
        Me.Text = My.Application.Info.ProductName & " Catalogo de Clientes "
    End Sub

    Private Sub cmdSalir_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Selects the whole text on focus, so typing replaces the client code.
    ''' </summary>
    Private Sub TxtClienteConsulta_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles TxtClienteConsulta.GotFocus
        TxtClienteConsulta.SelectionStart = 0
        TxtClienteConsulta.SelectionLength = Len(TxtClienteConsulta.Text)
    End Sub

    ''' <summary>
    ''' On leaving the field, an empty code clears the name. Otherwise the name is looked up and
    ''' Glb_NombreCliente is shown. On Error Resume Next means a failing lookup still runs the next
    ''' line, which shows whatever Glb_NombreCliente already holds.
    ''' </summary>
    Private Sub TxtClienteConsulta_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles TxtClienteConsulta.LostFocus
        On Error Resume Next
        If TxtClienteConsulta.Text.Trim.Length <= 0 Then
            txtNombreClienteConsulta.Text = ""
        Else
            CLI_SP_TraerDatosxCliente(Trim(TxtClienteConsulta.Text))
            txtNombreClienteConsulta.Text = Glb_NombreCliente
        End If
    End Sub

    Private Sub TxtFiltroNombre_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles TxtFiltroNombre.GotFocus
        TxtFiltroNombre.SelectionStart = 0
        TxtFiltroNombre.SelectionLength = Len(TxtFiltroNombre.Text)
    End Sub

    ''' <summary>
    ''' Sets iSelectTab to 1 just before each SelectTab call, because SStab_Selecting cancels any
    ''' change made without that flag. Modes 1 to 4 go to General, and Ninguno goes to TabIndice.
    ''' Any other mode, such as 5, leaves the current tab unchanged.
    ''' </summary>
    Sub ResetTABS()
        If AccionClientes = 1 Or AccionClientes = 2 Or AccionClientes = 3 Or AccionClientes = 4 Then
            iSelectTab = 1
            SStab.SelectTab(General)
        Else
            If AccionClientes = NetEnum.AccionFormulario.Ninguno Then
                iSelectTab = 1
                SStab.SelectTab(TabIndice)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Asks first, then hands the grid to Exporta_a_Excel with the wait cursor shown until it
    ''' returns.
    ''' </summary>
    Private Sub BtnExporta_a_Excel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnExporta_a_Excel.Click
        If MsgBox("Deseas exportar la informacion mostrada en el Grid a Microsoft Excel", vbQuestion + vbYesNo, "Exportar a Excel") = vbYes Then
            Me.Cursor = Cursors.WaitCursor
            Exporta_a_Excel(Grid)
            Me.Cursor = Cursors.Default
        End If

    End Sub

    ''' <summary>
    ''' Chooses an action from the name of the clicked column: contacts, credits, bank accounts,
    ''' status change or salesperson assignment. Contacts, credits and agent columns are compared in
    ''' upper case. ColCtasBank and ColEstatus must match exactly. The client code and name come
    ''' from the current row.
    ''' </summary>
    Private Sub Grid_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.CellContentClick
        Dim CodCliente As String
        Dim NombreCliente As String
        CodCliente = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColIdCliente").Value
        NombreCliente = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColNombre").Value

        If Grid.Rows.Count > 0 Then
            If Trim(UCase(Grid.Columns(Grid.CurrentCell.ColumnIndex).Name)) = "COLCONTACTOS" Then
                ' frmContactos opens fixed to this client. Its client fields and search button are
                ' disabled so the client cannot be changed there.
                frmContactos.txtIdClienteConsulta.Text = CodCliente
                frmContactos.txtNomClienteConsulta.Text = NombreCliente
                frmContactos.txtIdClienteConsulta.Enabled = False
                frmContactos.txtNomClienteConsulta.Enabled = False
                frmContactos.BtnBuscaClienteConsulta.Enabled = False
                frmContactos.StartPosition = FormStartPosition.CenterScreen
                frmContactos.MaximizeBox = False
                frmContactos.MinimizeBox = False
                frmContactos.ShowDialog()
            End If

            If Trim(UCase(Grid.Columns(Grid.CurrentCell.ColumnIndex).Name)) = "COLCREDITO" Then
                ' Mode 5 makes ResetTABS leave the tab as it is, and ActivaAccionesCreditos
                ' enables the credit-related controls.
                AccionClientes = 5 'ACCION_CONSULTA DE CREDITOS DEL CLIENTE
                DesActivaAcciones()
                ActivaOpciones()
                ActivaAccionesCreditos()
                Me.Text = My.Application.Info.ProductName & " ( Limite de Creditos Clientes )"
                ResetTABS()
            End If

            If Grid.Columns(Grid.CurrentCell.ColumnIndex).Name = "ColCtasBank" Then
                frmAbcCtasBancariasCli.txtId_Cliente.Text = CodCliente
                frmAbcCtasBancariasCli.ShowDialog()
            End If

            If Grid.Columns(Grid.CurrentCell.ColumnIndex).Name = "ColEstatus" Then
                ' The status dialog receives the row's current status, code and name before it
                ' opens.
                FrmCambiaEstatusCliente.lblEstatusActual.Text = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColEstatus").Value
                FrmCambiaEstatusCliente.TxtClienteConsulta.Text = CodCliente
                FrmCambiaEstatusCliente.txtNombre.Text = NombreCliente
                FrmCambiaEstatusCliente.ShowDialog()
            End If

            ' Assigning a salesperson needs supervisor permission ASIGNA_VENDEDOR. txtOpcVendedor
            ' tells the dialog which agent slot to fill: COLAGENTE1 gives 1, COLAGENTE2 gives 2,
            ' COLAGENTE3 gives 3. The grid is reloaded afterwards to show the assignment.
            If UCase(Grid.Columns(Grid.CurrentCell.ColumnIndex).Name) = "COLAGENTE1" Or UCase(Grid.Columns(Grid.CurrentCell.ColumnIndex).Name) = "COLAGENTE2" Or UCase(Grid.Columns(Grid.CurrentCell.ColumnIndex).Name) = "COLAGENTE3" Then
                frmSupervisor.txtPermisoAutorizacion.Text = "ASIGNA_VENDEDOR"
                frmSupervisor.ShowDialog()
                If Supervisor = "SI" Then
                    Supervisor = "NO"
                    FrmSelAsignaVendedor.txtCliente.Text = CodCliente
                    FrmSelAsignaVendedor.txtNombre.Text = NombreCliente
                    If Trim(UCase(Grid.Columns(Grid.CurrentCell.ColumnIndex).Name)) = "COLAGENTE1" Then
                        FrmSelAsignaVendedor.txtOpcVendedor.Text = 1

                    ElseIf Trim(UCase(Grid.Columns(Grid.CurrentCell.ColumnIndex).Name)) = "COLAGENTE2" Then
                        FrmSelAsignaVendedor.txtOpcVendedor.Text = 2
                    Else
                        FrmSelAsignaVendedor.txtOpcVendedor.Text = 3
                    End If

                    FrmSelAsignaVendedor.ShowDialog()
                    RellenaGrid()
                Else
                    MsgBox("No Tienes Permiso de Asignar Vendedores ", vbOKOnly + vbCritical, "Permiso Denegado")
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the client picker limited to type INDIRECTO, then copies Glb_IdCliente into the code
    ''' box and shows Glb_NombreCliente. Errors are ignored, and focus moves to the refresh button.
    ''' </summary>
    Private Sub BtnBuscaProv_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnBuscaProv.Click
        On Error Resume Next
        frmSelCliente.txtTipoCliente.Text = "INDIRECTO"
        frmSelCliente.ShowDialog()
        TxtClienteConsulta.Text = Glb_IdCliente
        CLI_SP_TraerDatosxCliente(Trim(TxtClienteConsulta.Text))
        txtNombreClienteConsulta.Text = Glb_NombreCliente
        cmdRefrescar.Focus()

    End Sub

    ''' <summary>
    ''' Blocks every tab change unless iSelectTab is 1, which means the user cannot switch tabs by
    ''' clicking. The flag is cleared as soon as one change passes, so each SelectTab call in
    ''' ResetTABS admits exactly one selection.
    ''' </summary>
    Private Sub SStab_Selecting(ByVal sender As Object, ByVal e As TabControlCancelEventArgs) Handles SStab.Selecting
        If iSelectTab = 1 Then
            e.Cancel = False
            iSelectTab = 0
        Else
            e.Cancel = True
        End If
    End Sub

    Private Sub btnCtaBancaria_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCtaBancaria.Click
        ' This acts only when AccionClientes is 2. Otherwise the click does nothing.
        If AccionClientes = 2 Then
            ' The picker gets the current client code. The account it leaves in Glb_CliCtaBancaria
            ' goes into txtCtaBancaria, and ModificaCliente saves that as NumCtaPago.
            FrmSelCliCtasBancarias.txtId_Cliente.Text = txtCliente.Text.Trim
            FrmSelCliCtasBancarias.ShowDialog()
            txtCtaBancaria.Text = Glb_CliCtaBancaria
        End If
    End Sub

    ''' <summary>
    ''' Removes hyphens from a non-empty RFC and trims it. For example "ABC-010101-XY1" becomes
    ''' "ABC010101XY1". Empty text is left as it is, so cmdAceptar_Click can still see that it is
    ''' blank.
    ''' </summary>
    Private Sub TxtRfc_LostFocus(sender As Object, e As EventArgs) Handles TxtRfc.LostFocus
        If Len(Trim(TxtRfc.Text)) > 0 Then
            TxtRfc.Text = Replace(TxtRfc.Text, "-", "")
            TxtRfc.Text = Trim(TxtRfc.Text)
        End If
    End Sub

End Class
