' Shows a rebate's contract header and detail table read-only, lets the user unlock them for
' editing, and on accept checks the three text fields and saves through
' Conexiones.RBT_ABC_Rebates. The caller fills the public fields before showing the form, and
' reads insertoRegistro afterwards to learn whether the save went through.
Imports System.Windows.Forms

Public Class frmNewRebate
    ''' <summary>
    ''' Load resets this to False, and it becomes True only after RBT_ABC_Rebates returns True.
    ''' </summary>
    Public insertoRegistro As Boolean
    Public dtRebatesDet As DataTable
    Public NumeroContrato As String
    Public NombreContrato As String
    Public FechaInicio As Date
    Public FechaFin As Date
    Public TipoRebate As String
    Private Sub CmdCancela_Click(sender As Object, e As EventArgs) Handles CmdCancela.Click
        Me.Close()
    End Sub

    Private Sub CmdAceptar_Click(sender As Object, e As EventArgs) Handles CmdAceptar.Click

        ' Trimming means a field holding only spaces is rejected, but the stored value keeps the
        ' untrimmed text.
        If txtNumContrato.Text.Trim.Length <= 0 Then
            MsgBox("No es posible registrar el Rebaten sin haber especificado un numero de contrato", MsgBoxStyle.Critical, "numero de contrato Incorrecto para Rebate")
            txtNumContrato.Focus()
            Exit Sub
        Else
            NumeroContrato = txtNumContrato.Text
        End If
        If txtNombreContrato.Text.Trim.Length <= 0 Then
            MsgBox("No es posible registrar el Rebaten sin haber especificado un Nombre de contrato", MsgBoxStyle.Critical, "Nombre de contrato Incorrecto para Rebate")
            txtNombreContrato.Focus()
            Exit Sub
        Else
            NombreContrato = txtNombreContrato.Text
        End If
        If txtTipoRebate.Text.Trim.Length <= 0 Then
            MsgBox("No es posible registrar el Rebaten sin haber especificado un Tipo de Rebate", MsgBoxStyle.Critical, "Tipo de Rebate Incorrecto")
            txtTipoRebate.Focus()
            Exit Sub
        Else
            TipoRebate = txtTipoRebate.Text
        End If
        FechaInicio = dtFechaInicio.Value
        FechaFin = dtFechaFin.Value
        ' The same dtRebatesDet is passed for both table arguments, and the form closes only when
        ' the call returns True.
        If Conexiones.RBT_ABC_Rebates(NumeroContrato, NombreContrato, FechaInicio, FechaFin, 1, TipoRebate, dtRebatesDet, dtRebatesDet) Then
            insertoRegistro = True
            Me.Close()
        End If

    End Sub

    Private Sub frmNewRebate_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' EvaluarAcciones is called with cmdModificar only when the trimmed, upper-cased profile
        ' equals "INCLUYENTE".
        If UCase(Trim(Glb_TipoPerfil)) = "INCLUYENTE" Then
            EvaluarAcciones(Me.Name, Nothing, Me.cmdModificar, Nothing, Nothing)
        End If

        txtNumContrato.Text = NumeroContrato
        txtNombreContrato.Text = NombreContrato
        txtTipoRebate.Text = TipoRebate
        dtFechaInicio.Value = FechaInicio
        dtFechaFin.Value = FechaFin
        dgvImpRebate.DataSource = dtRebatesDet
        insertoRegistro = False
        ' The inputs start locked, and only cmdModificar_Click enables them.
        PanelRebate.Enabled = False
        dgvImpRebate.Enabled = False
    End Sub

    Private Sub cmdModificar_Click(sender As Object, e As EventArgs) Handles cmdModificar.Click
        PanelRebate.Enabled = True
        txtNumContrato.Focus()
        dgvImpRebate.Enabled = True
    End Sub
End Class
