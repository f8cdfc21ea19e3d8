''' <summary>
''' The modes of the billing forms, kept in their AccionPedidoVenta field (an Integer): 0 none,
''' 1 new document, 2 modify, 3 view, 4 cancel, 5 new carta porte complement (a CFDI of type
''' traslado built from a JSON file). frmFacturacion names them with eTipoAccionVta and
''' frmFacturacionInterCias with AccionesFacturasVta; the numbers are the ones both forms use.
''' </summary>
Public Enum eTipoAccionVta
    Nada = 0
    NuevaVenta = 1
    ModificaVenta = 2
    ConsultaVenta = 3
    CancelaVenta = 4
    NuevoComplementoCartaPorte = 5
End Enum

Public Enum AccionesFacturasVta
    Nada = 0
    Nueva = 1
    Modifica = 2
    Consulta = 3
    Cancela = 4
    NuevoComplementoCartaPorte = 5
End Enum
