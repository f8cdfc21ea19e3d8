' Maintains the company's list of rebate articles: a grid lists rows of Rbt_Articulos_Rebates for
' the current company, and a side data box adds an article with its supplier code and calculation
' basis or removes the selected one. Loading formats and fills the grid, and refresh and a
' successful delete reload it through RellenaGrid, whose query text comes from EstableceSql. Clave
' holds the article key taken from the grid and must be set before TraerDatos or the delete run.
' AccionConfigArticulos records which action handler last ran. Company and user come from shared
' globals, and each SqlCommand built here uses the connection from Glb_cnnServer.
Imports System.Data.SqlClient
Public Class frmRbtsConfigArticulos
    Dim Clave As String
    Dim AccionConfigArticulos As Integer

    ''' <summary>
    ''' Sets the grid's default cell font to Arial 8.25; any error is shown in a message box instead
    ''' of being raised to the caller.
    ''' </summary>
    Private Sub FormateaGrid()
        On Error GoTo L0
        With Grid
            .DefaultCellStyle.Font = New Font("Arial", 8.25, FontStyle.Regular)
        End With
        Exit Sub
L0:
        MsgBox(Err.Description, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error ( FormateaGrid )")
    End Sub

    Private Sub frmRbtsConfigArticulos_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The profile check trims and ignores case, so " incluyente" also matches; only then are
        ' the add and remove buttons passed to EvaluarAcciones.
        If UCase(Trim(Glb_TipoPerfil)) = "INCLUYENTE" Then

            EvaluarAcciones(Me.Name, BtnAgregar, Nothing, Nothing, BtnQuitar)

        End If

        btnMostrar(CmdRefrescar)
        ' The data box only adds articles, so it opens ready for a new one (the calculation basis
        ' is chosen there).
        Activar(1)

        ' Formatting runs before filling so the rows are drawn with the grid's font from the
        ' start.
        FormateaGrid()
        RellenaGrid()
    End Sub

    Private Sub frmABC_Promos_Sencillas_SizeChanged(sender As Object, e As EventArgs) Handles MyBase.SizeChanged
        ' Errors are ignored so that a resize during form construction, or one giving negative
        ' sizes, cannot stop the form; for example a 600 by 900 tab with a 100-high query frame
        ' and a 250-wide data box gives a 460 by 630 grid, a data box 465 high, and the box placed
        ' at x 640.
        On Error Resume Next
        Grid.Height = SSTab.Height - FrameConsultas.Height - 40
        Grid.Width = SSTab.Width - FrmDatos.Width - 20
        FrmDatos.Height = SSTab.Height - FrameConsultas.Height - 35
        FrmDatos.Location = New Point(SSTab.Width - FrmDatos.Width - 10, 0)
    End Sub

#Region "Activar , DesActivar"
    Private Sub ActivaAcciones()
        CmdRefrescar.Enabled = True
    End Sub

    Private Sub ActivaOpciones()
        FrmDatos.BackColor = Color.Khaki
    End Sub

    Private Sub DesActivaAcciones()
        CmdRefrescar.Enabled = False
    End Sub

    Private Sub DesActivaOpciones()
        FrmDatos.BackColor = Color.LightGray
    End Sub

    Private Sub ActivaControles()
        TxtArticuloDet.Enabled = True
        txtCodigoProveedor.Enabled = True
        CboCalculoPor.Enabled = True
        btnBuscaArtiDet.Enabled = True
    End Sub

    Private Sub DesActivaControles()
        TxtArticuloDet.Enabled = False
        txtCodigoProveedor.Enabled = False
        CboCalculoPor.Enabled = False
        btnBuscaArtiDet.Enabled = False
    End Sub

    ''' <summary>
    ''' Options 1 and 2 both enable the data controls, 3 disables them, and any other value leaves
    ''' them as they are.
    ''' </summary>
    Private Sub Activar(Opcion As Integer)
        Select Case Opcion
            Case 1

                ActivaControles()

            Case 2
                ActivaControles()

            Case 3


                DesActivaControles()


            Case Else

                Exit Sub
        End Select
    End Sub

#End Region

#Region "Mis funciones SQL"

    ''' <summary>
    ''' Loads the row for Clave into the data box and returns True only when a row is found. The
    ''' inner join with Articulos means a rebate row whose article is missing from Articulos counts
    ''' as not found.
    ''' </summary>
    Public Function TraerDatos() As Boolean
        On Error GoTo L0

        Dim Sql As String = ""

        Sql = Sql + " select R.Articulo,R.CodigoProveedor,A.Nombre,R.CalculoPor,A.UnidadVta "
        Sql = Sql + " from rbt_Articulos_Rebates R "
        Sql = Sql + " Inner Join Articulos A on R.Id_Empresa= A.Id_Empresa and R.Articulo=A.Articulo"
        Sql = Sql + " where R.Id_Empresa=@Id_Empresa"
        Sql = Sql + " And R.Articulo=@Articulo     "

        Dim cmd1 As SqlCommand
        Dim rd1 As SqlDataReader

        cmd1 = New SqlCommand(Sql, Glb_cnnServer())
        cmd1.Parameters.AddWithValue("@Id_Empresa", Glb_Id_Empresa & "")
        cmd1.Parameters.AddWithValue("@Articulo", Trim(Clave))
        rd1 = cmd1.ExecuteReader()

        TraerDatos = False
        If rd1.HasRows = False Then Exit Function

        rd1.Read()

        ' Article, supplier code and calculation basis are trimmed; sale unit and name are shown
        ' as stored.
        TxtArticuloDet.Text = Trim(rd1.Item("Articulo"))
        txtUVta.Text = rd1.Item("UnidadVta")
        txtNomArticuloDet.Text = rd1.Item("Nombre")
        txtCodigoProveedor.Text = Trim(rd1.Item("CodigoProveedor"))
        CboCalculoPor.Text = rd1.Item("CalculoPor")
        TraerDatos = True

        rd1.Close()
        rd1 = Nothing

        Exit Function
L0:
        ' On a database error the function keeps its default False, so callers show their
        ' not-found message after this error box.
        rd1 = Nothing
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error (Traer Informacion)")
        Exit Function
    End Function
    ''' <summary>
    ''' Clears the typed fields but leaves CboCalculoPor as chosen, so consecutive additions keep
    ''' the same basis.
    ''' </summary>
    Private Sub Reset()
        TxtArticuloDet.Text = ""
        txtNomArticuloDet.Text = ""
        txtUVta.Text = ""
        txtCodigoProveedor.Text = ""
    End Sub

    Private Sub cmdNuevo_Click(sender As Object, e As EventArgs)
        AccionConfigArticulos = 1
        DesActivaAcciones()
        ActivaOpciones()
        ActivaControles()
        Reset()
        Text = " ( Nuevo Articulo Rebates ) "
        FrameConsultas.Enabled = False
    End Sub
    Private Sub cmdModificar_Click(sender As Object, e As EventArgs)
        If Grid.Rows.Count < 1 Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Celda Invalida")
            Exit Sub
        End If

        AccionConfigArticulos = 2

        ' The key comes from the row of the current cell, not the clicked one, and is stored
        ' untrimmed; TraerDatos trims it when querying.
        Clave = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColArticulo").Value.ToString()

        If TraerDatos() = True Then
            ActivaControles()
            ActivaOpciones()
            DesActivaAcciones()
            ' The article code stays locked while editing because it is the row's key together
            ' with the company.
            TxtArticuloDet.Enabled = False
            FrameConsultas.Enabled = False
            Text = " ( Modificar Articulo ) "
        Else
            MsgBox("El Articulo : " + Trim(Clave) + " No Ha Sido Localizado, Refresca Los Datos", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Registro no Localizado")
        End If
    End Sub
    Private Sub cmdConsultar_Click(sender As Object, e As EventArgs)
        ' This check needs at least two rows, so a grid with a single row is refused here.
        If Grid.Rows.Count <= 1 Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Celda Invalida")
            Exit Sub
        End If
        AccionConfigArticulos = 3

        Clave = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColArticulo").Value.ToString()

        If TraerDatos() = True Then

            DesActivaControles()
            ActivaOpciones()
            DesActivaAcciones()
            FrameConsultas.Enabled = False
            Text = " ( Consultando Registro )"
        Else
            MsgBox("El Articulo : " + Trim(Clave) + " No Ha Sido Localizada, Refresca Los Datos", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Registro no Localizado")
        End If
    End Sub
    Private Sub cmdEliminar_Click(sender As Object, e As EventArgs)
        On Error GoTo L0
        ' Clave is read from the current cell before the row index is checked below.
        If Grid.Rows.Count < 1 Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Celda Invalida")
            Exit Sub
        End If

        AccionConfigArticulos = 4

        Clave = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColArticulo").Value.ToString()

        If Grid.CurrentRow.Index < 0 Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Celda Invalida")
            Exit Sub
        End If

        ' The selected article is deleted from the company's rebate articles. An error goes to L0
        ' and a count of 0 rows reports nothing (-1, a server that does not count, is taken as
        ' done); only a done delete reports success and reloads the grid.
        Dim cmd3 As New SqlCommand(" Delete Rbt_Articulos_Rebates Where Id_Empresa=@Id_Empresa And Articulo=@Articulo", Glb_cnnServer())
        cmd3.Parameters.AddWithValue("@Id_Empresa", Glb_Id_Empresa & "")
        cmd3.Parameters.AddWithValue("@Articulo", Trim(Clave))
        If cmd3.ExecuteNonQuery() <> 0 Then
            MsgBox("El Registro del articulo para rebates se eliminó satisfactoriamente ", MsgBoxStyle.Exclamation, "Atencion")
            RellenaGrid()
        End If

        Exit Sub
L0:
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( Eliminar Registro)")


    End Sub
    Private Sub cmdRefrescar_Click(sender As Object, e As EventArgs) Handles CmdRefrescar.Click
        RellenaGrid()
    End Sub
    ''' <summary>
    ''' Builds the list query; the filter clause is added only when TxtFiltro holds text, and both
    ''' parameter names must match those added in RellenaGrid. A null Fum shows as the server's
    ''' current time and a null user as empty text.
    ''' </summary>
    Private Function EstableceSql() As String
        Dim Sql As String = ""
        Sql = Sql + " Select "
        Sql = Sql + " P.Articulo,    "
        Sql = Sql + " P.Descripcion ,P.CodigoProveedor,  "
        Sql = Sql + " coalesce(P.Id_usuario,'')  As Id_Usuario ,  "
        Sql = Sql + " coalesce(P.Fum,Getdate())  As Fum           "
        Sql = Sql + " From Rbt_Articulos_Rebates P "

        Sql = Sql + " Where id_empresa=@Id_Empresa"
        If Trim(TxtFiltro.Text) <> "" Then
            Sql = Sql + " And (Articulo Like @Filtro"
            Sql = Sql + " or CodigoProveedor Like @Filtro"
            Sql = Sql + " or Descripcion Like @Filtro)"
        End If

        Sql = Sql + " Order By P.Articulo "
        Return Sql
    End Function
    Private Sub RellenaGrid()
        On Error GoTo L0
        Dim sql As String = EstableceSql()
        Dim Conteo As Integer = 0

        Me.Cursor = Cursors.WaitCursor

        ' Rows are cleared before the query runs, so a failing query leaves the grid empty rather
        ' than stale.
        Grid.Rows.Clear()

        Dim cmd As SqlCommand
        Dim rd As SqlDataReader


        cmd = New SqlCommand(sql, Glb_cnnServer())
        cmd.Parameters.AddWithValue("@Id_Empresa", Trim(Glb_Id_Empresa))
        ' The filter is wrapped in wildcards, so "abc" becomes "%abc%" and matches it anywhere in
        ' the article, supplier code or description; with an empty filter this parameter is still
        ' sent but the query does not use it.
        cmd.Parameters.AddWithValue("@Filtro", "%" & Trim(TxtFiltro.Text) & "%")
        rd = cmd.ExecuteReader()
        If rd.HasRows = True Then

            While rd.Read
                ' The seven values must follow the grid's column order; the third and fourth
                ' columns are left empty.
                Grid.Rows.Add(New Object() {Trim(rd("Articulo")),
                                                    Trim(rd("CodigoProveedor")), Nothing, Nothing,
                                                    Trim(rd("Descripcion")),
                                                    Format(rd("fum"), "dd/MM/yyyy HH:mm:ss"),
                                                    Trim(rd("id_usuario"))})
                Conteo = Conteo + 1
            End While

        End If
        Me.Cursor = Cursors.Default

        rd.Close()
        rd = Nothing

        ' The title shows how many rows were loaded, for example " (3) Tipos de Promociones
        ' Sencilla Encontradas " after three rows.
        Text = " (" & Conteo & ") Tipos de Promociones Sencilla Encontradas "
        Exit Sub
L0:
        Me.Cursor = Cursors.Default
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( RellenaGrid )")
    End Sub

    ''' <summary>
    ''' Inserts into Deptos with the current time written inline as yyyy/MM/dd HH:mm:ss and the
    ''' trimmed user as a parameter; returns True when the statement runs, otherwise False after an
    ''' error box.
    ''' </summary>
    Function InsertaPromoSencilla() As Boolean
        On Error GoTo L0

        Dim Sql As String = ""
        Sql = Sql + " Insert Into   "
        Sql = Sql + " Deptos     (  "
        Sql = Sql + " Depto,        "
        Sql = Sql + " Nombre,       "
        Sql = Sql + " fum,          "
        Sql = Sql + " id_usuario )  "
        Sql = Sql + " Values     (  "
        Sql = Sql + "'" + Format(Date.Now, "yyyy/MM/dd HH:mm:ss") + "', "
        Sql = Sql + "@Id_Usuario) "
        Dim cmd3 As New SqlCommand(Sql, Glb_cnnServer())
        cmd3.Parameters.AddWithValue("@Id_Usuario", Trim(Glb_Usuario))
        cmd3.ExecuteNonQuery()

        Return True

L0:
        InsertaPromoSencilla = False
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error ( InsertarDepto )")

    End Function

#End Region

    ''' <summary>
    ''' Runs the same delete on Deptos twice with the trimmed code, returning True when both run and
    ''' False after a message box on any exception.
    ''' </summary>
    Private Function EliminarDepto(ByVal Depto As String) As Boolean
        Try
            Cursor = Cursors.Default
            Dim Sql As String = ""
            Sql = Sql + " Delete Deptos "
            Sql = Sql + " Where Depto         = @Depto"
            Dim cmd3 As New SqlCommand(Sql, Glb_cnnServer())
            cmd3.Parameters.AddWithValue("@Depto", Trim(Depto))
            cmd3.ExecuteNonQuery()

            Dim cmd4 As New SqlCommand(Sql, Glb_cnnServer())
            cmd4.Parameters.AddWithValue("@Depto", Trim(Depto))
            cmd4.ExecuteNonQuery()
            Cursor = Cursors.Default
            Return True
        Catch ex As Exception
            EliminarDepto = False
            MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( EliminarDepto )")
        End Try
    End Function
    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles CmdSalir.Click
        ' The action is reset to 0 before the form closes.
        AccionConfigArticulos = 0
        Me.Close()
    End Sub

    Private Sub Grid_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles Grid.CellDoubleClick
        If Grid.Rows.Count < 1 Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Celda Invalida")
            Exit Sub
        End If
        ' Unlike the action handlers, this stores the key trimmed and upper-cased.
        Clave = Trim(UCase(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColArticulo").Value.ToString()))
    End Sub

    Private Sub txtCantidad_KeyPress(sender As Object, e As KeyPressEventArgs)
        ' The key event is handed to Key_SoloNumeros, which decides whether to accept the
        ' character.
        Key_SoloNumeros(e)
    End Sub

    Private Sub TxtArticuloDet_LostFocus(sender As Object, e As EventArgs) Handles TxtArticuloDet.LostFocus
        ' An empty code skips the lookup, so the name and unit boxes keep their previous text.
        If Len(Trim(TxtArticuloDet.Text)) <= 0 Then Exit Sub
        txtNomArticuloDet.Text = TraeArticulo(TxtArticuloDet.Text, "")
        ' The sale unit is read from Glb_UnidadVtaArticulo after the lookup call has run.
        txtUVta.Text = Glb_UnidadVtaArticulo
    End Sub

    Private Sub btnBuscaArtiDet_Click(sender As Object, e As EventArgs) Handles btnBuscaArtiDet.Click
        ' The selector opens modally, so the name is read from Glb_Articulo only after it closes.
        ' The follow-up lookup then overwrites that name whenever the code box holds text.
        frmSelArticulo.ShowDialog()
        txtNomArticuloDet.Text = Glb_Articulo
        Call TxtArticuloDet_LostFocus(sender, e)
    End Sub

    Private Sub BtnAgregar_Click(sender As Object, e As EventArgs) Handles BtnAgregar.Click
        On Error GoTo L0

        ' The three checks run in order and the first empty field stops the insert with its own
        ' message.
        If TxtArticuloDet.Text.Trim.Length <= 0 Then
            MsgBox("El Codigo Interno no puede estar vacio", MsgBoxStyle.Exclamation, "Operacion Cancelada")
            Return
        End If

        If txtCodigoProveedor.Text.Trim.Length <= 0 Then
            MsgBox("El codigo del proveedor no puede estar vacio", MsgBoxStyle.Exclamation, "Operacion Cancelada")
            Return
        End If

        If CboCalculoPor.Text.Trim.Length <= 0 Then
            MsgBox("Debes especificar como se realizará el calculo ", MsgBoxStyle.Exclamation, "Campos incompletos")
            Return
        End If

        ' Values go in order company, article, supplier code, name, calculation basis, with a
        ' trailing Nothing.
        Dim arrParams() As String = {Glb_Id_Empresa.Trim, TxtArticuloDet.Text.Trim, txtCodigoProveedor.Text.Trim, txtNomArticuloDet.Text.Trim, CboCalculoPor.Text.Trim, Nothing}


        ' Val turns the first returned value into a number; only when it equals 0 is the box
        ' cleared for the next article, and otherwise the typed data stays in place.
        If Val(RBT_SP_Inserta_Articulos_Rbts(arrParams)(0)) = 0 Then
            Reset()
        End If


        Exit Sub
L0:
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( InsertarDetalle)")

    End Sub

    Private Sub BtnQuitar_Click(sender As Object, e As EventArgs) Handles BtnQuitar.Click
        ' Removes the article of the selected row.
        cmdEliminar_Click(sender, e)
    End Sub

End Class
