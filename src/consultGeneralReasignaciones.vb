''' <summary>The generic stored-procedure query of the portfolio reassignment (FrmAsignaCartera):
''' the same call as consultasGenericasFacturacion.GetConsultaSP.</summary>
Public Class consultGeneralReasignaciones
    Inherits consultasGenericasFacturacion
End Class
