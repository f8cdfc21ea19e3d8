Imports System.Data.SqlClient
Imports System.Net.Mail

''' <summary>
''' The members of SolicitudDeGastos that its other pieces call and no piece declares: the
''' expense permissions, the employee search of the requester filter, the entry number of the
''' printed accounting entry, the cancellation request dialog, and the notices by e-mail that
''' follow each step of a request (Finanzas → Administración → payment).
''' </summary>
Partial Public Class SolicitudDeGastos

    ''' <summary>The cancellation request is filed with the customers' authorisation dialog, which has the same boxes.</summary>
    Private ReadOnly Property FrmGastoSolicitaAutorizacion As FrmCliSolicitaAutorizacion
        Get
            Return My.Forms.FrmCliSolicitaAutorizacion
        End Get
    End Property

    ''' <summary>True when the user holds the expense permission (the program's user permissions).</summary>
    Private Function PermisosSolicitudGastos(ByVal Usuario As String, ByVal Permiso As String) As Boolean
        Return ChecaPermisoDeUsuario(Usuario, Permiso)
    End Function

    ''' <summary>True when the user may open more requests than the limit of unproven ones.</summary>
    Private Function PermisoCrearMasGastos(ByVal Usuario As String) As Boolean
        Return PermisosSolicitudGastos(Usuario, "CREAR_MAS_GASTOS")
    End Function

    ''' <summary>The employees whose name holds the text typed (all with ""), as ID_Num and Nombre.</summary>
    Private Function ConsultaReporteEmpleados(ByVal Filtro As String) As DataTable
        Dim dt As New DataTable
        Dim cmd As New SqlCommand("SELECT Id_Empleado AS ID_Num, RTRIM(LTRIM(Nombre)) AS Nombre FROM Nom_Empleados WHERE Nombre LIKE @Filtro ORDER BY Nombre", Glb_cnnServer)
        cmd.Parameters.AddWithValue("@Filtro", "%" & Filtro & "%")
        Dim da As New SqlDataAdapter(cmd)
        da.Fill(dt)
        Return dt
    End Function

    ''' <summary>The number of the accounting entry of the request, read from DtPoliza as the report got it; the request itself when it has none.</summary>
    Private Function sPoliza(ByVal Solicitud As String) As String
        If DtPoliza.Rows.Count > 0 Then Return Trim(DtPoliza.Rows(0)("Poliza").ToString())
        Return Solicitud
    End Function

    ''' <summary>After Finanzas authorised: tells the users who authorise expenses (AUTORIZAR_GASTOS) that the request waits for them.</summary>
    Private Sub EnviaCorreoAutorizacionGastoAdministracion(ByVal cmd As SqlCommand, ByVal solicitud As String)
        EnviaCorreoGasto(CorreosConPermiso(cmd, "AUTORIZAR_GASTOS"), "Solicitud de gasto " & solicitud & " autorizada por Finanzas",
                         "La solicitud de gasto " & solicitud & " fue autorizada por Finanzas y espera la autorización de Administración.")
    End Sub

    ''' <summary>After Administración authorised: tells the users who register payments (REGISTRAR_PAGO_GASTO) that the request is to be paid.</summary>
    Private Sub EnviaCorreoAutorizacionGastoContraloria(ByVal cmd As SqlCommand, ByVal solicitud As String)
        EnviaCorreoGasto(CorreosConPermiso(cmd, "REGISTRAR_PAGO_GASTO"), "Solicitud de gasto " & solicitud & " autorizada por Administración",
                         "La solicitud de gasto " & solicitud & " fue autorizada por Administración y está lista para programar su pago.")
    End Sub

    ''' <summary>After the deposit was registered: tells the user who captured the request that it was paid.</summary>
    Private Sub EnviarCorreoPagoProgramado(ByVal solicitud As String)
        Dim cmd As New SqlCommand("SELECT id_usuario FROM Gastos WHERE Solicitud = @Solicitud", Glb_cnnServer)
        cmd.Parameters.AddWithValue("@Solicitud", solicitud)
        Dim Usuario As Object = cmd.ExecuteScalar()
        Dim Correos As New List(Of String)
        If Usuario IsNot Nothing AndAlso Not IsDBNull(Usuario) Then Correos.Add(TraerCorreo(Usuario))
        EnviaCorreoGasto(Correos, "Solicitud de gasto " & solicitud & " pagada",
                         "El depósito de la solicitud de gasto " & solicitud & " ha sido registrado.")
    End Sub

    ''' <summary>The e-mail addresses of the users who hold the permission, over the connection of the caller's command.</summary>
    Private Function CorreosConPermiso(ByVal cmd As SqlCommand, ByVal Permiso As String) As List(Of String)
        Dim Usuarios As New DataTable
        Dim Consulta As New SqlCommand("CargaSupervisoresconPermiso", cmd.Connection, cmd.Transaction)
        Consulta.CommandType = CommandType.StoredProcedure
        Consulta.Parameters.AddWithValue("@Id_Empresa", Glb_Id_Empresa)
        Consulta.Parameters.AddWithValue("@Permiso", Permiso)
        Dim da As New SqlDataAdapter(Consulta)
        da.Fill(Usuarios)
        Dim Correos As New List(Of String)
        For Each Fila As DataRow In Usuarios.Rows
            Correos.Add(TraerCorreo(Trim(Fila(0).ToString())))
        Next
        Return Correos
    End Function

    ''' <summary>Sends the notice from the user's account to each address that is not empty; with none, nothing is sent.</summary>
    Private Sub EnviaCorreoGasto(ByVal Correos As List(Of String), ByVal Asunto As String, ByVal Cuerpo As String)
        Dim Destinos = Correos.Where(Function(C) Trim("" & C) <> "").Select(Function(C) Trim(C)).ToList()
        If Destinos.Count = 0 Then Exit Sub
        Using mail As New MailMessage()
            mail.From = New MailAddress(Glb_MailUsuario.Trim)
            mail.Sender = New MailAddress(sMailDWH.Trim)
            For Each Destino In Destinos
                mail.To.Add(Destino)
            Next
            mail.Subject = Asunto
            mail.Body = Cuerpo
            Dim clientMail As New SmtpClient(sDominioMail)
            clientMail.Port = 26
            clientMail.EnableSsl = True
            clientMail.Credentials = New System.Net.NetworkCredential(sMailDWH.Trim, sPassDWHMail.Trim)
            clientMail.Send(mail)
        End Using
    End Sub

End Class
