' Checks a merchandise entry, held as a string dictionary, against rules whose limit and message
' texts come from a parameter table. Validar reads each field by the keys of
' Identificadores.Mercancia and appends one message line to sb per failed rule. It returns True
' only when sb is empty at the end. Each message and the description length limit are looked up by
' clave in the table given to the constructor.
Imports System.Text
Imports torreVio.CreacionCartaPorte.Identificadores

Namespace CreacionCartaPorte.Validacion
Public Class ValidacionMercancia
  Implements IValidador

  ''' <summary>
  ''' Must contain clave and valor columns, since every message and the length limit are read from
  ''' them.
  ''' </summary>
  Private _parametros As DataTable
  Private _llave As Identificadores.Mercancia

  Public Sub New(ByVal parametros As DataTable)
    _parametros = parametros
  End Sub

  ''' <summary>
  ''' Scans the rows in order and returns the first match. A missing clave throws rather than
  ''' returning an empty message, so every key used below must exist in the table.
  ''' </summary>
  Private Function EncuentraParametroPorLlave(ByRef llave As String) As String

    For Each fila As DataRow In _parametros.Rows
      If fila("clave").ToString.Equals(llave) Then
        Return CStr(fila("valor"))
      End If
    Next

    Throw New Exception("No se pudo encontrar el parámetro " & llave)

  End Function

  Public Function Validar(ByRef diccionarioValores As Dictionary(Of String, String), ByRef sb As StringBuilder) As Boolean Implements IValidador.Validar

    _llave = New Identificadores.Mercancia()
    ' Boolean.Parse accepts only true or false text, in any case and with surrounding spaces. A
    ' key missing from the dictionary throws KeyNotFoundException.
    Dim valArticuloCatalogo As Boolean = Boolean.Parse(diccionarioValores.Item(_llave.ArticuloEnCatalogo))
    Dim valDescripcionArticulo As String = diccionarioValores.Item(_llave.DescripcionArticulo)

    'Validacion de Generales
    Dim valLongMaxDesc As Integer = Integer.Parse(EncuentraParametroPorLlave("LONGMAX_DESCART"))
    ' Catalogue articles only need a non-blank description. Free-text articles must also stay
    ' within LONGMAX_DESCART: with a limit of 100, a 101-character description fails, and the
    ' limit is formatted into the message.
    If valArticuloCatalogo Then
      If String.IsNullOrWhiteSpace(valDescripcionArticulo) Then
        sb.AppendLine(EncuentraParametroPorLlave("IMPORTE_ART"))
      End If
    Else
      If String.IsNullOrWhiteSpace(valDescripcionArticulo) OrElse valDescripcionArticulo.Length > valLongMaxDesc Then
        sb.AppendLine(String.Format(EncuentraParametroPorLlave("INGRESE_DESC_ART"), valLongMaxDesc))
      End If
    End If
    Dim valUnidad As String = diccionarioValores.Item(_llave.Unidad)
    Dim valFamiliaSat As String = diccionarioValores.Item(_llave.FamiliaSat)

    If String.IsNullOrWhiteSpace(valUnidad) Then
      sb.AppendLine(EncuentraParametroPorLlave("INGRESE_CVEUNIDAD"))
    End If
    If String.IsNullOrWhiteSpace(valFamiliaSat) Then
      sb.AppendLine(EncuentraParametroPorLlave("INGRESE_CADPRODSERV"))
    End If

    Dim valValor As String = diccionarioValores.Item(_llave.Valor)
    Dim valCantidad As String = diccionarioValores.Item(_llave.Cantidad)
    Dim valPeso As String = diccionarioValores.Item(_llave.Peso)
    Dim valValorParse As Decimal = 0.0D
    Dim valPesoParse As Decimal = 0.0D
    Dim valCantidadParse As Decimal = 0.0D
    ' Value, weight and quantity must parse as decimals of at least 1, so blank text, non-numeric
    ' text and 0.5 all fail. TryParse uses the current culture's number format.
    If Not Decimal.TryParse(valValor, valValorParse) OrElse valValorParse < 1 Then
      sb.AppendLine(EncuentraParametroPorLlave("INGRESE_VALOR"))
    End If
    If Not Decimal.TryParse(valPeso, valPesoParse) OrElse valPesoParse < 1 Then
      sb.AppendLine(EncuentraParametroPorLlave("INGRESE_PESO"))
    End If
    If Not Decimal.TryParse(valCantidad, valCantidadParse) OrElse valCantidadParse < 1 Then
      sb.AppendLine(EncuentraParametroPorLlave("INGRESE_CANTIDAD"))
    End If

    Dim valMaterialPeligroso As Boolean = Boolean.Parse(diccionarioValores.Item(_llave.MaterialPeligroso))
    Dim valDescripcionMaterialPeligroso As String = diccionarioValores.Item(_llave.DescripcionMaterialPeligroso)
    Dim valDescripcionEmbalaje As String = diccionarioValores.Item(_llave.DescripcionEmbalaje)

    ' Both the hazardous-material and packaging descriptions are required only when the material
    ' is flagged hazardous.
    If valMaterialPeligroso Then
      If String.IsNullOrWhiteSpace(valDescripcionMaterialPeligroso) Then
        sb.AppendLine(EncuentraParametroPorLlave("INGRESE_CVEMATPEL"))
      End If
      If String.IsNullOrWhiteSpace(valDescripcionEmbalaje) Then
        sb.AppendLine(EncuentraParametroPorLlave("INGRESE_CVEEMB"))
      End If
    End If

    Dim valImportado As Boolean = Boolean.Parse(diccionarioValores.Item(_llave.Importado))
    Dim valFraccionArancelaria As String = diccionarioValores.Item(_llave.FraccionArancelaria)
    Dim valPedimento As String = diccionarioValores.Item(_llave.Pedimento)

    ' Tariff fraction and pedimento are required only for imported goods.
    If valImportado Then
      If String.IsNullOrWhiteSpace(valFraccionArancelaria) Then
        sb.AppendLine(EncuentraParametroPorLlave("INGRESE_FRA"))
      End If
      If String.IsNullOrWhiteSpace(valPedimento) Then
        sb.AppendLine(EncuentraParametroPorLlave("INGRESE_PED"))
      End If
    End If

    ' Returns False whenever sb has any content, including text it already held before this call.
    Return CBool(IIf(sb.Length > 0, False, True))
  End Function

End Class
End Namespace
