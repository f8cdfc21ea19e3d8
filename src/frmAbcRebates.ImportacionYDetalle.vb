' Imports a rebate contract from an Excel workbook, stores it, and displays stored rebate
' contracts with their articles, branch/client setup, authorizations, applied invoices and totals.
' The import runs CargarExcel, then ImportaExcel, then CargarRebate, which walks the chosen sheet
' row by row and fills form-level fields (contract number, name, dates, type) plus the
' dtRebatesDet and dtRebatesConfig tables. Once the Excel objects are released, those tables and
' fields go to Conexiones.RBT_ABC_Rebates. The query side copies the selected dgvRebates row into
' the same fields, and every grid-filling method reads NumeroContrato, so those fields must be set
' before any grid is refreshed.
Imports System.Data.SqlClient
Imports System.Reflection
Imports Microsoft.Office.Interop

Partial Public Class frmAbcRebates
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Parses a sheet laid out in three blocks: a "Nombre Rebate" header, then article lines, then
    ''' a "Sucursal" header with branch lines. It reads the form's xlWorkSheet, so a sheet must
    ''' already be assigned. Both tables are cleared first, so a new import never adds to the rows
    ''' of an earlier one.
    ''' </summary>
    Private Sub CargarRebate()
        dtRebatesDet.Rows.Clear()
        dtRebatesConfig.Rows.Clear()
        '-Declarar variables
        Dim fila As Integer = 1
        Dim FilasVacias As Integer
        Dim Articulo_Prov As String = ""
        Dim Articulo As String = ""
        Dim Descripcion As String = ""
        Dim Cantidad_provedor As Double = 0
        Dim Cantidad_Interno As Double = 0
        Dim Rebate As Decimal = 0
        Dim Sucursal As String
        Dim Empresa As String
        Dim Nombre As String
        ' Primero makes only the first "Nombre Rebate" header count, so a repeated header cannot
        ' overwrite the contract data already read.
        Dim Primero As Boolean = True
        Dim LeyendoArticulos As Boolean = False
        Dim LeyendoSucursales As Boolean = False

        Me.Cursor = Cursors.WaitCursor
        FilasVacias = 0
        While FilasVacias < 5
            ' FilasVacias counts consecutive rows whose first column is blank. Any filled
            ' row resets it, so up to four blank rows between blocks are tolerated and the fifth
            ' ends the read. For example, if the last data is on row 40, rows 41 to 45 are blank
            ' and the loop stops with fila at 46.
            If String.IsNullOrEmpty(Trim(xlWorkSheet.Cells(fila, 1).Value)) Then
                FilasVacias = FilasVacias + 1
            Else
                FilasVacias = 0
                Dim TextoObtenido As String = ""
                TextoObtenido = Trim(xlWorkSheet.Cells(fila, 1).Value.ToString)
                ' The contract data sits on the row below the header, so fila is moved down before
                ' reading. With the header on row 1, the data comes from row 2 and the loop
                ' continues at row 3.
                If TextoObtenido = "Nombre Rebate" And Primero = True Then
                    fila = fila + 1
                    NumeroContrato = Trim(xlWorkSheet.Cells(fila, 2).Value.ToString)
                    NombreContrato = Trim(xlWorkSheet.Cells(fila, 1).Value.ToString)
                    FechaInicio = CDate(Trim(xlWorkSheet.Cells(fila, 3).Value.ToString))
                    FechaFin = CDate(Trim(xlWorkSheet.Cells(fila, 4).Value.ToString))
                    TipoRebate = Trim(xlWorkSheet.Cells(fila, 5).Value.ToString)

                    LeyendoArticulos = True

                    Primero = False
                End If
                '    Articulo_Prov=Column 1,Articulo,Column2  Descripcion Column 3  Cantidad_Prov=Column 4  Cantidad_Interno=Column 5  Rebate=Column 6 
                If IsNumeric(xlWorkSheet.Cells(fila, 4).Value) And LeyendoArticulos = True Then
                    Articulo_Prov = Trim(xlWorkSheet.Cells(fila, 1).Value.ToString)
                    Articulo = Trim(xlWorkSheet.Cells(fila, 2).Value.ToString)
                    Descripcion = Trim(xlWorkSheet.Cells(fila, 3).Value.ToString)
                    Cantidad_provedor = CDbl(Trim(xlWorkSheet.Cells(fila, 4).Value.ToString))
                    Cantidad_Interno = CDbl(Trim(xlWorkSheet.Cells(fila, 5).Value.ToString))
                    Rebate = CDec(Trim(xlWorkSheet.Cells(fila, 6).Value.ToString))

                    RowTemDetalle = dtRebatesDet.NewRow
                    RowTemDetalle.Item("Articulo_Proveedor") = Articulo_Prov
                    RowTemDetalle.Item("Articulo_Interno") = Articulo
                    RowTemDetalle.Item("Descripcion") = Descripcion
                    RowTemDetalle.Item("Cantidad_Proveedor") = Cantidad_provedor
                    RowTemDetalle.Item("Cantidad_Interno") = Cantidad_Interno
                    RowTemDetalle.Item("Rebate") = Rebate

                    dtRebatesDet.Rows.Add(RowTemDetalle)
                End If
                ' Dejamos de acumular Columnas
                If TextoObtenido = "Sucursal" Then
                    LeyendoArticulos = False
                    LeyendoSucursales = True

                    fila = fila + 1
                End If
                ' Once branch mode is on, nothing turns it off, so every later non-blank row until
                ' the five-blank stop is stored as a branch/client line in dtRebatesConfig.
                If LeyendoSucursales = True Then
                    Sucursal = Trim(xlWorkSheet.Cells(fila, 1).Value.ToString)
                    Empresa = Trim(xlWorkSheet.Cells(fila, 2).Value.ToString)
                    Nombre = Trim(xlWorkSheet.Cells(fila, 3).Value.ToString)

                    RowTemDetalle = dtRebatesConfig.NewRow
                    RowTemDetalle.Item("Id_Sucursal") = Sucursal
                    RowTemDetalle.Item("Id_cliente") = Empresa
                    RowTemDetalle.Item("Nombre") = Nombre

                    dtRebatesConfig.Rows.Add(RowTemDetalle)
                End If
            End If
            fila = fila + 1 ' Cambiamos de Fila Para Continuar Leyendo
            'Cerramos El While

        End While
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Returns True when the sheet was read and the Excel objects were released. Any runtime error
    ''' jumps to Salir, which returns False, restores the cursor and shows the error text.
    ''' </summary>
    Private Function ImportaExcel() As Boolean
        On Error GoTo Salir
        '-Asignar la hoja en la que vamos a trabajar
        xlWorkSheet = xlWorkBook.Worksheets(CboNombreHoja.Text)
        '-Seleccionar la hoja en la que vamos a trabajar
        xlWorkSheet.Select()
        CargarRebate()
        'Cerrar Libro
        '-Cerrar y liberar los objetos de excel
        If xlWorkBook IsNot Nothing Then
            ' releaseObject sets xlWorkBook to Nothing, so the matching check in CargarExcel after
            ' a successful import finds nothing left to release.
            releaseObject()
        End If
        Return True
Salir:
        ImportaExcel = False
        Me.Cursor = Cursors.Default
        MsgBox(Err.Description, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Error al leer el Archivo")
    End Function

    ''' <summary>
    ''' Closes the workbook without saving (the first argument is False), quits Excel, then releases
    ''' the sheet, workbook and application COM references one by one. If any step throws, the
    ''' fields are still set to Nothing so later Nothing checks skip a second release.
    ''' </summary>
    Private Sub releaseObject()
        Try
            xlWorkBook.Close(False, Missing.Value, Missing.Value)
            XlApp.Quit()
            '-Debemos liberar por separado cada objeto
            If xlWorkSheet IsNot Nothing Then Runtime.InteropServices.Marshal.ReleaseComObject(xlWorkSheet)
            If xlWorkBook IsNot Nothing Then Runtime.InteropServices.Marshal.ReleaseComObject(xlWorkBook)
            If XlApp IsNot Nothing Then Runtime.InteropServices.Marshal.ReleaseComObject(XlApp)
            xlWorkBook = Nothing
            XlApp = Nothing
            xlWorkSheet = Nothing
        Catch ex As Exception
            xlWorkBook = Nothing
            XlApp = Nothing
            xlWorkSheet = Nothing
        Finally
            ' A forced collection in Finally lets the released COM wrappers be finalized, so the
            ' Excel process can exit even when the Try block failed.
            GC.Collect()
        End Try
    End Sub

    '----------------------------Cargar Excel------------------------------------------

    Private Sub btnArchCargarArchivo_Click(sender As Object, e As EventArgs) Handles btnArchCargarArchivo.Click

        ' Errors raised anywhere inside CargarExcel end up here and are shown with their error
        ' number as the message box title.
        On Error GoTo Salir
        CargarExcel()
        Exit Sub
Salir:
        MsgBox(Err.Description, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, Err.Number)

    End Sub

    ''' <summary>
    ''' Runs the whole import. It picks a file, opens it in a new Excel instance, lists its sheets,
    ''' imports the first one, saves the result through Conexiones.RBT_ABC_Rebates and, when saving
    ''' succeeds, refreshes the rebate list.
    ''' </summary>
    Public Sub CargarExcel()
        Dim Archivo As String
        Archivo = ""
        ' The Excel application is created before the dialog opens, so it exists even when the
        ' user cancels.
        XlApp = New Microsoft.Office.Interop.Excel.Application

        '-Mostrar Cuadro de Dialogo, ( Crear Instancia ())

        Dialogo.Title = "Selecciona Archivo .xlsx Para Importar al Servidor "
        Dialogo.InitialDirectory =
            Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
        Dialogo.ValidateNames = True
        Dialogo.CheckFileExists = True
        Dialogo.CheckPathExists = True
        Dialogo.DefaultExt = ".xlsx"
        Dialogo.FileName = ""
        Dialogo.DefaultExt = ".xlsx"
        Dialogo.Filter = "File Excel 2007-2013 |*.xlsx|File Excel 2000-2003 |*.xls"
        Dialogo.ShowDialog()

        '-Validar si se abrio el archvio
        If Dialogo.FileName <> "" Then
            Archivo = Trim(Dialogo.FileName)
        End If
        ' A cancelled dialog leaves FileName empty, and File.Exists("") is False, so cancelling
        ' returns here without opening anything.
        If System.IO.File.Exists(Archivo) = False Then
            Archivo = ""
            Exit Sub
        End If

        'MANDAMOS ABRIR EL ARCHIVO DE EXCEL----------------
        xlWorkBook = XlApp.Workbooks.Open(Trim(Archivo), False, False)
        XlApp.ScreenUpdating = False

        ' Control ends as 1 when at least one sheet was listed, and stays 0 when the loop found
        ' none.
        Control = 0

        CboNombreHoja.Items.Clear()
        '-Obtener las hojas del libro
        For Each hoja In xlWorkBook.Sheets()
            CboNombreHoja.Items.Add(hoja.name)
            Control = 1
        Next
        CboNombreHoja.SelectedIndex = 0

        '-Si no hubo hojas en el libro entonces avisar y terminar
        If Control = 0 Then
            MsgBox("La hoja especificada : " + Trim(NombreHoja) +
            " no existe en el Archivo de Excel")
            Exit Sub
        End If

        If ImportaExcel() Then
            '-Cerrar y liberar los objetos de excel
            If xlWorkBook IsNot Nothing Then releaseObject()
            ' The contract fields and both tables filled by CargarRebate are sent together, so
            ' their values from this import must not be changed in between.
            Dim CargadoYAlmacenado As Boolean = Conexiones.RBT_ABC_Rebates(NumeroContrato, NombreContrato,
                                 FechaInicio, FechaFin, 1, TipoRebate, dtRebatesDet, dtRebatesConfig)
            If CargadoYAlmacenado = True Then
                RellenadgvRebates()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Order matters here: AsignarDatosRebate must run first because the labels and the three grid
    ''' fills all read the contract fields it sets. If dgvRebates has no rows, it returns early and
    ''' the fields keep their earlier values.
    ''' </summary>
    Public Sub ConsultarRebate()
        AsignarDatosRebate()

        lblArtNumeroContrato.Text = NumeroContrato
        lblArtNombreContrato.Text = NombreContrato
        lblArtTipoRebate.Text = TipoRebate

        ' The dates are joined as text, so they appear in the current culture's date format.
        lblVigenciaInicio.Text = "De " & FechaInicio
        lblVigenciaFin.Text = "A " & FechaFin

        ' Rellenar Grid 
        RellenadgvRebateDetalle()
        'Esto se hara Siempre al Abrir el formulario
        RellenarGridConfiguracionRebate()
        RellenarGridAutorizacion()

        AjustaEtiquetasConsultaRebate() 'Evento Ajuste Entre Etiquetas 
        ResetTABS(1) ' Aqui estamos Ya mostrando la sonsulta

    End Sub

    ''' <summary>
    ''' Opc = 1 gives the list mode, with actions enabled and Salir shown. Any other value disables
    ''' the actions and shows Regresar in place of Salir.
    ''' </summary>
    Public Sub Acciones(ByVal Opc As Integer)
        ' Aqui Harmos que los boton se muestren u ocuclten
        If Opc = 1 Then
            btnArchCargarArchivo.Enabled = True
            btnEliminarRebate.Enabled = True
            btnConsultarArticulos.Enabled = True
            btnDetalle.Enabled = True
            btnFacturas.Enabled = True
            btnRegresar.Visible = False
            btnSalir.Visible = True
        Else
            btnArchCargarArchivo.Enabled = False
            btnEliminarRebate.Enabled = False
            btnConsultarArticulos.Enabled = False
            btnDetalle.Enabled = False
            btnFacturas.Enabled = False
            btnRegresar.Visible = True
            btnSalir.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Copies the contract values from the row holding the current cell into the form fields. The
    ''' dates go through text and CDate, so they are parsed with the current culture.
    ''' </summary>
    Public Sub AsignarDatosRebate()
        'Al dar click mandamos Asignar las Variables
        If (dgvRebates.Rows.Count < 1) Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", MsgBoxStyle.Information, "Celda Invalida")
            Exit Sub
        End If

        NumeroContrato = dgvRebates.Rows(dgvRebates.CurrentCell.RowIndex).Cells("ColRNumContrato").Value.ToString
        NombreContrato = dgvRebates.Rows(dgvRebates.CurrentCell.RowIndex).Cells("ColRNomContrato").Value.ToString
        TipoRebate = dgvRebates.Rows(dgvRebates.CurrentCell.RowIndex).Cells("ColRTipoRebate").Value.ToString
        FechaInicio = CDate(dgvRebates.Rows(dgvRebates.CurrentCell.RowIndex).Cells("ColRFechaInicio").Value.ToString)
        FechaFin = CDate(dgvRebates.Rows(dgvRebates.CurrentCell.RowIndex).Cells("ColRFechaFin").Value.ToString)
        EstatusRebate = dgvRebates.Rows(dgvRebates.CurrentCell.RowIndex).Cells("ColEstatus").Value.ToString

    End Sub

    ''' <summary>
    ''' The form width, minus 20, is split into quarters. Dividing with "/" gives a Double, which
    ''' rounds to even when stored as an Integer: width 1000 gives 245, and width 1002 gives 982 / 4
    ''' = 245.5, which becomes 246.
    ''' </summary>
    Public Sub AjustaEtiquetasConsultaRebate()
        Dim Ancho As Integer
        Ancho = Me.Width
        Ancho = (Ancho - 20) / 4
        panelNumcontrato.Width = Ancho
        PanelNomcontrato.Width = Ancho
        PanelTPRebate.Width = Ancho
    End Sub

    Private Sub btnConsultarArticulos_Click(sender As Object, e As EventArgs) Handles btnConsultarArticulos.Click
        If dgvRebates.Rows.Count > 0 Then
            ConsultarRebate()
        End If

    End Sub

    ''' <summary>
    ''' Lists the invoice lines the contract was applied to and that still have a remaining amount.
    ''' Each value is added by position, so the SELECT column order must match dgvResumenRebate's
    ''' columns.
    ''' </summary>
    Private Sub RellenaAplicaRebate()
        On Error GoTo Salir
        Dim Dr As System.Data.SqlClient.SqlDataReader
        Dim Sql As String
        Dim cmd As SqlCommand
        Sql = ""
        Sql = EstableceSqlAplicaRebate()
        cmd = New SqlCommand(Sql, Glb_cnnServer)
        ' If() turns a Nothing contract number into an empty string, so the parameter always
        ' carries a string value.
        cmd.Parameters.AddWithValue("@NumeroContrato", If(NumeroContrato, String.Empty))
        cmd.Parameters.AddWithValue("@FechaInicio", FechaInicio)
        cmd.Parameters.AddWithValue("@FechaFin", FechaFin)
        Dr = cmd.ExecuteReader
        Me.Cursor = Cursors.WaitCursor
        dgvResumenRebate.Rows.Clear()
        If Dr.HasRows = True Then
            'Agregamos Datos Desde el Select Usando El Datareader
            While Dr.Read
                dgvResumenRebate.Rows.Add(Trim(Dr("id_sucursal")),
                                     Trim(Dr("movimiento")),
                                    Trim(Dr("folio")),
                                    Format(Dr("fecha"), "dd/MM/yyyy"),
                                    Trim(Dr("Cliente")),
                                    Trim(Dr("articulo")),
                                    Trim(Dr("Descripcion")),
                                    Trim(Dr("CantidadFactura")),
                                    Trim(Dr("CantidadAplica")),
                                    Trim(Dr("CantidadRestante")))
            End While
        End If

        Me.Cursor = Cursors.Default
        Dr.Close()
        Dr = Nothing
        Exit Sub
Salir:
        Me.Cursor = Cursors.Default
        ' Dr is only closed when the error happened after ExecuteReader had assigned it.
        If Dr IsNot Nothing Then Dr.Close()
        Dr = Nothing
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( RellenaAplicaRebate )")

    End Sub

    ''' <summary>
    ''' Builds the parameterized query for RellenaAplicaRebate. Its three parameter names must match
    ''' the ones that method adds.
    ''' </summary>
    Private Function EstableceSqlAplicaRebate() As String
        Dim Sql As String
        Sql = ""
        ' Each scalar subquery must return at most one row per client or per article and contract,
        ' otherwise SQL Server raises an error. Only lines with a non-zero remaining amount, and
        ' invoices dated within the contract's period (FechaInicio to FechaFin), are listed.
        Sql = " Select F.id_sucursal,F.movimiento,F.folio,F.fecha,(Select nombre from Clientes C where C.id_cliente=F.id_cliente )'Cliente' " &
            " ,Ar.articulo,(select  Descripcion from rbt.RebatesDet Rd where Rd.articulo=Ar.articulo and Rd.NumeroContrato=Ar.NumeroContrato )'Descripcion'" &
            " ,Ar.CantidadFactura,Ar.CantidadAplica,Ar.CantidadRestante " &
            " From rbt.rbtAplicaRebate Ar " &
            " Join facturas  F on Ar.Factura=F.movimiento " &
            " Where Ar.NumeroContrato = @NumeroContrato and ar.CantidadRestante<>0 " &
            " and F.fecha >= @FechaInicio and F.fecha < DateAdd(day, 1, @FechaFin)" &
            "  order by F.id_sucursal,F.movimiento,F.folio,Ar.articulo "
        Return Sql
    End Function

    Private Sub dgvRebates_CellContentClick(sender As Object, e As DataGridViewCellEventArgs)

    End Sub

    ''' <summary>
    ''' Same split as AjustaEtiquetasConsultaRebate, but it uses the totals panel's width and sizes
    ''' four panels.
    ''' </summary>
    Public Sub AjustaEtiquetasTotal()
        Dim Ancho As Integer
        Ancho = PanelTotales.Width
        Ancho = (Ancho - 20) / 4
        PanelTotNum.Width = Ancho
        PanelTotImporte.Width = Ancho
        PanelTotIVA.Width = Ancho
        PanelTotRbt.Width = Ancho

    End Sub

    ''' <summary>
    ''' Refills dtRebatesConfig with the contract's stored branch/client lines and binds it to
    ''' dgvConfiguracionRebate. This is the same table CargarRebate fills during import, so running
    ''' this replaces any imported lines still in it.
    ''' </summary>
    Public Sub RellenarGridConfiguracionRebate()
        'Limpiar Tabla
        On Error GoTo Salir
        Dim Dr As System.Data.SqlClient.SqlDataReader
        Dim Sql As String
        Dim cmd As SqlCommand
        Sql = ""
        Sql = EstableceSqlConfiguracionRebate()
        cmd = New SqlCommand(Sql, Glb_cnnServer)
        cmd.Parameters.AddWithValue("@NumeroContrato", If(NumeroContrato, String.Empty))
        Dr = cmd.ExecuteReader
        ' The table is cleared only after the query has run. If ExecuteReader fails, the code
        ' jumps to Salir and the old rows stay in place.
        dtRebatesConfig.Rows.Clear()
        Me.Cursor = Cursors.WaitCursor
        If Dr.HasRows = True Then
            'Agregamos Datos Desde el Select Usando El Datareader
            While Dr.Read
                RowTemDetalle = dtRebatesConfig.NewRow
                RowTemDetalle.Item("Id_Sucursal") = Trim(Dr("Id_Sucursal"))
                RowTemDetalle.Item("Id_cliente") = Trim(Dr("Id_cliente"))
                RowTemDetalle.Item("Nombre") = Trim(Dr("Nombre"))
                dtRebatesConfig.Rows.Add(RowTemDetalle)
            End While
        End If
        Me.Cursor = Cursors.Default
        dgvConfiguracionRebate.DataSource = dtRebatesConfig
        Dr.Close()
        Dr = Nothing
        Exit Sub
Salir:
        Me.Cursor = Cursors.Default
        Dr = Nothing
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( RellenarGridConfiguracionRebate )")
    End Sub

    ''' <summary>
    ''' Lists the contract's authorization requests in dgvAutorizaciones. Values are added by
    ''' position, so the grid's column order must match user, authorizer, request date and status.
    ''' </summary>
    Public Sub RellenarGridAutorizacion()
        'Limpiar Tabla
        On Error GoTo Salir
        Dim Dr As System.Data.SqlClient.SqlDataReader
        Dim Sql As String
        Dim cmd As SqlCommand
        Sql = ""
        Sql = EstableceSqlAutorizacionRebate()
        cmd = New SqlCommand(Sql, Glb_cnnServer)
        cmd.Parameters.AddWithValue("@NumeroContrato", If(NumeroContrato, String.Empty))
        Dr = cmd.ExecuteReader
        dgvAutorizaciones.Rows.Clear()
        Me.Cursor = Cursors.WaitCursor
        If Dr.HasRows = True Then
            'Agregamos Datos Desde el Select Usando El Datareader
            While Dr.Read
                dgvAutorizaciones.Rows.Add(Trim(Dr("UsuarioAutoriza")),
                                    Trim(Dr("autoriza")),
                                    Format(Dr("FechaSolcitud"), "dd/MM/yyyy"),
                                    Trim(Dr("EstatusAutorizacion")))
            End While
        End If
        Me.Cursor = Cursors.Default
        Dr.Close()
        Dr = Nothing
        Exit Sub
Salir:
        Me.Cursor = Cursors.Default
        If Dr IsNot Nothing Then Dr.Close()
        Dr = Nothing
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( RellenarGridConfiguracionRebate )")
    End Sub

    Private Function EstableceSqlAutorizacionRebate() As String
        Dim Sql As String
        Sql = ""
        Sql = "select UsuarioAutoriza,autoriza ,FechaSolcitud,EstatusAutorizacion from rbt.RbtAutorizacionesRebate " &
                " where NumeroContrato= @NumeroContrato"
        Return Sql
    End Function

    ''' <summary>
    ''' SELECT * returns every column, but the caller reads only Id_Sucursal, Id_cliente and Nombre
    ''' by name.
    ''' </summary>
    Private Function EstableceSqlConfiguracionRebate() As String
        Dim Sql As String
        Sql = ""
        Sql = "select * from rbt.rbtConfiguracionRebate where NumeroContrato = @NumeroContrato"
        Return Sql
    End Function

    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Fills dgvRebateArticulos with the contract's article lines. No parameters are added to this
    ''' command, so any contract filter has to be part of the text EstableceSqlDetalle returns.
    ''' </summary>
    Public Sub RellenadgvRebateDetalle()
        'Limpiar Tabla
        On Error GoTo Salir
        Dim Dr As System.Data.SqlClient.SqlDataReader
        Dim Sql As String
        Dim cmd As SqlCommand
        Sql = ""
        Sql = EstableceSqlDetalle()
        cmd = New SqlCommand(Sql, Glb_cnnServer)
        Dr = cmd.ExecuteReader
        Me.Cursor = Cursors.WaitCursor
        dgvRebateArticulos.Rows.Clear()
        If Dr.HasRows = True Then
            'Agregamos Datos Desde el Select Usando El Datareader
            While Dr.Read
                ' The eight values are added by position, so their order must match the grid's
                ' columns.
                dgvRebateArticulos.Rows.Add(Trim(Dr("articulo_proveedor")),
                                    Trim(Dr("descripcion")),
                                    Trim(Dr("unidad_proveedor")),
                                    Trim(Dr("cantidad_proveedor")),
                                    Trim(Dr("articulo_interno")),
                                    Trim(Dr("unidad_interno")),
                                    Trim(Dr("cantidad_interno")),
                                    Trim(Dr("rebate")))
            End While
        End If
        Me.Cursor = Cursors.Default
        Dr.Close()
        Dr = Nothing
        Exit Sub
Salir:
        Me.Cursor = Cursors.Default
        If Dr IsNot Nothing Then Dr.Close()
        Dr = Nothing
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( RellenadgvRebates )")
    End Sub

    Private Sub btnConsultaRebateCobrado_Click(sender As Object, e As EventArgs)
        ConsultarRebateParaCobrar()
    End Sub

    ''' <summary>
    ''' Shows the claim totals and the summary and detail tables returned by
    ''' Conexiones.RBT_VerDetalle. The code expects at least three tables: the first has its totals
    ''' in row 0, the second is the summary and the third is the detail.
    ''' </summary>
    Public Sub ConsultarRebateParaCobrar()
        Dim Datos As DataSet
        Datos = Conexiones.RBT_VerDetalle(NumeroContrato)
        Dim Importe As Double = 0
        Dim Iva As Double = 0
        Dim Total As Double = 0
        ' Each total is turned into text and then converted back to Double, so the conversion
        ' follows the current culture.
        Importe = Datos.Tables(0).Rows(0)("Importe").ToString
        Iva = Datos.Tables(0).Rows(0)("Iva").ToString
        Total = Datos.Tables(0).Rows(0)("Total").ToString

        ' "N2" gives two decimals with group separators, so a total of 1234.5 shows as "$
        ' 1,234.50" under an English culture.
        lblTotImporteRebate.Text = "$ " & Importe.ToString("N2")
        lblTotIvaRebate.Text = "$ " & Iva.ToString("N2")
        lblTotTotalRebate.Text = "$ " & Total.ToString("N2")

        ' Unlike RellenaAplicaRebate, which adds rows to dgvResumenRebate by hand, this binds the
        ' grid to the returned table.
        dtRebatesReclamoResumen = Datos.Tables(1)
        dgvResumenRebate.DataSource = dtRebatesReclamoResumen

        dtRebatesReclamoDetalle = Datos.Tables(2)
        dgvDetalleRebates.DataSource = dtRebatesReclamoDetalle

        lblTotRebate.Text = NombreContrato & " " & NumeroContrato

    End Sub

    Private Sub BtnAutorizar_Click(sender As Object, e As EventArgs) Handles BtnAutorizar.Click
        ' Only users holding the "AUTORIZAR_REBATE" permission can authorize. On success the
        ' authorization grid is reloaded so the new request shows up.
        If Conexiones.ChecaPermisoDeUsuario(Glb_Usuario, "AUTORIZAR_REBATE") Then
            Conexiones.RBT_Autoriza_Rebates(NumeroContrato)
            RellenarGridAutorizacion()
        Else
            MsgBox("El Usuario " & Glb_Usuario & " No puede autorizar Rebates. ", MsgBoxStyle.Critical, "Error Autorizacion.")
        End If
    End Sub

    Private Sub dgvRebates_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvRebates.CellDoubleClick
        On Error GoTo Salir
        Dim Iren As Integer
        Iren = e.RowIndex
        ' A RowIndex of -1 means the column header was double-clicked, so no contract row is
        ' involved.
        If Iren < 0 Then
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        'Obtenemos Valores de la DataGridView

        NumeroContrato = dgvRebates.Rows(Iren).Cells("ColRNumContrato").Value
        If (dgvRebates.CurrentCell.RowIndex <= (dgvRebates.Rows.Count - 1)) And dgvRebates.Rows.Count >= 1 Then
            ' Only a double-click on the contract-number column opens the query view.
            ' ConsultarRebate then reads the contract from the row holding the current cell.
            If dgvRebates.Columns(e.ColumnIndex).Name.Trim = "ColRNumContrato" Then
                'Aqui encaso de dar Doble Click, jecutemos la consulta, 
                ConsultarRebate()
            End If
        End If
        Me.Cursor = Cursors.Default

        Exit Sub
Salir:
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error " & Err.Number.ToString)
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btnFinalizarConsulta_Click(sender As Object, e As EventArgs)
        ' All three return handlers make the same ResetTABS(0) call. ConsultarRebate uses
        ' ResetTABS(1).
        ResetTABS(0)
    End Sub

    Private Sub btnRegresarDeTotal_Click(sender As Object, e As EventArgs) Handles btnRegresar.Click
        ResetTABS(0)
    End Sub

    Private Sub btnRegresarDeNotas_Click(sender As Object, e As EventArgs)
        ResetTABS(0)
    End Sub
End Class
