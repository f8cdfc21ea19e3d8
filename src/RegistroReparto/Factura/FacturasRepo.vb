Namespace RegistroReparto.Factura
''' <summary>
''' Data access for invoices in delivery and their control documents: procedures of the regrep
''' schema.
''' </summary>
Public Class FacturasRepo : Inherits RegRepConexiones

   ''' <summary>
   ''' The invoice filters apply only when filtrosFactura is set, the departure filters only when
   ''' filtrosSalida is set.
   ''' </summary>
   Public Function DocumentoControlAbc(ByRef empresa As String, ByRef usuario As String, ByRef sucursal As String, filtrosFactura As Boolean,
                                       ByRef factura As String, estado As Integer, ByRef cliente As String,
                                       ByRef fechaInicioFactura As Date, ByRef fechaFinFactura As Date, filtrosSalida As Boolean,
                                       ByRef repartidor As Integer, ByRef fechaInicioSalida As Date, ByRef fechaFinSalida As Date) As DataTable
      ' All thirteen parameters go on every call; turning a filter flag off does not stop its
      ' values being sent, it only tells the procedure whether to use them.
      CreaSp("regrep.DocumentoControlAbc")
      AnadeParametroInput("@ParCadEmpresa", empresa)
      AnadeParametroInput("@ParCadUsuario", usuario)
      AnadeParametroInput("@ParCadSucursal", sucursal)
      AnadeParametroInput("@ParBitFiltrosFactura", filtrosFactura)
      AnadeParametroInput("@ParCadFactura", factura)
      AnadeParametroInput("@ParIntEstado", estado)
      AnadeParametroInput("@ParCadCliente", cliente)
      AnadeParametroInput("@ParDatFechaInicioFactura", fechaInicioFactura)
      AnadeParametroInput("@ParDatFechaFinFactura", fechaFinFactura)
      AnadeParametroInput("@ParBitFiltrosSalida", filtrosSalida)
      AnadeParametroInput("@ParIntRepartidor", repartidor)
      AnadeParametroInput("@ParDatFechaInicioSalida", fechaInicioSalida)
      AnadeParametroInput("@ParDatFechaFinSalida", fechaFinSalida)
      Return ObtenDataSet().Tables(0)
   End Function

   ''' <summary>
   ''' An invoice with no control document yet gives one with every step pending.
   ''' </summary>
   Public Function DocumentoControlCarga(ByRef movimiento As String) As FacturaDocumentoControl
      ' At most one row is read: only Rows(0) of the first table is used, and any further rows are
      ' ignored.
      CreaSp("regrep.DocumentoControlCarga")
      AnadeParametroInput("@ParCadMovimiento", movimiento)
      Dim dt As DataTable = ObtenDataSet().Tables(0)

      ' Worked case: no row gives Salida empty, all six flags False, users Nothing and dates
      ' Date.MinValue, since those properties keep their defaults.
      Dim doc As New FacturaDocumentoControl With {.Movimiento = movimiento, .Salida = String.Empty}
      If dt.Rows.Count = 0 Then Return doc

      Dim dr As DataRow = dt.Rows(0)
      ' ToString turns a NULL idSalida into an empty string, the same value a missing row gives.
      doc.Salida = dr("idSalida").ToString()
      ' The user and time properties are passed ByRef, so Visual Basic copies each one in, lets
      ' Paso set it, and writes it back to doc after the call.
      doc.EntregaFacturistaAlmacen = Paso(dr, "entregaFacturistaAlmacen", doc.EntregaFacturistaAlmacenUsuario, doc.EntregaFacturistaAlmacenFechaHora)
      doc.RecibeFacturistaAlmacen = Paso(dr, "recibeFacturistaAlmacen", doc.RecibeFacturistaAlmacenUsuario, doc.RecibeFacturistaAlmacenFechaHora)
      doc.EntregaAlmacenReparto = Paso(dr, "entregaAlmacenReparto", doc.EntregaAlmacenRepartoUsuario, doc.EntregaAlmacenRepartoFechaHora)
      doc.EntregaRepartoCliente = Paso(dr, "entregaRepartoCliente", doc.EntregaRepartoClienteUsuario, doc.EntregaRepartoClienteFechaHora)
      doc.EntregaAlmacenFactura = Paso(dr, "entregaAlmacenFactura", doc.EntregaAlmacenFacturaUsuario, doc.EntregaAlmacenFacturaFechaHora)
      doc.RecibeAlmacenFactura = Paso(dr, "recibeAlmacenFactura", doc.RecibeAlmacenFacturaUsuario, doc.RecibeAlmacenFacturaFechaHora)
      Return doc
   End Function

   ' Reads one step: its flag column, and the columns of the same name ending in Usuario and
   ' FechaHora. A NULL flag is a step not done.
   Private Function Paso(ByRef dr As DataRow, ByVal columna As String, ByRef usuario As String, ByRef fechaHora As Date) As Boolean
      ' User and time are read whatever the flag holds: a row with a NULL flag but a user set
      ' still fills the user, while the step returns False.
      usuario = dr(columna & "Usuario").ToString()
      ' A NULL time leaves fechaHora as it was passed in, so on a fresh doc the property keeps
      ' Date.MinValue.
      If Not IsDBNull(dr(columna & "FechaHora")) Then fechaHora = CDate(dr(columna & "FechaHora"))
      ' AndAlso keeps CBool from ever seeing DBNull; a NULL flag short-circuits to False.
      Return Not IsDBNull(dr(columna)) AndAlso CBool(dr(columna))
   End Function

   ''' <summary>
   ''' Sends the state of all six steps in one call, not only the step that changed, so doc should
   ''' come from DocumentoControlCarga with its changes applied.
   ''' </summary>
   Public Function DocumentoControlGuarda(ByRef doc As FacturaDocumentoControl, ByRef msgSalida As String) As Boolean
      CreaSp("regrep.DocumentoControlGuarda")
      AnadeParametroInput("@ParCadMovimiento", doc.Movimiento)
      ' AnadePaso builds three names from each step name, e.g. EntregaFacturistaAlmacen gives
      ' @ParBitEntregaFacturistaAlmacen, @ParCadEntregaFacturistaAlmacenUsuario and
      ' @ParDatEntregaFacturistaAlmacenFechaHora, so these strings must match the procedure's
      ' parameters exactly.
      AnadePaso("EntregaFacturistaAlmacen", doc.EntregaFacturistaAlmacen, doc.EntregaFacturistaAlmacenUsuario, doc.EntregaFacturistaAlmacenFechaHora)
      AnadePaso("RecibeFacturistaAlmacen", doc.RecibeFacturistaAlmacen, doc.RecibeFacturistaAlmacenUsuario, doc.RecibeFacturistaAlmacenFechaHora)
      AnadePaso("EntregaAlmacenReparto", doc.EntregaAlmacenReparto, doc.EntregaAlmacenRepartoUsuario, doc.EntregaAlmacenRepartoFechaHora)
      AnadePaso("EntregaRepartoCliente", doc.EntregaRepartoCliente, doc.EntregaRepartoClienteUsuario, doc.EntregaRepartoClienteFechaHora)
      AnadePaso("EntregaAlmacenFactura", doc.EntregaAlmacenFactura, doc.EntregaAlmacenFacturaUsuario, doc.EntregaAlmacenFacturaFechaHora)
      AnadePaso("RecibeAlmacenFactura", doc.RecibeAlmacenFactura, doc.RecibeAlmacenFacturaUsuario, doc.RecibeAlmacenFacturaFechaHora)
      AnadeParametrosSalida()
      Return EjecutaObtenSalida(msgSalida)
   End Function

   ' A step not done sends NULL user and time.
   Private Sub AnadePaso(ByVal nombre As String, ByVal hecho As Boolean, ByVal usuario As String, ByVal fechaHora As Date)
      AnadeParametroInput("@ParBit" & nombre, hecho)
      ' IIf yields Object, so a pending step sends DBNull.Value: hecho False with usuario set
      ' still sends NULL, clearing any user the doc held for that step.
      AnadeParametroInput("@ParCad" & nombre & "Usuario", IIf(hecho, CObj(usuario), DBNull.Value))
      AnadeParametroInput("@ParDat" & nombre & "FechaHora", IIf(hecho, CObj(fechaHora), DBNull.Value))
   End Sub

   Public Function InformacionEntregaDetalle(ByRef movimiento As String) As InformacionEntrega
      CreaSp("regrep.InformacionEntregaDetalle")
      AnadeParametroInput("@ParCadMovimiento", movimiento)
      Dim dt As DataTable = ObtenDataSet().Tables(0)
      Dim info As New InformacionEntrega With {.Movimiento = movimiento}
      ' No row leaves ProblemaConEntrega at its default False.
      If dt.Rows.Count > 0 Then info.ProblemaConEntrega = CBool(dt.Rows(0)("problemaConEntrega"))
      Return info
   End Function

   Public Function FacturaCarga(ByRef movimiento As String) As FacturaReparto
      CreaSp("regrep.FacturaCarga")
      AnadeParametroInput("@ParCadMovimiento", movimiento)
      Dim dt As DataTable = ObtenDataSet().Tables(0)
      ' Unlike DocumentoControlCarga, a missing invoice raises an exception carrying the
      ' CARGA_FACTURA message, so callers must catch it rather than test for Nothing.
      If dt.Rows.Count = 0 Then
         Throw New Exception(Reparto.Helpers.Mensajes.ObtenerMensaje("CARGA_FACTURA"))
      End If
      Dim dr As DataRow = dt.Rows(0)
      ' Estatus is created by its initializer, so it is never Nothing when its fields are set
      ' below.
      Dim factura As New FacturaReparto With {.Movimiento = movimiento}
      factura.Estatus.Estado = dr("estado").ToString()
      factura.Estatus.PuedeModificarse = CBool(dr("puedeModificarse"))
      Return factura
   End Function

End Class
End Namespace
