Namespace CreacionCartaPorte
''' <summary>
''' Data access for the goods of a waybill: procedures of the ccp schema, one command per call.
''' </summary>
Public Class MercanciaConexiones : Inherits ConexionesCartaPorte

  Public Sub New()
    MyBase.New()
  End Sub

  ''' <summary>
  ''' Lists the goods of one waybill. Like the other queries here, it returns only the first table
  ''' of the result, and Tables(0) throws when the procedure returns no result set.
  ''' </summary>
  Public Function MercanciasIncluidas(ByRef llaveGeneradaCartaPorte As String) As DataTable
    CreaSP("ccp.MercanciasIncluidas")
    AnadeParametroInput("@ParCadLlaveGeneradaCartaPorte", llaveGeneradaCartaPorte)

    Return ObtenDataSet().Tables(0)
  End Function

  ''' <summary>
  ''' Reads one stored entry by IdInterno through ccp.MercanciaDetalle.
  ''' </summary>
  Public Function MercanciasDetalle(ByRef idInterno As Long) As DataTable
    CreaSP("ccp.MercanciaDetalle")
    AnadeParametroInput("@ParNumIdInterno", idInterno)

    Return ObtenDataSet().Tables(0)
  End Function

  ''' <summary>
  ''' The Boolean and msgSalida come from the procedure's success flag and message, not from
  ''' ExecuteNonQuery. There is no Try here, so a database error reaches the caller as an exception.
  ''' </summary>
  Public Function MercanciaElimina(ByRef idInterno As Long, ByRef msgSalida As String) As Boolean
    CreaSP("ccp.MercanciaElimina")
    AnadeParametroInput("@ParNumIdInterno", idInterno)

    ' Output parameters must be added before ExecuteNonQuery, or ObtenSalida finds no @ParCadMsg
    ' or @ParBitOpExitosa to read.
    AnadeParametrosSalida()
    Cm.ExecuteNonQuery()

    Return ObtenSalida(msgSalida)
  End Function

  ''' <summary>
  ''' Saves one goods entry; IdInterno 0 makes a new one. The new id comes back into m.IdInterno.
  ''' </summary>
  Public Function MercanciaGuarda(ByRef m As Mercancia, ByRef msgSalida As String) As Boolean
    CreaSP("ccp.MercanciaGuarda")
    AnadeParametroInput("@ParCadLlaveGeneradaCartaPorte", m.LlaveGeneradaCartaPorte)
    ' IdInterno 0 asks for a new entry; any other value names the entry to overwrite.
    AnadeParametroInput("@ParNumIdInterno", m.IdInterno)
    AnadeParametroInput("@ParBitEsArticuloInterno", m.EsArticuloEmpresa)
    AnadeParametroInput("@ParCadProdServ", m.ClaveProdServ)
    AnadeParametroInput("@ParCadDescripcionFamiliaSat", m.DescripcionFamiliaSat)
    AnadeParametroInput("@ParCadEmpresa", m.IdEmpresa)
    AnadeParametroInput("@ParCadArticulo", m.Articulo)
    AnadeParametroInput("@ParCadDescripcionInterna", m.DescripcionArticulo)
    AnadeParametroInput("@ParNumCantidad", m.Cantidad)
    AnadeParametroInput("@ParCadClaveUnidad", m.ClaveUnidad)
    AnadeParametroInput("@ParCadUnidad", m.Unidad)
    AnadeParametroInput("@ParCadDimensiones", m.Dimensiones)
    AnadeParametroInput("@ParBitEsPulgadas", m.EsPulgadas)
    AnadeParametroInput("@ParBitEsCentimetros", m.EsCentimetros)
    AnadeParametroInput("@ParBitRequiereNodoMaterialPeligroso", m.RequiereNodoMaterialPeligroso)
    AnadeParametroInput("@ParBitMaterialPeligroso", m.MaterialPeligroso)
    AnadeParametroInput("@ParCadCveMaterialPeligroso", m.CveMaterialPeligroso)
    AnadeParametroInput("@ParCadEmbalaje", m.CveEmbalaje)
    AnadeParametroInput("@ParCadDescripcionEmbalaje", m.DescEmbalaje)
    AnadeParametroInput("@ParNumPesoEnKg", m.Peso)
    AnadeParametroInput("@ParNumValorMercancia", m.Valor)
    AnadeParametroInput("@ParBitMercanciaImportada", m.Importada)
    AnadeParametroInput("@ParCadFraccionArancelaria", m.FraccionArancelaria)
    AnadeParametroInput("@ParCadPedimento", m.Pedimento)

    ' Size 8 matches the eight bytes of a BigInt. This parameter is added together with the flag
    ' and message so the procedure can fill all three.
    AnadeParametroOutput("@ParNumIdInternoOut", SqlDbType.BigInt, 8)
    AnadeParametrosSalida()
    Cm.ExecuteNonQuery()

    ' A null id leaves m.IdInterno as it was. For example, a new entry with IdInterno 0 comes back
    ' with, say, 57. The next MercanciaGuarda on the same object then passes 57 and updates the
    ' entry instead of inserting it again.
    If Not IsDBNull(Cm.Parameters("@ParNumIdInternoOut").Value) Then
      m.IdInterno = CLng(Cm.Parameters("@ParNumIdInternoOut").Value)
    End If

    Return ObtenSalida(msgSalida)
  End Function

  ''' <summary>
  ''' Searches the article catalogue of an empresa for a usuario by article key and description
  ''' text.
  ''' </summary>
  Public Function ArticulosCatalogo(ByRef empresa As String, ByRef usuario As String, ByRef claveArticulo As String, ByRef descripcion As String) As DataTable
    CreaSP("ccp.CatalogoArticulos")
    AnadeParametroInput("@ParCadEmpresa", empresa)
    AnadeParametroInput("@ParCadUsuario", usuario)
    AnadeParametroInput("@ParCadArticulo", claveArticulo)
    AnadeParametroInput("@ParCadDescripcion", descripcion)

    Return ObtenDataSet().Tables(0)
  End Function

  ''' <summary>
  ''' movtos is the two-column table (Cadena, Campo2) built by CartaPorteController; it travels as a
  ''' table-valued parameter.
  ''' </summary>
  Public Function MovimientosCatalogo(ByRef usuario As String, ByRef tipoMovimiento As String, ByRef empresa As String, ByRef sucursal As String,
                                      ByRef filtroVariable As String, ByRef folio As String, ByRef fechaInicio As Date, ByRef fechaFin As Date,
                                      ByRef movtos As DataTable) As DataTable
    CreaSP("ccp.CatalogoMovimientos")
    AnadeParametroInput("@ParCadUsuario", usuario)
    AnadeParametroInput("@ParCadTipoMovimiento", tipoMovimiento)
    AnadeParametroInput("@ParCadEmpresa", empresa)
    AnadeParametroInput("@ParCadSucursal", sucursal)
    AnadeParametroInput("@ParCadFiltroVariable", filtroVariable)
    AnadeParametroInput("@ParCadFolio", folio)
    ' Both dates are sent as they are, time part included.
    AnadeParametroInput("@ParDatFechaInicio", fechaInicio)
    AnadeParametroInput("@ParDatFechaFin", fechaFin)
    AnadeParametroInput("@ParTblMovimientos", movtos)

    Return ObtenDataSet().Tables(0)
  End Function

  Public Function MovimientosImportar(ByRef llaveGeneradaCartaPorte As String, ByRef movtos As DataTable, ByRef msgSalida As String) As Boolean
    CreaSP("ccp.MovimientosImportar")
    AnadeParametroInput("@ParCadLlaveGeneradaCartaPorte", llaveGeneradaCartaPorte)
    ' movtos goes in as a table parameter. The outcome comes back through AnadeParametrosSalida
    ' and ObtenSalida, which must be called in that order around ExecuteNonQuery.
    AnadeParametroInput("@ParTblMovimientos", movtos)

    AnadeParametrosSalida()
    Cm.ExecuteNonQuery()

    Return ObtenSalida(msgSalida)
  End Function

End Class
End Namespace
