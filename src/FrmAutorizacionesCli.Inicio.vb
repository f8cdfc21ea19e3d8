' Windows form that fills the requester and responsible combos with user names, hides the detail
' tab and sets default filter selections, locking the responsible to the current user. The shared
' iChange flag stays 0 while Load sets these defaults and becomes 1 afterwards. Resizing the form
' stretches the tab and the grid below the filter frame.
Partial Public Class FrmAutorizacionesCli
    Inherits System.Windows.Forms.Form

    Public WithEvents Label20 As Label
    Private WithEvents btnCtaBancaria As Button
    Public WithEvents Label34 As Label
    Public WithEvents Label21 As Label
    Public WithEvents Label32 As Label
    Public WithEvents Label4 As Label
    Public WithEvents Label2 As Label
    Public WithEvents Label3 As Label
    Public WithEvents Label40 As Label
    Public WithEvents Label27 As Label
    Public WithEvents lblTipoDocto As Label
    Private WithEvents CmdConsultar As Button

    Shared Accion% ' Nuevo - Editar - Consultar 
    ''' <summary>
    ''' Set to 0 at the start of Load and back to 1 only after every default selection is made.
    ''' </summary>
    Shared iChange% ' 'Permite controlar que evento se va a correr
    Private Sub ActivaOpciones()

    End Sub

    Private Sub Reset(opc As Integer)

        Select Case opc
            Case 1 ' Nuevo

            Case 2 ' Editar
                ' In edit mode the labels are cleared only while Accion is still 1 (new).
                If Accion = 1 Then ' Nuevo 
                    lblMecanicoAsignado.Text = ""
                    lblConceptoSolicitud.Text = ""
                End If

        End Select

    End Sub


    Private Sub FrmServicioTaller_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        iChange = 0
        Call Conexiones.CargaNombreUsuario(cmbNombreSolicita, True)
        Call Conexiones.CargaNombreUsuario(CmbResponsables, True)
        TabDetalle.Parent = Nothing 'Deshabilita la pestaña 2

        CmbTipoPedidoFiltro.SelectedIndex = 0
        cmbEstatusSolicitud.SelectedIndex = 0
        CmbResponsables.SelectedIndex = 0
        ' Index 0 is selected first, then the current user's id, and the combo is locked on that
        ' value.
        CmbResponsables.SelectedValue = Glb_Id_Usuario
        CmbResponsables.Enabled = False

        iChange = 1

    End Sub

    Private Sub FrmServicioTaller_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        ' Errors from the height settings are skipped. Example: a 600 form gives a 560 tab, and
        ' with a 200 frame the grid gets 320.
        On Error Resume Next
        SSTab.Height = Me.Height - 40
        Grid.Height = SSTab.Height - FrameConsultas.Height - 40
    End Sub

End Class
