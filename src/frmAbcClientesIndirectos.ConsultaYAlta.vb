' Lists, loads and creates indirect clients in the Clientes table through the shared open
' connection Glb_cnnServer, always scoped to the company in Glb_Id_Empresa. EstableceSql turns the
' filter controls into a list query, and RellenaGrid runs it to fill Grid, the progress bar Barra
' and the form caption. TraerDatosCliente reads one client by id and copies its columns into the
' edit controls. InsertaCliente takes a new id from Siguiente_cliente and inserts a row built from
' those same controls. Each query is built as text, and errors are shown in a message box instead
' of being raised.
Imports System.Data.SqlClient

Partial Public Class frmAbcClientesIndirectos
    Inherits System.Windows.Forms.Form

#Region "Main"
    ''' <summary>
    ''' Returns True only when at least one row matches the id, and False when none does or the
    ''' query fails.
    ''' </summary>
    Public Function TraerDatosCliente(ByVal Cliente As String) As Boolean
        On Error GoTo L0
        Dim Sql As String = " Select "
        Sql = Sql & " C.id_cliente,   "
        ' Each COALESCE turns NULL into '' or 0, so the Trim and Val calls below never receive
        ' DBNull for these columns.
        Sql = Sql & " COALESCE(C.cliente,'')cliente,      "
        Sql = Sql & " COALESCE(C.tipo,'')tipo,         "
        Sql = Sql & " COALESCE(C.estatus,'')estatus,      "
        Sql = Sql & " COALESCE(C.nombre,'')nombre,       "
        Sql = Sql & " COALESCE(C.nomcorto,'')nomcorto,     "
        Sql = Sql & " COALESCE(C.direccion,'')direccion,    "
        Sql = Sql & " COALESCE(C.entrecalles,'')entrecalles,  "
        Sql = Sql & " COALESCE(C.colonia,'')colonia,      "
        Sql = Sql & " COALESCE(C.ciudad,'')ciudad,       "
        Sql = Sql & " COALESCE(C.edo,'')edo,          "
        Sql = Sql & " COALESCE(C.pais,'')pais,         "
        Sql = Sql & "COALESCE( C.cpostal,'')cpostal,      "
        ' The Clabenombre column comes back under the alias Clabe and fills txtClabe;
        ' InsertaCliente writes the same column as ClabeNombre.
        Sql = Sql & " COALESCE(C.rfc,'')rfc,    Coalesce(C.Clabenombre,'') as Clabe,      "
        Sql = Sql & " COALESCE(C.telefono,'')telefono,     "
        Sql = Sql & " COALESCE(C.telefono2,'')telefono2,    "
        Sql = Sql & " COALESCE(C.email,'')email,        "
        Sql = Sql & " COALESCE(C.internet,'')internet,     "
        Sql = Sql & " COALESCE(C.fax,'')fax,          "
        Sql = Sql & " coalesce(C.contacto,'')as contacto,     "
        Sql = Sql & " Coalesce(C.Id_Vendedor_1,'')  as Vendedor1 ,Coalesce(C.Id_Vendedor_2,'')  as Vendedor2 ,Coalesce(C.Id_Vendedor_3,'')  as Vendedor3 ,"
        ' Each correlated subquery looks up a seller's name within the same company and yields ''
        ' when the seller id has no match.
        Sql = Sql & " coalesce((select nombre from vendedores v where v.id_empresa=c.id_empresa and  v.id_vendedor=C.Id_Vendedor_1),'')  as NombreVendedor1   ,  "
        Sql = Sql & " coalesce((select nombre from vendedores v where v.id_empresa=c.id_empresa and v.id_vendedor=C.Id_Vendedor_2),'')  as NombreVendedor2   ,  "
        Sql = Sql & " coalesce((select nombre from vendedores v where v.id_empresa=c.id_empresa and v.id_vendedor=C.Id_Vendedor_3),'')  as NombreVendedor3   ,  "
        Sql = Sql & " COALESCE(C.ctactb1,'')ctactb1,      "
        Sql = Sql & " COALESCE(C.ctactb2,'')ctactb2,      "
        ' A NULL modification date is replaced by a fixed default date rather than left empty.
        Sql = Sql & " COALESCE(C.fum,'1990/01/01 00:00:00.000')fum,          "
        Sql = Sql & " COALESCE(C.id_usuario,'')id_usuario,   "
        Sql = Sql & " COALESCE(C.id_precio,0)id_precio, "
        ' Resolves the price-list description from id_precio so the combo box can show text as
        ' well as the id.
        Sql = Sql & " Coalesce((Select Descripcion from VtasListasPrecios P  where P.Id_Empresa=C.Id_Empresa and P.id=C.Id_precio ),'') As NombrePrecio ,"
        Sql = Sql & " Coalesce(C.diarevision,'') as diarevision,C.MetodoDePago,C.NumCtaPago, "
        Sql = Sql & " Coalesce(C.diapago,'') as diapago,Coalesce(C.diaconsulta,'') as DiaConsulta, coalesce( C.plazo ,0) AS plazo ,   "
        Sql = Sql & " coalesce(C.limitecredito,0) as limitecredito "
        Sql = Sql & " From Clientes C "
        Sql = Sql & " Where id_empresa = '" & Glb_Id_Empresa & "'"
        ' Single quotes in the id are doubled so that the value stays inside its SQL string
        ' literal.
        Sql = Sql & " and id_Cliente = '" & Replace(Cliente, "'", "''") & "'"
        Dim cmd As New SqlCommand(Sql, Glb_cnnServer)
        Dim Dr As SqlDataReader = cmd.ExecuteReader
        ' Starts as False and becomes True only inside the read loop.
        TraerDatosCliente = False
        Dim Contador As Integer = 0
        ' If several rows matched, each one overwrites the controls, so the last row read wins,
        ' while Contador counts all of them.
        If Dr.HasRows = True Then
            Do While Dr.Read
                Contador += 1
                txtCliente.Text = Trim(Dr.Item("id_cliente"))
                txtTipoCliente.Text = Trim(Dr.Item("Tipo"))
                cmbEstatus.Text = Trim(Dr.Item("Estatus"))
                txtNombre.Text = Trim(Dr.Item("Nombre"))
                txtNombreCorto.Text = Trim(Dr.Item("Nomcorto"))
                txtDireccion.Text = Trim(Dr.Item("Direccion"))
                txtEntreCalles.Text = Trim(Dr.Item("Entrecalles"))
                txtColonia.Text = Trim(Dr.Item("Colonia"))
                txtCiudad.Text = Trim(Dr.Item("Ciudad"))
                CmbPais.Text = Trim(Dr.Item("Pais"))
                CmbEstado.Text = Trim(Dr.Item("edo"))
                txtCodigoPostal.Text = Trim(Dr.Item("cpostal"))
                TxtRfc.Text = Trim(Dr.Item("Rfc"))
                txtTelefono1.Text = Trim(Dr.Item("telefono"))
                TxtTelefono2.Text = Trim(Dr.Item("telefono2"))
                TxtEmail.Text = Trim(Dr.Item("email"))
                TxtInternet.Text = Trim(Dr.Item("internet"))
                txtFax.Text = Trim(Dr.Item("fax"))
                TxtPlazo.Text = Val(Dr.Item("plazo"))
                ' Shows the credit limit as a currency string with two decimals in the current
                ' culture's format.
                txtLimite.Text = FormatCurrency(Val(Dr.Item("limitecredito")), 2)
                ' SelectedValue is set first and Text after it, so the combo box ends up showing
                ' the description returned by the query.
                CboLista.SelectedValue = IIf(IsDBNull(Dr.Item("id_precio")), 0, Dr.Item("id_precio"))
                CboLista.Text = Dr.Item("NombrePrecio")
                txtClabe.Text = Trim(Dr.Item("Clabe"))
                TxtCuentaContable1.Text = Trim(Dr.Item("ctactb1"))
                TxtCuentaContable2.Text = Trim(Dr.Item("ctactb2"))
                CboVendedor1.Text = Trim(Dr.Item("NombreVendedor1"))
                CboVendedor2.Text = Trim(Dr.Item("NombreVendedor2"))
                ' MetodoDePago, NumCtaPago and these day columns are selected as raw values, so
                ' DBNull is checked or padded with "" before use.
                CboDiaRevision.Text = IIf(IsDBNull(Dr.Item("diarevision")), "", Trim(Dr.Item("diarevision")))
                CboDiaPago.Text = IIf(IsDBNull(Dr.Item("diapago")), "", Trim(Dr.Item("diapago")))
                CboDiaConsulta.Text = IIf(IsDBNull(Dr.Item("diaconsulta")), "", Trim(Dr.Item("diaconsulta")))
                CboMetodoPago.SelectedValue = Dr.Item("MetodoDePago")
                txtCtaBancaria.Text = "" & Dr.Item("NumCtaPago")
                TraerDatosCliente = True
            Loop
        End If
        Dr.Close()
        Dr = Nothing
        ' The caption reports how many rows were read.
        Me.Text = My.Application.Info.ProductName & " (" & Contador & ") Cliente Encontrado "
        Exit Function
' Closes the reader only if it was opened before the error, so the connection can run later
' commands.
L0:
        If Not Dr Is Nothing Then Dr.Close()
        Dr = Nothing
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error (TraerDatosCliente)")
    End Function
    ''' <summary>
    ''' Builds the SELECT for the grid from the filter controls; it does not run it.
    ''' </summary>
    Private Function EstableceSql() As String
        Dim Sql As String = " Select "
        If Len(Trim(cboNRegistros.Text)) > 0 And UCase(Trim(cboNRegistros.Text)) <> "TODOS" Then
            Sql = Sql & "  Top " & Val(cboNRegistros.Text)
        End If
        Sql = Sql & "  C.id_Cliente,"
        Sql = Sql & " C.Nombre,           "
        Sql = Sql & " C.Tipo,             "
        Sql = Sql & " C.Estatus,          "
        ' In SQL Server, joining strings with + gives NULL when any part is NULL, which is why
        ' RellenaGrid adds "" before trimming Dir.
        Sql = Sql & " C.Direccion + ' ' + C.entrecalles + ' ' + C.colonia + ' C.P.'     "
        Sql = Sql & " + C.Cpostal + ' ' + C.Ciudad + ' ' + C.Edo + ' ' + C.pais as Dir ,"
        Sql = Sql & " C.Rfc,              "
        Sql = Sql & " coalesce((select nombre from vendedores v where v.id_empresa=C.Id_Empresa and  v.id_vendedor=C.Id_Vendedor_1),'')  as NombreVendedor1   ,  "
        Sql = Sql & " coalesce((select nombre from vendedores v where v.id_empresa=C.Id_Empresa and  v.id_vendedor=C.Id_Vendedor_2),'')  as NombreVendedor2   ,  "
        Sql = Sql & " coalesce((select nombre from vendedores v where v.id_empresa=C.Id_Empresa and  v.id_vendedor=C.Id_Vendedor_3),'')  as NombreVendedor3   ,  "
        Sql = Sql & " Coalesce (C.limitecredito,0) As LimiteCredito,"
        Sql = Sql & " Coalesce (C.plazo,0) As Plazo , "
        Sql = Sql & " C.fum,              "
        Sql = Sql & " C.id_usuario        "
        Sql = Sql & " From Clientes  C   "
        Sql = Sql & " Where  C.id_empresa='" & Glb_Id_Empresa & "'"
        ' Fixed filters: client id '999999' and rows with status Eliminado are always excluded,
        ' and only rows of type INDIRECTO are listed.
        Sql = Sql & " and  Id_Cliente <> '999999' And Estatus <>'Eliminado' And C.Tipo='INDIRECTO' "

        If Trim(CboEstatusConsulta.Text) <> "TODOS" And Trim(CboEstatusConsulta.Text) <> "TODAS" And Trim(CboEstatusConsulta.Text) <> "" Then
            Sql = Sql & " And Estatus ='" & Replace(Trim(CboEstatusConsulta.Text), "'", "''") & "' "
        End If

        ' The client id filter requires an exact match, not a partial one.
        If Trim(TxtClienteConsulta.Text) <> "" Then
            Sql = Sql & " And id_cliente ='" & Replace(Trim(TxtClienteConsulta.Text), "'", "''") & "' "
        End If

        If Trim(TxtFiltroNombre.Text) <> "" Then
            ' The name text is matched anywhere in Nombre or Rfc; the parentheses keep the OR from
            ' escaping the AND conditions before it.
            Sql = Sql & " And (Nombre Like '%" & Replace(Trim(TxtFiltroNombre.Text), "'", "''") & "%'"
            Sql = Sql & " Or Rfc Like '%" & Replace(Trim(TxtFiltroNombre.Text), "'", "''") & "%')"
        End If

        Sql = Sql & " Order By id_Cliente Asc "

        EstableceSql = Sql
    End Function
    ''' <summary>
    ''' Clears and refills Grid from EstableceSql, colours rows by status and ends with a
    ''' highlighted blank row.
    ''' </summary>
    Private Sub RellenaGrid()
        On Error GoTo L2

        Dim Sql As String = EstableceSql()
        Dim cmd As New SqlCommand(Sql, Glb_cnnServer)
        Dim Dr As SqlDataReader = cmd.ExecuteReader
        Dim Contador As Integer = 0
        Me.Cursor = Cursors.WaitCursor
        Grid.Rows.Clear()
        Barra.Value = 0
        If Dr.HasRows = True Then
            Do While Dr.Read
                ' The total row count is unknown in advance, so Maximum is raised one step before
                ' Value each time and never falls below it. Trace: on the first row Value=0, then
                ' Maximum=1 and Value=1; on the second row Maximum=2 and Value=2.
                Barra.Value = Contador
                ' The 15 values follow the grid's column order; "Contactos" and "Cuentas" are
                ' fixed cell captions, and Fum is formatted as dd/MM/yyyy HH:mm:ss.
                Grid.Rows.Add(Trim(Dr.Item("Id_Cliente")), Trim(Dr.Item("Nombre")), Trim(Dr.Item("Tipo")), Trim(Dr.Item("RFC")), Trim(Dr.Item("Estatus")), "Contactos", "Cuentas", Trim(Dr.Item("NombreVendedor1")), Trim(Dr.Item("NombreVendedor2")), Trim(Dr.Item("NombreVendedor3")), Trim("" & Dr.Item("Dir")), FormatCurrency(Dr.Item("limitecredito"), 2), Val(Dr.Item("Plazo")), Format(Dr.Item("Fum"), "dd/MM/yyyy HH:mm:ss"), Trim(Dr.Item("id_Usuario")))

                Dim Estatus As String = Trim(Dr.Item("Estatus"))

                ' CANCELADO rows are pink, SUSPENDIDO rows are red with yellow text, and any other
                ' status keeps the default style.
                Select Case Estatus
                    Case "CANCELADO"
                        Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightPink
                    Case "SUSPENDIDO"
                        Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Red
                        Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.Yellow
                End Select

                Contador = Contador + 1
                Barra.Maximum = Barra.Value + 1
                Barra.Value = Barra.Value + 1
            Loop
        End If
        Barra.Value = Barra.Maximum

        Me.Cursor = Cursors.Default
        ' A blank yellow row is added after the data even when no client matched.
        Grid.Rows.Add("", "", "", "", "", "", "", "", "", "", "", "", "", "", "")
        Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Yellow

        ' The count excludes the trailing blank row.
        Me.Text = My.Application.Info.ProductName & " (" & Contador & ") Clientes Encontrados "
        Dr.Close()

        Dr = Nothing
        Exit Sub
' Restores the cursor and fills the bar before reporting, so the form is not left in a busy state.
L2:
        If Not Dr Is Nothing Then Dr.Close()
        Dr = Nothing
        Me.Cursor = Cursors.Default
        Barra.Value = Barra.Maximum
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( RellenaGrid )")
    End Sub
    ''' <summary>
    ''' Returns True after the INSERT runs; returns False when no new id is available or any step
    ''' fails.
    ''' </summary>
    Private Function InsertaCliente() As Boolean
        On Error GoTo L0
        Dim Sql As String = ""
        Sql = Sql & " Insert into Clientes ("
        Sql = Sql & " id_empresa,    "
        Sql = Sql & " id_cliente,    "
        Sql = Sql & " cliente,       "
        Sql = Sql & " tipo,          "
        Sql = Sql & " estatus,       "
        Sql = Sql & " nombre,        "
        Sql = Sql & " nomcorto,      "
        Sql = Sql & " direccion,     "
        Sql = Sql & " entrecalles,   "
        Sql = Sql & " colonia,       "
        Sql = Sql & " ciudad,        "
        Sql = Sql & " edo,           "
        Sql = Sql & " pais,          "
        Sql = Sql & " cpostal,       "
        Sql = Sql & " rfc,           "
        Sql = Sql & " telefono,      "
        Sql = Sql & " telefono2,     "
        Sql = Sql & " email,         "
        Sql = Sql & " internet,      "
        Sql = Sql & " fax,           "
        Sql = Sql & " Id_Vendedor_1,        "
        Sql = Sql & " Id_Vendedor_2,        "
        Sql = Sql & " Id_Vendedor_3,        "
        Sql = Sql & " ctactb1,       "
        Sql = Sql & " ctactb2,       "
        Sql = Sql & " id_precio,     "
        Sql = Sql & " plazo,         "
        Sql = Sql & " limitecredito, "
        Sql = Sql & " diaconsulta,   "
        Sql = Sql & " diarevision,   "
        Sql = Sql & " diapago,"
        Sql = Sql & " ClabeNombre,"
        Sql = Sql & " fum,           "
        Sql = Sql & " id_usuario)    "
        Sql = Sql & " Values ("

        ' The new id is written into txtCliente before the INSERT, so the form shows it even if
        ' the insert later fails.
        Dim Cliente As String = Siguiente_cliente()
        If Cliente.Trim.Length <= 0 Then : Return False : End If
        txtCliente.Text = Cliente
        Sql = Sql & "'" & Glb_Id_Empresa & "',                                 "
        Sql = Sql & "'" & Cliente & "',                                 "
        ' The cliente column gets the id as an integer, e.g. "000123" becomes 123; an id that is
        ' not numeric raises an error, which leads to the handler.
        Sql = Sql & "'" & CInt(Cliente) & "',                           "
        ' Mid(...,1,n) cuts each value to n characters, e.g. a 75-character name keeps only its
        ' first 60.
        Sql = Sql & "'" & Replace(Mid(Trim(txtTipoCliente.Text), 1, 10), "'", "''") & "',          "
        Sql = Sql & "'" & Replace(Mid(Trim(cmbEstatus.Text), 1, 10), "'", "''") & "',       "
        Sql = Sql & "'" & Replace(Mid(Trim(txtNombre.Text), 1, 60), "'", "''") & "',        "
        Sql = Sql & "'" & Replace(Mid(Trim(txtNombreCorto.Text), 1, 10), "'", "''") & "',   "
        Sql = Sql & "'" & Replace(Mid(Trim(txtDireccion.Text), 1, 100), "'", "''") & "',    "
        Sql = Sql & "'" & Replace(Mid(Trim(txtEntreCalles.Text), 1, 10), "'", "''") & "',   "
        Sql = Sql & "'" & Replace(Mid(Trim(txtColonia.Text), 1, 30), "'", "''") & "',       "
        Sql = Sql & "'" & Replace(Mid(Trim(txtCiudad.Text), 1, 40), "'", "''") & "',        "
        Sql = Sql & "'" & Replace(Mid(Trim(CmbEstado.Text), 1, 20), "'", "''") & "',        "
        Sql = Sql & "'" & Replace(Mid(Trim(CmbPais.Text), 1, 10), "'", "''") & "',          "
        Sql = Sql & "'" & Replace(Mid(Trim(txtCodigoPostal.Text), 1, 6), "'", "''") & "',   "
        Sql = Sql & "'" & Replace(Mid(Trim(TxtRfc.Text), 1, 20), "'", "''") & "',           "
        Sql = Sql & "'" & Replace(Mid(Trim(txtTelefono1.Text), 1, 20), "'", "''") & "',     "
        Sql = Sql & "'" & Replace(Mid(Trim(TxtTelefono2.Text), 1, 20), "'", "''") & "',     "
        Sql = Sql & "'" & Replace(Mid(Trim(TxtEmail.Text), 1, 50), "'", "''") & "',         "
        Sql = Sql & "'" & Replace(Mid(Trim(TxtInternet.Text), 1, 50), "'", "''") & "',      "
        Sql = Sql & "'" & Replace(Mid(Trim(txtFax.Text), 1, 20), "'", "''") & "',           "
        ' All three seller slots start as 'V00' for a new client.
        Sql = Sql & "'V00',       "
        Sql = Sql & "'V00',       "
        Sql = Sql & "'V00',       "
        ' Each account number comes from the company's AfContable template with '@id_cli' replaced
        ' by the numeric id, e.g. '1105-@id_cli' with id 123 gives '1105-123'; if there is no
        ' template row, the column gets NULL.
        Sql = Sql & "(select replace(cuenta,'@id_cli','" & CInt(Cliente) & "') From AfContable A Where A.id_empresa='" & Glb_Id_Empresa & "' and A.Afcontable = 'CLIENTES' And A.Tipo = 'CLICTA1'),"
        Sql = Sql & "(select replace(cuenta,'@id_cli','" & CInt(Cliente) & "') From AfContable A Where A.id_empresa='" & Glb_Id_Empresa & "' and A.Afcontable = 'CLIENTES' And A.Tipo = 'CLICTA2'),"
        ' The price-list id, term and limit are written unquoted as numbers; Val reads only the
        ' leading number, e.g. "30" gives 30, and text that is not a number gives 0.
        Sql = Sql & CboLista.SelectedValue & ","
        Sql = Sql & Val(TxtPlazo.Text) & ","
        Sql = Sql & Val(txtLimite.Text) & ","
        Sql = Sql & "'" & Replace(Mid(Trim(CboDiaConsulta.Text), 1, 12), "'", "''") & "',"
        Sql = Sql & "'" & Replace(Mid(Trim(CboDiaRevision.Text), 1, 12), "'", "''") & "',"
        Sql = Sql & "'" & Replace(Mid(Trim(CboDiaPago.Text), 1, 12), "'", "''") & "',"
        Sql = Sql & "'" & Replace(Trim(txtClabe.Text), "'", "''") & "',"
        ' The modification date is always today's date in yyyy/MM/dd form, not the time of the
        ' call.
        Sql = Sql & "'" & Format(Date.Today, "yyyy/MM/dd") & "',"
        Sql = Sql & "'" & Trim(Glb_Usuario) & "')    "
        Dim cmd As New SqlCommand(Sql, Glb_cnnServer)
        cmd.ExecuteNonQuery()
        Return True
' Any failure, including one raised by Siguiente_cliente or CInt, comes here and returns False
' after the message.
L0:
        InsertaCliente = False
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error ( InsertaCliente )")
    End Function
#End Region

#Region "Diseñador"
#End Region

End Class
