Imports System.IO
Imports iTextSharp.text.pdf

Partial Public Class frmAbcRebates
    Inherits System.Windows.Forms.Form

    Private Async Sub btnPdf_Click(sender As Object, e As EventArgs) Handles btnPdf.Click
        If Len(Trim(cmbperiodofactura.Text)) <= 0 Then
            MsgBox("Debes especificar un Periodo , Favor de verificar antes de continuar", MsgBoxStyle.Information, "Informacion")
            Exit Sub
        End If
        ' Validar si hay facturas firmadas
        If Not ValidarFirmas() Then
            Exit Sub
        End If
        ' Directorio donde se guardará el PDF
        Dim directorioDocumentos As String = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        directorioDocumentos = Path.Combine(directorioDocumentos, "Rebates", NumeroContrato)

        ' Crear el directorio si no existe
        If Not Directory.Exists(directorioDocumentos) Then
            Directory.CreateDirectory(directorioDocumentos)
        End If

        MsgBox("Los Archivos se almacenarán en" & vbCrLf & vbCrLf & directorioDocumentos, vbInformation, "Ruta de Descarga")
        ' Inicializar el documento PDF
        Dim document As New iTextSharp.text.Document(iTextSharp.text.PageSize.A4)
        ' One folder per contract, and FileMode.Create replaces any earlier PDF with the same
        ' name.
        Dim pdfPath As String = Path.Combine(directorioDocumentos, NumeroContrato & ".pdf")

        ' Inicializar PdfWriter
        Dim writer As PdfWriter = PdfWriter.GetInstance(document, New FileStream(pdfPath, FileMode.Create))

        ' Abrir el documento
        miBackWorker.IniciarModal(2)
        document.Open()

        ' Procesar cada fila del DataGridView
        Dim img As String = ""
        Dim blobHelper As New ABC_Blobs()

        ' Rows with an empty ColImg add no page.
        For Each renglon As DataGridViewRow In dgvFacturasFirmadas.Rows
            img = renglon.Cells("ColImg").Value.ToString()
            If Not String.IsNullOrEmpty(img) Then
                ' Obtener el contenido del blob
                Dim blobContent As Byte() = Await blobHelper.GetBlobContentAsyncFacturas(img)

                ' A missing blob only shows a message and the loop goes on, so the PDF lacks that
                ' invoice.
                If blobContent IsNot Nothing Then
                    ' Convertir el contenido del blob en una imagen
                    Using ms As New MemoryStream(blobContent)
                        Dim img1 As System.Drawing.Image = System.Drawing.Image.FromStream(ms)

                        ' Si la imagen es apaisada, la rotamos a vertical
                        If img1.Width > img1.Height Then
                            ' A landscape scan gets a quarter turn clockwise so it fills the
                            ' portrait A4 page. A square image is left as it is.
                            img1.RotateFlip(RotateFlipType.Rotate90FlipNone) ' Rota de horizontal a vertical
                        End If

                        ' The bitmap is re-encoded as JPEG before it enters the PDF, so any format
                        ' Image.FromStream can read ends up as JPEG pages. Any rotation has to
                        ' happen before this call.
                        Dim pdfImage As iTextSharp.text.Image = iTextSharp.text.Image.GetInstance(img1, System.Drawing.Imaging.ImageFormat.Jpeg)

                        ' Ajustar la imagen al tamaño de la página
                        pdfImage.ScaleToFit(document.PageSize.Width - 10, document.PageSize.Height - 10)
                        pdfImage.Alignment = 5 ' Alinear en el centro

                        ' Agregar la imagen al documento PDF
                        document.Add(pdfImage)
                    End Using
                Else
                    MsgBox("El blob no se encontró o hubo un error al obtenerlo.")
                End If
            End If
        Next

        ' Cerrar el documento. With no image added it has no pages, and iTextSharp refuses to
        ' close it.
        Try
            document.Close()
        Catch ex As IOException
            miBackWorker.CancelarModal()
            MsgBox("No se pudo generar el archivo PDF para el Rebate " & NumeroContrato & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "Informacion")
            Exit Sub
        End Try

        ' Abrir el PDF automáticamente
        NetFunciones.AbrirConAplicacion(pdfPath)
        miBackWorker.CancelarModal()
        MsgBox("Se Genero el archivo PDF para el Rebate " & NumeroContrato, MsgBoxStyle.Information, "Informacion")
    End Sub

    Private Async Sub dgvFacturasFirmadas_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvFacturasFirmadas.CellClick

        ' The handler gives up control at the Await, so a second click could start another
        ' download. iOcupado blocks that until the first one ends.
        If iOcupado = 1 Then Exit Sub
        If e.RowIndex < 0 Or e.ColumnIndex < 0 Then Exit Sub
        cmdRefrescar.Enabled = False

        Dim ColRevisa As String

        If Me.dgvFacturasFirmadas.Columns(e.ColumnIndex).Name.Trim = "ColVerIMG" Then

            ColRevisa = dgvFacturasFirmadas.Rows(dgvFacturasFirmadas.CurrentCell.RowIndex).Cells("ColVerIMG").Value.ToString

            Dim directorioDocumentos As String = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
            If ColRevisa = "VER IMG" Then
                iOcupado = 1
                miBackWorker.IniciarModal(2)

                Dim img As String
                img = dgvFacturasFirmadas.Rows(dgvFacturasFirmadas.CurrentCell.RowIndex).Cells("ColImg").Value.ToString

                Dim blobHelper As New ABC_Blobs()

                ' Llamamos al método para obtener el contenido del blob
                Dim blobContent As Byte() = Await blobHelper.GetBlobContentAsyncFacturas(img)

                If blobContent IsNot Nothing Then
                    Dim extension As String = System.IO.Path.GetExtension(img)
                    ' A GUID name keeps repeated views from overwriting a file that may still be
                    ' open. Keeping the blob's extension lets Windows choose the viewer.
                    Dim tempFilePath As String = System.IO.Path.Combine(System.IO.Path.GetTempPath(), Guid.NewGuid().ToString() & extension)
                    System.IO.File.WriteAllBytes(tempFilePath, blobContent)
                    NetFunciones.AbrirConAplicacion(tempFilePath)
                Else
                    MsgBox("El blob no se encontró o hubo un error al obtenerlo.")
                End If
                miBackWorker.CancelarModal()
                iOcupado = 0
            End If
        End If
        cmdRefrescar.Enabled = True
    End Sub
End Class
