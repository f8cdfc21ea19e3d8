' frmOperador imports this namespace. The filter indexes it uses are the FILTRO_* fields of
' CartaPorteController, so the namespace holds no types of its own.
Namespace CreacionCartaPorte.Filtros
End Namespace
