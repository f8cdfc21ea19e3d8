' Lists invoices with their delivery evidence status, lets the user attach a photo to an invoice
' and opens an attached photo in the system viewer. The filter controls feed RellenaGrid, which
' calls a stored procedure reader and paints each row by delivery type and status. Grid_CellClick
' handles the upload and view actions: an upload goes to blob storage under a path built from the
' movement, that path is saved through CLI_SPR_Actualiza_Img_Facturas, and the grid is then
' reloaded. The iOpc and iOcupado flags keep combo events quiet during Load and block clicks while
' an async transfer runs.
Imports System.ComponentModel
Imports System.IO
Imports CrystalDecisions.Shared
Imports Newtonsoft.Json
Public Class frmFacturasEvidencias
    Private Cliente As String
    Private NombreCliente As String
    Private dtRel_Doc_Fac_Alm1 As New dsAlmacen.dtRel_Doc_Fac_AlmDataTable
    Dim RowTemDetalle As DataRow
    Private dtMovimientos As DataTable
    ''' <summary>
    ''' Stays 0 while Load fills the combos, so CboSucursalConsulta_SelectedIndexChanged does not
    ''' reload vendors and drivers until the form is ready (set to 1).
    ''' </summary>
    Private iOpc As Integer
    Private sSucursal As String = ""
    Private sCliente As String = ""
    Private sVendedor As String = ""
    Private sRepartidor As String = ""
    Private iVerFacturas As Integer = 0
    Private rutaXMLIMAGE As String = ""
    Private tipeFile As String = ""
    Private mibackWorkIntro As New miBackWorker
    ''' <summary>
    ''' Set to 1 while Grid_CellClick awaits a blob transfer; because the handler is Async Sub, the
    ''' UI keeps taking clicks, and this flag makes them return at once.
    ''' </summary>
    Private iOcupado As Integer = 0
    ''' <summary>
    ''' Built lazily on the first ENTREGADO row and then shared by every such cell, so the grid does
    ''' not create one Font per row.
    ''' </summary>
    Private fntTachado As Font = Nothing
    Private Sub FormateaGrid()
        Grid.Columns("ColEstatusEntrega").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.DefaultCellStyle.Font = New Font("Arial", 8.25, FontStyle.Regular)
    End Sub

    Private Sub frmFacturasEvidencias_Load(sender As Object, e As EventArgs) Handles Me.Load
        VOficina.btnMostrar(cmdRefrescar)

        FormateaGrid()

        iOpc = 0
        pubRellenarCboSucursales(CboSucursalConsulta, False, Glb_TipoSucursales_Clientes)
        pubRellenarCboVendedores(CboVendedor, True, "", "")
        pubRellenarCboRepartidores(CboRepartidor, True, "")
        iOpc = 1

        dtMovimientos = New DataTable
        dtMovimientos.Columns.Add("Movimiento", GetType(String))

        ' Start date becomes the first day of the current month: on day 17, AddDays(-17 + 1) moves
        ' back 16 days to day 1.
        DpFechaIni.Value = Now.Date.AddDays(-Now.Day + 1)
    End Sub

    Private Sub frmFacturasEvidencias_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        On Error Resume Next

        ' The tab takes the form height less 40, and the grid gets what remains after the filter
        ' frame, the bottom panel and a 30 pixel margin.
        SSTab.Height = Me.Height - 40

        Grid.Height = SSTab.Height - FrameConsultas.Height - gpDown.Height - 30
    End Sub

    Private Sub CmdRefrescar_Click(sender As Object, e As EventArgs) Handles cmdRefrescar.Click
        ' The Finally block closes the modal and re-enables the button even when the query or the
        ' grid fill throws.
        mibackWorkIntro.IniciarModal(2)
        cmdRefrescar.Enabled = False
        Try
            RellenaGrid()
        Finally
            mibackWorkIntro.CancelarModal()

            cmdRefrescar.Enabled = True
        End Try
    End Sub

    Private Sub RellenaGrid()

        ' Every filter uses "" to mean no filter; a blank client box clears the client filter.
        If Len(Trim(txtCliente.Text)) = 0 Then

            sCliente = ""

        Else

            sCliente = txtCliente.Text

        End If

        If CboVendedor.SelectedValue = "0" Or CboVendedor.SelectedValue = "TODOS" Or CboVendedor.Text = "" Then

            sVendedor = ""

        Else

            sVendedor = CboVendedor.SelectedValue

        End If

        If CboRepartidor.SelectedValue = "0" Or CboRepartidor.SelectedValue = "TODOS" Or CboRepartidor.Text = "" Then

            sRepartidor = ""

        Else
            sRepartidor = CboRepartidor.SelectedValue
        End If

        sSucursal = SucursalConsulta()
        ' The checkbox becomes the 1/0 flag that is passed to the procedure as its last argument.
        If chkConImagen.Checked = True Then
            iVerFacturas = 1
        Else
            iVerFacturas = 0
        End If


        Dim iRow As Integer = 0

        ' Check boxes become 1/0 flags, and the two dates are turned into strings with modes 1 and
        ' 2 of Pub_FechayHora_Str.
        Using tRs As SqlClient.SqlDataReader = CLI_SP_Listar_Facturas_Evidencia(sSucursal, sCliente, sVendedor, sRepartidor, Trim(txtFactura.Text), IIf(chkTipoCliente.Checked = True, 1, 0), IIf(chkTipoReparto.Checked = True, 1, 0), Pub_FechayHora_Str(DpFechaIni.Value, 1), Pub_FechayHora_Str(DpFechaFin.Value, 2), iVerFacturas)

        ' Rows are cleared only after the reader is open, so if the query throws, the previous
        ' result stays visible.
        Grid.Rows.Clear()

        Dim sTipoEntrega As String = ""
        If tRs.HasRows = True Then
            Do While tRs.Read

                ' Type 1 is shown as CLIENTE and type 2 as REPARTO; any other value leaves the
                ' cell blank.
                If tRs("iTipoentrega") = 1 Then
                    sTipoEntrega = "CLIENTE"
                ElseIf tRs("iTipoentrega") = 2 Then
                    sTipoEntrega = "REPARTO"
                Else
                    sTipoEntrega = ""
                End If

                ' The argument order must match the grid's column order, because Rows.Add fills
                ' cells by position.
                Grid.Rows.Add(sTipoEntrega, tRs("AccionIMG"), tRs("sTextoCargaImagen"), Trim(tRs("EstatusEntrega")), Trim(tRs("Id_Sucursal")), Format(tRs("Fecha"), "dd/MM/yyyy"), Trim(tRs("Movimiento")), Trim(tRs("Serie")), Trim(tRs("Folio")), tRs("Repartidor"), tRs("Id_Cliente"), tRs("Cliente"), tRs("Vendedor"), FormatCurrency(tRs("total"), 2), tRs("FacturaFirmada"))


                ' Only type 1 gets the LemonChiffon/Chocolate row colours; type 2 and any unknown
                ' type share Azure/DarkBlue.
                If tRs("iTipoEntrega") = 1 Then
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LemonChiffon
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.Chocolate
                Else
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Azure
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.DarkBlue
                End If

                ' Only the status cell is recoloured. Any status not listed here, including an
                ' empty one, falls to the pink/red Case Else.
                Select Case tRs("EstatusEntrega")

                    Case "ENTREGADO"
                        Grid.Rows(Grid.Rows.Count - 1).Cells("ColEstatusEntrega").Style.BackColor = Color.LightGreen
                        Grid.Rows(Grid.Rows.Count - 1).Cells("ColEstatusEntrega").Style.ForeColor = Color.DarkGreen
                        If fntTachado Is Nothing Then fntTachado = New Font(Font.Name, Font.Size, FontStyle.Strikeout)
                        Grid.Rows(Grid.Rows.Count - 1).Cells("ColEstatusEntrega").Style.Font = fntTachado

                    Case "ENTREGADO-PARC"
                        Grid.Rows(Grid.Rows.Count - 1).Cells("ColEstatusEntrega").Style.BackColor = Color.LightSeaGreen
                        Grid.Rows(Grid.Rows.Count - 1).Cells("ColEstatusEntrega").Style.ForeColor = Color.DarkBlue

                    Case "PROGRAMADO"
                        Grid.Rows(Grid.Rows.Count - 1).Cells("ColEstatusEntrega").Style.BackColor = Color.White
                        Grid.Rows(Grid.Rows.Count - 1).Cells("ColEstatusEntrega").Style.ForeColor = Color.DarkGreen

                    Case "VIAJANDO"
                        Grid.Rows(Grid.Rows.Count - 1).Cells("ColEstatusEntrega").Style.BackColor = Color.White
                        Grid.Rows(Grid.Rows.Count - 1).Cells("ColEstatusEntrega").Style.ForeColor = Color.SteelBlue

                    Case Else
                        Grid.Rows(Grid.Rows.Count - 1).Cells("ColEstatusEntrega").Style.BackColor = Color.LightPink
                        Grid.Rows(Grid.Rows.Count - 1).Cells("ColEstatusEntrega").Style.ForeColor = Color.Red

                End Select

                ' Counts the rows added; the title then shows it, for example "(0) Registros
                ' Encontrados" when the reader is empty.
                iRow += 1

            Loop
        End If
        End Using

        Me.Text = My.Application.Info.ProductName & " (" & iRow & ") Registros Encontrados "


    End Sub
    Private Sub BtnExporta_a_Excel_Click(sender As Object, e As EventArgs) Handles BtnExporta_a_Excel.Click
        If MsgBox("Deseas exportar la informacion mostrada en el Grid a Microsoft Excel", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Exportar a Excel") = MsgBoxResult.Yes Then
            Me.Cursor = Cursors.WaitCursor
            Call Exporta_a_Excel(Grid)
            Me.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub CmdSalir_Click(sender As Object, e As EventArgs) Handles CmdSalir.Click
        Reset()
        Me.Close()
    End Sub

    Private Sub txtCliente_TextChanged(sender As Object, e As EventArgs) Handles txtCliente.TextChanged
        ' Any non-numeric content wipes the whole box, so typing "12a" leaves it empty rather than
        ' "12".
        If IsNumeric(txtCliente.Text) = False And Trim(txtCliente.Text) <> "" Then
            txtCliente.Text = ""
        End If
    End Sub

    Private Sub TxtCliente_GotFocus(sender As Object, e As EventArgs) Handles txtCliente.GotFocus
        pubResalta(txtCliente)
    End Sub

    Private Sub TxtCliente_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCliente.KeyDown
        If IsNumeric(txtCliente.Text) = True Then
            If e.KeyCode = Keys.Enter And IsNumeric(txtCliente.Text) = True Then
                ' Enter pads the number to four digits ("7" becomes "0007") and moves focus to the
                ' search button.
                txtCliente.Text = Format(CInt(txtCliente.Text), "0000")
                BtnBuscarCliente.Focus()
            End If
        End If
    End Sub

    Private Sub TxtCliente_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCliente.KeyPress
        'Si se presiona enter no se manda a llamar
        If (e.KeyChar = Convert.ToChar(Keys.Enter)) Then
            e.Handled = True
        End If
    End Sub

    Private Sub TxtCliente_LostFocus(sender As Object, e As EventArgs) Handles txtCliente.LostFocus
        ' Leaving the box with non-numeric text clears it before the client lookup runs.
        If IsNumeric(txtCliente.Text) = False Then
            txtCliente.Text = ""
        End If

        CargaDatosCliente()
    End Sub

    Private Sub CargaDatosCliente()
        ' The returned array holds a found flag at index 0 ("1" when the client exists) and the
        ' name at index 1; otherwise the name box is emptied.
        Dim tClientes As Array = TraeDatosCliente(txtCliente.Text.Trim, "MXN", "", 2, "", "")

        If tClientes(0).ToString.Trim = "1" Then
            txtNombreCliente.Text = tClientes(1)

        Else
            txtNombreCliente.Text = ""
        End If

    End Sub

    Private Sub BtnBuscarCliente_Click(sender As Object, e As EventArgs) Handles BtnBuscarCliente.Click
        On Error Resume Next
        frmSelCliente.ShowDialog()
        ' Takes the id and name the selection dialog left in the globals; setting the text also
        ' fires txtCliente_TextChanged.
        txtCliente.Text = Glb_IdCliente
        txtNombreCliente.Text = Glb_NombreCliente


        cmdRefrescar.Focus()
    End Sub


    ''' <summary>The branch picked in the consult combo, or "" when it shows all of them (TODOS,
    ''' TODAS or 0).</summary>
    Private Function SucursalConsulta() As String
        ' The comparison is trimmed and case-insensitive, but the combo text is returned as it is,
        ' without trimming.
        If Trim(UCase(CboSucursalConsulta.Text)) = "TODOS" Or Trim(UCase(CboSucursalConsulta.Text)) = "TODAS" Or Trim(UCase(CboSucursalConsulta.Text)) = "0" Then Return ""
        Return CboSucursalConsulta.Text
    End Function

    Private Sub CboSucursalConsulta_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboSucursalConsulta.SelectedIndexChanged
        ' Reloads the vendor and driver combos for the chosen branch; an all-branches choice
        ' passes "".
        If iOpc = 1 Then
            sSucursal = SucursalConsulta()
            Call pubRellenarCboVendedores(CboVendedor, True, "", sSucursal)
            pubRellenarCboRepartidores(CboRepartidor, True, sSucursal)
        End If
    End Sub

    Sub AbrirEnNavegador(target As String)
        Try
            NetFunciones.AbrirConAplicacion(target)

        Catch ex As ComponentModel.Win32Exception

            ' Only Win32 errors with this exact code show a message; any other Win32Exception is
            ' swallowed, while non-Win32 exceptions always show theirs.
            If ex.ErrorCode = -2147467259 Then

                MessageBox.Show(ex.Message)
            End If

        Catch ex As Exception

            MessageBox.Show(ex.Message)

        End Try
    End Sub

    Private Sub Grid_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles Grid.CellContentClick

    End Sub
    Private Async Sub Grid_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles Grid.CellClick
        'Si ya esta bloqueado no hacemos nada
        If iOcupado = 1 Then
            Exit Sub
        End If
        Dim iFila As Integer = e.RowIndex
        ' Header clicks give RowIndex -1 and are ignored.
        If iFila < 0 Then Exit Sub
        ' The refresh button stays disabled for the whole click, including awaited transfers, and
        ' is re-enabled at the end of the handler.
        cmdRefrescar.Enabled = False
        If Grid.Columns(e.ColumnIndex).Name.Trim = "ColSubirImg" Then
            Dim OFD2 As OpenFileDialog = New OpenFileDialog
            OFD2.Filter = "Imagen |*.jpg;*.jpeg;*.png;"  ' Solo permite seleccionar imágenes

            If OFD2.ShowDialog() = DialogResult.OK Then
                tipeFile = "IMAGE"
                rutaXMLIMAGE = OFD2.FileName
                Dim imgAnterior As Image = imgFactura.Image
                ' The preview is a Bitmap copy of the file image, so disposing the loaded image at
                ' End Using releases the file while the copy stays on screen.
                Using imgTmp As Image = Image.FromFile(OFD2.FileName)
                    imgFactura.Image = New Bitmap(imgTmp)  ' Muestra el archivo
                End Using
                ' The previous preview is disposed only after it is replaced, so the PictureBox
                ' never holds a disposed image.
                If imgAnterior IsNot Nothing Then imgAnterior.Dispose()
                imgFactura.SizeMode = PictureBoxSizeMode.StretchImage  ' Ajusta el tamaño de la imagen al PictureBox

                Dim sMovto As String = Grid.Rows(iFila).Cells("ColMovimiento").Value
                ' The movement value is read before the await, because the grid reload after the
                ' upload replaces its rows.
                iOcupado = 1
                mibackWorkIntro.IniciarModal(2)
                Try

                Dim blobService As New ABC_Blobs
                Dim imageBytes() As Byte = File.ReadAllBytes(rutaXMLIMAGE)
                'Armar el nombra que llevara el archivo combinando lo datos que deseemos, en este caso solo movto
                Dim objectImg As String = sMovto & Path.GetExtension(rutaXMLIMAGE)
                ' The path stored for the invoice repeats the upload's folder and type, for
                ' example "Factura/IMAGE/FAC1.png".
                Dim ruta As String = "Factura" & "/" & tipeFile & "/" & objectImg

                ' Subir el archivo
                Await blobService.UploadFilesAsyncFacturas(objectImg, tipeFile, imageBytes, "Factura")
                'Actualizamos la ruta del archivo en el SP
                CLI_SPR_Actualiza_Img_Facturas(sMovto, ruta)

                ' Reloading lets the row pick up the new image text and path returned by the
                ' procedure.
                RellenaGrid() ' Refresca el grid para mostrar la imagen
                Catch ex As Exception
                    MsgBox(ex.Message)
                Finally
                    mibackWorkIntro.CancelarModal()
                    iOcupado = 0
                End Try
            End If
        End If
        If Grid.Columns(e.ColumnIndex).Name.Trim = "ColVerIMG" Then
            ' This branch reads the row from Grid.CurrentCell, not from e.RowIndex.
            Dim textoEnCelda As String = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColVerIMG").Value.ToString()
            Dim defaultDocumentsFolder As String = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
            Dim ARC_MOVTO_IMG As String = ""

            ' Only cells showing exactly "VER IMG" start a download; any other text does nothing.
            If textoEnCelda = "VER IMG" Then
                iOcupado = 1
                mibackWorkIntro.IniciarModal(2)
                'Aqui debemos ir al blob a extraer la imagen y mostrarla  
                ARC_MOVTO_IMG = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColImg").Value.ToString()

                Dim blobService As New ABC_Blobs
                Dim imageBytes() As Byte = Await blobService.GetBlobContentAsyncFacturas(ARC_MOVTO_IMG)

                If imageBytes IsNot Nothing Then
                    ' Obtener la extensión del archivo desde el nombre del movimiento
                    Dim fileExtension As String = Path.GetExtension(ARC_MOVTO_IMG)

                    ' Crear un archivo temporal con la extensión correcta
                    Dim tempFilePath As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & fileExtension)

                    ' Guardar los datos en el archivo temporal
                    File.WriteAllBytes(tempFilePath, imageBytes)

                    ' Abrir el archivo con el visor predeterminado del sistema
                    NetFunciones.AbrirConAplicacion(tempFilePath)
                Else

                    MsgBox("El blob no se encontró o hubo un error al obtenerlo.")
                End If

                mibackWorkIntro.CancelarModal()
                iOcupado = 0
            End If
        End If
        ' Re-enabled for every kind of click, including clicks on other columns and a cancelled
        ' file dialog.
        cmdRefrescar.Enabled = True
    End Sub


End Class
