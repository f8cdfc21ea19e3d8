' Address service that wraps DomicilioConexiones. The filter functions all go through
' FiltrosCatalogo, which returns a DataSet of lookup tables; each narrower wrapper fixes the
' company and the levels it does not take from its caller, then picks one table by an INDICE_
' field. The action functions create, update, delete and list addresses and list clients, moving
' values between a Domicilio object and positional calls into the connection class. Detalle
' rebuilds a Domicilio from its stored row.
Imports System.Data.SqlClient
Imports torreVio.RegistroReparto.Configuracion

Namespace RegistroReparto
Public Class DomicilioControllerCli
   Private _domicilio As New DomicilioConexiones

   ''' <summary>
   ''' Positions of the tables inside the DataSet from DomiciliosFiltros; the wrappers read these
   ''' fields on each call, so they have to match the order in which the query returns its result
   ''' sets.
   ''' </summary>
   Public INDICE_TIPO_DUENO As Int16 = 0
   Public INDICE_EMPRESAS As Int16 = 1
   Public INDICE_SUCURSALES As Int16 = 2
   Public INDICE_PAIS As Int16 = 3
   Public INDICE_ESTADO As Int16 = 4
   Public INDICE_MUNICIPIO As Int16 = 5
   Public INDICE_COLONIA As Int16 = 6
   Public INDICE_CODIGO_POSTAL As Int16 = 7
   '-------------------------------------------------------------------
   '---------------------- FILTROS DOMICILIO --------------------------
   '-------------------------------------------------------------------

   Public Function FiltrosCatalogo(
   ByRef usuario As String,
   ByRef empresa As String,
   ByRef pais As String,
   ByRef estado As String,
   ByRef municipio As String,
   ByRef colonia As String,
   ByRef codigoPostal As String
 ) As DataSet

      ' Parameters are reordered for DomiciliosFiltros, which takes the user last.
      Return _domicilio.DomiciliosFiltros(empresa, pais, estado, municipio, colonia, codigoPostal, usuario)

   End Function

   Public Function FiltrosSucursalesUsuario(
   ByRef usuario As String,
   ByRef empresa As String
) As DataTable

      ' Only the company varies here; the same "-01" value fills every geographic level and the
      ' colonia, and just the branch table is kept.
      Return _
      Me.FiltrosCatalogo(usuario, empresa, "-01",
                         "-01",
                         "-01", "-01", "-01").Tables(INDICE_SUCURSALES)

   End Function

   Public Function FiltrosDomicilio(
     ByRef usuario As String,
     ByRef pais As String,
     ByRef estado As String,
     ByRef municipio As String,
     ByRef codigoPostal As String
  ) As DataSet

      ' The company comes from NetVariables.Glb_Id_Empresa rather than the caller, and the whole
      ' DataSet is returned, leaving the choice of table to the caller.
      Return _
      Me.FiltrosCatalogo(usuario, NetVariables.Glb_Id_Empresa, pais, estado, municipio, "-01", codigoPostal)

   End Function


   Public Function FiltrosEstados(ByRef usuario As String) As DataTable
      ' The country is taken from NetVariables.Pais, so states are listed only for the session's
      ' country.
      Return _
        Me.FiltrosCatalogo(usuario, NetVariables.Glb_Id_Empresa, NetVariables.Pais, "-01", "-01", "-01", "-01").Tables(INDICE_ESTADO)
   End Function

   Public Function FiltrosMunicipios(ByRef usuario As String,
                                     ByRef pais As String,
                                     ByRef estado As String) As DataTable
      ' Municipalities are narrowed by the caller's country and state, with the deeper levels
      ' fixed to "-01".
      Return _
        Me.FiltrosCatalogo(usuario, NetVariables.Glb_Id_Empresa, pais, estado, "-01", "-01", "-01").Tables(INDICE_MUNICIPIO)
   End Function

   Public Function FiltrosColonias(
    ByRef usuario As String,
    ByRef pais As String,
    ByRef estado As String,
    ByRef municipio As String,
    ByRef codigoPostal As String
 ) As DataTable
      ' Country, state, municipality and postal code narrow the neighbourhoods, and the
      ' neighbourhood table is returned.
      Return _
        Me.FiltrosCatalogo(usuario, NetVariables.Glb_Id_Empresa, pais, estado, municipio, "-01", codigoPostal).Tables(INDICE_COLONIA)
   End Function

   '-------------------------------------------------------------------
   '---------------------- ACCIONES DOMICILIO --------------------------
   '-------------------------------------------------------------------
   Public Function Catalogo(
    ByRef usuario As String,
    ByRef empresa As String,
    ByRef sucursal As String,
    ByRef clientePersonalizado As String,
    ByRef pais As String,
    ByRef estado As String,
    ByRef municipio As String,
    ByRef codigoPostal As String
   ) As DataTable
      Return _domicilio.DomiciliosConsulta(usuario, empresa, sucursal, clientePersonalizado, pais, estado, municipio, codigoPostal)
   End Function

   ''' <summary>
   ''' Every Domicilio field is sent in the order DomiciliosCrea declares them; on success the new
   ''' id is written into the same Domicilio object the caller passed.
   ''' </summary>
   Public Function Crea(ByRef domicilio As Domicilio,
                      ByRef msgSalida As String) As Boolean

      ' Receives the new address id from DomiciliosCrea as text through its last by-reference
      ' argument.
      Dim columnaValor As String = String.Empty
      Dim resultado As Boolean = _domicilio.DomiciliosCrea(domicilio.IdEmpresa, domicilio.Sucursal, domicilio.Usuario, domicilio.EsCliente,
                                       domicilio.EsPersonalizado, domicilio.VersionSat,
                                       domicilio.Pais, domicilio.Estado, domicilio.Municipio, domicilio.CodigoPostal,
                                       domicilio.EsDomicilioConocido, domicilio.IdColonia, domicilio.Calle, domicilio.Numero,
                                       domicilio.SinNumero, domicilio.NumeroInterior, domicilio.SinNumeroInterior,
                                       domicilio.IdCliente, domicilio.Rfc, domicilio.Externo, domicilio.ClavePk,
                                       domicilio.Nombre, domicilio.Descripcion, domicilio.EntreCalle, domicilio.EntreCalleY,
                                       domicilio.Latitud, domicilio.Longitud, msgSalida, columnaValor)

      ' Only a saved address has an id; a refused one leaves it as it was.
      If resultado Then domicilio.IdDomicilio = CLng(columnaValor)
      Return resultado

   End Function


   Public Function Elimina(
    ByRef folio As Decimal,
    ByRef msgSalida As String
   ) As Boolean
      Return _domicilio.DomicilioElimina(folio, msgSalida)
   End Function

   Public Function Actualiza(ByRef domicilio As Domicilio,
                             ByRef msgSalida As String) As Boolean

      ' Only IdDomicilio, the location fields and the coordinates are sent; company, branch,
      ' client, RFC, name, description and the client and personalised flags are not part of an
      ' update.
      Return _domicilio.DomicilioActualiza(domicilio.IdDomicilio, domicilio.Pais,
                                           domicilio.Estado, domicilio.Municipio, domicilio.CodigoPostal, domicilio.EsDomicilioConocido,
                                           domicilio.IdColonia, domicilio.Calle, domicilio.Numero, domicilio.SinNumero, domicilio.NumeroInterior,
                                           domicilio.SinNumeroInterior, domicilio.EntreCalle, domicilio.EntreCalleY, domicilio.Latitud, domicilio.Longitud,
                                           msgSalida)


   End Function

   Public Function ClientesIndice(
    ByRef usuario As String,
    ByRef empresa As String,
    ByRef sucursal As String,
    ByRef sugerencia As String
   ) As DataTable

      Return _domicilio.ClientesConsulta(usuario, empresa, sucursal, sugerencia)

   End Function


   ''' <summary>
   ''' Builds a Domicilio from the first row of DomicilioDetalle; if no row comes back, the Rows
   ''' indexer raises IndexOutOfRangeException.
   ''' </summary>
   Public Function Detalle(ByRef folio As Long) As Domicilio


      Dim info As DataRow

      info = _domicilio.DomicilioDetalle(folio).Rows(0)

      ' Text columns go through ToString, so a NULL becomes an empty string, while CBool and CInt
      ' throw on NULL or empty values. IdDomicilio is taken from the argument, not from the row.
      Dim domicilio = New Domicilio With {.IdDomicilio = folio,
        .IdCliente = CInt(info("idcliente").ToString()), .Rfc = info("rfc").ToString(),
        .Nombre = info("nombreRazonSocial").ToString(),
        .Descripcion = info("descripcion").ToString(),
        .Pais = info("pais").ToString(), .Estado = info("estado").ToString(),
        .Municipio = info("municipio").ToString(),
        .EsDomicilioConocido = CBool(info("esDomicilioConocido")),
        .IdColonia = info("idColonia").ToString(), .Calle = info("calle").ToString(),
        .Numero = info("numero").ToString(), .SinNumero = CBool(info("sinNumero")),
        .NumeroInterior = info("numeroInterior").ToString(),
        .SinNumeroInterior = CBool(info("sinNumeroInterior")),
        .EntreCalle = info("entreCalles").ToString(), .EntreCalleY = info("entreCallesB").ToString(),
        .IdEmpresa = info("idEmpresa").ToString(), .Sucursal = info("idSucursal").ToString(),
        .Latitud = info("latitud").ToString(), .Longitud = info("longitud").ToString(),
        .CodigoPostal = info("codigoPostal").ToString(), .EsCliente = CBool(info("esCliente")),
        .EsPersonalizado = CBool(info("esPersonalizado"))
      }

      Return domicilio

   End Function
End Class
End Namespace
