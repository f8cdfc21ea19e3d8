<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSelSolicitudOrigen
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.FrameOpciones = New System.Windows.Forms.GroupBox
        Me.lblInfo = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtBusca = New System.Windows.Forms.TextBox
        Me.chkSoloExcedente = New System.Windows.Forms.CheckBox
        Me.cmdRefrescar = New System.Windows.Forms.Button
        Me.cmdAceptar = New System.Windows.Forms.Button
        Me.cmdCancelar = New System.Windows.Forms.Button
        Me.Grid = New System.Windows.Forms.DataGridView
        Me.ColMarca = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColSolicitud = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColSolicitante = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColFecha = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColMonto = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColEstatus = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColTpoGasto = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.FrameOpciones.SuspendLayout()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'FrameOpciones
        '
        Me.FrameOpciones.Controls.Add(Me.lblInfo)
        Me.FrameOpciones.Controls.Add(Me.Label1)
        Me.FrameOpciones.Controls.Add(Me.txtBusca)
        Me.FrameOpciones.Controls.Add(Me.chkSoloExcedente)
        Me.FrameOpciones.Controls.Add(Me.cmdRefrescar)
        Me.FrameOpciones.Controls.Add(Me.cmdAceptar)
        Me.FrameOpciones.Controls.Add(Me.cmdCancelar)
        Me.FrameOpciones.Dock = System.Windows.Forms.DockStyle.Top
        Me.FrameOpciones.Location = New System.Drawing.Point(0, 0)
        Me.FrameOpciones.Name = "FrameOpciones"
        Me.FrameOpciones.Size = New System.Drawing.Size(940, 88)
        Me.FrameOpciones.TabIndex = 0
        Me.FrameOpciones.TabStop = False
        Me.FrameOpciones.Text = "¿De qué solicitud de origen proviene este sobrante?"
        '
        'lblInfo
        '
        Me.lblInfo.AutoSize = True
        Me.lblInfo.ForeColor = System.Drawing.Color.DimGray
        Me.lblInfo.Location = New System.Drawing.Point(12, 22)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(0, 13)
        Me.lblInfo.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 55)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(94, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Buscar folio/nombre:"
        '
        'txtBusca
        '
        Me.txtBusca.Location = New System.Drawing.Point(112, 52)
        Me.txtBusca.Name = "txtBusca"
        Me.txtBusca.Size = New System.Drawing.Size(240, 20)
        Me.txtBusca.TabIndex = 2
        '
        'chkSoloExcedente
        '
        Me.chkSoloExcedente.AutoSize = True
        Me.chkSoloExcedente.Location = New System.Drawing.Point(372, 54)
        Me.chkSoloExcedente.Name = "chkSoloExcedente"
        Me.chkSoloExcedente.Size = New System.Drawing.Size(160, 17)
        Me.chkSoloExcedente.TabIndex = 3
        Me.chkSoloExcedente.Text = "Solo con excedente"
        Me.chkSoloExcedente.UseVisualStyleBackColor = True
        '
        'cmdRefrescar
        '
        Me.cmdRefrescar.Location = New System.Drawing.Point(548, 49)
        Me.cmdRefrescar.Name = "cmdRefrescar"
        Me.cmdRefrescar.Size = New System.Drawing.Size(90, 26)
        Me.cmdRefrescar.TabIndex = 4
        Me.cmdRefrescar.Text = "&Buscar"
        Me.cmdRefrescar.UseVisualStyleBackColor = True
        '
        'cmdAceptar
        '
        Me.cmdAceptar.Location = New System.Drawing.Point(724, 49)
        Me.cmdAceptar.Name = "cmdAceptar"
        Me.cmdAceptar.Size = New System.Drawing.Size(100, 26)
        Me.cmdAceptar.TabIndex = 5
        Me.cmdAceptar.Text = "&Aceptar"
        Me.cmdAceptar.UseVisualStyleBackColor = True
        '
        'cmdCancelar
        '
        Me.cmdCancelar.Location = New System.Drawing.Point(830, 49)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(100, 26)
        Me.cmdCancelar.TabIndex = 6
        Me.cmdCancelar.Text = "&Cancelar"
        Me.cmdCancelar.UseVisualStyleBackColor = True
        '
        'Grid
        '
        Me.Grid.AllowUserToAddRows = False
        Me.Grid.AllowUserToDeleteRows = False
        Me.Grid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Grid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColMarca, Me.ColSolicitud, Me.ColSolicitante, Me.ColFecha, Me.ColMonto, Me.ColEstatus, Me.ColTpoGasto})
        Me.Grid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Grid.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.Grid.Location = New System.Drawing.Point(0, 88)
        Me.Grid.MultiSelect = False
        Me.Grid.Name = "Grid"
        Me.Grid.ReadOnly = True
        Me.Grid.RowHeadersVisible = False
        Me.Grid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Grid.Size = New System.Drawing.Size(940, 372)
        Me.Grid.StandardTab = True
        Me.Grid.TabIndex = 1
        '
        'ColMarca
        '
        Me.ColMarca.HeaderText = ""
        Me.ColMarca.Name = "ColMarca"
        Me.ColMarca.ReadOnly = True
        Me.ColMarca.Width = 30
        '
        'ColSolicitud
        '
        Me.ColSolicitud.HeaderText = "Solicitud"
        Me.ColSolicitud.Name = "ColSolicitud"
        Me.ColSolicitud.ReadOnly = True
        Me.ColSolicitud.Width = 110
        '
        'ColSolicitante
        '
        Me.ColSolicitante.HeaderText = "Solicitante"
        Me.ColSolicitante.Name = "ColSolicitante"
        Me.ColSolicitante.ReadOnly = True
        Me.ColSolicitante.Width = 260
        '
        'ColFecha
        '
        Me.ColFecha.HeaderText = "Fecha"
        Me.ColFecha.Name = "ColFecha"
        Me.ColFecha.ReadOnly = True
        Me.ColFecha.Width = 90
        '
        'ColMonto
        '
        Me.ColMonto.HeaderText = "Monto"
        Me.ColMonto.Name = "ColMonto"
        Me.ColMonto.ReadOnly = True
        Me.ColMonto.Width = 100
        '
        'ColEstatus
        '
        Me.ColEstatus.HeaderText = "Estatus"
        Me.ColEstatus.Name = "ColEstatus"
        Me.ColEstatus.ReadOnly = True
        Me.ColEstatus.Width = 130
        '
        'ColTpoGasto
        '
        Me.ColTpoGasto.HeaderText = "Tipo"
        Me.ColTpoGasto.Name = "ColTpoGasto"
        Me.ColTpoGasto.ReadOnly = True
        Me.ColTpoGasto.Width = 150
        '
        'FrmSelSolicitudOrigen
        '
        Me.AcceptButton = Me.cmdAceptar
        Me.CancelButton = Me.cmdCancelar
        Me.ClientSize = New System.Drawing.Size(940, 460)
        Me.Controls.Add(Me.Grid)
        Me.Controls.Add(Me.FrameOpciones)
        Me.MinimizeBox = False
        Me.MaximizeBox = False
        Me.Name = "FrmSelSolicitudOrigen"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Ligar el sobrante con su solicitud de origen"
        Me.FrameOpciones.ResumeLayout(False)
        Me.FrameOpciones.PerformLayout()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents FrameOpciones As System.Windows.Forms.GroupBox
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtBusca As System.Windows.Forms.TextBox
    Friend WithEvents chkSoloExcedente As System.Windows.Forms.CheckBox
    Friend WithEvents cmdRefrescar As System.Windows.Forms.Button
    Friend WithEvents cmdAceptar As System.Windows.Forms.Button
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents Grid As System.Windows.Forms.DataGridView
    Friend WithEvents ColMarca As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSolicitud As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSolicitante As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColFecha As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColMonto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColEstatus As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColTpoGasto As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
