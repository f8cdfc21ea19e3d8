' Maintains the rows of the XmlTablas table, where each row is a table name, a value, a
' description and the user who saved it. The consultation tab lists rows in a grid, filtered by
' the table chosen in CmbTablaConsulta. The capture tab is used to add, edit, view or delete one
' row. Each action button records its mode in AccionTablas, loads the selected row where needed
' and switches the controls and tab. CmdAceptar or CmdCancela then acts on that mode, restores the
' consultation state and reloads the grid. Every query runs on the shared connection
' Glb_cnnServer.
Imports System.Data.SqlClient

Public Class frmAbcTablas

    ''' <summary>
    ''' TablaParametro and ClaveParametro take the table and value of the selected grid row, and are
    ''' only passed to TraerDatosParametro. CmdAceptar later reads the key back from CmbTabla and
    ''' TxtValor instead.
    ''' </summary>
    Dim TablaParametro As String
    Dim ClaveParametro As String

    ' Codificacion del Campo AccionTablas Para Saber En que Modalidad se Opera
    '1 Nuevo | 2 Modificar | 3 Consultar | 4 Baja | 5 Imprimir

    Dim AccionTablas As Integer

    ''' <summary>
    ''' Sets only the font; the grid's columns, including ColTabla and ColValor used by the action
    ''' buttons, are defined outside this code.
    ''' </summary>
    Private Sub FormateaGrid()
        Grid.DefaultCellStyle.Font = New Font("Arial", 8.25, FontStyle.Regular)
    End Sub

    ''' <summary>
    ''' The three capture fields are enabled or disabled together; Modificar then disables the key
    ''' fields one by one after calling this.
    ''' </summary>
    Private Sub ActivaControles()
        CmbTabla.Enabled = True
        TxtValor.Enabled = True
        TxtDescripcion.Enabled = True
    End Sub

    Private Sub DesActivaControles()
        CmbTabla.Enabled = False
        TxtValor.Enabled = False
        TxtDescripcion.Enabled = False
    End Sub

    ''' <summary>
    ''' The action buttons and the Aceptar/Cancela pair are always toggled in opposite pairs, so
    ''' that only one set is usable at a time.
    ''' </summary>
    Private Sub ActivaAcciones()
        cmdNuevo.Enabled = True
        cmdModificar.Enabled = True
        cmdConsultar.Enabled = True
        cmdEliminar.Enabled = True
    End Sub

    Private Sub ActivaOpciones()
        CmdAceptar.Enabled = True
        CmdCancela.Enabled = True
    End Sub

    Private Sub DesActivaAcciones()
        cmdNuevo.Enabled = False
        cmdModificar.Enabled = False
        cmdConsultar.Enabled = False
        cmdEliminar.Enabled = False
    End Sub

    Private Sub DesActivaOpciones()
        CmdAceptar.Enabled = False
        CmdCancela.Enabled = False
    End Sub

    ''' <summary>
    ''' Clears the capture fields but leaves AccionTablas unchanged, so a later Aceptar or Cancela
    ''' still sees the last mode.
    ''' </summary>
    Private Sub Reset()
        CmbTabla.Text = ""
        TxtValor.Text = ""
        TxtDescripcion.Text = ""
        ' Shows the current user, which is the owner that new rows are saved under;
        ' InsertaParametro reads Glb_Usuario directly, not this box.
        txtIdUsuario.Text = Trim(Glb_Usuario)
    End Sub

    Private Sub cmdRefrescar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CmdRefrescar.Click
        RellenaGrid()
    End Sub

    Private Function EstableceSql(ByVal Tabla As String) As String
        Dim Sql As String = ""
        Sql = Sql & " Select Tabla, "
        Sql = Sql & " Valor,        "
        Sql = Sql & " Descripcion,  "
        Sql = Sql & " Id_Usuario    "
        Sql = Sql & " From XmlTablas    "
        ' Starts the Where clause with an always-present condition so the optional filter can be
        ' joined with "And"; rows with an empty table name are never listed.
        Sql = Sql & " Where Tabla <> ''"

        If Trim(Tabla) <> "TODOS" And Trim(Tabla) <> "TODAS" Then
            If Len(Trim(Tabla)) >= 1 And Trim(Tabla) <> "" Then
                Sql = Sql & " And Tabla = @Tabla "
            End If
        End If
        ' Sorting by table and then value keeps each table's entries grouped in the grid.
        Sql = Sql & "Order By Tabla Asc ,Valor Asc  "

        EstableceSql = Sql
    End Function

    ''' <summary>
    ''' Reloads the grid from the database using the filter chosen in CmbTablaConsulta. It also
    ''' shows the row count in the title and appends a yellow blank row at the end.
    ''' </summary>
    Private Sub RellenaGrid()
        On Error GoTo L0

        Dim Sql As String
        Dim Contador As Integer

        Sql = EstableceSql(Trim(CmbTablaConsulta.Text))

        Dim Cmm As New SqlCommand(Sql, Glb_cnnServer)
        ' The parameter is added even when the filter is not in the SQL, so the same command works
        ' for both cases.
        Cmm.Parameters.AddWithValue("@Tabla", Trim(CmbTablaConsulta.Text))
        Dim Rs As SqlDataReader

        Rs = Cmm.ExecuteReader

        Me.Cursor = Cursors.WaitCursor

        ' Clearing before reading means a failed query still leaves an empty grid rather than
        ' stale rows.
        Grid.Rows.Clear()
        If Rs.HasRows Then
            Do While Rs.Read
                Grid.Rows.Add(Trim(Rs.Item("Tabla")),
                              Trim(Rs.Item("Valor")),
                              Trim(Rs.Item("Descripcion"))) ' The grid has no user column: .NET drops a value past the last column, Mono throws
                ' Counts the loaded rows, excluding the blank row added below. Example: 3 records
                ' give "( 3 Parametros Encontrados )".
                Contador = Contador + 1
            Loop
        End If

        Text = My.Application.Info.ProductName & " ( " & Contador & " Parametros Encontrados ) "
        Me.Cursor = Cursors.Default

        ' The grid then always ends with one blank yellow row. The action buttons reject this last
        ' row and a grid holding only it, so a grid with 3 records has rows 0 to 3 and row 3 is
        ' refused.
        Grid.Rows.Add("")
        Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Yellow

        Rs.Close()
        Rs = Nothing

        Exit Sub
L0:
        ' On a failure the cursor is restored and the reader closed so the shared connection can
        ' run the next command.
        Me.Cursor = Cursors.Default
        If Rs IsNot Nothing Then Rs.Close()
        Rs = Nothing
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( RellenaGrid )")
    End Sub

    ''' <summary>
    ''' Action buttons are adjusted by EvaluarAcciones only when the profile is "INCLUYENTE". The
    ''' grid is not filled here; it is filled by Refrescar or after Aceptar/Cancela.
    ''' </summary>
    Private Sub frmAbcDepartamentos_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        If UCase(Trim(Glb_TipoPerfil)) = "INCLUYENTE" Then
            Call EvaluarAcciones(Me.Name, cmdNuevo, cmdModificar, cmdConsultar, cmdEliminar)
        End If

        FormateaGrid()
        CargaTablasParametros(CmbTabla, False)
        CargaTablasParametros(CmbTablaConsulta, True)
        ' A blank consultation combo is moved to its first item, so EstableceSql later gets an
        ' actual choice.
        If Len(Trim(CmbTablaConsulta.Text)) <= 0 Then
            CmbTablaConsulta.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Stacks the tab control below the action frame and the grid below the query frame. Example: a
    ''' height of 600 with an 80-high action frame gives a tab of 490, and a 60-high query frame
    ''' gives a grid of 400.
    ''' </summary>
    Private Sub frmAbcDepartamentos_SizeChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.SizeChanged
        ' Any error from these size assignments is ignored so resizing never stops the form.
        On Error Resume Next
        SSTab.Height = Me.Height - FrameAcciones.Height - 30
        Grid.Height = SSTab.Height - FrameConsultas.Height - 30
    End Sub

    ''' <summary>
    ''' Loads one row into the capture controls and returns True if at least one row matched.
    ''' Matching needs the table, the value and the current user, so a listed row saved by another
    ''' user is not found and the caller shows "no localizado". If several rows match, the last one
    ''' read stays in the controls.
    ''' </summary>
    Public Function TraerDatosParametro(ByVal Tabla As String, ByVal Clave As String) As Boolean
        On Error GoTo L0
        Dim Sql As String = ""
        Sql = Sql & " Select Tabla, "
        Sql = Sql & " Valor,        "
        Sql = Sql & " Descripcion , "
        Sql = Sql & " id_Usuario    "
        Sql = Sql & " From  XmlTablas  "
        Sql = Sql & " Where Tabla    = @Tabla        "
        Sql = Sql & " And Valor      = @Valor        "
        Sql = Sql & " And id_Usuario = @IdUsuario  "

        Dim Cmm As New SqlCommand(Sql, Glb_cnnServer)
        Cmm.Parameters.AddWithValue("@Tabla", Trim(Tabla))
        Cmm.Parameters.AddWithValue("@Valor", Trim(Clave))
        Cmm.Parameters.AddWithValue("@IdUsuario", Trim(Glb_Usuario))
        Dim Rs As SqlDataReader
        Rs = Cmm.ExecuteReader

        ' False is set before reading so that an empty result returns False without going through
        ' the error path.
        TraerDatosParametro = False

        Dim ContReg As Integer = 0

        If Rs.HasRows Then
            Do While Rs.Read
                ContReg = ContReg + 1
                CmbTabla.Text = Trim(Rs.Item("Tabla"))
                TxtValor.Text = Trim(Rs.Item("Valor"))
                TxtDescripcion.Text = Trim(Rs.Item("Descripcion"))
                txtIdUsuario.Text = Trim(Rs.Item("Id_Usuario"))
            Loop

            TraerDatosParametro = True
        End If
        Rs.Close()
        Rs = Nothing

        Exit Function
L0:
        If Rs IsNot Nothing Then Rs.Close()
        Rs = Nothing
        TraerDatosParametro = False
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( TraerDatosParametro )")
    End Function

    ''' <summary>
    ''' Saves the capture fields as a new row owned by the current user. On any failure it shows the
    ''' error and returns False, so CmdAceptar keeps the capture tab open for correction.
    ''' </summary>
    Private Function InsertaParametro() As Boolean
        On Error GoTo L0
        Dim Sql As String = ""
        Sql = Sql & " Insert into XmlTablas (  "
        Sql = Sql & " Tabla,                "
        Sql = Sql & " Valor,                "
        Sql = Sql & " descripcion,          "
        Sql = Sql & " id_Usuario )          "
        Sql = Sql & " Values (              "
        Sql = Sql & " @Tabla,        "
        Sql = Sql & " @Valor,        "
        Sql = Sql & " @Descripcion,  "
        Sql = Sql & " @IdUsuario)          "

        Dim Cmm As New SqlCommand(Sql, Glb_cnnServer)
        Cmm.Parameters.AddWithValue("@Tabla", Trim(CmbTabla.Text))
        Cmm.Parameters.AddWithValue("@Valor", Trim(TxtValor.Text))
        Cmm.Parameters.AddWithValue("@Descripcion", Trim(TxtDescripcion.Text))
        Cmm.Parameters.AddWithValue("@IdUsuario", Trim(Glb_Usuario))
        Cmm.ExecuteNonQuery()

        InsertaParametro = True

        Exit Function
L0:
        InsertaParametro = False
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error ( InsertaParametro )")
    End Function

    ''' <summary>
    ''' Updates only the description. The table and value are the key in the Where clause, which is
    ''' why Modificar locks those two fields; only rows of the current user are affected.
    ''' </summary>
    Private Function ModificaParametro(ByVal Tabla As String, ByVal Clave As String) As Boolean
        On Error GoTo L0
        Dim Sql As String = ""
        Sql = Sql & " Update XmlTablas  "
        Sql = Sql & " Set Descripcion   = @Descripcion   "
        Sql = Sql & " Where Tabla       = @Tabla         "
        Sql = Sql & " And Valor         = @Valor         "
        Sql = Sql & " And id_Usuario    = @IdUsuario   "

        Dim Cmm As New SqlCommand(Sql, Glb_cnnServer)
        Cmm.Parameters.AddWithValue("@Descripcion", Trim(TxtDescripcion.Text))
        Cmm.Parameters.AddWithValue("@Tabla", Trim(Tabla))
        Cmm.Parameters.AddWithValue("@Valor", Trim(Clave))
        Cmm.Parameters.AddWithValue("@IdUsuario", Trim(Glb_Usuario))
        Cmm.ExecuteNonQuery()

        ModificaParametro = True

        Exit Function
L0:
        ModificaParametro = False
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error ( ModificaParametro )")
    End Function

    ''' <summary>
    ''' Deletes the row with the given table, value and current user. A key that matches nothing
    ''' runs without error and still returns True.
    ''' </summary>
    Private Function EliminaParametro(ByVal Tabla As String, ByVal Clave As String) As Boolean
        On Error GoTo L0
        Dim Sql As String = ""
        Sql = Sql & " Delete XmlTablas "
        Sql = Sql & " Where  Tabla      = @Tabla         "
        Sql = Sql & " And    Valor      = @Valor         "
        Sql = Sql & " And   id_Usuario  = @IdUsuario   "

        Dim Cmm As New SqlCommand(Sql, Glb_cnnServer)
        Cmm.Parameters.AddWithValue("@Tabla", Trim(Tabla))
        Cmm.Parameters.AddWithValue("@Valor", Trim(Clave))
        Cmm.Parameters.AddWithValue("@IdUsuario", Trim(Glb_Usuario))
        Cmm.ExecuteNonQuery()

        EliminaParametro = True

        Exit Function
L0:
        EliminaParametro = False
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( EliminaParametro )")
    End Function

    ''' <summary>
    ''' Opens the capture tab with empty fields for a new row, keeping the Aceptar/Cancela pair as
    ''' the only active buttons.
    ''' </summary>
    Private Sub cmdNuevo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdNuevo.Click
        '1 Nuevo | 2 Modificar | 3 Consultar | 4 baja | 5 Imprimir

        AccionTablas = 1

        DesActivaAcciones()
        ActivaOpciones()
        ActivaControles()

        Reset()
        SSTab.SelectedTab = TabCaptura

        If Trim(CmbTablaConsulta.Text) <> "TODOS" And Trim(CmbTablaConsulta.Text) <> "TODAS" Then
            If Len(Trim(CmbTablaConsulta.Text)) >= 1 Then
                CmbTabla.Text = CmbTablaConsulta.Text
            End If
        End If
        CmbTabla.Focus()
        Text = My.Application.Info.ProductName & " ( Nuevo Parametro ) "
    End Sub

    ''' <summary>
    ''' Loads the selected row for editing; only the description stays editable.
    ''' </summary>
    Private Sub cmdModificar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdModificar.Click
        '1 Nuevo | 2 Modificar | 3 Consultar | 4 baja | 5 Imprimir

        If Grid.Rows.Count <= 1 OrElse Grid.CurrentCell.RowIndex = Grid.Rows.Count - 1 Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", MsgBoxStyle.Information, "Celda Invalida")
            Exit Sub
        End If

        AccionTablas = 2

        ' ToString on the cell value needs a non-empty row, which the blank-row check above
        ' ensures.
        TablaParametro = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColTabla").Value.ToString
        ClaveParametro = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColValor").Value.ToString

        If TraerDatosParametro(Trim(TablaParametro), Trim(ClaveParametro)) Then
            ActivaControles()
            ActivaOpciones()
            DesActivaAcciones()

            ' The key fields are locked after ActivaControles enabled them, because Aceptar uses
            ' their text as the Where key of the update.
            TxtValor.Enabled = False
            CmbTabla.Enabled = False

            SSTab.SelectedTab = TabCaptura
            Text = My.Application.Info.ProductName & " ( Modificar Parametro ) "
        Else
            MsgBox("El Parametro Seleccionado No Se Localizo, Refresca Datos e Intenta de Nuevo", MsgBoxStyle.Critical, "Parametro no Localizado")
        End If
    End Sub

    ''' <summary>
    ''' Shows the selected row read-only; Aceptar and Cancela both just return to the grid in this
    ''' mode.
    ''' </summary>
    Private Sub cmdConsultar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdConsultar.Click
        '1 Nuevo | 2 Modificar | 3 Consultar | 4 baja | 5 Imprimir

        If Grid.Rows.Count <= 1 OrElse Grid.CurrentCell.RowIndex = Grid.Rows.Count - 1 Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", MsgBoxStyle.Information, "Celda Invalida")
            Exit Sub
        End If

        AccionTablas = 3
        TablaParametro = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColTabla").Value.ToString
        ClaveParametro = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColValor").Value.ToString

        If TraerDatosParametro(Trim(TablaParametro), Trim(ClaveParametro)) Then
            DesActivaControles()
            ActivaOpciones()
            DesActivaAcciones()

            SSTab.SelectedTab = TabCaptura
            Text = My.Application.Info.ProductName & " ( Consultando Parametros )"
        Else
            MsgBox("El Parametro Seleccionado No Se Localizo, Refresca Los Datos e Intenta de Nuevo", MsgBoxStyle.Critical, "Parametro no Localizado")
        End If
    End Sub

    ''' <summary>
    ''' Loads the selected row read-only; the actual delete happens in CmdAceptar after supervisor
    ''' approval and confirmation.
    ''' </summary>
    Private Sub cmdEliminar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdEliminar.Click
        '1 Nuevo | 2 Modificar | 3 Consultar | 4 baja | 5 Imprimir

        If Grid.Rows.Count <= 1 OrElse Grid.CurrentCell.RowIndex = Grid.Rows.Count - 1 Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", MsgBoxStyle.Information, "Celda Invalida")
            Exit Sub
        End If

        AccionTablas = 4

        TablaParametro = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColTabla").Value.ToString
        ClaveParametro = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColValor").Value.ToString

        If TraerDatosParametro(Trim(TablaParametro), Trim(ClaveParametro)) Then
            DesActivaControles()
            ActivaOpciones()
            DesActivaAcciones()

            SSTab.SelectedTab = TabCaptura
            Text = My.Application.Info.ProductName & " ( Eliminar Parametro )"
        Else
            MsgBox("El Departamento Seleccionado No Se Localizo, Refresca Los Datos e Intenta de Nuevo", MsgBoxStyle.Critical, "Parametro no Localizado")
        End If
    End Sub

    ''' <summary>
    ''' Completes the pending action according to AccionTablas. The title is then reset and the grid
    ''' reloaded, except when supervisor permission is denied, which exits early.
    ''' </summary>
    Private Sub CmdAceptar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CmdAceptar.Click
        '1 Nuevo | 2 Modificar | 3 Consultar | 4 baja | 5 Imprimir

        If Len(Trim(TxtValor.Text)) < 1 Then
            ' The value check runs for every mode. In modes 2 to 4, TxtValor was already filled
            ' from the database.
            MsgBox("El Valor del Departamento es Obligatorio, Verifica ", MsgBoxStyle.Critical, "Falta Valor Parametro")
            Exit Sub
        End If
        Select Case AccionTablas
            Case 1
                ' On a failed insert, update or delete the capture state is kept; only the grid
                ' and the title are refreshed.
                If InsertaParametro() Then
                    MsgBox("El Parametro Con Clave : " & Trim(TxtValor.Text) & " Se Registro Correctamente", MsgBoxStyle.Information, "Parametro Registrado")
                    Reset()
                    SSTab.SelectedTab = TabConsulta
                    ActivaAcciones()
                    DesActivaOpciones()
                End If
            Case 2
                If ModificaParametro(Trim(CmbTabla.Text), Trim(TxtValor.Text)) Then
                    Reset()
                    SSTab.SelectedTab = TabConsulta
                    ActivaAcciones()
                    DesActivaOpciones()
                End If
            Case 3
                Reset()
                SSTab.SelectedTab = TabConsulta
                ActivaAcciones()
                DesActivaOpciones()
            Case 4
                ' The permission name is put into the supervisor form before it is shown modally.
                ' The global Supervisor is read only after ShowDialog returns.
                frmSupervisor.txtPermisoAutorizacion.Text = "ELIMINAR_PARAMETRO_TB"
                frmSupervisor.ShowDialog()
                If Supervisor = "NO" Then
                    MsgBox("No Tienes Permiso de Realizar Esta Operacion (Eliminar Parametros de Tablas) ", MsgBoxStyle.Critical, "Permiso Denegado")
                    Exit Sub
                End If
                If MsgBox("Deseas Eliminar El Parametro : " & Trim(TxtValor.Text) & " de la Tabla : " & Trim(CmbTabla.Text) & " ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Confirmar") = MsgBoxResult.Yes Then
                    If EliminaParametro(Trim(CmbTabla.Text), Trim(TxtValor.Text)) Then
                        MsgBox("El Parametro Se Elimino Correctamente", MsgBoxStyle.Information, "Parametro Eliminado")
                        Reset()
                        SSTab.SelectedTab = TabConsulta
                        ActivaAcciones()
                        DesActivaOpciones()
                    End If
                End If
        End Select
        Text = My.Application.Info.ProductName
        RellenaGrid()
    End Sub

    ''' <summary>
    ''' Leaves any capture mode and returns to the grid. Modes 1, 2 and 4 also show "Accion
    ''' Cancelada", and mode 3 returns silently. If AccionTablas is still 0 no branch runs, but the
    ''' title and grid are still reset.
    ''' </summary>
    Private Sub CmdCancela_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CmdCancela.Click
        Select Case AccionTablas
            Case 1, 2, 4, 5, 6, 7
                MsgBox("Accion Cancelada", MsgBoxStyle.Exclamation, "Cancelar")
                Reset()
                SSTab.SelectedTab = TabConsulta
                ActivaAcciones()
                DesActivaOpciones()
                DesActivaControles()
            Case 3
                Reset()
                SSTab.SelectedTab = TabConsulta
                ActivaAcciones()
                DesActivaOpciones()
                DesActivaControles()
        End Select
        Text = My.Application.Info.ProductName
        RellenaGrid()
    End Sub

    ''' <summary>
    ''' Clears the fields before closing; the grid is not reloaded.
    ''' </summary>
    Private Sub CmdSalir_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CmdSalir.Click
        Reset()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Highlights the description box through pubResalta each time it gets focus.
    ''' </summary>
    Private Sub TxtNombre_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles TxtDescripcion.GotFocus
        Call pubResalta(TxtDescripcion)
    End Sub

    Private Sub BtnReporte_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnReporte.Click
    End Sub

End Class
