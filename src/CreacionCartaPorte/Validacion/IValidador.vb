Namespace CreacionCartaPorte.Validacion
''' <summary>
''' A validator for one tab of the waybill. Validar reads the values by the keys of its
''' Identificadores class, appends a message to sb for each rule that fails and returns True only
''' when sb is empty.
''' </summary>
Public Interface IValidador
  Function Validar(ByRef diccionarioValores As Dictionary(Of String, String), ByRef sb As System.Text.StringBuilder) As Boolean
End Interface
End Namespace
