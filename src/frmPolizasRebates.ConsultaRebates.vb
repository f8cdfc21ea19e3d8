' Lists the current company's rebate contracts in dgvRebates, with their claimed amounts,
' accounting policies and credit notes, and acts on the selected one. On load the working tables
' are created, the grid is formatted and filled, and the refresh button reruns the same query
' built from the filter controls. AsignarDatosRebate copies the selected row into form-level
' fields such as NumeroContrato, FechaInicio and FechaFin. The XML download, the claim queries and
' the provision cancellation read those fields instead of the grid, so that copy has to run before
' them. Double-clicking a policy cell opens the policy viewer, and double-clicking the UUID cell
' saves the credit note XML to disk.
Partial Public Class frmPolizasRebates
    Inherits System.Windows.Forms.Form

    ' Tablas Para Manejo de Relaciones y datos 

    ' Agregar Para Avanzar de pantalla 


    Public Sub Creardtable()

        ' Each table starts empty with a fixed schema; ConsultarRebateParaCobrar later replaces
        ' the summary and detail tables with those returned by RBT_VerDetalle, so these two
        ' schemas only hold until that call.
        dtRebatesDet = New DataTable("dtRebatesDet")
        dtRebatesConfig = New DataTable("dtRebatesConfig")
        dtRebatesReclamoResumen = New DataTable("dtRebatesReclamoResumen")
        dtRebatesReclamoDetalle = New DataTable("dtRebatesReclamoDetalle")

        ' Agregación de Columnas al data Table 

        dtRebatesDet.Columns.Add("Articulo_Proveedor", GetType(String))
        dtRebatesDet.Columns.Add("Articulo_Interno", GetType(String))
        dtRebatesDet.Columns.Add("Descripcion", GetType(String))
        ' Cantidad_Proveedor is typed String while Cantidad_Interno is Double, so comparing the
        ' two quantities needs an explicit conversion.
        dtRebatesDet.Columns.Add("Cantidad_Proveedor", GetType(String))
        dtRebatesDet.Columns.Add("Cantidad_Interno", GetType(Double))
        dtRebatesDet.Columns.Add("Rebate", GetType(Double))

        dtRebatesConfig.Columns.Add("Id_Sucursal", GetType(String))
        dtRebatesConfig.Columns.Add("Id_cliente", GetType(String))
        dtRebatesConfig.Columns.Add("Nombre", GetType(String))


        dtRebatesReclamoResumen.Columns.Add("articulo", GetType(String))
        dtRebatesReclamoResumen.Columns.Add("descripcion", GetType(String))
        ' Discount and claim quantities are Decimal, but the money columns (importe, iva, total)
        ' are Double.
        dtRebatesReclamoResumen.Columns.Add("dscto", GetType(Decimal))
        dtRebatesReclamoResumen.Columns.Add("reclamo", GetType(Decimal))
        dtRebatesReclamoResumen.Columns.Add("importe", GetType(Double))
        dtRebatesReclamoResumen.Columns.Add("iva", GetType(Double))
        dtRebatesReclamoResumen.Columns.Add("total", GetType(Double))

        'dtRebatesReclamoDetalle
        dtRebatesReclamoDetalle.Columns.Add("id_sucursal", GetType(String))
        dtRebatesReclamoDetalle.Columns.Add("cliente", GetType(String))
        dtRebatesReclamoDetalle.Columns.Add("factura", GetType(String))
        dtRebatesReclamoDetalle.Columns.Add("folio", GetType(String))
        dtRebatesReclamoDetalle.Columns.Add("fecha", GetType(Date))
        dtRebatesReclamoDetalle.Columns.Add("periodo", GetType(String))
        dtRebatesReclamoDetalle.Columns.Add("articulo_proveedor", GetType(String))
        dtRebatesReclamoDetalle.Columns.Add("articulo_interno", GetType(String))
        dtRebatesReclamoDetalle.Columns.Add("descripcion", GetType(String))
        dtRebatesReclamoDetalle.Columns.Add("dscto", GetType(Decimal))
        dtRebatesReclamoDetalle.Columns.Add("dscto_interno", GetType(Decimal))
        dtRebatesReclamoDetalle.Columns.Add("cantidad_interno", GetType(Decimal))
        dtRebatesReclamoDetalle.Columns.Add("facturado", GetType(Decimal))
        dtRebatesReclamoDetalle.Columns.Add("reclamado", GetType(Decimal))
        dtRebatesReclamoDetalle.Columns.Add("importe", GetType(Double))
        dtRebatesReclamoDetalle.Columns.Add("iva", GetType(Double))
        dtRebatesReclamoDetalle.Columns.Add("total", GetType(Double))

    End Sub


    Private Sub cmdRefrescar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefrescar.Click
        ' Rebuilds the whole grid with whatever the filter controls hold at the moment of the
        ' click.
        RellenadgvRebates()
    End Sub

    Private Function EstableceSql() As String
        Dim sSql As String
        sSql = ""


        ' NumArt is the number of detail rows the contract has in RbtRebatesDet; Importe, Iva and
        ' Total come from the per-contract sums of RbtRebateReclamado, and Coalesce turns
        ' contracts with no claims into 0 and missing policies into empty text.
        sSql = "  Select  id_empresa,	R.NumeroContrato,	NombreContrato,TipoRebate,fechainicio,	fechafin,	"
        sSql += " Estatus, id_usuario ,  "
        sSql += " Coalesce(( select NumArt from ( select  top 1 count(articulo_proveedor)'NumArt'  "
        sSql += " From rbt.RbtRebatesDet Rd    "
        sSql += " where Rd.NumeroContrato=R.NumeroContrato  ) X ),0) 'NumArt', "
        sSql += " Coalesce((Importe),0) as Importe,  "
        sSql += " Coalesce((Iva),0) as Iva, "
        sSql += " Coalesce((Total),0) as Total,"
        sSql += " Coalesce(R.nota,0)nota,"
        sSql += " Coalesce(R.poliza,'')poliza ,"
        sSql += " Coalesce(R.cpoliza,'')cpoliza, "
        sSql += " Coalesce(R.polizaNCR,'')polizaNCR, "
        ' The notes join is not grouped, so a contract with two rows in RbtNotasRebate comes back
        ' twice, once per note.
        sSql += " Coalesce(N.Nota ,'') 'NCR', "
        sSql += " Coalesce(N.CFDI_UUID ,'') 'UUID' "

        sSql += " From rbt.RbtRebates R  "
        sSql += " Left Join "
        sSql += " (select numerocontrato, Sum(Importe)Importe,Sum(IVA)IVA,Sum(Total) Total   "
        sSql += " From rbt.RbtRebateReclamado "
        sSql += "  Group by numerocontrato)  RR on R.numerocontrato =RR.numerocontrato "

        sSql += " Left Join "
        sSql += " (Select Nota,CFDI_UUID, NumeroContrato "
        sSql += " From rbt.RbtNotasRebate     "
        sSql += "  )N ON N.NumeroContrato=R.NumeroContrato "

        ' @IdEmpresa and @Contrato are bound in RellenadgvRebates; @Contrato is always supplied
        ' but only appears in the text when the contract box is not blank.
        sSql += " Where R.Id_Empresa =@IdEmpresa"

        If Len(Trim(txtNumContrato.Text)) > 0 Then

            ' Substring match on number or name: typing "12" also returns contracts numbered
            ' "A-120" or named "Lote 12".
            sSql += " and (R.numerocontrato like '%' + @Contrato + '%'"
            sSql += " or  R.NombreContrato like '%' + @Contrato + '%' )"
        End If


        ' Every condition from here on sits inside one parenthesised group that is ANDed with the
        ' company filter, so only FINALIZADO contracts are returned.
        sSql += " and ( "
        sSql += "  estatus ='FINALIZADO'"
        If chkPeriodo.Checked = True Then
            ' Both comparisons use DpFechaIni: the contract must start on or after the chosen day
            ' and end on or after it. The date is written into the text as a yyyy/MM/dd literal,
            ' not passed as a parameter.
            sSql += " And (fechainicio >='" + Format(DpFechaIni.Value, "yyyy/MM/dd") + " 00:00:00' "
            sSql += "  And '" + Format(DpFechaIni.Value, "yyyy/MM/dd") + " 00:00:00' <=fechafin ) "
        End If

        ' Each checked option adds its own condition; a null or blank poliza (or cpoliza) has
        ' length 0, so only contracts still missing that policy are kept.
        If chkPendientes.Checked = True Then
            If optPendientePolizaPro.Checked Then
                sSql += " And len(Coalesce(R.poliza,'')) <=0"
            End If
            If optPendienteCPolizaPro.Checked Then
                sSql += " And len(Coalesce(R.cpoliza,'')) <=0"
            End If
        End If

        sSql += " )"


        ' The result is returned by assigning to the function name.
        EstableceSql = sSql

    End Function

    Public Sub RellenadgvRebates()
        ' Any runtime error jumps to SQLError, which restores the cursor, closes the reader if it
        ' is open and shows the error text.
        On Error GoTo SQLError
        Dim MiSql As String = ""
        Dim Cmd As SqlClient.SqlCommand
        Dim Dr As SqlClient.SqlDataReader

        MiSql = EstableceSql()
        ' The command runs on the shared Glb_cnnServer connection; the reader is closed on both
        ' the normal and the error path so that the connection is left free for the next command.
        Cmd = New SqlClient.SqlCommand(MiSql, Glb_cnnServer)
        Cmd.Parameters.AddWithValue("@IdEmpresa", Glb_Id_Empresa.Trim)
        Cmd.Parameters.AddWithValue("@Contrato", Trim(txtNumContrato.Text))
        Dr = Cmd.ExecuteReader
        Me.Cursor = Cursors.WaitCursor

        ' Clearing first makes each call replace the grid contents rather than append to them.
        dgvRebates.Rows.Clear()
        If Dr.HasRows Then

            ' Values are added by position, so their order must match the grid's column order;
            ' money is shown with FormatCurrency and dates as dd/MM/yyyy text.
            While Dr.Read()
                '  Tipo , Contrato ,Nombre , articulos , importe , iva , total , fechaini , fechafin , estatus
                dgvRebates.Rows.Add(Trim(Dr("TipoRebate")), Trim(Dr("NumeroContrato")), Trim(Dr("NombreContrato")), Trim(Dr("NumArt")), FormatCurrency(Dr("importe")), FormatCurrency(Dr("iva")), FormatCurrency(Dr("total")), Format(Dr("fechainicio"), "dd/MM/yyyy"), Format(Dr("fechafin"), "dd/MM/yyyy"), Trim(Dr("estatus")), Trim(Dr("nota")), Trim(Dr("poliza")), Trim(Dr("cpoliza")), Trim(Dr("polizaNCR")), Trim(Dr("NCR")), Trim(Dr("UUID")), Trim(Dr("id_usuario")))

                ' The row just added is always the last one, Rows.Count - 1. The status chooses
                ' the row colours, and the ColREstatus cell gets its own colours on top of them.
                If Trim(Dr("Estatus")).ToString.ToUpper = "CAPTURA" Then

                    dgvRebates.Rows(dgvRebates.Rows.Count - 1).DefaultCellStyle.BackColor = Color.WhiteSmoke ' *************
                    dgvRebates.Rows(dgvRebates.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.Black
                    dgvRebates.Rows(dgvRebates.Rows.Count - 1).Cells("ColREstatus").Style.BackColor = Color.DarkGray
                    dgvRebates.Rows(dgvRebates.Rows.Count - 1).Cells("ColREstatus").Style.ForeColor = Color.White


                ElseIf Trim(Dr("Estatus")).ToString.ToUpper = "AUTORIZADO" Then


                    dgvRebates.Rows(dgvRebates.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightYellow ' *************
                    dgvRebates.Rows(dgvRebates.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.Black

                    dgvRebates.Rows(dgvRebates.Rows.Count - 1).Cells("ColREstatus").Style.BackColor = Color.LightGreen
                    dgvRebates.Rows(dgvRebates.Rows.Count - 1).Cells("ColREstatus").Style.ForeColor = Color.DarkGreen

                ElseIf Trim(Dr("Estatus")).ToString.ToUpper = "FINALIZADO" Then

                    dgvRebates.Rows(dgvRebates.Rows.Count - 1).DefaultCellStyle.BackColor = Color.White ' *************
                    dgvRebates.Rows(dgvRebates.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.Black

                    dgvRebates.Rows(dgvRebates.Rows.Count - 1).Cells("ColREstatus").Style.BackColor = Color.White
                    dgvRebates.Rows(dgvRebates.Rows.Count - 1).Cells("ColREstatus").Style.ForeColor = Color.Navy

                ElseIf Trim(Dr("Estatus")).ToString.ToUpper = "CANCELADO" Then

                    dgvRebates.Rows(dgvRebates.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Maroon ' *************
                    dgvRebates.Rows(dgvRebates.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.White

                    dgvRebates.Rows(dgvRebates.Rows.Count - 1).Cells("ColREstatus").Style.BackColor = Color.White
                    dgvRebates.Rows(dgvRebates.Rows.Count - 1).Cells("ColREstatus").Style.ForeColor = Color.DarkRed

                End If


            End While

        End If

        ' The normal path restores the cursor and releases the reader before leaving.
        Me.Cursor = Cursors.Default

        Dr.Close()
        Dr = Nothing
        Exit Sub

' Error path: the reader may be Nothing or already closed when the failure happens, hence the
' check before closing it.
SQLError:
        Me.Cursor = Cursors.Default
        If Dr IsNot Nothing AndAlso Not Dr.IsClosed Then Dr.Close()
        Dr = Nothing
        MsgBox(Err.Description, vbOKOnly + vbExclamation, "Error ( RellenadgvRebates )")
    End Sub

    Private Function EstableceSqlDetalle() As String
        Dim sSql As String
        ' Single quotes in the contract number are doubled before it is inlined, so AB'C becomes
        ' 'AB''C' in the SQL text.
        sSql = "Select * From rbt.RbtRebatesDet Where NumeroContrato ='" + Replace(NumeroContrato, "'", "''") + "'"

        EstableceSqlDetalle = sSql


    End Function

    ''' <summary>
    ''' The order matters: the tables come first, then the grid columns, and only then the fill,
    ''' because the fill looks up cells by column name.
    ''' </summary>
    Private Sub frmPolizasRebates_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Creardtable()
        FormateaGrid()
        RellenadgvRebates()
    End Sub


    Private Sub cmdEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub


    ''' <summary>
    ''' Copies the selected row into the form fields, then moves to the tab with index 1.
    ''' </summary>
    Public Sub ConsultarRebate()

        AsignarDatosRebate()
        ResetTABS(1)
    End Sub

    ''' <summary>
    ''' With 1 the list mode is shown (detail enabled, exit visible); with any other value the
    ''' return button replaces exit and detail is disabled.
    ''' </summary>
    Public Sub Acciones(ByVal Opc As Integer)
        If Opc = 1 Then
            btnDetalle.Enabled = True
            btnRegresar.Visible = False
            btnSalir.Visible = True
        Else
            btnDetalle.Enabled = False
            btnRegresar.Visible = True
            btnSalir.Visible = False

        End If

    End Sub

    Public Sub AsignarDatosRebate()
        ' This guard only rejects an empty grid; the row actually used is the one holding
        ' CurrentCell.
        If dgvRebates.Rows.Count < 1 Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", vbInformation, "Celda Invalida")
            Exit Sub
        End If
        ' These form-level fields are what the later queries, the XML download and the provision
        ' cancellation read. FechaInicio and FechaFin receive the grid's dd/MM/yyyy display text,
        ' not dates.
        NumeroContrato = dgvRebates.Rows(dgvRebates.CurrentCell.RowIndex).Cells("ColRNumContrato").Value.ToString
        NombreContrato = dgvRebates.Rows(dgvRebates.CurrentCell.RowIndex).Cells("ColRNomContrato").Value.ToString
        TipoRebate = dgvRebates.Rows(dgvRebates.CurrentCell.RowIndex).Cells("ColRTipoRebate").Value.ToString
        FechaInicio = dgvRebates.Rows(dgvRebates.CurrentCell.RowIndex).Cells("ColRFechaInicio").Value.ToString
        FechaFin = dgvRebates.Rows(dgvRebates.CurrentCell.RowIndex).Cells("ColRFechaFin").Value.ToString
        EstatusRebate = dgvRebates.Rows(dgvRebates.CurrentCell.RowIndex).Cells("ColREstatus").Value.ToString
    End Sub

    Private Sub RellenaAplicaRebate()
        On Error GoTo SQLError
        Dim MiSql As String = ""
        Dim Cmd As SqlClient.SqlCommand
        Dim Dr As SqlClient.SqlDataReader
        MiSql = EstableceSqlAplicaRebate()
        Cmd = New SqlClient.SqlCommand(MiSql, Glb_cnnServer)
        ' A contract number of Nothing is sent as an empty string. The dates go in as the values
        ' AsignarDatosRebate took from the grid, so SQL Server has to convert them.
        Cmd.Parameters.AddWithValue("@NumeroContrato", If(NumeroContrato, ""))
        Cmd.Parameters.AddWithValue("@FechaInicio", FechaInicio)
        Cmd.Parameters.AddWithValue("@FechaFin", FechaFin)
        Dr = Cmd.ExecuteReader
        Me.Cursor = Cursors.WaitCursor

        dgvResumenRebate.Rows.Clear()
        If Dr.HasRows Then

            While Dr.Read()
                ' One grid row per applied invoice line, dates shown as dd/MM/yyyy and quantities
                ' trimmed to text.
                dgvResumenRebate.Rows.Add(Trim(Dr("id_sucursal")), Trim(Dr("movimiento")), Trim(Dr("folio")), Format(Dr("fecha"), "dd/MM/yyyy"), Trim(Dr("Cliente")), Trim(Dr("articulo")), Trim(Dr("Descripcion")), Trim(Dr("CantidadFactura")), Trim(Dr("CantidadAplica")), Trim(Dr("CantidadRestante")))
            End While

        End If

        Me.Cursor = Cursors.Default

        Dr.Close()
        Dr = Nothing
        Exit Sub

SQLError:
        Me.Cursor = Cursors.Default
        If Dr IsNot Nothing AndAlso Not Dr.IsClosed Then Dr.Close()
        Dr = Nothing
        MsgBox(Err.Description, vbOKOnly + vbExclamation, "Error ( RellenaAplicaRebate )")
    End Sub

    Private Function EstableceSqlAplicaRebate() As String
        ' Returns the application lines that still have a remaining quantity, for invoices dated
        ' inside the contract period. Comparing with < DateAdd(day, 1, @FechaFin) makes the end
        ' day inclusive at any time of day: with an end day D, an invoice at D 23:59 is kept and
        ' one on D+1 is not.
        Dim sSql As String = " Select F.id_sucursal,F.movimiento,F.folio,F.fecha,(Select nombre from Clientes C where C.id_cliente=F.id_cliente )'Cliente' " +
" ,Ar.articulo,(select  Descripcion from rbt.RebatesDet Rd where Rd.articulo=Ar.articulo and Rd.NumeroContrato=Ar.NumeroContrato )'Descripcion' ,Ar.CantidadFactura,Ar.CantidadAplica,Ar.CantidadRestante " +
" From rbt.rbtAplicaRebate Ar " +
" Join facturas  F on Ar.Factura=F.movimiento " +
" Where Ar.NumeroContrato =@NumeroContrato and ar.CantidadRestante<>0 " +
" and F.fecha >= @FechaInicio and F.fecha < DateAdd(day, 1, @FechaFin)" +
"  order by F.id_sucursal,F.movimiento,F.folio,Ar.articulo "
        Return sSql
    End Function

    Private Sub dgvRebates_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

    End Sub

    Public Sub AjustaEtiquetasTotal()


        Dim Width As Integer = PanelTotales.Width
        ' Splits the panel width into four equal parts after reserving 20 pixels. Assigning the
        ' "/" result to an Integer rounds it: 420 gives 100, 422 gives 100.5 and rounds to 100,
        ' and 426 gives 101.5 and rounds to 102.
        Width = (Width - 20) / 4

        PanelTotNum.Width = Width
        PanelTotImporte.Width = Width
        PanelTotIVA.Width = Width
        PanelTotRbt.Width = Width

    End Sub

    Private Sub btnSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalir.Click

        Me.Close()

    End Sub

    Private Sub btnConsultaRebateCobrado_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ConsultarRebateParaCobrar()
    End Sub

    Public Sub ConsultarRebateParaCobrar()

        Dim Ds As DataSet
        Dim Importe As Double = 0
        Dim IvaImporte As Double = 0
        Dim Total As Double = 0
        ' Reads the DataSet by position: table 0 holds the totals in its first row, table 1 the
        ' claim summary and table 2 the claim detail. An empty table 0 makes Rows(0) fail, and
        ' there is no error handler here.
        Ds = RBT_VerDetalle(NumeroContrato)


        ' The values pass through ToString and are converted back to Double, so this depends on
        ' the current culture parsing its own number format.
        Importe = Ds.Tables(0).Rows(0).Item("Importe").ToString
        IvaImporte = Ds.Tables(0).Rows(0).Item("Iva").ToString
        Total = Ds.Tables(0).Rows(0).Item("Total").ToString

        lblTotImporteRebate.Text = "$ " + (Importe).ToString("N2")
        lblTotIvaRebate.Text = "$ " + (IvaImporte).ToString("N2")
        lblTotTotalRebate.Text = "$ " + (Total).ToString("N2")

        ' Binding the returned tables replaces the ones created in Creardtable, so the grids show
        ' whatever columns the DataSet brings.
        dtRebatesReclamoResumen = Ds.Tables(1)
        dgvResumenRebate.DataSource = dtRebatesReclamoResumen

        dtRebatesReclamoDetalle = Ds.Tables(2)
        dgvDetalleRebates.DataSource = dtRebatesReclamoDetalle

        lblTotRebate.Text = NombreContrato + " " + NumeroContrato

    End Sub

    Private Sub dgvRebates_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvRebates.CellDoubleClick

        ' A double-click on a header gives RowIndex -1, which is skipped.
        Dim Fila As Integer = e.RowIndex

        If Fila >= 0 Then
            Me.Cursor = Cursors.WaitCursor
            AsignarDatosRebate()

            ' Poliza takes the value of whichever of the three policy columns was clicked; for any
            ' other column it keeps its previous value, and it is then not used.
            If Me.dgvRebates.Columns(e.ColumnIndex).Name.Trim = "ColRPolizaPro" Then
                Poliza = dgvRebates.Rows(Fila).Cells("ColRPolizaPro").Value
            Else
                If Me.dgvRebates.Columns(e.ColumnIndex).Name.Trim = "ColRCPolizaPro" Then
                    Poliza = dgvRebates.Rows(Fila).Cells("ColRCPolizaPro").Value
                Else
                    If Me.dgvRebates.Columns(e.ColumnIndex).Name.Trim = "ColRPolizaNCR" Then
                        Poliza = dgvRebates.Rows(Fila).Cells("ColRPolizaNCR").Value

                    End If
                End If

            End If

            ' The viewer is filled with the company, the policy and the CONSULTA action before
            ' ShowDialog, so it opens on that policy; once the dialog is dismissed it is closed
            ' and the reference is released.
            If Me.dgvRebates.Columns(e.ColumnIndex).Name.Trim = "ColRPolizaPro" Or Me.dgvRebates.Columns(e.ColumnIndex).Name.Trim = "ColRCPolizaPro" Or Me.dgvRebates.Columns(e.ColumnIndex).Name.Trim = "ColRPolizaNCR" Then ' Ver Poliza de Contabilidad 

                frmVerCtbPoliza.CmbEmpresa.Text = Glb_Id_Empresa
                frmVerCtbPoliza.TxtPoliza.Text = Poliza
                frmVerCtbPoliza.TxtAccion.Text = "CONSULTA"
                frmVerCtbPoliza.ShowDialog()
                frmVerCtbPoliza.Close()
                frmVerCtbPoliza = Nothing


            End If

            If Me.dgvRebates.Columns(e.ColumnIndex).Name.Trim = "ColUUIDNCR" Then
                Dim Val As String
                Dim UUIDNCR As String = dgvRebates.Rows(Fila).Cells("ColUUIDNCR").Value
                Dim NCR As String = dgvRebates.Rows(Fila).Cells("ColNCR").Value


                ' DescargarXML_NCR returns an empty string on any failure or when no XML is
                ' stored, so nothing is saved in those cases.
                Val = DescargarXML_NCR(UUIDNCR)

                If Len(Val) > 0 Then
                    With Dialogo
                        .Reset()
                        .Filter = "Ficheros de texto (*.xml)|*.xml"
                        .FileName = NCR.Trim + ".xml"
                        If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                            ' An existing file is deleted first because WriteAllText is called
                            ' with append True; without the delete, the new XML would be appended
                            ' to the old contents.
                            If My.Computer.FileSystem.FileExists(.FileName) Then
                                My.Computer.FileSystem.DeleteFile(.FileName)
                                My.Computer.FileSystem.WriteAllText(.FileName, Val, True)
                            Else

                                My.Computer.FileSystem.WriteAllText(.FileName, Val, True)
                            End If
                        End If
                    End With
                End If
            End If
            Me.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Gets the credit note XML from the rbt.spr_GetXML_NCR procedure, using the UUID argument and
    ''' the NumeroContrato set by AsignarDatosRebate. It returns the text or an empty string, and it
    ''' shows the message for every empty result.
    ''' </summary>
    Function DescargarXML_NCR(ByVal UUID As String) As String
        On Error GoTo sqlError
        Dim Cmd As SqlClient.SqlCommand = Nothing
        Cmd = New SqlClient.SqlCommand("rbt.spr_GetXML_NCR", Glb_cnnServer)
        Cmd.CommandType = CommandType.StoredProcedure

        Cmd.Parameters.Add("@NumeroContrato", SqlDbType.NVarChar, 25)
        Cmd.Parameters("@NumeroContrato").Value = NumeroContrato
        Cmd.Parameters("@NumeroContrato").Direction = ParameterDirection.Input

        Cmd.Parameters.Add("@UUID", SqlDbType.NVarChar, 50)
        Cmd.Parameters("@UUID").Value = UUID
        Cmd.Parameters("@UUID").Direction = ParameterDirection.Input

        ' A size of -1 declares the output as NVarChar(max), so the XML is not cut to a fixed
        ' length.
        Cmd.Parameters.Add("@sXml", SqlDbType.NVarChar, -1)
        Cmd.Parameters("@sXml").Direction = ParameterDirection.Output

        Cmd.Parameters.Add("@iError", SqlDbType.Int)
        Cmd.Parameters("@iError").Direction = ParameterDirection.Output

        Cmd.Parameters.Add("@msg", SqlDbType.NVarChar, 250)
        Cmd.Parameters("@msg").Direction = ParameterDirection.Output

        Cmd.ExecuteNonQuery()

        ' A nonzero @iError means the procedure reported a failure; its @msg text is shown and the
        ' result is empty.
        If Cmd.Parameters("@iError").Value <> 0 Then
            MsgBox("Error al Intentar Guardar informacion  [" + Cmd.Parameters("@msg").Value + "]", vbExclamation, "SP_Aplicar_Teso")
            DescargarXML_NCR = ""

        Else
            ' A successful call can still return a null @sXml, which is reported as a missing XML
            ' instead of being returned.
            If IsDBNull(Cmd.Parameters("@sXml").Value) Then
                DescargarXML_NCR = ""
                MsgBox("El xml no existe en la BD ", MsgBoxStyle.Exclamation, "Informacion no encontrada")
            Else
                DescargarXML_NCR = Cmd.Parameters("@sXml").Value

            End If
        End If

        Cmd = Nothing
        Exit Function

' A runtime error, such as a failed execution, also ends with an empty result after the message.
sqlError:
        Cmd = Nothing
        MsgBox("Error: " + Err.Description, vbExclamation, "DescargarXML_NCR")

        DescargarXML_NCR = ""
    End Function


    ''' <summary>
    ''' Returns to the first tab, index 0.
    ''' </summary>
    Private Sub btnFinalizarConsulta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ResetTABS(0)
    End Sub

    ''' <summary>
    ''' Returns to the first tab, index 0.
    ''' </summary>
    Private Sub btnRegresarDeTotal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegresar.Click
        ResetTABS(0)

    End Sub

    ''' <summary>
    ''' Returns to the first tab, index 0.
    ''' </summary>
    Private Sub btnRegresarDeNotas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ResetTABS(0)
    End Sub

    Private Sub BtnCancelarProvision_Click(sender As Object, e As EventArgs) Handles BtnCancelarProvision.Click
        ' The selected contract is copied into the form fields before the question, so the message
        ' and the call both use that row. After RBT_Genera_Nota_Provision runs with option 2, the
        ' grid is reloaded so it shows the updated values.
        If Me.dgvRebates.Rows.Count > 0 Then
            Call AsignarDatosRebate()
            If MsgBox("Deseas Generar la Poliza de Cancelación de Provision para el Rebate con Numero de contrato " & NumeroContrato & "?", vbQuestion + vbYesNo) = vbYes Then
                Call RBT_Genera_Nota_Provision(NumeroContrato, 2)
                RellenadgvRebates()
            End If
        End If
    End Sub

End Class
