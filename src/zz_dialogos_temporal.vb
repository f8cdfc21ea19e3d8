' TEMPORARY (helper DIALOGS): declarations owned by HUB-A that the dialogs of issue 8 read, so
' that the dialogs build in their own worktree. The lead deletes this file at merge.
Partial Public Module NetVariables
    Public Supervisor As String = "NO"
    Public Glb_Id_Usuario As String = ""
End Module

Partial Public Module Conexiones
    Public Function ChecaPermisoDeUsuario(ByVal sUsuario As String, ByVal sPermiso As String) As Boolean
        Return False
    End Function
End Module
