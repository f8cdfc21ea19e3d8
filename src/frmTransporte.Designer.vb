<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmTransporte
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    ' The fields sit in two columns of labelled boxes; Campo places one of them.
    Private Sub Campo(ByVal texto As String, ByVal ctl As System.Windows.Forms.Control, ByVal renglon As Integer, ByVal columna As Integer)
        Dim lbl As New System.Windows.Forms.Label()
        lbl.AutoSize = True
        lbl.Text = texto
        lbl.Location = New System.Drawing.Point(12 + columna * 420, 15 + renglon * 28)
        ctl.Location = New System.Drawing.Point(190 + columna * 420, 12 + renglon * 28)
        If TypeOf ctl Is System.Windows.Forms.TextBox Then ctl.Size = New System.Drawing.Size(210, 20)
        Me.Controls.Add(lbl)
        Me.Controls.Add(ctl)
    End Sub

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.txtTipoPermSCT = New System.Windows.Forms.TextBox()
        Me.txtDescripcionTipoPermSCT = New System.Windows.Forms.TextBox()
        Me.txtNumPermSCT = New System.Windows.Forms.TextBox()
        Me.txtConfigVehicular = New System.Windows.Forms.TextBox()
        Me.txtDescripcionConfigVehicular = New System.Windows.Forms.TextBox()
        Me.txtAnioModelo = New System.Windows.Forms.TextBox()
        Me.txtPlaca = New System.Windows.Forms.TextBox()
        Me.txtPesoVehicular = New System.Windows.Forms.TextBox()
        Me.txtAseguradora = New System.Windows.Forms.TextBox()
        Me.txtPoliza = New System.Windows.Forms.TextBox()
        Me.txtPrima = New System.Windows.Forms.TextBox()
        Me.txtAseguradoraMedAmbiente = New System.Windows.Forms.TextBox()
        Me.txtPolizaMedAmbiente = New System.Windows.Forms.TextBox()
        Me.txtAseguradoraCarga = New System.Windows.Forms.TextBox()
        Me.txtPolizaCarga = New System.Windows.Forms.TextBox()
        Me.cbxLogisticaInversa = New System.Windows.Forms.CheckBox()
        Me.cbxRemolque1 = New System.Windows.Forms.CheckBox()
        Me.txtPropRemolque1 = New System.Windows.Forms.TextBox()
        Me.txtSubTipoRem1 = New System.Windows.Forms.TextBox()
        Me.txtPlaca1 = New System.Windows.Forms.TextBox()
        Me.cbxRemolque2 = New System.Windows.Forms.CheckBox()
        Me.txtPropRemolque2 = New System.Windows.Forms.TextBox()
        Me.txtSubTipoRem2 = New System.Windows.Forms.TextBox()
        Me.txtPlaca2 = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        Me.txtDescripcionTipoPermSCT.Enabled = False
        Me.txtDescripcionConfigVehicular.Enabled = False
        Me.cbxLogisticaInversa.AutoSize = True
        Me.cbxRemolque1.AutoSize = True
        Me.cbxRemolque2.AutoSize = True
        Campo("Tipo de permiso SCT", Me.txtTipoPermSCT, 0, 0)
        Campo("Descripción del permiso", Me.txtDescripcionTipoPermSCT, 1, 0)
        Campo("Número de permiso SCT", Me.txtNumPermSCT, 2, 0)
        Campo("Configuración vehicular", Me.txtConfigVehicular, 3, 0)
        Campo("Descripción configuración", Me.txtDescripcionConfigVehicular, 4, 0)
        Campo("Año modelo", Me.txtAnioModelo, 5, 0)
        Campo("Placa", Me.txtPlaca, 6, 0)
        Campo("Peso vehicular (t)", Me.txtPesoVehicular, 7, 0)
        Campo("Logística inversa", Me.cbxLogisticaInversa, 8, 0)
        Campo("Aseguradora resp. civil", Me.txtAseguradora, 0, 1)
        Campo("Póliza resp. civil", Me.txtPoliza, 1, 1)
        Campo("Prima del seguro", Me.txtPrima, 2, 1)
        Campo("Aseguradora medio ambiente", Me.txtAseguradoraMedAmbiente, 3, 1)
        Campo("Póliza medio ambiente", Me.txtPolizaMedAmbiente, 4, 1)
        Campo("Aseguradora de la carga", Me.txtAseguradoraCarga, 5, 1)
        Campo("Póliza de la carga", Me.txtPolizaCarga, 6, 1)
        Campo("Remolque 1", Me.cbxRemolque1, 10, 0)
        Campo("Propietario remolque 1", Me.txtPropRemolque1, 11, 0)
        Campo("Subtipo remolque 1", Me.txtSubTipoRem1, 12, 0)
        Campo("Placa remolque 1", Me.txtPlaca1, 13, 0)
        Campo("Remolque 2", Me.cbxRemolque2, 10, 1)
        Campo("Propietario remolque 2", Me.txtPropRemolque2, 11, 1)
        Campo("Subtipo remolque 2", Me.txtSubTipoRem2, 12, 1)
        Campo("Placa remolque 2", Me.txtPlaca2, 13, 1)
        '
        'frmTransporte
        '
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(850, 420)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmTransporte"
        Me.Text = "Transporte"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents txtTipoPermSCT As System.Windows.Forms.TextBox
    Friend WithEvents txtDescripcionTipoPermSCT As System.Windows.Forms.TextBox
    Friend WithEvents txtNumPermSCT As System.Windows.Forms.TextBox
    Friend WithEvents txtConfigVehicular As System.Windows.Forms.TextBox
    Friend WithEvents txtDescripcionConfigVehicular As System.Windows.Forms.TextBox
    Friend WithEvents txtAnioModelo As System.Windows.Forms.TextBox
    Friend WithEvents txtPlaca As System.Windows.Forms.TextBox
    Friend WithEvents txtPesoVehicular As System.Windows.Forms.TextBox
    Friend WithEvents txtAseguradora As System.Windows.Forms.TextBox
    Friend WithEvents txtPoliza As System.Windows.Forms.TextBox
    Friend WithEvents txtPrima As System.Windows.Forms.TextBox
    Friend WithEvents txtAseguradoraMedAmbiente As System.Windows.Forms.TextBox
    Friend WithEvents txtPolizaMedAmbiente As System.Windows.Forms.TextBox
    Friend WithEvents txtAseguradoraCarga As System.Windows.Forms.TextBox
    Friend WithEvents txtPolizaCarga As System.Windows.Forms.TextBox
    Friend WithEvents cbxLogisticaInversa As System.Windows.Forms.CheckBox
    Friend WithEvents cbxRemolque1 As System.Windows.Forms.CheckBox
    Friend WithEvents txtPropRemolque1 As System.Windows.Forms.TextBox
    Friend WithEvents txtSubTipoRem1 As System.Windows.Forms.TextBox
    Friend WithEvents txtPlaca1 As System.Windows.Forms.TextBox
    Friend WithEvents cbxRemolque2 As System.Windows.Forms.CheckBox
    Friend WithEvents txtPropRemolque2 As System.Windows.Forms.TextBox
    Friend WithEvents txtSubTipoRem2 As System.Windows.Forms.TextBox
    Friend WithEvents txtPlaca2 As System.Windows.Forms.TextBox
End Class
