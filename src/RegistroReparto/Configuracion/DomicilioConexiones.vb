Namespace RegistroReparto.Configuracion
''' <summary>
''' Data access for delivery addresses: procedures of the regrep schema.
''' </summary>
Public Class DomicilioConexiones : Inherits RegRepConexiones

   ''' <summary>
   ''' One table per filter level, in the order of DomicilioControllerCli's INDICE_* values.
   ''' </summary>
   Public Function DomiciliosFiltros(ByRef empresa As String, ByRef pais As String, ByRef estado As String, ByRef municipio As String,
                                     ByRef colonia As String, ByRef codigoPostal As String, ByRef usuario As String) As DataSet
      ' Every method here follows the same order: CreaSp names the procedure first, then the
      ' parameters are added, then one call runs it.
      CreaSp("regrep.DomiciliosFiltros")
      AnadeParametroInput("@ParCadEmpresa", empresa)
      AnadeParametroInput("@ParCadPais", pais)
      AnadeParametroInput("@ParCadEstado", estado)
      AnadeParametroInput("@ParCadMunicipio", municipio)
      AnadeParametroInput("@ParCadColonia", colonia)
      AnadeParametroInput("@ParCadCodigoPostal", codigoPostal)
      AnadeParametroInput("@ParCadUsuario", usuario)
      ' The whole DataSet is returned rather than Tables(0) because each filter level comes as its
      ' own table, so the order of the procedure's result sets fixes which index means which
      ' level.
      Return ObtenDataSet()
   End Function

   ''' <summary>
   ''' Of the procedure's result sets only the first table is returned; the ByRef arguments are only
   ''' read here, and none is written back.
   ''' </summary>
   Public Function DomiciliosConsulta(ByRef usuario As String, ByRef empresa As String, ByRef sucursal As String, ByRef clientePersonalizado As String,
                                      ByRef pais As String, ByRef estado As String, ByRef municipio As String, ByRef codigoPostal As String) As DataTable
      CreaSp("regrep.DomiciliosConsulta")
      AnadeParametroInput("@ParCadUsuario", usuario)
      AnadeParametroInput("@ParCadEmpresa", empresa)
      AnadeParametroInput("@ParCadSucursal", sucursal)
      ' clientePersonalizado goes to the owner-type parameter as a string, not as the two bits
      ' EsCliente and EsPersonalizado that DomiciliosCrea sends.
      AnadeParametroInput("@ParCadTipoDueno", clientePersonalizado)
      AnadeParametroInput("@ParCadPais", pais)
      AnadeParametroInput("@ParCadEstado", estado)
      AnadeParametroInput("@ParCadMunicipio", municipio)
      AnadeParametroInput("@ParCadCodigoPostal", codigoPostal)
      ' If the procedure returned no result set, Tables(0) would throw instead of yielding an
      ' empty table.
      Return ObtenDataSet().Tables(0)
   End Function

   ''' <summary>
   ''' columnaValor receives the id of the new address.
   ''' </summary>
   Public Function DomiciliosCrea(ByRef idEmpresa As String, ByRef sucursal As String, ByRef usuario As String, ByRef esCliente As Boolean,
                                  ByRef esPersonalizado As Boolean, ByRef versionSat As String,
                                  ByRef pais As String, ByRef estado As String, ByRef municipio As String, ByRef codigoPostal As String,
                                  ByRef esDomicilioConocido As Boolean, ByRef idColonia As String, ByRef calle As String, ByRef numero As String,
                                  ByRef sinNumero As Boolean, ByRef numeroInterior As String, ByRef sinNumeroInterior As Boolean,
                                  ByRef idCliente As Integer, ByRef rfc As String, ByRef externo As Boolean, ByRef clavePk As String,
                                  ByRef nombre As String, ByRef descripcion As String, ByRef entreCalle As String, ByRef entreCalleY As String,
                                  ByRef latitud As String, ByRef longitud As String, ByRef msgSalida As String, ByRef columnaValor As String) As Boolean
      ' Takes every Domicilio field but IdDomicilio, which the procedure produces; of its ByRef
      ' parameters only msgSalida and columnaValor are assigned here.
      CreaSp("regrep.DomiciliosCrea")
      AnadeParametroInput("@ParCadEmpresa", idEmpresa)
      AnadeParametroInput("@ParCadSucursal", sucursal)
      AnadeParametroInput("@ParCadUsuario", usuario)
      AnadeParametroInput("@ParBitEsCliente", esCliente)
      AnadeParametroInput("@ParBitEsPersonalizado", esPersonalizado)
      AnadeParametroInput("@ParCadVersionSat", versionSat)
      AnadeParametroInput("@ParCadPais", pais)
      AnadeParametroInput("@ParCadEstado", estado)
      AnadeParametroInput("@ParCadMunicipio", municipio)
      AnadeParametroInput("@ParCadCodigoPostal", codigoPostal)
      AnadeParametroInput("@ParBitEsDomicilioConocido", esDomicilioConocido)
      ' idColonia is sent under @ParCadColonia, the same name DomiciliosFiltros uses for its
      ' colonia value.
      AnadeParametroInput("@ParCadColonia", idColonia)
      AnadeParametroInput("@ParCadCalle", calle)
      AnadeParametroInput("@ParCadNumero", numero)
      ' SinNumero and SinNumeroInterior travel as separate bits beside the Numero and
      ' NumeroInterior strings, and both members of each pair are always sent.
      AnadeParametroInput("@ParBitSinNumero", sinNumero)
      AnadeParametroInput("@ParCadNumeroInterior", numeroInterior)
      AnadeParametroInput("@ParBitSinNumeroInterior", sinNumeroInterior)
      AnadeParametroInput("@ParIntCliente", idCliente)
      AnadeParametroInput("@ParCadRfc", rfc)
      AnadeParametroInput("@ParBitExterno", externo)
      AnadeParametroInput("@ParCadClavePk", clavePk)
      AnadeParametroInput("@ParCadNombre", nombre)
      AnadeParametroInput("@ParCadDescripcion", descripcion)
      AnadeParametroInput("@ParCadEntreCalles", entreCalle)
      AnadeParametroInput("@ParCadEntreCallesB", entreCalleY)
      AnadeParametroInput("@ParCadLatitud", latitud)
      AnadeParametroInput("@ParCadLongitud", longitud)
      ' The output parameter is declared as NVarChar(50), so the new id arrives as text of at most
      ' 50 characters rather than as a number.
      AnadeParametroOutput("@ParCadColumnaValor", SqlDbType.NVarChar, 50)
      ' In each method here that ends in EjecutaObtenSalida, AnadeParametrosSalida is called just
      ' before it, after all other parameters.
      AnadeParametrosSalida()

      ' The result is stored before columnaValor is read, so columnaValor is filled whether the
      ' procedure reported success or not; check the returned Boolean before using the id.
      Dim resultado As Boolean = EjecutaObtenSalida(msgSalida)
      ' The output value is read only after execution, when the procedure has set it.
      columnaValor = Cm.Parameters("@ParCadColumnaValor").Value.ToString()
      Return resultado
   End Function

   Public Function DomicilioElimina(ByRef folio As Decimal, ByRef msgSalida As String) As Boolean
      CreaSp("regrep.DomicilioElimina")
      AnadeParametroInput("@ParIntDomicilio", folio)
      AnadeParametrosSalida()
      Return EjecutaObtenSalida(msgSalida)
   End Function

   ''' <summary>
   ''' Updates only location fields; owner fields such as company, branch, customer, RFC, name and
   ''' description cannot be changed through this method.
   ''' </summary>
   Public Function DomicilioActualiza(ByRef idDomicilio As Long, ByRef pais As String, ByRef estado As String, ByRef municipio As String,
                                      ByRef codigoPostal As String, ByRef esDomicilioConocido As Boolean, ByRef idColonia As String,
                                      ByRef calle As String, ByRef numero As String, ByRef sinNumero As Boolean, ByRef numeroInterior As String,
                                      ByRef sinNumeroInterior As Boolean, ByRef entreCalle As String, ByRef entreCalleY As String,
                                      ByRef latitud As String, ByRef longitud As String, ByRef msgSalida As String) As Boolean
      CreaSp("regrep.DomicilioActualiza")
      AnadeParametroInput("@ParIntDomicilio", idDomicilio)
      AnadeParametroInput("@ParCadPais", pais)
      AnadeParametroInput("@ParCadEstado", estado)
      AnadeParametroInput("@ParCadMunicipio", municipio)
      AnadeParametroInput("@ParCadCodigoPostal", codigoPostal)
      AnadeParametroInput("@ParBitEsDomicilioConocido", esDomicilioConocido)
      AnadeParametroInput("@ParCadColonia", idColonia)
      AnadeParametroInput("@ParCadCalle", calle)
      AnadeParametroInput("@ParCadNumero", numero)
      AnadeParametroInput("@ParBitSinNumero", sinNumero)
      AnadeParametroInput("@ParCadNumeroInterior", numeroInterior)
      AnadeParametroInput("@ParBitSinNumeroInterior", sinNumeroInterior)
      AnadeParametroInput("@ParCadEntreCalles", entreCalle)
      AnadeParametroInput("@ParCadEntreCallesB", entreCalleY)
      AnadeParametroInput("@ParCadLatitud", latitud)
      AnadeParametroInput("@ParCadLongitud", longitud)
      AnadeParametrosSalida()
      Return EjecutaObtenSalida(msgSalida)
   End Function

   ''' <summary>
   ''' sugerencia is passed along with user, company and branch; how it matches customers is decided
   ''' inside regrep.ClientesConsulta, and only the first result table is returned.
   ''' </summary>
   Public Function ClientesConsulta(ByRef usuario As String, ByRef empresa As String, ByRef sucursal As String, ByRef sugerencia As String) As DataTable
      CreaSp("regrep.ClientesConsulta")
      AnadeParametroInput("@ParCadUsuario", usuario)
      AnadeParametroInput("@ParCadEmpresa", empresa)
      AnadeParametroInput("@ParCadSucursal", sucursal)
      AnadeParametroInput("@ParCadSugerencia", sugerencia)
      Return ObtenDataSet().Tables(0)
   End Function

   ''' <summary>
   ''' The table comes back raw, unlike the FacturasRepo loaders that map rows to objects, so
   ''' callers must check Rows.Count before reading a row.
   ''' </summary>
   Public Function DomicilioDetalle(ByRef folio As Long) As DataTable
      CreaSp("regrep.DomicilioDetalle")
      AnadeParametroInput("@ParIntDomicilio", folio)
      Return ObtenDataSet().Tables(0)
   End Function

End Class
End Namespace
