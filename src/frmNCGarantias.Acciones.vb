Partial Public Class frmNCGarantias

    ''' <summary>
    ''' The form's action modes, as AccionNCRGarantias holds them: the New, Modify, Consult and
    ''' Delete buttons set 1, 2, 3 and 4, and 0 is no action. Any of the four opens the capture tab.
    ''' </summary>
    Private Enum evTipoAccionNCRGarantias
        NuevaNCRGarantias = 1
        NCRGarantias_Mod = 2
        ConsultaNCRGarantias = 3
        NCRGarantias_Eli = 4
    End Enum

    ''' <summary>
    ''' The value of AccionNCRGarantias for which ResetTABS shows the consult tab: 0, no
    ''' action pending.
    ''' </summary>
    Private Enum evTipoAccionClientes
        ConClientes_con = 0
    End Enum
End Class
