<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelArtMargenDemo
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

    ''' <summary>
    ''' Construye la pantalla por codigo en vez de usar el disenador.
    ''' Los nombres reales de columnas y controles se fijan con su propiedad
    ''' Name y el metodo NombrarControles.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container

        Dim azulOsc As System.Drawing.Color = System.Drawing.Color.FromArgb(26, 62, 110)
        Dim amarilloCostos As System.Drawing.Color = System.Drawing.Color.FromArgb(253, 241, 248)

        Me.pnlTitulo = New System.Windows.Forms.Panel
        Me.Grid = New System.Windows.Forms.DataGridView
        Me.SuspendLayout()

        Me.pnlTitulo.Location = New System.Drawing.Point(0, 0)
        Me.pnlTitulo.Size = New System.Drawing.Size(1010, 30)
        Me.pnlTitulo.BackColor = azulOsc

        Me.lblTitulo = New System.Windows.Forms.Label
        Me.lblTitulo.Text = "Seleccionar Articulo"
        Me.lblTitulo.Location = New System.Drawing.Point(10, 7)
        Me.lblTitulo.AutoSize = True
        Me.lblTitulo.BackColor = Color.Transparent
        Me.lblTitulo.ForeColor = Color.White
        Me.lblTitulo.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)

        Me.lblFuente = New System.Windows.Forms.Label
        Me.lblFuente.Location = New System.Drawing.Point(560, 9)
        Me.lblFuente.Size = New System.Drawing.Size(440, 15)
        Me.lblFuente.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblFuente.BackColor = Color.Transparent
        Me.lblFuente.ForeColor = Color.Gainsboro
        Me.lblFuente.Font = New System.Drawing.Font("Tahoma", 8.25!)

        Me.pnlTitulo.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblTitulo, Me.lblFuente})

        Me.Label1 = New System.Windows.Forms.Label
        Me.Label1.Text = "Articulo o descripcion:"
        Me.Label1.Location = New System.Drawing.Point(12, 44)
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!)

        Me.txtBuscar = New System.Windows.Forms.TextBox
        Me.txtBuscar.Location = New System.Drawing.Point(140, 40)
        Me.txtBuscar.Size = New System.Drawing.Size(300, 24)
        Me.txtBuscar.BackColor = Color.FromArgb(255, 255, 192)
        Me.txtBuscar.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold)

        Me.btnBuscar = New System.Windows.Forms.Button
        Me.btnBuscar.Text = "Buscar"
        Me.btnBuscar.Location = New System.Drawing.Point(446, 39)
        Me.btnBuscar.Size = New System.Drawing.Size(80, 26)
        Me.btnBuscar.BackColor = Color.LightGreen
        Me.btnBuscar.UseVisualStyleBackColor = False
        Me.btnBuscar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)

        Me.lblConteo = New System.Windows.Forms.Label
        Me.lblConteo.Location = New System.Drawing.Point(540, 44)
        Me.lblConteo.Size = New System.Drawing.Size(460, 15)
        Me.lblConteo.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.lblConteo.ForeColor = Color.DimGray

        Me.ColArt = NewCol("ColArt", "Articulo", 105, DataGridViewContentAlignment.MiddleLeft)
        Me.ColDesc = NewCol("ColDesc", "Descripcion", 265, DataGridViewContentAlignment.MiddleLeft)
        Me.ColUni = NewCol("ColUni", "Unidad", 70, DataGridViewContentAlignment.MiddleCenter)
        Me.ColExist = NewCol("ColExist", "Existencia", 75, DataGridViewContentAlignment.MiddleRight, "N2")
        Me.ColPLista = NewCol("ColPLista", "P. Lista", 90, DataGridViewContentAlignment.MiddleRight, "N2")
        Me.ColPEsp = NewCol("ColPEsp", "P. Especial", 90, DataGridViewContentAlignment.MiddleRight, "N2", Color.NavajoWhite)
        Me.ColCostoL = NewCol("ColCostoL", "Costo lista", 85, DataGridViewContentAlignment.MiddleRight, "N2", amarilloCostos)
        Me.ColCostoP = NewCol("ColCostoP", "Costo prom.", 85, DataGridViewContentAlignment.MiddleRight, "N2", amarilloCostos)
        Me.ColMargen = NewCol("ColMargen", "Margen obj.", 80, DataGridViewContentAlignment.MiddleRight, "", amarilloCostos)

        Me.Grid.Location = New System.Drawing.Point(12, 72)
        Me.Grid.Size = New System.Drawing.Size(986, 330)
        Me.Grid.AllowUserToAddRows = False
        Me.Grid.AllowUserToDeleteRows = False
        Me.Grid.AllowUserToResizeRows = False
        Me.Grid.RowHeadersVisible = False
        Me.Grid.MultiSelect = False
        Me.Grid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Grid.ReadOnly = True
        Me.Grid.BackgroundColor = System.Drawing.Color.White
        Me.Grid.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Grid.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Grid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Grid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() { _
            Me.ColArt, Me.ColDesc, Me.ColUni, Me.ColExist, Me.ColPLista, _
            Me.ColPEsp, Me.ColCostoL, Me.ColCostoP, Me.ColMargen})

        Me.btnAceptar = New System.Windows.Forms.Button
        Me.btnAceptar.Text = "Aceptar"
        Me.btnAceptar.Location = New System.Drawing.Point(806, 412)
        Me.btnAceptar.Size = New System.Drawing.Size(90, 32)
        Me.btnAceptar.BackColor = Color.LightGreen
        Me.btnAceptar.UseVisualStyleBackColor = False
        Me.btnAceptar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)

        Me.btnCancelar = New System.Windows.Forms.Button
        Me.btnCancelar.Text = "Cancelar"
        Me.btnCancelar.Location = New System.Drawing.Point(902, 412)
        Me.btnCancelar.Size = New System.Drawing.Size(96, 32)
        Me.btnCancelar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)

        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1010, 456)
        Me.BackColor = Color.WhiteSmoke
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.ControlBox = False
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Name = "frmSelArtMargenDemo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Seleccionar Articulo"
        Me.AcceptButton = Me.btnAceptar
        Me.CancelButton = Me.btnCancelar
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.pnlTitulo, Me.Label1, _
            Me.txtBuscar, Me.btnBuscar, Me.lblConteo, Me.Grid, Me.btnAceptar, Me.btnCancelar})

        Me.NombrarControles()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents pnlTitulo As System.Windows.Forms.Panel
    Friend WithEvents lblTitulo As System.Windows.Forms.Label
    Friend WithEvents lblFuente As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtBuscar As System.Windows.Forms.TextBox
    Friend WithEvents btnBuscar As System.Windows.Forms.Button
    Friend WithEvents Grid As System.Windows.Forms.DataGridView
    Friend WithEvents lblConteo As System.Windows.Forms.Label
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents ColArt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDesc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColUni As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColExist As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPLista As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPEsp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCostoL As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCostoP As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColMargen As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
