Imports System.Data.SqlClient

Partial Public Class frmAbcClientesIndirectos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The id for a new customer of the company: one past the highest numeric customer number,
    ''' six digits with leading zeros (123 gives "000123"). Returns "" when it cannot be read.
    ''' </summary>
    Private Function Siguiente_cliente() As String
        On Error GoTo L0
        Dim Cmd As New SqlCommand("Select IsNull(Max(cliente), 0) + 1 From Clientes Where id_empresa = @Id_Empresa", Glb_cnnServer)
        Cmd.Parameters.AddWithValue("@Id_Empresa", Glb_Id_Empresa)
        Return Format(CInt(Cmd.ExecuteScalar()), "000000")
L0:
        MsgBox(Err.Description, vbCritical, "Error ( Siguiente_cliente )")
        Return ""
    End Function

    ''' <summary>
    ''' The key that tells customers' names apart: the name in capitals with accents, spaces and
    ''' punctuation taken out ("Ferretería  El Sol, S.A." gives "FERRETERIAELSOLSA").
    ''' </summary>
    Private Function SClave(ByVal Nombre As String) As String
        Dim Clave As New System.Text.StringBuilder
        For Each Letra As Char In Nombre.Normalize(System.Text.NormalizationForm.FormD).ToUpper()
            If Char.IsLetterOrDigit(Letra) Then Clave.Append(Letra)
        Next
        Return Clave.ToString()
    End Function
End Class
