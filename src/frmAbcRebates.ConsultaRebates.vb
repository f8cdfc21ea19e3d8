' Lists rebate contracts in dgvRebates, filtered by company, by status and optionally by a date,
' and prepares the empty DataTables and column formatting that the form's other grids use. On
' load, the status combo is bound to a code-to-name dictionary where 0 means all statuses. The
' four tables are then created, the grids formatted and the list filled, and the refresh button
' re-runs the fill. RellenadgvRebates takes its SQL from EstableceSql, which reads the combo, the
' period checkbox and the date picker, then runs it on the shared server connection and colours
' each row by its status. Status names travel as text: the combo's display text becomes the SQL
' filter, and the same words choose the row colours.
Partial Public Class frmAbcRebates
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' WithEvents lets methods attach to these buttons' events through Handles clauses.
    ''' </summary>
    Private WithEvents btnFinalizarRebate As Button
    Private WithEvents btnEliminarRebate As Button
    Private WithEvents BtnXML As Button

    ''' <summary>
    ''' Right-aligns the numeric columns of the three grids and gives a few columns, mostly the
    ''' proveedor ones, a WhiteSmoke background with Navy text. Columns are found by their designer
    ''' names, so renaming a grid column without updating the string here makes this method fail
    ''' with an exception during form load.
    ''' </summary>
    Private Sub FormateaGrid()

        'Grid detalle
        dgvRebateArticulos.Columns.Item("Colcantidad_proveedor").DefaultCellStyle.Alignment = _
        DataGridViewContentAlignment.MiddleRight

        dgvRebateArticulos.Columns.Item("Colcantidad_interno").DefaultCellStyle.Alignment = _
       DataGridViewContentAlignment.MiddleRight

        dgvRebateArticulos.Columns.Item("Colporcentaje_rebate").DefaultCellStyle.Alignment = _
      DataGridViewContentAlignment.MiddleRight

        'Formatea color definitivoo
        dgvRebateArticulos.Columns.Item("Colarticulo_proveedor").DefaultCellStyle.BackColor = Color.WhiteSmoke
        dgvRebateArticulos.Columns.Item("Colarticulo_proveedor").DefaultCellStyle.ForeColor = Color.Navy


        'Grid reclamo rebate resumen
        dgvResumenRebate.Columns.Item("ColRRDescto").DefaultCellStyle.Alignment = _
        DataGridViewContentAlignment.MiddleRight

        dgvResumenRebate.Columns.Item("ColRRCantidad").DefaultCellStyle.Alignment = _
       DataGridViewContentAlignment.MiddleRight

        dgvResumenRebate.Columns.Item("ColRRImporte").DefaultCellStyle.Alignment = _
      DataGridViewContentAlignment.MiddleRight

        dgvResumenRebate.Columns.Item("ColRRIVA").DefaultCellStyle.Alignment = _
      DataGridViewContentAlignment.MiddleRight

        dgvResumenRebate.Columns.Item("ColRRTotal").DefaultCellStyle.Alignment = _
      DataGridViewContentAlignment.MiddleRight


        'Grid reclamo rebate detalle
        dgvDetalleRebates.Columns.Item("Cold_dscto_proveedor").DefaultCellStyle.Alignment = _
        DataGridViewContentAlignment.MiddleRight

        dgvDetalleRebates.Columns.Item("Cold_dscto_interno").DefaultCellStyle.Alignment = _
       DataGridViewContentAlignment.MiddleRight

        dgvDetalleRebates.Columns.Item("Cold_facturado").DefaultCellStyle.Alignment = _
      DataGridViewContentAlignment.MiddleRight

        dgvDetalleRebates.Columns.Item("Cold_reclamado").DefaultCellStyle.Alignment = _
      DataGridViewContentAlignment.MiddleRight

        dgvDetalleRebates.Columns.Item("Cold_Importe").DefaultCellStyle.Alignment = _
      DataGridViewContentAlignment.MiddleRight

        dgvDetalleRebates.Columns.Item("Cold_IVA").DefaultCellStyle.Alignment = _
      DataGridViewContentAlignment.MiddleRight

        dgvDetalleRebates.Columns.Item("Cold_Total").DefaultCellStyle.Alignment = _
      DataGridViewContentAlignment.MiddleRight


        'Formatea color definitivoo
        dgvDetalleRebates.Columns.Item("Cold_articulo_proveedor").DefaultCellStyle.BackColor = Color.WhiteSmoke
        dgvDetalleRebates.Columns.Item("Cold_articulo_proveedor").DefaultCellStyle.ForeColor = Color.Navy

        dgvDetalleRebates.Columns.Item("Cold_dscto_proveedor").DefaultCellStyle.BackColor = Color.WhiteSmoke
        dgvDetalleRebates.Columns.Item("Cold_dscto_proveedor").DefaultCellStyle.ForeColor = Color.Navy

        ' Back to dgvRebateArticulos: together with the earlier Colarticulo_proveedor lines, these
        ' put its proveedor quantity, unit and rebate percentage columns in the same WhiteSmoke
        ' and Navy scheme.
        dgvRebateArticulos.Columns.Item("Colcantidad_proveedor").DefaultCellStyle.BackColor = Color.WhiteSmoke
        dgvRebateArticulos.Columns.Item("Colcantidad_proveedor").DefaultCellStyle.ForeColor = Color.Navy

        dgvRebateArticulos.Columns.Item("Colunidad_proveedor").DefaultCellStyle.BackColor = Color.WhiteSmoke
        dgvRebateArticulos.Columns.Item("Colunidad_proveedor").DefaultCellStyle.ForeColor = Color.Navy

        dgvRebateArticulos.Columns.Item("Colporcentaje_rebate").DefaultCellStyle.BackColor = Color.WhiteSmoke
        dgvRebateArticulos.Columns.Item("Colporcentaje_rebate").DefaultCellStyle.ForeColor = Color.Navy

    End Sub

    ''' <summary>
    ''' Creates four empty DataTables and defines their column schemas; no rows are added here.
    ''' Calling it again replaces the form-level tables with new empty instances, so anything still
    ''' bound to the old instances keeps showing them.
    ''' </summary>
    Public Sub Creardtable()

        dtRebatesDet = New DataTable("dtRebatesDet")
        dtRebatesConfig = New DataTable("dtRebatesConfig")
        dtRebatesReclamoResumen = New DataTable("dtRebatesReclamoResumen")
        dtRebatesReclamoDetalle = New DataTable("dtRebatesReclamoDetalle")

        Dim codigo As DataColumn
        codigo = dtRebatesDet.Columns.Add("Articulo_Proveedor", GetType(String))
        codigo = dtRebatesDet.Columns.Add("Articulo_Interno", GetType(String))
        codigo = dtRebatesDet.Columns.Add("Descripcion", GetType(String))
        ' Cantidad_Proveedor holds text, while Cantidad_Interno and Rebate hold Double, so
        ' assigning a non-numeric string to either of those raises an error.
        codigo = dtRebatesDet.Columns.Add("Cantidad_Proveedor", GetType(String))
        codigo = dtRebatesDet.Columns.Add("Cantidad_Interno", GetType(Double))
        codigo = dtRebatesDet.Columns.Add("Rebate", GetType(Double))

        codigo = dtRebatesConfig.Columns.Add("Id_Sucursal", GetType(String))
        codigo = dtRebatesConfig.Columns.Add("Id_cliente", GetType(String))
        codigo = dtRebatesConfig.Columns.Add("Nombre", GetType(String))

        'Tabla para reclamo de rebates resumen
        codigo = dtRebatesReclamoResumen.Columns.Add("articulo", GetType(String))
        codigo = dtRebatesReclamoResumen.Columns.Add("descripcion", GetType(String))
        codigo = dtRebatesReclamoResumen.Columns.Add("dscto", GetType(Decimal))
        codigo = dtRebatesReclamoResumen.Columns.Add("reclamo", GetType(Decimal))
        codigo = dtRebatesReclamoResumen.Columns.Add("importe", GetType(Double))
        codigo = dtRebatesReclamoResumen.Columns.Add("iva", GetType(Double))
        codigo = dtRebatesReclamoResumen.Columns.Add("total", GetType(Double))

        'Tabla para reclamo de rebates detalle
        codigo = dtRebatesReclamoDetalle.Columns.Add("id_sucursal", GetType(String))
        codigo = dtRebatesReclamoDetalle.Columns.Add("cliente", GetType(String))
        codigo = dtRebatesReclamoDetalle.Columns.Add("factura", GetType(String))
        codigo = dtRebatesReclamoDetalle.Columns.Add("folio", GetType(String))
        codigo = dtRebatesReclamoDetalle.Columns.Add("fecha", GetType(Date))
        codigo = dtRebatesReclamoDetalle.Columns.Add("periodo", GetType(String))
        codigo = dtRebatesReclamoDetalle.Columns.Add("articulo_proveedor", GetType(String))
        codigo = dtRebatesReclamoDetalle.Columns.Add("articulo_interno", GetType(String))
        codigo = dtRebatesReclamoDetalle.Columns.Add("descripcion", GetType(String))
        codigo = dtRebatesReclamoDetalle.Columns.Add("dscto", GetType(Decimal))
        codigo = dtRebatesReclamoDetalle.Columns.Add("dscto_interno", GetType(Decimal))
        codigo = dtRebatesReclamoDetalle.Columns.Add("cantidad_interno", GetType(Decimal))
        codigo = dtRebatesReclamoDetalle.Columns.Add("facturado", GetType(Decimal))
        codigo = dtRebatesReclamoDetalle.Columns.Add("reclamado", GetType(Decimal))
        codigo = dtRebatesReclamoDetalle.Columns.Add("importe", GetType(Double))
        codigo = dtRebatesReclamoDetalle.Columns.Add("iva", GetType(Double))
        codigo = dtRebatesReclamoDetalle.Columns.Add("total", GetType(Double))
    End Sub

    ''' <summary>
    ''' Re-reads the current filters and rebuilds the list from the database, replacing whatever
    ''' rows are shown.
    ''' </summary>
    Private Sub cmdRefrescar_Click(sender As Object, e As EventArgs) Handles cmdRefrescar.Click
        RellenadgvRebates()

    End Sub

    ''' <summary>
    ''' Each contract row carries NumArt, the count of its RbtRebatesDet rows, and Total, the sum of
    ''' RbtRebateReclamado.Total for that contract. SUM over no rows yields NULL, so Coalesce turns
    ''' a contract with nothing reclaimed into 0.
    ''' </summary>
    Private Function EstableceSql() As String

        Dim CadenaSQL As String = ""
        CadenaSQL = " Select  id_empresa,	NumeroContrato,	NombreContrato,TipoRebate,fechainicio,	fechafin,	Estatus, id_usuario , "
        CadenaSQL += " Coalesce(( select NumArt from ( select  top 1 count(articulo_proveedor)'NumArt' "
        CadenaSQL += " From rbt.RbtRebatesDet Rd   "
        CadenaSQL += " where Rd.NumeroContrato=R.NumeroContrato "
        CadenaSQL += " ) X ),0) 'NumArt',"
        CadenaSQL += " Coalesce((select Sum(D.Total)  "
        CadenaSQL += " From rbt.RbtRebateReclamado D "
        CadenaSQL += " Where D.NumeroContrato=R.NumeroContrato ),0) as Total "
        CadenaSQL += " From rbt.RbtRebates R "

        'Por defaul mostrar todos los estatus
        CadenaSQL += " Where Id_Empresa ='" & Glb_Id_Empresa.Trim.Replace("'", "''") & "'"
        If cmbEstatusConsulta.SelectedValue <> 0 Then
            CadenaSQL += " and estatus ='" & cmbEstatusConsulta.Text.Replace("'", "''") & "'"
        End If

        'Filtro por fechas
        If chkPeriodo.Checked = True Then
            ' Both conditions compare against the DpFechaIni date at midnight, sent as yyyy/MM/dd
            ' text. With the box checked, only contracts whose fechainicio is on or after that day
            ' and whose fechafin is not before it are listed.
            CadenaSQL += " And fechainicio >='" & Format(DpFechaIni.Value, "yyyy/MM/dd") & " 00:00:00' "
            CadenaSQL += "  And '" & Format(DpFechaIni.Value, "yyyy/MM/dd") & " 00:00:00' <=fechafin  "

        End If

        Return CadenaSQL
    End Function

    ''' <summary>
    ''' Fills dgvRebates from EstableceSql's query on the shared Conexiones.Glb_cnnServer
    ''' connection, which must already be open. Any runtime error jumps to L0, so the grid can be
    ''' left partly filled.
    ''' </summary>
    Public Sub RellenadgvRebates()
        On Error GoTo L0
        Dim CadenaSQL As String = ""
        Dim CmdEncabezado As SqlClient.SqlCommand
        Dim Rs_Encabezado As SqlClient.SqlDataReader

        CadenaSQL = EstableceSql()

        CmdEncabezado = New SqlClient.SqlCommand(CadenaSQL, Conexiones.Glb_cnnServer)
        Rs_Encabezado = CmdEncabezado.ExecuteReader
        Me.Cursor = Cursors.WaitCursor
        ' Rows are cleared only after ExecuteReader succeeds, so a failing query leaves the
        ' previous list on screen.
        dgvRebates.Rows.Clear()

        If Rs_Encabezado.HasRows = True Then
            Do While Rs_Encabezado.Read
                ' Values are passed in the grid's column order: contract number, name, type,
                ' article count, total as currency with two decimals, start and end dates as
                ' dd/MM/yyyy, status and user. Trim on a NULL value raises an error, which ends
                ' the load at L0.
                dgvRebates.Rows.Add(Trim(Rs_Encabezado("NumeroContrato")), Trim(Rs_Encabezado("NombreContrato")),
                                              Trim(Rs_Encabezado("TipoRebate")), Trim(Rs_Encabezado("NumArt")),
                                                FormatCurrency(Rs_Encabezado("total"), 2), Format(Rs_Encabezado("fechainicio"), "dd/MM/yyyy"),
                                              Format(Rs_Encabezado("fechafin"), "dd/MM/yyyy"), Trim(Rs_Encabezado("estatus")),
                                              Trim(Rs_Encabezado("id_usuario")))

                'para Pintar los renglones
                If Trim(Rs_Encabezado("Estatus")).ToString.ToUpper = "CAPTURA" Then

                    dgvRebates.Rows(dgvRebates.Rows.Count - 1).DefaultCellStyle.BackColor = Color.WhiteSmoke
                    dgvRebates.Rows(dgvRebates.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.Black

                    dgvRebates.Rows(dgvRebates.Rows.Count - 1).Cells("ColEstatus").Style.BackColor = Color.DarkGray
                    dgvRebates.Rows(dgvRebates.Rows.Count - 1).Cells("ColEstatus").Style.ForeColor = Color.White

                ElseIf Trim(Rs_Encabezado("Estatus")).ToString.ToUpper = "AUTORIZADO" Then

                    dgvRebates.Rows(dgvRebates.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightYellow
                    dgvRebates.Rows(dgvRebates.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.Black

                    dgvRebates.Rows(dgvRebates.Rows.Count - 1).Cells("ColEstatus").Style.BackColor = Color.LightGreen
                    dgvRebates.Rows(dgvRebates.Rows.Count - 1).Cells("ColEstatus").Style.ForeColor = Color.DarkGreen

                ElseIf Trim(Rs_Encabezado("Estatus")).ToString.ToUpper = "FINALIZADO" Then
                    dgvRebates.Rows(dgvRebates.Rows.Count - 1).DefaultCellStyle.BackColor = Color.White
                    dgvRebates.Rows(dgvRebates.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.Black


                    dgvRebates.Rows(dgvRebates.Rows.Count - 1).Cells("ColEstatus").Style.BackColor = Color.White
                    dgvRebates.Rows(dgvRebates.Rows.Count - 1).Cells("ColEstatus").Style.ForeColor = Color.Navy


                ElseIf Trim(Rs_Encabezado("Estatus")).ToString.ToUpper = "CANCELADO" Then
                    dgvRebates.Rows(dgvRebates.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Maroon
                    dgvRebates.Rows(dgvRebates.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.White

                    dgvRebates.Rows(dgvRebates.Rows.Count - 1).Cells("ColEstatus").Style.BackColor = Color.White
                    dgvRebates.Rows(dgvRebates.Rows.Count - 1).Cells("ColEstatus").Style.ForeColor = Color.DarkRed

                End If

            Loop
        End If

        Me.Cursor = Cursors.Default
        ' Closing the reader frees the shared connection. A SqlConnection allows one open reader
        ' unless multiple active result sets are enabled, so the next command on Glb_cnnServer
        ' would fail otherwise.
        Rs_Encabezado.Close()
        Rs_Encabezado = Nothing
        Exit Sub
' Restores the cursor, closes the reader so the connection can be used again and shows the error
' text without rethrowing. Rs_Encabezado is still Nothing when ExecuteReader itself failed, hence
' the check.
L0:
        Me.Cursor = Cursors.Default
        If Rs_Encabezado IsNot Nothing Then Rs_Encabezado.Close()
        Rs_Encabezado = Nothing
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( RellenadgvRebates )")
    End Sub

    ''' <summary>
    ''' Builds the detail query for the contract held in the form-level NumeroContrato, doubling
    ''' single quotes so a number containing an apostrophe stays inside the SQL string literal.
    ''' </summary>
    Private Function EstableceSqlDetalle() As String
        Dim CadenaSQL As String = ""
        CadenaSQL = "Select * From rbt.RbtRebatesDet Where NumeroContrato ='" & Replace(NumeroContrato, "'", "''") & "'"

        Return CadenaSQL
    End Function

    Private Sub frmAbcRebates_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim estatus As New Dictionary(Of Integer, String)()
        estatus.Add(1, "CAPTURA")
        estatus.Add(2, "AUTORIZADO")
        estatus.Add(3, "FINALIZADO")
        estatus.Add(4, "CANCELADO")
        estatus.Add(0, "TODOS")
        cmbEstatusConsulta.DataSource = New BindingSource(estatus, Nothing)
        cmbEstatusConsulta.DisplayMember = "Value"
        cmbEstatusConsulta.ValueMember = "Key"
        ' Selecting 0 before the first fill makes the initial list show contracts of every status.
        cmbEstatusConsulta.SelectedValue = 0

        ' Tables and grid formatting are set up before the first query runs, so every grid is
        ' already formatted when the list appears.
        Creardtable()
        FormateaGrid()
        RellenadgvRebates()
    End Sub

    Private Sub cmdEliminar_Click(sender As Object, e As EventArgs)

    End Sub


End Class
