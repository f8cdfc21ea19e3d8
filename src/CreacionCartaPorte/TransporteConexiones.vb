Namespace CreacionCartaPorte
''' <summary>
''' Data access for the vehicle of a waybill: procedures of the ccp schema.
''' </summary>
Public Class TransporteConexiones : Inherits ConexionesCartaPorte

  Public Sub New()
    MyBase.New()
  End Sub

  ''' <summary>
  ''' All four values go to ccp.CatalogoVehiculos unchanged, and only its first result table is
  ''' returned.
  ''' </summary>
  Public Function Catalogo(ByRef usuario As String, ByRef empresa As String, ByRef marca As String, ByRef sugerencia As String) As DataTable
    CreaSP("ccp.CatalogoVehiculos")
    AnadeParametroInput("@ParCadUsuario", usuario)
    AnadeParametroInput("@ParCadEmpresa", empresa)
    AnadeParametroInput("@ParCadMarca", marca)
    AnadeParametroInput("@ParCadSugerencia", sugerencia)

    Return ObtenDataSet().Tables(0)
  End Function

  ''' <summary>
  ''' One row, one cell: how many goods of the waybill are hazardous material.
  ''' </summary>
  Public Function ObtenerTotalMercanciasPeligrosas(ByRef llaveGeneradaCartaPorte As String) As DataTable
    CreaSP("ccp.TotalMercanciasPeligrosas")
    AnadeParametroInput("@ParCadLlaveGeneradaCartaPorte", llaveGeneradaCartaPorte)

    ' Only Tables(0) is kept, so the caller reads the count from the first cell of its first row.
    Return ObtenDataSet().Tables(0)
  End Function

  ''' <summary>
  ''' Only the first result table of ccp.TransporteCarga for the key is returned.
  ''' </summary>
  Public Function ObtenerDatosTransporte(ByRef llaveGeneradaCartaPorte As String) As DataTable
    CreaSP("ccp.TransporteCarga")
    AnadeParametroInput("@ParCadLlaveGeneradaCartaPorte", llaveGeneradaCartaPorte)

    Return ObtenDataSet().Tables(0)
  End Function

  Public Function GuardaDatosVehiculo(ByRef t As Transporte, ByRef msgSalida As String) As Boolean
    CreaSP("ccp.TransporteGuarda")
    AnadeParametroInput("@ParCadLlaveGeneradaCartaPorte", t.LlaveGeneradaCartaPorte)
    AnadeParametroInput("@ParCadPermSCT", t.PermSct)
    AnadeParametroInput("@ParCadNumPermisoSCT", t.NumPermisoSct)
    AnadeParametroInput("@ParCadConfigVehicular", t.ConfigVehicular)
    AnadeParametroInput("@ParCadPlacaVM", t.Placa)
    AnadeParametroInput("@ParCadAnioModelo", t.AnioModelo)
    AnadeParametroInput("@ParCadAseguraRespCivil", t.Aseguradora)
    AnadeParametroInput("@ParCadPolizaRespCivil", t.Poliza)
    AnadeParametroInput("@ParCadAseguraMedioAmbiente", t.AseguradoraMedAmbiente)
    AnadeParametroInput("@ParCadPolizaMedAmbiente", t.PolizaMedAmbiente)
    AnadeParametroInput("@ParCadAseguraCarga", t.AseguradoraCarga)
    AnadeParametroInput("@ParCadPolizaCarga", t.PolizaCarga)
    AnadeParametroInput("@ParNumPrimaSeguro", t.PrimaSeguro)
    ' The subtype and plate of each trailer are sent whatever its flag holds, so the procedure
    ' receives all six trailer values.
    AnadeParametroInput("@ParBitRemolque1", t.TieneRemolque1)
    AnadeParametroInput("@ParCadSubTipoRem1", t.SubTipoRem1)
    AnadeParametroInput("@ParCadPlaca1", t.Placa1)
    AnadeParametroInput("@ParBitRemolque2", t.TieneRemolque2)
    AnadeParametroInput("@ParCadSubTipoRem2", t.SubTipoRem2)
    AnadeParametroInput("@ParCadPlaca2", t.Placa2)
    AnadeParametroInput("@ParNumPesoVehicular", t.PesoVehicular)
    AnadeParametroInput("@ParBitLogisticaInversa", t.LogisticaInversa)

    ' The output parameters must exist before ExecuteNonQuery runs, because ObtenSalida reads them
    ' afterwards to produce the result and msgSalida.
    AnadeParametrosSalida()
    Cm.ExecuteNonQuery()

    Return ObtenSalida(msgSalida)
  End Function

End Class
End Namespace
