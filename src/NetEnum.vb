''' <summary>
''' Named values that the forms share in place of bare numbers.
''' </summary>
Public Module NetEnum

    ''' <summary>
    ''' What a catalogue form is doing, as kept in NetVariables.AccionClientes: Ninguno (0) is no
    ''' action under way.
    ''' </summary>
    Public Enum AccionFormulario
        Ninguno = 0
    End Enum
End Module
