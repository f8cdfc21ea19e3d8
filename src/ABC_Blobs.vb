Imports Azure.Storage.Blobs

''' <summary>
''' Invoice evidence images in Azure Blob Storage (container "facturas"), on the account of the
''' setting ConexionBlobs. A blob's name is its path, carpeta/tipo/archivo, e.g.
''' "Factura/IMAGE/A123.jpg": the same text the callers keep in the database (ColImg).
''' </summary>
Public Class ABC_Blobs

    Private Const ContenedorFacturas As String = "facturas"

    Private Function Contenedor() As BlobContainerClient
        Return New BlobContainerClient(My.Settings.ConexionBlobs, ContenedorFacturas)
    End Function

    ''' <summary>
    ''' Uploads the bytes as carpeta/tipeFile/nombreArchivo, replacing a blob of the same name.
    ''' </summary>
    Public Async Function UploadFilesAsyncFacturas(ByVal nombreArchivo As String, ByVal tipeFile As String, ByVal contenido As Byte(), ByVal carpeta As String) As Task
        Dim cont As BlobContainerClient = Contenedor()
        Await cont.CreateIfNotExistsAsync()
        Dim blob As BlobClient = cont.GetBlobClient(carpeta & "/" & tipeFile & "/" & nombreArchivo)
        Using ms As New IO.MemoryStream(contenido)
            Await blob.UploadAsync(ms, True)
        End Using
    End Function

    ''' <summary>
    ''' The bytes of the blob at ruta (carpeta/tipo/archivo); Nothing when it does not exist or
    ''' cannot be read, which the callers report as "El blob no se encontró o hubo un error al
    ''' obtenerlo.".
    ''' </summary>
    Public Async Function GetBlobContentAsyncFacturas(ByVal ruta As String) As Task(Of Byte())
        Try
            Dim blob As BlobClient = Contenedor().GetBlobClient(ruta)
            Dim descarga = Await blob.DownloadContentAsync()
            Return descarga.Value.Content.ToArray()
        Catch ex As Azure.RequestFailedException
            Return Nothing
        End Try
    End Function

End Class
