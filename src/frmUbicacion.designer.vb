<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUbicacion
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUbicacion))
        Me.Label2 = New System.Windows.Forms.Label()
        Me.rbPersonaFisica = New System.Windows.Forms.RadioButton()
        Me.rbPersonaMoral = New System.Windows.Forms.RadioButton()
        Me.rbExtranjero = New System.Windows.Forms.RadioButton()
        Me.lblKmRecorridos = New System.Windows.Forms.Label()
        Me.lblPrincipalUbicacion = New System.Windows.Forms.Label()
        Me.lblNombreOrigen = New System.Windows.Forms.Label()
        Me.lblApPaterno = New System.Windows.Forms.Label()
        Me.lblApMaterno = New System.Windows.Forms.Label()
        Me.lblNumRegIdTrib = New System.Windows.Forms.Label()
        Me.lblResidenciaFiscal = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtRfc = New System.Windows.Forms.TextBox()
        Me.txtNombre = New System.Windows.Forms.TextBox()
        Me.txtApMaterno = New System.Windows.Forms.TextBox()
        Me.txtApPaterno = New System.Windows.Forms.TextBox()
        Me.txtNumRegidTrib = New System.Windows.Forms.TextBox()
        Me.dtFechaLlegadaSalida = New System.Windows.Forms.DateTimePicker()
        Me.cbResidenciaFiscal = New System.Windows.Forms.ComboBox()
        Me.txtHoraLlegadaSalida = New System.Windows.Forms.MaskedTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.rbCliente = New System.Windows.Forms.RadioButton()
        Me.rbSucursal = New System.Windows.Forms.RadioButton()
        Me.rbPersonalizado = New System.Windows.Forms.RadioButton()
        Me.nupKmRecorridos = New System.Windows.Forms.NumericUpDown()
        Me.btnBuscarUbicacion = New System.Windows.Forms.Button()
        Me.txtCPDomicilioFiscal = New System.Windows.Forms.TextBox()
        Me.lblRegimenFiscalOrigen = New System.Windows.Forms.Label()
        Me.txtRegimenFiscal = New System.Windows.Forms.TextBox()
        Me.txtDescripcionRegimenFiscal = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtReferencia = New System.Windows.Forms.TextBox()
        Me.txtCalle = New System.Windows.Forms.TextBox()
        Me.cbPais = New System.Windows.Forms.ComboBox()
        Me.cbEstado = New System.Windows.Forms.ComboBox()
        Me.cbMunicipio = New System.Windows.Forms.ComboBox()
        Me.cbLocalidad = New System.Windows.Forms.ComboBox()
        Me.cbColonia = New System.Windows.Forms.ComboBox()
        Me.cbCodigoPostal = New System.Windows.Forms.ComboBox()
        Me.snNoExt = New System.Windows.Forms.CheckBox()
        Me.txtNoExt = New System.Windows.Forms.TextBox()
        Me.snNoInt = New System.Windows.Forms.CheckBox()
        Me.txtNoInt = New System.Windows.Forms.TextBox()
        Me.pI = New System.Windows.Forms.Panel()
        Me.pD = New System.Windows.Forms.Panel()
        Me.pnlHeader = New System.Windows.Forms.Panel()
        Me.pnlTipoUbicacion = New System.Windows.Forms.Panel()
        Me.pnlTipoPersona = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pnlBody = New System.Windows.Forms.Panel()
        CType(Me.nupKmRecorridos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlHeader.SuspendLayout()
        Me.pnlTipoUbicacion.SuspendLayout()
        Me.pnlTipoPersona.SuspendLayout()
        Me.pnlBody.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.IndianRed
        Me.Label2.Location = New System.Drawing.Point(621, 184)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(126, 20)
        Me.Label2.TabIndex = 34
        Me.Label2.Text = "Domicilio fiscal: *"
        '
        'rbPersonaFisica
        '
        Me.rbPersonaFisica.AutoSize = True
        Me.rbPersonaFisica.Location = New System.Drawing.Point(4, 3)
        Me.rbPersonaFisica.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.rbPersonaFisica.Name = "rbPersonaFisica"
        Me.rbPersonaFisica.Size = New System.Drawing.Size(133, 24)
        Me.rbPersonaFisica.TabIndex = 0
        Me.rbPersonaFisica.TabStop = True
        Me.rbPersonaFisica.Text = "Persona física"
        Me.rbPersonaFisica.UseVisualStyleBackColor = True
        '
        'rbPersonaMoral
        '
        Me.rbPersonaMoral.AutoSize = True
        Me.rbPersonaMoral.Location = New System.Drawing.Point(145, 3)
        Me.rbPersonaMoral.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.rbPersonaMoral.Name = "rbPersonaMoral"
        Me.rbPersonaMoral.Size = New System.Drawing.Size(136, 24)
        Me.rbPersonaMoral.TabIndex = 1
        Me.rbPersonaMoral.TabStop = True
        Me.rbPersonaMoral.Text = "Persona moral"
        Me.rbPersonaMoral.UseVisualStyleBackColor = True
        '
        'rbExtranjero
        '
        Me.rbExtranjero.AutoSize = True
        Me.rbExtranjero.Location = New System.Drawing.Point(305, 3)
        Me.rbExtranjero.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.rbExtranjero.Name = "rbExtranjero"
        Me.rbExtranjero.Size = New System.Drawing.Size(106, 24)
        Me.rbExtranjero.TabIndex = 2
        Me.rbExtranjero.TabStop = True
        Me.rbExtranjero.Text = "Extranjero"
        Me.rbExtranjero.UseVisualStyleBackColor = True
        '
        'lblKmRecorridos
        '
        Me.lblKmRecorridos.AutoSize = True
        Me.lblKmRecorridos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblKmRecorridos.ForeColor = System.Drawing.Color.IndianRed
        Me.lblKmRecorridos.Location = New System.Drawing.Point(14, 215)
        Me.lblKmRecorridos.Name = "lblKmRecorridos"
        Me.lblKmRecorridos.Size = New System.Drawing.Size(136, 20)
        Me.lblKmRecorridos.TabIndex = 29
        Me.lblKmRecorridos.Text = "Km recorridos: *"
        '
        'lblPrincipalUbicacion
        '
        Me.lblPrincipalUbicacion.AutoSize = True
        Me.lblPrincipalUbicacion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrincipalUbicacion.Location = New System.Drawing.Point(13, 9)
        Me.lblPrincipalUbicacion.Name = "lblPrincipalUbicacion"
        Me.lblPrincipalUbicacion.Size = New System.Drawing.Size(187, 20)
        Me.lblPrincipalUbicacion.TabIndex = 0
        Me.lblPrincipalUbicacion.Text = "Datos de la ubicación:"
        '
        'lblNombreOrigen
        '
        Me.lblNombreOrigen.AutoSize = True
        Me.lblNombreOrigen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNombreOrigen.ForeColor = System.Drawing.Color.IndianRed
        Me.lblNombreOrigen.Location = New System.Drawing.Point(14, 86)
        Me.lblNombreOrigen.Name = "lblNombreOrigen"
        Me.lblNombreOrigen.Size = New System.Drawing.Size(88, 20)
        Me.lblNombreOrigen.TabIndex = 5
        Me.lblNombreOrigen.Text = "Nombre: *"
        '
        'lblApPaterno
        '
        Me.lblApPaterno.AutoSize = True
        Me.lblApPaterno.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblApPaterno.ForeColor = System.Drawing.Color.IndianRed
        Me.lblApPaterno.Location = New System.Drawing.Point(621, 121)
        Me.lblApPaterno.Name = "lblApPaterno"
        Me.lblApPaterno.Size = New System.Drawing.Size(157, 20)
        Me.lblApPaterno.TabIndex = 6
        Me.lblApPaterno.Text = "Apellido paterno: *"
        '
        'lblApMaterno
        '
        Me.lblApMaterno.AutoSize = True
        Me.lblApMaterno.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblApMaterno.ForeColor = System.Drawing.Color.IndianRed
        Me.lblApMaterno.Location = New System.Drawing.Point(14, 115)
        Me.lblApMaterno.Name = "lblApMaterno"
        Me.lblApMaterno.Size = New System.Drawing.Size(161, 20)
        Me.lblApMaterno.TabIndex = 7
        Me.lblApMaterno.Text = "Apellido materno: *"
        '
        'lblNumRegIdTrib
        '
        Me.lblNumRegIdTrib.AutoSize = True
        Me.lblNumRegIdTrib.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNumRegIdTrib.Location = New System.Drawing.Point(14, 148)
        Me.lblNumRegIdTrib.Name = "lblNumRegIdTrib"
        Me.lblNumRegIdTrib.Size = New System.Drawing.Size(183, 20)
        Me.lblNumRegIdTrib.TabIndex = 8
        Me.lblNumRegIdTrib.Text = "# ID / Registro Fiscal:"
        '
        'lblResidenciaFiscal
        '
        Me.lblResidenciaFiscal.AutoSize = True
        Me.lblResidenciaFiscal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResidenciaFiscal.Location = New System.Drawing.Point(14, 181)
        Me.lblResidenciaFiscal.Name = "lblResidenciaFiscal"
        Me.lblResidenciaFiscal.Size = New System.Drawing.Size(150, 20)
        Me.lblResidenciaFiscal.TabIndex = 9
        Me.lblResidenciaFiscal.Text = "Residencia fiscal:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.IndianRed
        Me.Label10.Location = New System.Drawing.Point(621, 217)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(153, 20)
        Me.Label10.TabIndex = 10
        Me.Label10.Text = "Fecha de salida: *"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.IndianRed
        Me.Label11.Location = New System.Drawing.Point(621, 247)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(142, 20)
        Me.Label11.TabIndex = 11
        Me.Label11.Text = "Hora de salida: *"
        '
        'txtRfc
        '
        Me.txtRfc.BackColor = System.Drawing.Color.White
        Me.txtRfc.Location = New System.Drawing.Point(813, 86)
        Me.txtRfc.Name = "txtRfc"
        Me.txtRfc.Size = New System.Drawing.Size(319, 26)
        Me.txtRfc.TabIndex = 5
        '
        'txtNombre
        '
        Me.txtNombre.BackColor = System.Drawing.Color.White
        Me.txtNombre.Location = New System.Drawing.Point(210, 83)
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.Size = New System.Drawing.Size(314, 26)
        Me.txtNombre.TabIndex = 6
        '
        'txtApMaterno
        '
        Me.txtApMaterno.Location = New System.Drawing.Point(210, 115)
        Me.txtApMaterno.Name = "txtApMaterno"
        Me.txtApMaterno.Size = New System.Drawing.Size(314, 26)
        Me.txtApMaterno.TabIndex = 8
        '
        'txtApPaterno
        '
        Me.txtApPaterno.BackColor = System.Drawing.Color.White
        Me.txtApPaterno.Location = New System.Drawing.Point(813, 118)
        Me.txtApPaterno.Name = "txtApPaterno"
        Me.txtApPaterno.Size = New System.Drawing.Size(319, 26)
        Me.txtApPaterno.TabIndex = 7
        '
        'txtNumRegidTrib
        '
        Me.txtNumRegidTrib.Location = New System.Drawing.Point(210, 146)
        Me.txtNumRegidTrib.Name = "txtNumRegidTrib"
        Me.txtNumRegidTrib.Size = New System.Drawing.Size(314, 26)
        Me.txtNumRegidTrib.TabIndex = 9
        '
        'dtFechaLlegadaSalida
        '
        Me.dtFechaLlegadaSalida.CalendarMonthBackground = System.Drawing.SystemColors.Info
        Me.dtFechaLlegadaSalida.CalendarTitleBackColor = System.Drawing.SystemColors.Info
        Me.dtFechaLlegadaSalida.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtFechaLlegadaSalida.Location = New System.Drawing.Point(813, 213)
        Me.dtFechaLlegadaSalida.Name = "dtFechaLlegadaSalida"
        Me.dtFechaLlegadaSalida.Size = New System.Drawing.Size(319, 26)
        Me.dtFechaLlegadaSalida.TabIndex = 11
        '
        'cbResidenciaFiscal
        '
        Me.cbResidenciaFiscal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbResidenciaFiscal.FormattingEnabled = True
        Me.cbResidenciaFiscal.Location = New System.Drawing.Point(210, 178)
        Me.cbResidenciaFiscal.Name = "cbResidenciaFiscal"
        Me.cbResidenciaFiscal.Size = New System.Drawing.Size(314, 28)
        Me.cbResidenciaFiscal.TabIndex = 10
        '
        'txtHoraLlegadaSalida
        '
        Me.txtHoraLlegadaSalida.BackColor = System.Drawing.Color.White
        Me.txtHoraLlegadaSalida.Location = New System.Drawing.Point(813, 244)
        Me.txtHoraLlegadaSalida.Name = "txtHoraLlegadaSalida"
        Me.txtHoraLlegadaSalida.Size = New System.Drawing.Size(228, 26)
        Me.txtHoraLlegadaSalida.TabIndex = 12
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.IndianRed
        Me.Label4.Location = New System.Drawing.Point(621, 86)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(143, 20)
        Me.Label4.TabIndex = 24
        Me.Label4.Text = "RFC remitente: *"
        '
        'rbCliente
        '
        Me.rbCliente.AutoSize = True
        Me.rbCliente.Location = New System.Drawing.Point(4, 3)
        Me.rbCliente.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.rbCliente.Name = "rbCliente"
        Me.rbCliente.Size = New System.Drawing.Size(103, 24)
        Me.rbCliente.TabIndex = 0
        Me.rbCliente.TabStop = True
        Me.rbCliente.Text = "Es cliente"
        Me.rbCliente.UseVisualStyleBackColor = True
        '
        'rbSucursal
        '
        Me.rbSucursal.AutoSize = True
        Me.rbSucursal.Location = New System.Drawing.Point(145, 3)
        Me.rbSucursal.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.rbSucursal.Name = "rbSucursal"
        Me.rbSucursal.Size = New System.Drawing.Size(96, 24)
        Me.rbSucursal.TabIndex = 1
        Me.rbSucursal.TabStop = True
        Me.rbSucursal.Text = "Sucursal"
        Me.rbSucursal.UseVisualStyleBackColor = True
        '
        'rbPersonalizado
        '
        Me.rbPersonalizado.AutoSize = True
        Me.rbPersonalizado.Location = New System.Drawing.Point(305, 3)
        Me.rbPersonalizado.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.rbPersonalizado.Name = "rbPersonalizado"
        Me.rbPersonalizado.Size = New System.Drawing.Size(147, 24)
        Me.rbPersonalizado.TabIndex = 2
        Me.rbPersonalizado.TabStop = True
        Me.rbPersonalizado.Text = "Captura Manual"
        Me.rbPersonalizado.UseVisualStyleBackColor = True
        '
        'nupKmRecorridos
        '
        Me.nupKmRecorridos.Location = New System.Drawing.Point(210, 213)
        Me.nupKmRecorridos.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.nupKmRecorridos.Name = "nupKmRecorridos"
        Me.nupKmRecorridos.Size = New System.Drawing.Size(314, 26)
        Me.nupKmRecorridos.TabIndex = 30
        '
        'btnBuscarUbicacion
        '
        Me.btnBuscarUbicacion.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBuscarUbicacion.Image = CType(resources.GetObject("btnBuscarUbicacion.Image"), System.Drawing.Image)
        Me.btnBuscarUbicacion.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBuscarUbicacion.Location = New System.Drawing.Point(799, 9)
        Me.btnBuscarUbicacion.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnBuscarUbicacion.Name = "btnBuscarUbicacion"
        Me.btnBuscarUbicacion.Size = New System.Drawing.Size(314, 44)
        Me.btnBuscarUbicacion.TabIndex = 31
        Me.btnBuscarUbicacion.Text = "Buscar ubicacion"
        Me.btnBuscarUbicacion.UseVisualStyleBackColor = True
        '
        'txtCPDomicilioFiscal
        '
        Me.txtCPDomicilioFiscal.Location = New System.Drawing.Point(813, 180)
        Me.txtCPDomicilioFiscal.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtCPDomicilioFiscal.Name = "txtCPDomicilioFiscal"
        Me.txtCPDomicilioFiscal.Size = New System.Drawing.Size(316, 26)
        Me.txtCPDomicilioFiscal.TabIndex = 33
        '
        'lblRegimenFiscalOrigen
        '
        Me.lblRegimenFiscalOrigen.AutoSize = True
        Me.lblRegimenFiscalOrigen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRegimenFiscalOrigen.ForeColor = System.Drawing.Color.IndianRed
        Me.lblRegimenFiscalOrigen.Location = New System.Drawing.Point(621, 152)
        Me.lblRegimenFiscalOrigen.Name = "lblRegimenFiscalOrigen"
        Me.lblRegimenFiscalOrigen.Size = New System.Drawing.Size(170, 20)
        Me.lblRegimenFiscalOrigen.TabIndex = 30
        Me.lblRegimenFiscalOrigen.Text = "Régimen fiscal: * +"
        '
        'txtRegimenFiscal
        '
        Me.txtRegimenFiscal.Location = New System.Drawing.Point(813, 149)
        Me.txtRegimenFiscal.Name = "txtRegimenFiscal"
        Me.txtRegimenFiscal.Size = New System.Drawing.Size(118, 26)
        Me.txtRegimenFiscal.TabIndex = 29
        '
        'txtDescripcionRegimenFiscal
        '
        Me.txtDescripcionRegimenFiscal.Location = New System.Drawing.Point(938, 149)
        Me.txtDescripcionRegimenFiscal.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtDescripcionRegimenFiscal.Name = "txtDescripcionRegimenFiscal"
        Me.txtDescripcionRegimenFiscal.Size = New System.Drawing.Size(316, 26)
        Me.txtDescripcionRegimenFiscal.TabIndex = 36
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(14, 15)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(260, 20)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "Detalles de la ubicación origen:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.IndianRed
        Me.Label13.Location = New System.Drawing.Point(20, 61)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(60, 20)
        Me.Label13.TabIndex = 1
        Me.Label13.Text = "País: *"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.IndianRed
        Me.Label14.Location = New System.Drawing.Point(621, 61)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(83, 20)
        Me.Label14.TabIndex = 2
        Me.Label14.Text = "Estado: *"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.IndianRed
        Me.Label15.Location = New System.Drawing.Point(621, 95)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(101, 20)
        Me.Label15.TabIndex = 3
        Me.Label15.Text = "Municipio: *"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.IndianRed
        Me.Label16.Location = New System.Drawing.Point(20, 92)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(103, 20)
        Me.Label16.TabIndex = 4
        Me.Label16.Text = "Localidad: *"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.IndianRed
        Me.Label17.Location = New System.Drawing.Point(621, 129)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(49, 20)
        Me.Label17.TabIndex = 5
        Me.Label17.Text = "CP: *"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.IndianRed
        Me.Label18.Location = New System.Drawing.Point(20, 129)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(86, 20)
        Me.Label18.TabIndex = 6
        Me.Label18.Text = "Colonia: *"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.ForeColor = System.Drawing.Color.IndianRed
        Me.Label19.Location = New System.Drawing.Point(1013, 58)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(72, 20)
        Me.Label19.TabIndex = 7
        Me.Label19.Text = "No. ext: *"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(1011, 95)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(66, 20)
        Me.Label20.TabIndex = 8
        Me.Label20.Text = "No. int:"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.IndianRed
        Me.Label21.Location = New System.Drawing.Point(20, 162)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(66, 20)
        Me.Label21.TabIndex = 9
        Me.Label21.Text = "Calle: *"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(21, 204)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(102, 20)
        Me.Label22.TabIndex = 10
        Me.Label22.Text = "Referencia:"
        '
        'txtReferencia
        '
        Me.txtReferencia.Location = New System.Drawing.Point(210, 204)
        Me.txtReferencia.Name = "txtReferencia"
        Me.txtReferencia.Size = New System.Drawing.Size(889, 26)
        Me.txtReferencia.TabIndex = 22
        '
        'txtCalle
        '
        Me.txtCalle.BackColor = System.Drawing.Color.White
        Me.txtCalle.Location = New System.Drawing.Point(210, 162)
        Me.txtCalle.Name = "txtCalle"
        Me.txtCalle.Size = New System.Drawing.Size(706, 26)
        Me.txtCalle.TabIndex = 21
        '
        'cbPais
        '
        Me.cbPais.BackColor = System.Drawing.Color.White
        Me.cbPais.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbPais.FormattingEnabled = True
        Me.cbPais.Location = New System.Drawing.Point(210, 58)
        Me.cbPais.Name = "cbPais"
        Me.cbPais.Size = New System.Drawing.Size(172, 28)
        Me.cbPais.TabIndex = 13
        '
        'cbEstado
        '
        Me.cbEstado.BackColor = System.Drawing.Color.White
        Me.cbEstado.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbEstado.FormattingEnabled = True
        Me.cbEstado.Location = New System.Drawing.Point(813, 58)
        Me.cbEstado.Name = "cbEstado"
        Me.cbEstado.Size = New System.Drawing.Size(172, 28)
        Me.cbEstado.TabIndex = 14
        '
        'cbMunicipio
        '
        Me.cbMunicipio.BackColor = System.Drawing.Color.White
        Me.cbMunicipio.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbMunicipio.FormattingEnabled = True
        Me.cbMunicipio.Location = New System.Drawing.Point(813, 92)
        Me.cbMunicipio.Name = "cbMunicipio"
        Me.cbMunicipio.Size = New System.Drawing.Size(172, 28)
        Me.cbMunicipio.TabIndex = 15
        '
        'cbLocalidad
        '
        Me.cbLocalidad.BackColor = System.Drawing.Color.White
        Me.cbLocalidad.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbLocalidad.FormattingEnabled = True
        Me.cbLocalidad.Location = New System.Drawing.Point(210, 92)
        Me.cbLocalidad.Name = "cbLocalidad"
        Me.cbLocalidad.Size = New System.Drawing.Size(350, 28)
        Me.cbLocalidad.TabIndex = 16
        '
        'cbColonia
        '
        Me.cbColonia.BackColor = System.Drawing.Color.White
        Me.cbColonia.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbColonia.FormattingEnabled = True
        Me.cbColonia.Location = New System.Drawing.Point(210, 126)
        Me.cbColonia.Name = "cbColonia"
        Me.cbColonia.Size = New System.Drawing.Size(172, 28)
        Me.cbColonia.TabIndex = 18
        '
        'cbCodigoPostal
        '
        Me.cbCodigoPostal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbCodigoPostal.FormattingEnabled = True
        Me.cbCodigoPostal.Location = New System.Drawing.Point(813, 126)
        Me.cbCodigoPostal.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cbCodigoPostal.Name = "cbCodigoPostal"
        Me.cbCodigoPostal.Size = New System.Drawing.Size(175, 28)
        Me.cbCodigoPostal.TabIndex = 23
        '
        'snNoExt
        '
        Me.snNoExt.AutoSize = True
        Me.snNoExt.Location = New System.Drawing.Point(1186, 54)
        Me.snNoExt.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.snNoExt.Name = "snNoExt"
        Me.snNoExt.Size = New System.Drawing.Size(61, 24)
        Me.snNoExt.TabIndex = 0
        Me.snNoExt.Text = "S/N"
        Me.snNoExt.UseVisualStyleBackColor = True
        '
        'txtNoExt
        '
        Me.txtNoExt.Location = New System.Drawing.Point(1084, 52)
        Me.txtNoExt.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtNoExt.Name = "txtNoExt"
        Me.txtNoExt.Size = New System.Drawing.Size(94, 26)
        Me.txtNoExt.TabIndex = 1
        '
        'snNoInt
        '
        Me.snNoInt.AutoSize = True
        Me.snNoInt.Location = New System.Drawing.Point(1186, 91)
        Me.snNoInt.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.snNoInt.Name = "snNoInt"
        Me.snNoInt.Size = New System.Drawing.Size(61, 24)
        Me.snNoInt.TabIndex = 0
        Me.snNoInt.Text = "S/N"
        Me.snNoInt.UseVisualStyleBackColor = True
        '
        'txtNoInt
        '
        Me.txtNoInt.Location = New System.Drawing.Point(1084, 92)
        Me.txtNoInt.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtNoInt.Name = "txtNoInt"
        Me.txtNoInt.Size = New System.Drawing.Size(97, 26)
        Me.txtNoInt.TabIndex = 1
        '
        'pI
        '
        Me.pI.Dock = System.Windows.Forms.DockStyle.Left
        Me.pI.Location = New System.Drawing.Point(0, 0)
        Me.pI.Name = "pI"
        Me.pI.Size = New System.Drawing.Size(10, 740)
        Me.pI.TabIndex = 2
        '
        'pD
        '
        Me.pD.Dock = System.Windows.Forms.DockStyle.Right
        Me.pD.Location = New System.Drawing.Point(1290, 0)
        Me.pD.Name = "pD"
        Me.pD.Size = New System.Drawing.Size(10, 740)
        Me.pD.TabIndex = 3
        '
        'pnlHeader
        '
        Me.pnlHeader.Controls.Add(Me.Label1)
        Me.pnlHeader.Controls.Add(Me.Label2)
        Me.pnlHeader.Controls.Add(Me.Label11)
        Me.pnlHeader.Controls.Add(Me.Label10)
        Me.pnlHeader.Controls.Add(Me.txtHoraLlegadaSalida)
        Me.pnlHeader.Controls.Add(Me.txtRegimenFiscal)
        Me.pnlHeader.Controls.Add(Me.lblRegimenFiscalOrigen)
        Me.pnlHeader.Controls.Add(Me.dtFechaLlegadaSalida)
        Me.pnlHeader.Controls.Add(Me.lblApPaterno)
        Me.pnlHeader.Controls.Add(Me.lblKmRecorridos)
        Me.pnlHeader.Controls.Add(Me.txtApPaterno)
        Me.pnlHeader.Controls.Add(Me.txtCPDomicilioFiscal)
        Me.pnlHeader.Controls.Add(Me.lblNombreOrigen)
        Me.pnlHeader.Controls.Add(Me.txtDescripcionRegimenFiscal)
        Me.pnlHeader.Controls.Add(Me.txtRfc)
        Me.pnlHeader.Controls.Add(Me.lblApMaterno)
        Me.pnlHeader.Controls.Add(Me.Label4)
        Me.pnlHeader.Controls.Add(Me.pnlTipoUbicacion)
        Me.pnlHeader.Controls.Add(Me.pnlTipoPersona)
        Me.pnlHeader.Controls.Add(Me.lblNumRegIdTrib)
        Me.pnlHeader.Controls.Add(Me.lblPrincipalUbicacion)
        Me.pnlHeader.Controls.Add(Me.lblResidenciaFiscal)
        Me.pnlHeader.Controls.Add(Me.btnBuscarUbicacion)
        Me.pnlHeader.Controls.Add(Me.txtApMaterno)
        Me.pnlHeader.Controls.Add(Me.nupKmRecorridos)
        Me.pnlHeader.Controls.Add(Me.cbResidenciaFiscal)
        Me.pnlHeader.Controls.Add(Me.txtNombre)
        Me.pnlHeader.Controls.Add(Me.txtNumRegidTrib)
        Me.pnlHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlHeader.Location = New System.Drawing.Point(10, 0)
        Me.pnlHeader.Name = "pnlHeader"
        Me.pnlHeader.Size = New System.Drawing.Size(1280, 289)
        Me.pnlHeader.TabIndex = 4
        '
        'pnlTipoUbicacion
        '
        Me.pnlTipoUbicacion.Controls.Add(Me.rbCliente)
        Me.pnlTipoUbicacion.Controls.Add(Me.rbSucursal)
        Me.pnlTipoUbicacion.Controls.Add(Me.rbPersonalizado)
        Me.pnlTipoUbicacion.Location = New System.Drawing.Point(315, 3)
        Me.pnlTipoUbicacion.Name = "pnlTipoUbicacion"
        Me.pnlTipoUbicacion.Size = New System.Drawing.Size(460, 30)
        Me.pnlTipoUbicacion.TabIndex = 0
        '
        'pnlTipoPersona
        '
        Me.pnlTipoPersona.Controls.Add(Me.rbPersonaFisica)
        Me.pnlTipoPersona.Controls.Add(Me.rbPersonaMoral)
        Me.pnlTipoPersona.Controls.Add(Me.rbExtranjero)
        Me.pnlTipoPersona.Location = New System.Drawing.Point(315, 37)
        Me.pnlTipoPersona.Name = "pnlTipoPersona"
        Me.pnlTipoPersona.Size = New System.Drawing.Size(460, 30)
        Me.pnlTipoPersona.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.IndianRed
        Me.Label1.Location = New System.Drawing.Point(1047, 247)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(227, 20)
        Me.Label1.TabIndex = 37
        Me.Label1.Text = "(formato 24 horas, HH:mm)"
        '
        'pnlBody
        '
        Me.pnlBody.Controls.Add(Me.snNoInt)
        Me.pnlBody.Controls.Add(Me.snNoExt)
        Me.pnlBody.Controls.Add(Me.txtNoInt)
        Me.pnlBody.Controls.Add(Me.Label20)
        Me.pnlBody.Controls.Add(Me.txtNoExt)
        Me.pnlBody.Controls.Add(Me.Label12)
        Me.pnlBody.Controls.Add(Me.Label13)
        Me.pnlBody.Controls.Add(Me.Label14)
        Me.pnlBody.Controls.Add(Me.Label15)
        Me.pnlBody.Controls.Add(Me.cbCodigoPostal)
        Me.pnlBody.Controls.Add(Me.Label16)
        Me.pnlBody.Controls.Add(Me.cbColonia)
        Me.pnlBody.Controls.Add(Me.Label17)
        Me.pnlBody.Controls.Add(Me.cbLocalidad)
        Me.pnlBody.Controls.Add(Me.Label18)
        Me.pnlBody.Controls.Add(Me.cbMunicipio)
        Me.pnlBody.Controls.Add(Me.Label19)
        Me.pnlBody.Controls.Add(Me.cbEstado)
        Me.pnlBody.Controls.Add(Me.cbPais)
        Me.pnlBody.Controls.Add(Me.Label21)
        Me.pnlBody.Controls.Add(Me.txtCalle)
        Me.pnlBody.Controls.Add(Me.Label22)
        Me.pnlBody.Controls.Add(Me.txtReferencia)
        Me.pnlBody.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlBody.Location = New System.Drawing.Point(10, 289)
        Me.pnlBody.Name = "pnlBody"
        Me.pnlBody.Size = New System.Drawing.Size(1280, 261)
        Me.pnlBody.TabIndex = 5
        '
        'frmUbicacion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1300, 740)
        Me.Controls.Add(Me.pnlBody)
        Me.Controls.Add(Me.pnlHeader)
        Me.Controls.Add(Me.pD)
        Me.Controls.Add(Me.pI)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Name = "frmUbicacion"
        Me.Text = "frmUbicacion"
        CType(Me.nupKmRecorridos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTipoUbicacion.ResumeLayout(False)
        Me.pnlTipoUbicacion.PerformLayout()
        Me.pnlTipoPersona.ResumeLayout(False)
        Me.pnlTipoPersona.PerformLayout()
        Me.pnlHeader.ResumeLayout(False)
        Me.pnlHeader.PerformLayout()
        Me.pnlBody.ResumeLayout(False)
        Me.pnlBody.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblPrincipalUbicacion As Label
    Friend WithEvents lblNombreOrigen As Label
    Friend WithEvents lblApPaterno As Label
    Friend WithEvents lblApMaterno As Label
    Friend WithEvents lblNumRegIdTrib As Label
    Friend WithEvents lblResidenciaFiscal As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents txtRfc As TextBox
    Friend WithEvents txtNombre As TextBox
    Friend WithEvents txtApMaterno As TextBox
    Friend WithEvents txtApPaterno As TextBox
    Friend WithEvents txtNumRegidTrib As TextBox
    Friend WithEvents dtFechaLlegadaSalida As DateTimePicker
    Friend WithEvents cbResidenciaFiscal As ComboBox
    Friend WithEvents txtHoraLlegadaSalida As MaskedTextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents Label19 As Label
    Friend WithEvents Label20 As Label
    Friend WithEvents Label21 As Label
    Friend WithEvents Label22 As Label
    Friend WithEvents txtReferencia As TextBox
    Friend WithEvents txtCalle As TextBox
    Friend WithEvents cbPais As ComboBox
    Friend WithEvents cbEstado As ComboBox
    Friend WithEvents cbMunicipio As ComboBox
    Friend WithEvents cbLocalidad As ComboBox
    Friend WithEvents cbColonia As ComboBox
    Friend WithEvents rbCliente As RadioButton
    Friend WithEvents rbSucursal As RadioButton
    Friend WithEvents rbPersonalizado As RadioButton
    Friend WithEvents lblKmRecorridos As Label
    Friend WithEvents nupKmRecorridos As NumericUpDown
    Friend WithEvents btnBuscarUbicacion As Button
    Friend WithEvents rbPersonaFisica As RadioButton
    Friend WithEvents rbPersonaMoral As RadioButton
    Friend WithEvents rbExtranjero As RadioButton
    Friend WithEvents cbCodigoPostal As ComboBox
    Friend WithEvents Label2 As Label
    Friend WithEvents txtCPDomicilioFiscal As TextBox
    Friend WithEvents snNoExt As CheckBox
    Friend WithEvents snNoInt As CheckBox
    Friend WithEvents txtNoExt As TextBox
    Friend WithEvents txtNoInt As TextBox
    Friend WithEvents txtRegimenFiscal As TextBox
    Friend WithEvents lblRegimenFiscalOrigen As Label
    Friend WithEvents txtDescripcionRegimenFiscal As TextBox
    Friend WithEvents pI As Panel
    Friend WithEvents pD As Panel
    Friend WithEvents pnlHeader As Panel
    Friend WithEvents pnlTipoUbicacion As Panel
    Friend WithEvents pnlTipoPersona As Panel
    Friend WithEvents Label1 As Label
    Friend WithEvents pnlBody As Panel
End Class
