''' <summary>
''' TEMPORARY, for the HUB-B branch only: the globals that Conexiones.Procedimientos.vb sets, which
''' HUB-A declares in NetVariables.vb. The lead drops this file when merging with HUB-A's
''' NetVariables (their declarations take its place).
''' </summary>
Partial Public Module NetVariables
    Public Glb_iExisteCliente As Integer
    Public Glb_NombreCliente As String = ""
    Public Glb_RfcCliente As String = ""
    Public Glb_EstadoCliente As String = ""
    Public Glb_EstatusCliente As String = ""
    Public Glb_PlazoCliente As Integer
    Public Glb_LimiteCreditoCliente As Double
    Public GLB_ListaPrecioCliente As Integer
    Public GLB_SaldoActual As Double
    Public GLB_SaldoNormal As Double
    Public GLB_SaldoVencido As Double
    Public GLB_SaldoaVafor As Double
    Public Glb_UltFactura As String = ""
    Public Glb_UltPago As String = ""
    Public Glb_c_MetodoDePagoCliente As String = ""
    Public Glb_c_FormaDePagoCliente As String = ""
    Public Glb_NumCtaPagoCliente As String = ""
    Public Glb_c_UsoCFDI As String = ""
    Public Glb_DireccionFCliente As String = ""
    Public Glb_EntreCallesFCliente As String = ""
    Public Glb_ColoniaFCliente As String = ""
    Public Glb_NoExteriorFCliente As String = ""
    Public Glb_CiudadFCliente As String = ""
    Public Glb_EstadoFCliente As String = ""
    Public Glb_CodigoPostalFCliente As String = ""
    Public Glb_PaisFCliente As String = ""
    Public Glb_c_PaisFCliente As String = ""
    Public Glb_RegimenFiscalCli As String = ""
    Public Glb_c_RegimenFiscalCli As String = ""
    Public Glb_Id_VendedorCliente As String = ""
    Public Glb_Nom_VendedorCliente As String = ""
    Public GLB_IvaFrontera As Double
    Public Glb_UnidadVtaArticulo As String = ""
    Public Glb_EstatusProveedor As String = ""
    Public Glb_CtaPro1 As String = ""
    Public Glb_CtaPro2 As String = ""
    Public Glb_Articulo As String = ""
    Public Glb_Precio As Double
    Public Glb_Cant_Articulo As Double
    Public Glb_Dscto As Double
End Module
