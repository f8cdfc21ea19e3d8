Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data.SqlClient

Public Class NetFunciones

    ''' <summary>
    ''' Only the first row whose Forma equals nombre is applied. Each permission enables its button
    ''' when it equals "1" and disables it otherwise; a form without a button for an action hands
    ''' Nothing, which is left alone. With no matching row, the buttons keep their current state.
    ''' </summary>
    Public Shared Function EvaluarAcciones(nombre As String, ByVal cmdNuevo As Button, ByVal cmdModificar As Button, ByVal cmdConsultar As Button, ByVal cmdEliminar As Button)

        For Each dtFila As DataRow In NetVariables.Glb_dtAccesos_Perfil.Rows

            If dtFila.Item("Forma") = nombre Then

                If dtFila.Item("InsertarDatos") <> "1" Then
                    DesActivaAccion(cmdNuevo)
                ElseIf dtFila.Item("InsertarDatos") = "1" Then
                    ActivaAccion(cmdNuevo)
                End If

                If dtFila.Item("ActualizarDatos") <> "1" Then
                    DesActivaAccion(cmdModificar)
                ElseIf dtFila.Item("ActualizarDatos") = "1" Then
                    ActivaAccion(cmdModificar)
                End If

                If dtFila.Item("EliminarDatos") <> "1" Then
                    DesActivaAccion(cmdEliminar)
                ElseIf dtFila.Item("EliminarDatos") = "1" Then
                    ActivaAccion(cmdEliminar)
                End If

                If dtFila.Item("LeerDatos") <> "1" Then
                    DesActivaAccion(cmdConsultar)
                    Exit For
                ElseIf dtFila.Item("LeerDatos") = "1" Then
                    ActivaAccion(cmdConsultar)
                    Exit For
                End If
                Exit For
            End If
        Next
    End Function

    ''' <summary>
    ''' Returns nothing and only sets Enabled, of a button that is there.
    ''' </summary>
    Private Shared Function ActivaAccion(btn As Button)
        If btn IsNot Nothing Then btn.Enabled = True
    End Function

    Private Shared Function DesActivaAccion(btn As Button)
        If btn IsNot Nothing Then btn.Enabled = False
    End Function

    ''' <summary>
    ''' Opens a file or a web address with the program the desktop gives it, as Process.Start does on
    ''' Windows. Mono's Process.Start never hands a document or an address to xdg-open on Linux
    ''' ("Cannot find the specified file"), so there xdg-open is started with it.
    ''' </summary>
    Public Shared Sub AbrirConAplicacion(ByVal Ruta As String)
        If Environment.OSVersion.Platform = PlatformID.Unix Then
            Process.Start(New ProcessStartInfo("xdg-open", """" & Ruta & """") With {.UseShellExecute = False})
        Else
            Process.Start(Ruta)
        End If
    End Sub

End Class
