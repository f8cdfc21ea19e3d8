' Partial form code for a collections screen. It records late-payment audit rows, undoes a
' selected payment application, and reloads a deposit's totals, application grid and accounting
' entry. It also prints that entry as a Crystal report, keeps peso and dollar deposit amounts
' consistent through the exchange rate, and drives fiscal stamping, stamp cancellation and XML
' download for the row selected in Grid. Every query runs on the shared Glb_cnnServer connection
' filtered by Glb_Id_Empresa. The report path passes data through the form-level sPoliza and
' DtPoliza, and cancellation passes its inputs through Glb_ globals set just before the call.
Imports System
Imports System.Drawing
Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.FileIO
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.Shared
Partial Public Class frmRegistroCobranzaGerente
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Writes one audit row for a payment posted against a closed period, built from the current
    ''' form fields. The period is the posting date as yyyyMM, so 15 March 2024 gives "202403".
    ''' </summary>
    Private Sub RegistrarPagoTardioAudit()
        Try
            Dim sqlAudit As String = "INSERT INTO zz_pagos_tardios " &
                "(id_empresa,cve_documento_aplica,monto,fecha_aplicacion,periodo_cerrado,id_usuario,equipo,comentario) " &
                "VALUES (@emp,@doc,@monto,@fap,@per,@usr,@eq,@com)"
            ' Unlike the other queries here, this one opens the shared connection itself when it
            ' is not already open.
            If Glb_cnnServer.State <> ConnectionState.Open Then Glb_cnnServer.Open()
            Using cmd As New SqlCommand(sqlAudit, Glb_cnnServer)
                cmd.Parameters.AddWithValue("@emp", Glb_Id_Empresa.ToString.Trim)
                cmd.Parameters.AddWithValue("@doc", txtMovimiento.Text.Trim)
                ' Val reads the leading numeric part of the text and yields 0 when there is none,
                ' so a blank or non-numeric amount is stored as 0 rather than raising.
                cmd.Parameters.AddWithValue("@monto", CDec(Val(TxtImporteAplicado.Text)))
                cmd.Parameters.AddWithValue("@fap", DpFecha.Value)
                cmd.Parameters.AddWithValue("@per", Format(DpFecha.Value, "yyyyMM"))
                cmd.Parameters.AddWithValue("@usr", Glb_Usuario.ToString.Trim)
                cmd.Parameters.AddWithValue("@eq", Environment.MachineName)
                cmd.Parameters.AddWithValue("@com", "Pago tardio bypass cierre - Cliente: " & TxtCliente.Text.Trim)
                ' Every exception is swallowed, so a failed insert leaves no audit row and the
                ' caller carries on without notice.
                cmd.ExecuteNonQuery()
            End Using
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Reverses the application selected in GridAplicaciones through a stored procedure, then
    ''' reloads the detail grid, the entry grid and the deposit totals.
    ''' </summary>
    Private Sub btnDesaplicar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDesaplicar.Click
        Dim sCveApl As String
        Dim MiNumero As Integer


        ' Any runtime error, including having no current row, jumps to the handler, which shows
        ' the error text and number.
        On Error GoTo Err_btnDesaplicar_Click

        sCveApl = GridAplicaciones.CurrentRow.Cells("ColMovimientoApl").Value.ToString.Trim
        MiNumero = GridAplicaciones.CurrentRow.Cells("colNumero").Value

        ' Rows already cancelled are rejected before the stored procedure runs, so a reversal is
        ' never requested twice.
        If Trim(GridAplicaciones.CurrentRow.Cells("Estatus").Value).Trim.ToUpper = "CANCELADO" Then
            MsgBox("El movimiento de aplicacion ya tiene un estatus de cancelado", MsgBoxStyle.Exclamation, "Cancelar Movimiento de Aplicacion")
            Exit Sub
        End If

        If Conexiones.SP_Desaplicar_TesoCaptura(sCveApl.Trim, MiNumero) Then
            MsgBox("La aplicacion de saldos a sido aplicada satisfactoriamente ", MsgBoxStyle.Information, "Actualizacion de Cotizacion")
        End If

        ' These refreshes run even when the procedure returns False, so the screen always shows
        ' current database state after an attempt.
        RellenaGridDetalle(txtMovimiento.Text.Trim)
        RellenaGridPoliza(lblPoliza.Text)
        ActualizaDatosMovimientoCobranza(MovimientoCob)
        Exit Sub

Err_btnDesaplicar_Click:
        MsgBox(Err.Description, vbCritical, "Error " & Err.Number.ToString)
        Exit Sub
    End Sub

    ''' <summary>
    ''' Loads a deposit's totals and applied amount into the text boxes and returns True only when
    ''' the document exists for the current company. On success it also sets iOpcEx1 to 1, colours
    ''' the frame by status and reloads both grids.
    ''' </summary>
    Public Function ActualizaDatosMovimientoCobranza(ByVal MovimientoCob As String) As Boolean
        Dim Sql As String
        Dim dtDocs As SqlDataReader
        Dim Comand As SqlCommand


        On Error GoTo Err_ActualizaDatosMovimientoCobranza


        iOpcEx1 = 0
        ActualizaDatosMovimientoCobranza = False
        Sql = ""

        ' Applied amount is the sum of abono over active rows (estatus 1), minus cargo only where
        ' Parcialidad is 0. A null Parcialidad becomes -1, so its cargo is not subtracted. Abono
        ' 100 with cargo 20 and Parcialidad 0 gives 80.
        Sql = " Select s.poliza,S.Total_mn,S.Total_ext,S.Total," &
            " (Select CoalEsce (Sum(CoalEsce(abono,0) - Case When CoalEsce(Parcialidad,-1)=0 Then CoalEsce(cargo,0) Else 0 End),0) From CLIAPLICACION " &
            "    Where cve_aplico=s.Cve_Documento and estatus=1) As Aplicado " &
            "   " &
            " From CLI_EdoCta S " &
            " "

        Sql = Sql & " Where s.id_empresa=@emp"
        Sql = Sql & " And s.Cve_Documento =@doc"

        ' The query uses Glb_cnnServer without opening it, so the connection must already be open.
        Comand = New SqlCommand(Sql, Glb_cnnServer)
        Comand.Parameters.AddWithValue("@emp", Glb_Id_Empresa.ToString.Trim)
        Comand.Parameters.AddWithValue("@doc", If(MovimientoCob, ""))
        dtDocs = Comand.ExecuteReader
        ActualizaDatosMovimientoCobranza = False
        If dtDocs.HasRows Then
            ' Should several rows match, each pass overwrites the boxes, so the last row read
            ' wins.
            Do While dtDocs.Read
                TxtTotalDepositoPesos.Text = CDbl(dtDocs("Total_mn"))
                TxtTotalDepositoDolares.Text = CDbl(dtDocs("Total_ext"))
                TxtImporteAplicado.Text = CDbl(dtDocs("Aplicado"))
                ' Pending amount is the total minus the applied amount: a total of 500 with 80
                ' applied shows 420.
                TxtImporteXaplicar.Text = CDbl(dtDocs("Total")) - CDbl(dtDocs("Aplicado"))
                lblPoliza.Text = dtDocs("Poliza").ToString.Trim.ToUpper
            Loop
            ActualizaDatosMovimientoCobranza = True
            iOpcEx1 = 1
            ' The status comparison is upper-cased, so "actualizad" also turns the frame green.
            If UCase(txtEstatus.Text) <> "ACTUALIZAD" Then
                FrameVenta.BackColor = Color.White
            Else
                FrameVenta.BackColor = Color.LightGreen
            End If
            RellenaGridDetalle(MovimientoCob)
            RellenaGridPoliza(lblPoliza.Text)
        End If
        dtDocs.Close()
        dtDocs = Nothing
        Exit Function

Err_ActualizaDatosMovimientoCobranza:
        ' The reader may not exist yet if the error came from building or executing the command,
        ' hence the null check.
        If dtDocs IsNot Nothing Then dtDocs.Close()
        dtDocs = Nothing
        ActualizaDatosMovimientoCobranza = False
        MsgBox(Err.Description, vbOKOnly, "Error ( ActualizaDatosMovimientoCobranza )")
        Exit Function
    End Function

    ''' <summary>
    ''' Prints the accounting entry of the selected Grid row. sPoliza must be set before
    ''' GeneraReportePolizaCob runs because that method reads it as its parameter.
    ''' </summary>
    Private Sub CmdReporte_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdReporte.Click
        If SinRenglonValido("ColPoliza") Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", MsgBoxStyle.Information, "Celda Invalida")
        Else
            sPoliza = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColPoliza").Value.ToString
            If GeneraReportePolizaCob() Then
                Dim FrmRpt As New FrmReporte
                ' The layout file is chosen per installation prefix and looked up under the
                ' reports folder and module subfolder.
                NombreReporteCrystal = "rptPolizaContable_" & Glb_Prefijo_Reporte & ".rpt"

                Reporte.Load(IO.Path.Combine(GlbRutaAccesoReportes, Glb_Modulo, NombreReporteCrystal))
                ' The company name is wrapped in single quotes so the formula field receives a
                ' Crystal string literal.
                Reporte.DataDefinition.FormulaFields("NombreEmpresa").Text = "'" & GLb_NombreEmpresa & "'"
                Reporte.SetDataSource(DtPoliza)
                FrmRpt.Text = "'Reporte de Poliza(s) Actualizadas de " & Trim(NetVariables.Glb_Id_Empresa) & " desde el Dia : " & Format(DpFechaIni.Value, "dd/MM/yyyy") & " Hasta el Dia " & Format(DpFechaFin.Value, "dd/MM/yyyy") & "'"
                FrmRpt.Visor.ReportSource = Reporte

                FrmRpt.WindowState = FormWindowState.Maximized
                FrmRpt.Show()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds the query for one entry's header and detail lines, joining accounts and series on the
    ''' same company so rows from other companies never mix in.
    ''' </summary>
    Private Function EstableceSqlPolizaCob() As String
        ' Header concept, reference and related fields get a pol prefix so they do not collide
        ' with same-named detail columns from PD.*. Fecha, Serie, Numero, Renglon, Concepto, Debe
        ' and Haber, read later, are supplied only through PD.*.
        EstableceSqlPolizaCob = "" _
                  & " Select       P.Id_Empresa,      " _
                  & " Pd.id_sucursal,    " _
                  & " P.fechacap,       " _
                  & " P.estatus,        " _
                  & " P.nomcheque,      " _
                  & " P.impcheque,      " _
                  & " P.cifra,          " _
                  & " P.concepto AS polconcepto,        " _
                  & " P.referencia AS polreferencia,    " _
                  & " P.autonumsuc AS polautonumsuc,    " _
                  & " P.folio_aclaracion AS polfolio_aclaracion,    " _
                  & " P.usuario,    " _
                  & " PD.* ,        " _
                  & " C.Nombre,     " _
                  & " S.nombre As NombreSerie           " _
                  & " From Polizas P " _
                  & " INNER JOIN  PolizasDet PD ON P.poliza= PD.poliza AND P.Id_empresa      = PD.id_empresa" _
                  & " INNER JOIN CuentasCtb C  ON PD.Id_cuentactb   = C.id_cuentactb And P.Id_empresa      = C.id_empresa      " _
                  & " INNER JOIN Series S    ON P.Serie   = S.serie And P.Id_empresa      = S.id_empresa " _
                  & " Where " _
                  & " P.id_empresa      = @emp and " _
                  & " P.Poliza      = @poliza " _
                  & " Order By P.Fecha, P.serie, P.Numero, Pd.Renglon "

    End Function

    ''' <summary>
    ''' Fills DtPoliza with the lines of the entry named in sPoliza and returns True only when at
    ''' least one line was found, which is what CmdReporte_Click checks before showing the report.
    ''' </summary>
    Private Function GeneraReportePolizaCob() As Boolean
        Dim Comand As SqlCommand
        Dim dtRs As SqlDataReader
        Dim Sql As String
        Dim cont As Integer = 0

        GeneraReportePolizaCob = False
        Me.Cursor = Cursors.WaitCursor

        Sql = EstableceSqlPolizaCob()
        Barra.Value = 0
        Comand = New SqlCommand(Sql, Glb_cnnServer)
        Comand.Parameters.AddWithValue("@emp", Trim(NetVariables.Glb_Id_Empresa))
        Comand.Parameters.AddWithValue("@poliza", Trim(sPoliza))
        dtRs = Comand.ExecuteReader
        ' The reader is opened before this block, so a failure in ExecuteReader skips the Finally.
        ' Once it is open, the Finally always closes it and restores the cursor.
        Try

        ' Clearing first makes the report show only the entry just queried, not lines left from an
        ' earlier one.
        DtPoliza.Rows.Clear()

        If dtRs.HasRows Then

            Do While dtRs.Read
                rowTemp = DtPoliza.NewRow
                rowTemp("Empresa") = Trim(dtRs.Item("id_empresa"))
                rowTemp("Sucursal") = Trim(dtRs.Item("id_Sucursal"))

                ' Date, Debe and Haber are stored as formatted text, e.g. 1234.5 becomes
                ' "1,234.50" under a comma-grouping culture.
                rowTemp("Fecha") = Format(dtRs.Item("Fecha"), "yyyy/MM/dd")
                rowTemp("Poliza") = Trim(dtRs.Item("Poliza"))
                rowTemp("Serie") = Trim(dtRs.Item("Serie"))
                rowTemp("Numero") = Trim(dtRs.Item("Numero"))
                rowTemp("Usuario") = Trim(dtRs.Item("Usuario"))
                rowTemp("ConceptoPoliza") = Trim(dtRs.Item("PolConcepto"))
                rowTemp("Referencia") = Trim(dtRs.Item("PolReferencia"))
                rowTemp("Renglon") = Trim(dtRs.Item("Renglon"))
                rowTemp("id_cuentaCtb") = Trim(dtRs.Item("id_cuentaCtb"))
                rowTemp("Nombre") = Trim(dtRs.Item("Nombre"))
                rowTemp("ConceptoDet") = Trim(dtRs.Item("Concepto"))
                rowTemp("Debe") = FormatNumber(dtRs.Item("Debe"), 2)
                rowTemp("Haber") = FormatNumber(dtRs.Item("Haber"), 2)
                DtPoliza.Rows.Add(rowTemp)
                cont = cont + 1
                ' The value is set before the maximum is raised. Each pass leaves the maximum one
                ' above the count, so the next value (count plus one) still fits: after row 3 the
                ' maximum is 4, and row 4 sets value 4.
                Barra.Value = cont
                Barra.Maximum = (cont + 1)
            Loop
            GeneraReportePolizaCob = True
        End If
        Barra.Value = Barra.Maximum
        Finally
        dtRs.Close()
        dtRs = Nothing
        Me.Cursor = Cursors.Default
        End Try
    End Function

    ''' <summary>
    ''' On leaving the dollar box, formats it as currency and, when the rate is numeric, recomputes
    ''' pesos. 100 dollars at 17.50 gives 1,750.00 pesos.
    ''' </summary>
    Private Sub TxtTotalDepositoDolares_LostFocus(sender As Object, e As EventArgs) Handles TxtTotalDepositoDolares.LostFocus
        Dim miTabla As DataTable

        If TxtTotalDepositoDolares.Text.Trim.Length > 0 Then
            TxtTotalDepositoDolares.Text = FormatCurrency(TxtTotalDepositoDolares.Text)
            If IsNumeric(txtTipoCambio.Text) Then
                ' CDbl parses the currency-formatted text just written back, so the conversion
                ' works on the formatted value.
                TxtTotalDepositoPesos.Text = FormatCurrency(CDbl(TxtTotalDepositoDolares.Text) * CDbl(txtTipoCambio.Text))
            End If
            GridPoliza.DataSource = miTabla
        End If
    End Sub

    ''' <summary>
    ''' Recomputes the opposite amount after a rate change. For Dolares, pesos equal dollars times
    ''' rate. Otherwise dollars equal pesos divided by rate, e.g. 1,750 pesos at 17.50 gives 100.
    ''' Nothing changes unless the source amount is numeric and above zero.
    ''' </summary>
    Private Sub txtTipoCambio_LostFocus(sender As Object, e As EventArgs) Handles txtTipoCambio.LostFocus
        If UCase(Trim(CboMoneda.Text)) = "DOLARES" Then
            If IsNumeric(txtTipoCambio.Text) AndAlso IsNumeric(TxtTotalDepositoDolares.Text) AndAlso CDbl(TxtTotalDepositoDolares.Text) > 0 Then
                TxtTotalDepositoPesos.Text = FormatCurrency(CDbl(TxtTotalDepositoDolares.Text) * CDbl(txtTipoCambio.Text))
            End If
        Else
            If IsNumeric(txtTipoCambio.Text) AndAlso IsNumeric(TxtTotalDepositoPesos.Text) AndAlso CDbl(TxtTotalDepositoPesos.Text) > 0 Then
                TxtTotalDepositoDolares.Text = FormatCurrency(CDbl(TxtTotalDepositoPesos.Text) / CDbl(txtTipoCambio.Text))
            End If
        End If
    End Sub

    Private Sub GridAplicaciones_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles GridAplicaciones.CellContentClick

    End Sub

    ''' <summary>
    ''' Stamps the selected movement by generating its payment XML, then reloads Grid so the new
    ''' UUID and status appear.
    ''' </summary>
    Private Sub btnTimbrar_Click(sender As Object, e As EventArgs) Handles btnTimbrar.Click
        Dim MiFila As Integer = 0
        Dim MiCelda0 As String = ""
        Dim MiCelda1 As String = ""
        Dim MiCelda2 As String = ""
        Dim MiCelda3 As String = ""


        If Grid.Rows.Count > 0 Then
            MiFila = Grid.CurrentRow.Index

            If MiFila >= 0 AndAlso Grid.Rows(MiFila).Cells("ColMovimiento").Value IsNot Nothing Then
                MiCelda0 = Grid.Rows(MiFila).Cells("ColMovimiento").Value.ToString.Trim
                MiCelda1 = Grid.Rows(MiFila).Cells("ColId_Cliente").Value.ToString.Trim
                MiCelda2 = Grid.Rows(MiFila).Cells("ColUUID").Value.ToString.Trim
                MiCelda3 = Grid.Rows(MiFila).Cells("ColEstatus").Value.ToString.Trim

                ' A non-empty UUID means the row is already stamped, so a second stamp is refused.
                If MiCelda2.TrimEnd.Trim.Length > 0 Then
                    MsgBox("El documento seleccionado ya ha sido timbrado anteriormente, favor de revizar su informacion", vbExclamation, "Operacion Cancelada")
                    Exit Sub
                End If

                ' This check is case-sensitive and exact: only "ACTUALIZAD" passes.
                If MiCelda3.TrimEnd.Trim <> "ACTUALIZAD" Then
                    MsgBox("El documento seleccionado no cuenta con Estatus ACTUALIZAD", MsgBoxStyle.Exclamation, "Operacion Cancelada")
                    Exit Sub
                End If

                GeneraXML_Pagos_v40(MiCelda0.Trim, MiCelda1.Trim, False)
                RellenaGrid()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Cancels the fiscal stamp of the selected row. The receiver RFC, a total of "0", type "P",
    ''' the reason and the related UUID are placed in Glb_ globals ahead of the CancelacionFiscalV4
    ''' call.
    ''' </summary>
    Private Sub btnCancelaTimbre_Click(sender As Object, e As EventArgs) Handles btnCancelaTimbre.Click
        Dim MiFila As Integer = 0
        Dim MiCelda0 As String = ""
        Dim MiCelda1 As String = ""
        Dim MiCelda2 As String = ""
        Dim MiCelda3 As String = ""

        If Grid.Rows.Count > 0 Then
            MiFila = Grid.CurrentRow.Index

            If MiFila >= 0 AndAlso Grid.Rows(MiFila).Cells("ColMovimiento").Value IsNot Nothing Then
                MiCelda0 = Grid.Rows(MiFila).Cells("ColMovimiento").Value.ToString.Trim
                MiCelda1 = Grid.Rows(MiFila).Cells("ColId_Cliente").Value.ToString.Trim
                MiCelda2 = Grid.Rows(MiFila).Cells("ColUUID").Value.ToString.Trim
                MiCelda3 = Grid.Rows(MiFila).Cells("ColAcuseCANC").Value.ToString.Trim

                Glb_Rfc_R_Cfdi = Grid.Rows(MiFila).Cells("ColRFC").Value.ToString.Trim
                Glb_Total_Cfdi = "0"
                Glb_Tipo_Cfdi = "P"

                Glb_cMotivoCANC_CFDI = Grid.Rows(MiFila).Cells("ColcMotivoCANC").Value.ToString.Trim

                ' The reason is validated before checking whether the row has a stamp, so an empty
                ' reason is reported first.
                If Len(Trim(Glb_cMotivoCANC_CFDI)) <= 0 Then
                    MsgBox("El Motivo de Cancelacion no es valido", vbExclamation, "Operacion Cancelada")
                    Exit Sub
                End If

                ' Reason "01" needs the UUID of the replacement document. Any other reason clears
                ' the global so a value from an earlier cancellation is not carried over.
                If Glb_cMotivoCANC_CFDI = "01" Then
                    Glb_UUID_Rel_CFDI = Grid.Rows(MiFila).Cells("ColUUID_RelCANC").Value.ToString.Trim
                    If Len(Trim(Glb_UUID_Rel_CFDI)) <= 0 Then
                        MsgBox("El UUID Relacionado del nuevo CFDI no es Valido para el motivo de Cancelacion 01 Comprobante Emitido con Errores con Relacion", vbExclamation, "Operacion Cancelada")
                        Exit Sub
                    End If
                Else
                    Glb_UUID_Rel_CFDI = ""
                End If

                If MiCelda2.TrimEnd.Trim.Length > 0 Then
                    ' A stored cancellation acknowledgement means the stamp was already cancelled,
                    ' so a second request is refused.
                    If MiCelda3.TrimEnd.Trim.Length > 0 Then
                        MsgBox("El documento seleccionado ya tiene una cancelacion fiscal, favor de revizar su informacion", vbExclamation, "Operacion Cancelada")
                        Exit Sub
                    Else
                        If MsgBox("Estas Seguro de querer Cancelar el Timbre Fiscal del Documento Seleccionado", vbYesNo, "Cancelar UUID") = MsgBoxResult.Yes Then
                            CancelacionFiscalV4(False, MiCelda0.Trim, MiCelda2)
                        End If
                    End If
                Else
                    MsgBox("El documento seleccionado no tiene timbre fiscal, favor de revizar su informacion", vbExclamation, "Operacion Cancelada")
                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' Downloads the stamped XML for the selected movement and saves it where the user chooses,
    ''' proposing the movement key as the file name.
    ''' </summary>
    Private Sub BtnXML_Click(sender As Object, e As EventArgs) Handles BtnXML.Click
        Dim MiFila As Integer = 0
        Dim MiCelda0 As String
        Dim MiCelda1 As String
        Dim MiCelda2 As String
        Dim ContenidoXML As String

        ' With no current row the index becomes -1, so the guard below skips all work.
        MiFila = If(Grid.CurrentRow Is Nothing, -1, Grid.CurrentRow.Index)

        If MiFila >= 0 AndAlso Grid.Rows(MiFila).Cells("ColMovimiento").Value IsNot Nothing Then
            MiCelda0 = Grid.Rows(MiFila).Cells("ColMovimiento").Value
            MiCelda1 = Grid.Rows(MiFila).Cells("ColId_Cliente").Value
            MiCelda2 = MiCelda0.Trim

            ContenidoXML = DescargarXML(MiCelda2.Trim)

            ' An empty download ends the action without opening the save dialog.
            If Len(ContenidoXML) > 0 Then
                With SaveFileDialog1
                    .Reset()
                    .Filter = "Ficheros de texto (*.xml)|*.xml"
                    .FileName = MiCelda2.Trim & ".xml"

                    If .ShowDialog() = DialogResult.OK Then
                        ' The existing file is deleted first because WriteAllText is called in
                        ' append mode. Without the delete the new XML would be added after the old
                        ' content.
                        If My.Computer.FileSystem.FileExists(.FileName) Then
                            My.Computer.FileSystem.DeleteFile(.FileName)
                            My.Computer.FileSystem.WriteAllText(.FileName, ContenidoXML, True)
                        Else
                            My.Computer.FileSystem.WriteAllText(.FileName, ContenidoXML, True)
                        End If
                    End If
                End With
            End If
        End If

    End Sub

    ''' <summary>
    ''' When the bank list loses focus, fills the RFC box from the selected bank's key.
    ''' </summary>
    Private Sub CboBancos_LostFocus(sender As Object, e As EventArgs) Handles CboBancos.LostFocus
        txtRfcBanco.Text = TraeRFCBanco(CboBancos.SelectedValue)
    End Sub
End Class
