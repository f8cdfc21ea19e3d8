''' <summary>
''' The desktop of the tests: a recording xdg-open, first on the test process's PATH from the host's
''' start on, notes each path the program hands it (NetFunciones.AbrirConAplicacion) and opens no
''' viewer.
''' </summary>
Public Module XdgOpen

    ''' <summary>The stand-in's record: each path it was handed, one a line.</summary>
    Private ReadOnly Registro As String = IO.Path.Combine(IO.Path.GetTempPath(), "xdg-open-" & Guid.NewGuid().ToString("N"), "abiertos")

    ''' <summary>Writes the stand-in beside its record and puts its folder first on PATH.</summary>
    Friend Sub Poner()
        Dim Carpeta = IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(Registro)).FullName
        Dim Guion = IO.Path.Combine(Carpeta, "xdg-open")
        IO.File.WriteAllText(Guion, "#!/bin/sh" & vbLf & "echo ""$1"" >> '" & Registro & "'" & vbLf)
        Process.Start(New ProcessStartInfo("chmod", "+x " & Guion) With {.UseShellExecute = False}).WaitForExit()
        Environment.SetEnvironmentVariable("PATH", Carpeta & IO.Path.PathSeparator & Environment.GetEnvironmentVariable("PATH"))
    End Sub

    ''' <summary>Waits until the program has handed xdg-open a path like the pattern (VB's Like: the
    ''' path itself, with * for a part the program makes up), forgets what it was handed and gives
    ''' that path back.</summary>
    Public Function Abierto(Patron As String) As String
        Dim Ruta As String = Nothing
        Esperar(Function()
                    Ruta = If(IO.File.Exists(Registro), IO.File.ReadAllLines(Registro), {}).FirstOrDefault(Function(L) L Like Patron)
                    Return Ruta IsNot Nothing
                End Function)
        IO.File.Delete(Registro)
        Return Ruta
    End Function
End Module
