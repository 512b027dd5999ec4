<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class RequisitosControl
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.tlpPrincipal = New System.Windows.Forms.TableLayoutPanel()
        Me.tlpSecundario = New System.Windows.Forms.TableLayoutPanel()
        Me.tlpOpciones = New System.Windows.Forms.TableLayoutPanel()
        Me.tlpProcesosV = New System.Windows.Forms.TableLayoutPanel()
        Me.btnProcesos = New System.Windows.Forms.Button()
        Me.chbProcesosV = New System.Windows.Forms.CheckBox()
        Me.tlpAdeudos = New System.Windows.Forms.TableLayoutPanel()
        Me.btnAdeudos = New System.Windows.Forms.Button()
        Me.chbAdeudosV = New System.Windows.Forms.CheckBox()
        Me.tlpProcesos2 = New System.Windows.Forms.TableLayoutPanel()
        Me.lbCapProcesos = New System.Windows.Forms.Label()
        Me.tbxProcesosV = New System.Windows.Forms.TextBox()
        Me.chbSegFac = New System.Windows.Forms.CheckBox()
        Me.chbCorreoJALVIVIO = New System.Windows.Forms.CheckBox()
        Me.tlpAdeudos2 = New System.Windows.Forms.TableLayoutPanel()
        Me.tbxAdeudosV = New System.Windows.Forms.TextBox()
        Me.lbCapAdeudos = New System.Windows.Forms.Label()
        Me.chbActFot = New System.Windows.Forms.CheckBox()
        Me.tlpGeneracion = New System.Windows.Forms.TableLayoutPanel()
        Me.dtpGeneracionf = New System.Windows.Forms.DateTimePicker()
        Me.chbVerTut = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.dtpGeneracionI = New System.Windows.Forms.DateTimePicker()
        Me.chbMantenimiento = New System.Windows.Forms.CheckBox()
        Me.chbEvalDoc = New System.Windows.Forms.CheckBox()
        Me.chbPagInsc = New System.Windows.Forms.CheckBox()
        Me.btnEditar = New System.Windows.Forms.Button()
        Me.panelControl = New Calendario_Procesos.PanelControl()
        Me.tlpPrincipal.SuspendLayout()
        Me.tlpSecundario.SuspendLayout()
        Me.tlpOpciones.SuspendLayout()
        Me.tlpProcesosV.SuspendLayout()
        Me.tlpAdeudos.SuspendLayout()
        Me.tlpProcesos2.SuspendLayout()
        Me.tlpAdeudos2.SuspendLayout()
        Me.tlpGeneracion.SuspendLayout()
        Me.SuspendLayout()
        '
        'tlpPrincipal
        '
        Me.tlpPrincipal.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.tlpPrincipal.BackColor = System.Drawing.SystemColors.Control
        Me.tlpPrincipal.ColumnCount = 1
        Me.tlpPrincipal.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpPrincipal.Controls.Add(Me.tlpSecundario, 0, 1)
        Me.tlpPrincipal.Controls.Add(Me.panelControl, 0, 0)
        Me.tlpPrincipal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpPrincipal.Location = New System.Drawing.Point(0, 0)
        Me.tlpPrincipal.Name = "tlpPrincipal"
        Me.tlpPrincipal.RowCount = 2
        Me.tlpPrincipal.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpPrincipal.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpPrincipal.Size = New System.Drawing.Size(765, 444)
        Me.tlpPrincipal.TabIndex = 11
        '
        'tlpSecundario
        '
        Me.tlpSecundario.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.tlpSecundario.ColumnCount = 1
        Me.tlpSecundario.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpSecundario.Controls.Add(Me.tlpOpciones, 0, 0)
        Me.tlpSecundario.Controls.Add(Me.btnEditar, 0, 1)
        Me.tlpSecundario.Location = New System.Drawing.Point(167, 46)
        Me.tlpSecundario.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.tlpSecundario.Name = "tlpSecundario"
        Me.tlpSecundario.RowCount = 3
        Me.tlpSecundario.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpSecundario.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 31.0!))
        Me.tlpSecundario.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpSecundario.Size = New System.Drawing.Size(430, 364)
        Me.tlpSecundario.TabIndex = 13
        '
        'tlpOpciones
        '
        Me.tlpOpciones.BackColor = System.Drawing.Color.Transparent
        Me.tlpOpciones.ColumnCount = 1
        Me.tlpOpciones.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpOpciones.Controls.Add(Me.tlpProcesosV, 0, 7)
        Me.tlpOpciones.Controls.Add(Me.tlpAdeudos, 0, 5)
        Me.tlpOpciones.Controls.Add(Me.tlpProcesos2, 0, 8)
        Me.tlpOpciones.Controls.Add(Me.chbSegFac, 0, 2)
        Me.tlpOpciones.Controls.Add(Me.chbCorreoJALVIVIO, 0, 4)
        Me.tlpOpciones.Controls.Add(Me.tlpAdeudos2, 0, 6)
        Me.tlpOpciones.Controls.Add(Me.chbActFot, 0, 1)
        Me.tlpOpciones.Controls.Add(Me.tlpGeneracion, 0, 9)
        Me.tlpOpciones.Controls.Add(Me.chbMantenimiento, 0, 10)
        Me.tlpOpciones.Controls.Add(Me.chbEvalDoc, 0, 3)
        Me.tlpOpciones.Controls.Add(Me.chbPagInsc, 0, 0)
        Me.tlpOpciones.Dock = System.Windows.Forms.DockStyle.Top
        Me.tlpOpciones.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tlpOpciones.Location = New System.Drawing.Point(0, 0)
        Me.tlpOpciones.Margin = New System.Windows.Forms.Padding(0)
        Me.tlpOpciones.Name = "tlpOpciones"
        Me.tlpOpciones.RowCount = 11
        Me.tlpOpciones.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.tlpOpciones.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.tlpOpciones.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.tlpOpciones.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.tlpOpciones.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.tlpOpciones.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tlpOpciones.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tlpOpciones.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tlpOpciones.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tlpOpciones.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tlpOpciones.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.tlpOpciones.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpOpciones.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpOpciones.Size = New System.Drawing.Size(430, 309)
        Me.tlpOpciones.TabIndex = 13
        '
        'tlpProcesosV
        '
        Me.tlpProcesosV.AutoSize = True
        Me.tlpProcesosV.BackColor = System.Drawing.Color.Transparent
        Me.tlpProcesosV.ColumnCount = 2
        Me.tlpProcesosV.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpProcesosV.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpProcesosV.Controls.Add(Me.btnProcesos, 1, 0)
        Me.tlpProcesosV.Controls.Add(Me.chbProcesosV, 0, 0)
        Me.tlpProcesosV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpProcesosV.Location = New System.Drawing.Point(0, 190)
        Me.tlpProcesosV.Margin = New System.Windows.Forms.Padding(0)
        Me.tlpProcesosV.Name = "tlpProcesosV"
        Me.tlpProcesosV.RowCount = 1
        Me.tlpProcesosV.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpProcesosV.Size = New System.Drawing.Size(428, 30)
        Me.tlpProcesosV.TabIndex = 10
        '
        'btnProcesos
        '
        Me.btnProcesos.BackColor = System.Drawing.Color.Transparent
        Me.btnProcesos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnProcesos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnProcesos.ForeColor = System.Drawing.Color.Black
        Me.btnProcesos.Location = New System.Drawing.Point(205, 3)
        Me.btnProcesos.Name = "btnProcesos"
        Me.btnProcesos.Size = New System.Drawing.Size(220, 24)
        Me.btnProcesos.TabIndex = 11
        Me.btnProcesos.Text = "Alumnos para verificar adeudo"
        Me.btnProcesos.UseVisualStyleBackColor = False
        '
        'chbProcesosV
        '
        Me.chbProcesosV.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chbProcesosV.AutoSize = True
        Me.chbProcesosV.Location = New System.Drawing.Point(4, 5)
        Me.chbProcesosV.Margin = New System.Windows.Forms.Padding(4, 3, 3, 3)
        Me.chbProcesosV.Name = "chbProcesosV"
        Me.chbProcesosV.Size = New System.Drawing.Size(195, 20)
        Me.chbProcesosV.TabIndex = 1
        Me.chbProcesosV.Text = "Procesos varios"
        Me.chbProcesosV.UseVisualStyleBackColor = True
        '
        'tlpAdeudos
        '
        Me.tlpAdeudos.AutoSize = True
        Me.tlpAdeudos.BackColor = System.Drawing.Color.Transparent
        Me.tlpAdeudos.ColumnCount = 2
        Me.tlpAdeudos.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpAdeudos.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpAdeudos.Controls.Add(Me.btnAdeudos, 1, 0)
        Me.tlpAdeudos.Controls.Add(Me.chbAdeudosV, 0, 0)
        Me.tlpAdeudos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpAdeudos.Location = New System.Drawing.Point(0, 130)
        Me.tlpAdeudos.Margin = New System.Windows.Forms.Padding(0)
        Me.tlpAdeudos.Name = "tlpAdeudos"
        Me.tlpAdeudos.RowCount = 1
        Me.tlpAdeudos.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpAdeudos.Size = New System.Drawing.Size(428, 30)
        Me.tlpAdeudos.TabIndex = 10
        '
        'btnAdeudos
        '
        Me.btnAdeudos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnAdeudos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAdeudos.ForeColor = System.Drawing.Color.Black
        Me.btnAdeudos.Location = New System.Drawing.Point(205, 3)
        Me.btnAdeudos.Name = "btnAdeudos"
        Me.btnAdeudos.Size = New System.Drawing.Size(220, 24)
        Me.btnAdeudos.TabIndex = 10
        Me.btnAdeudos.Text = "Alumnos para verificar proceso"
        Me.btnAdeudos.UseVisualStyleBackColor = True
        '
        'chbAdeudosV
        '
        Me.chbAdeudosV.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chbAdeudosV.AutoSize = True
        Me.chbAdeudosV.BackColor = System.Drawing.Color.Transparent
        Me.chbAdeudosV.Location = New System.Drawing.Point(5, 5)
        Me.chbAdeudosV.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.chbAdeudosV.Name = "chbAdeudosV"
        Me.chbAdeudosV.Size = New System.Drawing.Size(194, 20)
        Me.chbAdeudosV.TabIndex = 1
        Me.chbAdeudosV.Text = "Adeudos varios"
        Me.chbAdeudosV.UseVisualStyleBackColor = False
        '
        'tlpProcesos2
        '
        Me.tlpProcesos2.BackColor = System.Drawing.Color.Transparent
        Me.tlpProcesos2.ColumnCount = 2
        Me.tlpProcesos2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 91.25964!))
        Me.tlpProcesos2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 8.74036!))
        Me.tlpProcesos2.Controls.Add(Me.lbCapProcesos, 1, 0)
        Me.tlpProcesos2.Controls.Add(Me.tbxProcesosV, 0, 0)
        Me.tlpProcesos2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpProcesos2.Location = New System.Drawing.Point(0, 220)
        Me.tlpProcesos2.Margin = New System.Windows.Forms.Padding(0)
        Me.tlpProcesos2.Name = "tlpProcesos2"
        Me.tlpProcesos2.RowCount = 1
        Me.tlpProcesos2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpProcesos2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tlpProcesos2.Size = New System.Drawing.Size(428, 30)
        Me.tlpProcesos2.TabIndex = 5
        '
        'lbCapProcesos
        '
        Me.lbCapProcesos.AutoSize = True
        Me.lbCapProcesos.BackColor = System.Drawing.Color.Transparent
        Me.lbCapProcesos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbCapProcesos.Location = New System.Drawing.Point(393, 0)
        Me.lbCapProcesos.Name = "lbCapProcesos"
        Me.lbCapProcesos.Size = New System.Drawing.Size(32, 30)
        Me.lbCapProcesos.TabIndex = 3
        Me.lbCapProcesos.Text = "80"
        Me.lbCapProcesos.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tbxProcesosV
        '
        Me.tbxProcesosV.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbxProcesosV.BackColor = System.Drawing.Color.White
        Me.tbxProcesosV.ForeColor = System.Drawing.Color.Black
        Me.tbxProcesosV.Location = New System.Drawing.Point(5, 3)
        Me.tbxProcesosV.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.tbxProcesosV.MaxLength = 80
        Me.tbxProcesosV.Name = "tbxProcesosV"
        Me.tbxProcesosV.Size = New System.Drawing.Size(380, 23)
        Me.tbxProcesosV.TabIndex = 2
        '
        'chbSegFac
        '
        Me.chbSegFac.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chbSegFac.AutoSize = True
        Me.chbSegFac.Location = New System.Drawing.Point(5, 55)
        Me.chbSegFac.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.chbSegFac.Name = "chbSegFac"
        Me.chbSegFac.Size = New System.Drawing.Size(420, 20)
        Me.chbSegFac.TabIndex = 1
        Me.chbSegFac.Text = "Seguro Facultativo"
        Me.chbSegFac.UseVisualStyleBackColor = True
        '
        'chbCorreoJALVIVIO
        '
        Me.chbCorreoJALVIVIO.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chbCorreoJALVIVIO.AutoSize = True
        Me.chbCorreoJALVIVIO.Location = New System.Drawing.Point(5, 107)
        Me.chbCorreoJALVIVIO.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.chbCorreoJALVIVIO.Name = "chbCorreoJALVIVIO"
        Me.chbCorreoJALVIVIO.Size = New System.Drawing.Size(420, 20)
        Me.chbCorreoJALVIVIO.TabIndex = 1
        Me.chbCorreoJALVIVIO.Text = "Acceso correo JALVIVIO"
        Me.chbCorreoJALVIVIO.UseVisualStyleBackColor = True
        '
        'tlpAdeudos2
        '
        Me.tlpAdeudos2.BackColor = System.Drawing.Color.Transparent
        Me.tlpAdeudos2.ColumnCount = 2
        Me.tlpAdeudos2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 91.25964!))
        Me.tlpAdeudos2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 8.74036!))
        Me.tlpAdeudos2.Controls.Add(Me.tbxAdeudosV, 0, 0)
        Me.tlpAdeudos2.Controls.Add(Me.lbCapAdeudos, 1, 0)
        Me.tlpAdeudos2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpAdeudos2.Location = New System.Drawing.Point(0, 160)
        Me.tlpAdeudos2.Margin = New System.Windows.Forms.Padding(0)
        Me.tlpAdeudos2.Name = "tlpAdeudos2"
        Me.tlpAdeudos2.RowCount = 1
        Me.tlpAdeudos2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpAdeudos2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tlpAdeudos2.Size = New System.Drawing.Size(428, 30)
        Me.tlpAdeudos2.TabIndex = 3
        '
        'tbxAdeudosV
        '
        Me.tbxAdeudosV.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbxAdeudosV.BackColor = System.Drawing.Color.White
        Me.tbxAdeudosV.ForeColor = System.Drawing.Color.Black
        Me.tbxAdeudosV.Location = New System.Drawing.Point(5, 3)
        Me.tbxAdeudosV.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.tbxAdeudosV.MaxLength = 80
        Me.tbxAdeudosV.Name = "tbxAdeudosV"
        Me.tbxAdeudosV.Size = New System.Drawing.Size(380, 23)
        Me.tbxAdeudosV.TabIndex = 2
        '
        'lbCapAdeudos
        '
        Me.lbCapAdeudos.AutoSize = True
        Me.lbCapAdeudos.BackColor = System.Drawing.Color.Transparent
        Me.lbCapAdeudos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbCapAdeudos.Location = New System.Drawing.Point(390, 0)
        Me.lbCapAdeudos.Margin = New System.Windows.Forms.Padding(0)
        Me.lbCapAdeudos.Name = "lbCapAdeudos"
        Me.lbCapAdeudos.Size = New System.Drawing.Size(38, 30)
        Me.lbCapAdeudos.TabIndex = 3
        Me.lbCapAdeudos.Text = "80"
        Me.lbCapAdeudos.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chbActFot
        '
        Me.chbActFot.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chbActFot.Location = New System.Drawing.Point(5, 29)
        Me.chbActFot.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.chbActFot.Name = "chbActFot"
        Me.chbActFot.Size = New System.Drawing.Size(420, 20)
        Me.chbActFot.TabIndex = 1
        Me.chbActFot.Text = "Actualización Fotografía"
        Me.chbActFot.UseVisualStyleBackColor = True
        '
        'tlpGeneracion
        '
        Me.tlpGeneracion.ColumnCount = 5
        Me.tlpGeneracion.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpGeneracion.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpGeneracion.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpGeneracion.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpGeneracion.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpGeneracion.Controls.Add(Me.dtpGeneracionf, 4, 0)
        Me.tlpGeneracion.Controls.Add(Me.chbVerTut, 0, 0)
        Me.tlpGeneracion.Controls.Add(Me.Label5, 3, 0)
        Me.tlpGeneracion.Controls.Add(Me.dtpGeneracionI, 2, 0)
        Me.tlpGeneracion.Dock = System.Windows.Forms.DockStyle.Left
        Me.tlpGeneracion.Location = New System.Drawing.Point(0, 250)
        Me.tlpGeneracion.Margin = New System.Windows.Forms.Padding(0)
        Me.tlpGeneracion.Name = "tlpGeneracion"
        Me.tlpGeneracion.RowCount = 1
        Me.tlpGeneracion.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpGeneracion.Size = New System.Drawing.Size(253, 30)
        Me.tlpGeneracion.TabIndex = 6
        '
        'dtpGeneracionf
        '
        Me.dtpGeneracionf.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtpGeneracionf.CalendarFont = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpGeneracionf.CalendarForeColor = System.Drawing.Color.Black
        Me.dtpGeneracionf.CalendarMonthBackground = System.Drawing.Color.White
        Me.dtpGeneracionf.CustomFormat = "yyyy"
        Me.dtpGeneracionf.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpGeneracionf.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpGeneracionf.Location = New System.Drawing.Point(201, 4)
        Me.dtpGeneracionf.MaxDate = New Date(2050, 12, 31, 0, 0, 0, 0)
        Me.dtpGeneracionf.MinDate = New Date(2017, 1, 1, 0, 0, 0, 0)
        Me.dtpGeneracionf.Name = "dtpGeneracionf"
        Me.dtpGeneracionf.ShowUpDown = True
        Me.dtpGeneracionf.Size = New System.Drawing.Size(49, 21)
        Me.dtpGeneracionf.TabIndex = 6
        Me.dtpGeneracionf.Visible = False
        '
        'chbVerTut
        '
        Me.chbVerTut.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chbVerTut.Location = New System.Drawing.Point(4, 3)
        Me.chbVerTut.Margin = New System.Windows.Forms.Padding(4, 3, 3, 3)
        Me.chbVerTut.Name = "chbVerTut"
        Me.chbVerTut.Size = New System.Drawing.Size(88, 24)
        Me.chbVerTut.TabIndex = 6
        Me.chbVerTut.Text = "V. Tutoría"
        Me.chbVerTut.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(184, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(11, 30)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "-"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label5.Visible = False
        '
        'dtpGeneracionI
        '
        Me.dtpGeneracionI.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtpGeneracionI.CalendarFont = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpGeneracionI.CalendarForeColor = System.Drawing.Color.Black
        Me.dtpGeneracionI.CalendarMonthBackground = System.Drawing.Color.White
        Me.dtpGeneracionI.CustomFormat = "yyyy"
        Me.dtpGeneracionI.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpGeneracionI.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpGeneracionI.Location = New System.Drawing.Point(128, 4)
        Me.dtpGeneracionI.MaxDate = New Date(2050, 12, 31, 0, 0, 0, 0)
        Me.dtpGeneracionI.MinDate = New Date(2017, 1, 1, 0, 0, 0, 0)
        Me.dtpGeneracionI.Name = "dtpGeneracionI"
        Me.dtpGeneracionI.ShowUpDown = True
        Me.dtpGeneracionI.Size = New System.Drawing.Size(50, 21)
        Me.dtpGeneracionI.TabIndex = 6
        Me.dtpGeneracionI.Value = New Date(2017, 1, 1, 0, 0, 0, 0)
        Me.dtpGeneracionI.Visible = False
        '
        'chbMantenimiento
        '
        Me.chbMantenimiento.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chbMantenimiento.AutoSize = True
        Me.chbMantenimiento.ForeColor = System.Drawing.Color.Black
        Me.chbMantenimiento.Location = New System.Drawing.Point(5, 283)
        Me.chbMantenimiento.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.chbMantenimiento.Name = "chbMantenimiento"
        Me.chbMantenimiento.Size = New System.Drawing.Size(420, 20)
        Me.chbMantenimiento.TabIndex = 7
        Me.chbMantenimiento.Text = "¿ Modo Mantenimiento ?"
        Me.chbMantenimiento.UseVisualStyleBackColor = True
        '
        'chbEvalDoc
        '
        Me.chbEvalDoc.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chbEvalDoc.AutoSize = True
        Me.chbEvalDoc.Location = New System.Drawing.Point(5, 81)
        Me.chbEvalDoc.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.chbEvalDoc.Name = "chbEvalDoc"
        Me.chbEvalDoc.Size = New System.Drawing.Size(420, 20)
        Me.chbEvalDoc.TabIndex = 1
        Me.chbEvalDoc.Text = "Evaluación Docente"
        Me.chbEvalDoc.UseVisualStyleBackColor = True
        '
        'chbPagInsc
        '
        Me.chbPagInsc.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chbPagInsc.AutoSize = True
        Me.chbPagInsc.Location = New System.Drawing.Point(5, 3)
        Me.chbPagInsc.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.chbPagInsc.Name = "chbPagInsc"
        Me.chbPagInsc.Size = New System.Drawing.Size(420, 20)
        Me.chbPagInsc.TabIndex = 1
        Me.chbPagInsc.Text = "Pago de Inscripción"
        Me.chbPagInsc.UseVisualStyleBackColor = True
        '
        'btnEditar
        '
        Me.btnEditar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnEditar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEditar.ForeColor = System.Drawing.Color.Black
        Me.btnEditar.Location = New System.Drawing.Point(3, 312)
        Me.btnEditar.Name = "btnEditar"
        Me.btnEditar.Size = New System.Drawing.Size(424, 25)
        Me.btnEditar.TabIndex = 12
        Me.btnEditar.Text = "Guardar"
        Me.btnEditar.UseVisualStyleBackColor = True
        '
        'panelControl
        '
        Me.panelControl.AlturaOriginal = 0!
        Me.panelControl.BackColor = System.Drawing.SystemColors.Control
        Me.panelControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelControl.Expandido = True
        Me.panelControl.Location = New System.Drawing.Point(0, 0)
        Me.panelControl.Margin = New System.Windows.Forms.Padding(0)
        Me.panelControl.MinimumSize = New System.Drawing.Size(0, 36)
        Me.panelControl.Name = "panelControl"
        Me.panelControl.Size = New System.Drawing.Size(765, 36)
        Me.panelControl.TabIndex = 11
        '
        'RequisitosControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.tlpPrincipal)
        Me.MinimumSize = New System.Drawing.Size(767, 2)
        Me.Name = "RequisitosControl"
        Me.Size = New System.Drawing.Size(765, 444)
        Me.tlpPrincipal.ResumeLayout(False)
        Me.tlpSecundario.ResumeLayout(False)
        Me.tlpOpciones.ResumeLayout(False)
        Me.tlpOpciones.PerformLayout()
        Me.tlpProcesosV.ResumeLayout(False)
        Me.tlpProcesosV.PerformLayout()
        Me.tlpAdeudos.ResumeLayout(False)
        Me.tlpAdeudos.PerformLayout()
        Me.tlpProcesos2.ResumeLayout(False)
        Me.tlpProcesos2.PerformLayout()
        Me.tlpAdeudos2.ResumeLayout(False)
        Me.tlpAdeudos2.PerformLayout()
        Me.tlpGeneracion.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tlpPrincipal As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents panelControl As Calendario_Procesos.PanelControl
    Friend WithEvents tlpSecundario As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlpOpciones As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlpProcesosV As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnProcesos As System.Windows.Forms.Button
    Friend WithEvents chbProcesosV As System.Windows.Forms.CheckBox
    Friend WithEvents tlpAdeudos As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnAdeudos As System.Windows.Forms.Button
    Friend WithEvents chbAdeudosV As System.Windows.Forms.CheckBox
    Friend WithEvents tlpProcesos2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lbCapProcesos As System.Windows.Forms.Label
    Friend WithEvents tbxProcesosV As System.Windows.Forms.TextBox
    Friend WithEvents chbSegFac As System.Windows.Forms.CheckBox
    Friend WithEvents chbCorreoJALVIVIO As System.Windows.Forms.CheckBox
    Friend WithEvents tlpAdeudos2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tbxAdeudosV As System.Windows.Forms.TextBox
    Friend WithEvents lbCapAdeudos As System.Windows.Forms.Label
    Friend WithEvents chbActFot As System.Windows.Forms.CheckBox
    Friend WithEvents tlpGeneracion As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents dtpGeneracionf As System.Windows.Forms.DateTimePicker
    Friend WithEvents chbVerTut As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents dtpGeneracionI As System.Windows.Forms.DateTimePicker
    Friend WithEvents chbMantenimiento As System.Windows.Forms.CheckBox
    Friend WithEvents chbEvalDoc As System.Windows.Forms.CheckBox
    Friend WithEvents chbPagInsc As System.Windows.Forms.CheckBox
    Friend WithEvents btnEditar As System.Windows.Forms.Button

End Class
