Namespace CreacionCartaPorte
''' <summary>
''' What an exported waybill file holds: the two generated keys, written as JSON by
''' frmPrincipalCartaPorte and read back by the billing forms that import the waybill.
''' </summary>
Public Class ObjetoExportacion

  Public Property LlaveGeneradaTraslado As String
  Public Property LlaveGeneradaCartaPorte As String

  Public Sub New()
    LlaveGeneradaTraslado = String.Empty
    LlaveGeneradaCartaPorte = String.Empty
  End Sub

  Public Sub New(ByVal llaveGeneradaTraslado As String, ByVal llaveGeneradaCartaPorte As String)
    Me.LlaveGeneradaTraslado = llaveGeneradaTraslado
    Me.LlaveGeneradaCartaPorte = llaveGeneradaCartaPorte
  End Sub

End Class
End Namespace
