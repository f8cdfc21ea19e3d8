Namespace CreacionCartaPorte
''' <summary>
''' Data access for the operations on whole waybills (list, finish, export and import, stamping,
''' printing): procedures of the ccp schema, called through OperacionesController.
''' </summary>
Public Class OperacionesConexiones : Inherits ConexionesCartaPorte

  Public Sub New()
    MyBase.New()
  End Sub

  ''' <summary>
  ''' Table 0 holds the branches and table 1 the statuses the user may filter by.
  ''' </summary>
  Public Function ObtenFiltros(ByRef usuario As String) As DataSet
    CreaSP("ccp.FiltrosAbcCartaPorte")
    AnadeParametroInput("@ParCadUsuario", usuario)

    Return ObtenDataSet()
  End Function

  Public Function AbcCartaPorte(ByRef sucursal As String, ByRef estatus As String, ByRef factura As String, ByRef fechaInicio As Date, ByRef fechaFin As Date, ByRef articulo As String) As DataTable
    CreaSP("ccp.AbcCartaPorte")
    AnadeParametroInput("@ParCadEmpresa", NetVariables.Glb_Id_Empresa)
    AnadeParametroInput("@ParCadSucursal", sucursal)
    AnadeParametroInput("@ParCadEstatus", estatus)
    AnadeParametroInput("@ParCadFactura", factura)
    AnadeParametroInput("@ParDatFechaInicio", fechaInicio)
    AnadeParametroInput("@ParDatFechaFin", fechaFin)
    AnadeParametroInput("@ParCadArticulo", articulo)

    Return ObtenDataSet().Tables(0)
  End Function

  ''' <summary>
  ''' One row with a column per tab (PuedeAccederPestana...) that frmPrincipalCartaPorte checks.
  ''' </summary>
  Public Function ObtenAccesos(ByRef llaveGeneradaCartaPorte As String) As DataTable
    CreaSP("ccp.AccesosCartaPorte")
    AnadeParametroInput("@ParCadLlaveGeneradaCartaPorte", llaveGeneradaCartaPorte)

    Return ObtenDataSet().Tables(0)
  End Function

  Public Function TerminarCartaPorte(ByRef llaveGeneradaCartaPorte As String, ByRef empresa As String, ByRef sucursal As String, ByRef msgSalida As String) As Boolean
    CreaSP("ccp.TerminarCartaPorte")
    AnadeParametroInput("@ParCadLlaveGeneradaCartaPorte", llaveGeneradaCartaPorte)
    AnadeParametroInput("@ParCadEmpresa", empresa)
    AnadeParametroInput("@ParCadSucursal", sucursal)

    AnadeParametrosSalida()
    Cm.ExecuteNonQuery()

    Return ObtenSalida(msgSalida)
  End Function

  ''' <summary>
  ''' The goods of the waybill with IdInterno, DescripcionInterna and valor (the pattern of the
  ''' characters to remove).
  ''' </summary>
  Public Function MercanciasLimpieza(ByRef llaveGeneradaCartaPorte As String) As DataTable
    CreaSP("ccp.MercanciasLimpieza")
    AnadeParametroInput("@ParCadLlaveGeneradaCartaPorte", llaveGeneradaCartaPorte)

    Return ObtenDataSet().Tables(0)
  End Function

  ''' <summary>
  ''' descripciones (IdInterno, Descripcion) travels as a table-valued parameter.
  ''' </summary>
  Public Function RegenerarXml(ByRef llaveGeneradaCartaPorte As String, ByRef descripciones As DataTable, ByRef msgSalida As String) As Boolean
    CreaSP("ccp.RegenerarXml")
    AnadeParametroInput("@ParCadLlaveGeneradaCartaPorte", llaveGeneradaCartaPorte)
    AnadeParametroInput("@ParTblDescripciones", descripciones)

    AnadeParametrosSalida()
    Cm.ExecuteNonQuery()

    Return ObtenSalida(msgSalida)
  End Function

  ''' <summary>
  ''' One row: operacionExitosa, mensaje, LlaveGeneradaTraslado and LlaveGeneradaCartaPorte.
  ''' </summary>
  Public Function ExportaCartaPorte(ByRef llaveGeneradaCartaPorte As String) As DataTable
    CreaSP("ccp.ExportaCartaPorte")
    AnadeParametroInput("@ParCadLlaveGeneradaCartaPorte", llaveGeneradaCartaPorte)

    Return ObtenDataSet().Tables(0)
  End Function

  Public Function ImportaCartaPorte(ByRef factura As String, ByRef empresa As String, ByRef sucursal As String, ByRef llaveGeneradaCartaPorte As String, ByRef usuario As String, ByRef msgSalida As String) As Boolean
    CreaSP("ccp.ImportaCartaPorte")
    AnadeParametroInput("@ParCadFactura", factura)
    AnadeParametroInput("@ParCadEmpresa", empresa)
    AnadeParametroInput("@ParCadSucursal", sucursal)
    AnadeParametroInput("@ParCadLlaveGeneradaCartaPorte", llaveGeneradaCartaPorte)
    AnadeParametroInput("@ParCadUsuario", usuario)

    AnadeParametrosSalida()
    Cm.ExecuteNonQuery()

    Return ObtenSalida(msgSalida)
  End Function

  ''' <summary>
  ''' Table 0: Estatus, puedeTimbrar and errorMsg; table 1: xmlTraslado and
  ''' xmlComplementoCartaPorte.
  ''' </summary>
  Public Function ObtenXmlParaTimbrado(ByRef llaveGeneradaCartaPorte As String) As DataSet
    CreaSP("ccp.XmlParaTimbrado")
    AnadeParametroInput("@ParCadLlaveGeneradaCartaPorte", llaveGeneradaCartaPorte)

    Return ObtenDataSet()
  End Function

  Public Function GuardaTimbreXml(ByRef llaveGeneradaCartaPorte As String, ByRef xmlCompleto As String, ByRef xmlTimbreFiscal As String, ByRef msgSalida As String) As Boolean
    CreaSP("ccp.GuardaTimbreXml")
    AnadeParametroInput("@ParCadLlaveGeneradaCartaPorte", llaveGeneradaCartaPorte)
    AnadeParametroInput("@ParCadXmlCompleto", xmlCompleto)
    AnadeParametroInput("@ParCadXmlTimbreFiscal", xmlTimbreFiscal)

    AnadeParametrosSalida()
    Cm.ExecuteNonQuery()

    Return ObtenSalida(msgSalida)
  End Function

  ''' <summary>
  ''' The data of the printed waybill, every result set of the procedure.
  ''' </summary>
  Public Function DatosPdf(ByRef llaveGeneradaCartaPorte As String) As DataSet
    CreaSP("ccp.DatosPdf")
    AnadeParametroInput("@ParCadLlaveGeneradaCartaPorte", llaveGeneradaCartaPorte)

    Return ObtenDataSet()
  End Function

  Public Function EmpresasQuePuedenGenerarCartaPorte() As DataTable
    CreaSP("ccp.EmpresasCartaPorte")

    Return ObtenDataSet().Tables(0)
  End Function

  Public Function FacturaPuedeTimbrar(ByRef movto As String, ByRef empresa As String) As Boolean
    CreaSP("ccp.FacturaPuedeTimbrar")
    AnadeParametroInput("@ParCadMovimiento", movto)
    AnadeParametroInput("@ParCadEmpresa", empresa)
    AnadeParametroOutput("@ParBitPuedeTimbrar", SqlDbType.Bit, 1)
    Cm.ExecuteNonQuery()

    Return CBool(Cm.Parameters("@ParBitPuedeTimbrar").Value)
  End Function

  ''' <summary>
  ''' The text of the carta porte complement of an invoice for its printout; empty when the invoice
  ''' has none.
  ''' </summary>
  Public Function ComplementoCartaPorte(ByRef factura As String) As String
    CreaSP("ccp.ComplementoCartaPorteFactura")
    AnadeParametroInput("@ParCadFactura", factura)
    AnadeParametroOutput("@ParCadComplemento", SqlDbType.NVarChar, -1)
    Cm.ExecuteNonQuery()

    Return Cm.Parameters("@ParCadComplemento").Value.ToString()
  End Function

End Class
End Namespace
