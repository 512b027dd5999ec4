<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FormularioProcesoControl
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
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.PanelOpcionesCalendario = New System.Windows.Forms.Panel()
        Me.tlpPrincipal = New System.Windows.Forms.TableLayoutPanel()
        Me.tlpBotones = New System.Windows.Forms.TableLayoutPanel()
        Me.btnRegistros = New System.Windows.Forms.Button()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.tlpRegistros = New System.Windows.Forms.TableLayoutPanel()
        Me.dgvRegistros = New System.Windows.Forms.DataGridView()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ProcesosControl = New Calendario_Procesos.ProcesosControl()
        Me.ExamenesControl1 = New Calendario_Procesos.ExamenesControl()
        Me.DatosEnviarControl = New Calendario_Procesos.DatosEnviarControl()
        Me.RequisitosControl = New Calendario_Procesos.RequisitosControl()
        Me.FechasControl = New Calendario_Procesos.FechasControl()
        Me.btnEliminarRegistro = New System.Windows.Forms.Button()
        Me.PanelOpcionesCalendario.SuspendLayout()
        Me.tlpPrincipal.SuspendLayout()
        Me.tlpBotones.SuspendLayout()
        Me.tlpRegistros.SuspendLayout()
        CType(Me.dgvRegistros, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelOpcionesCalendario
        '
        Me.PanelOpcionesCalendario.AutoScroll = True
        Me.PanelOpcionesCalendario.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PanelOpcionesCalendario.BackColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(231, Byte), Integer))
        Me.PanelOpcionesCalendario.Controls.Add(Me.ExamenesControl1)
        Me.PanelOpcionesCalendario.Controls.Add(Me.DatosEnviarControl)
        Me.PanelOpcionesCalendario.Controls.Add(Me.RequisitosControl)
        Me.PanelOpcionesCalendario.Controls.Add(Me.FechasControl)
        Me.PanelOpcionesCalendario.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelOpcionesCalendario.Location = New System.Drawing.Point(0, 124)
        Me.PanelOpcionesCalendario.Margin = New System.Windows.Forms.Padding(0)
        Me.PanelOpcionesCalendario.Name = "PanelOpcionesCalendario"
        Me.PanelOpcionesCalendario.Size = New System.Drawing.Size(1049, 465)
        Me.PanelOpcionesCalendario.TabIndex = 3
        '
        'tlpPrincipal
        '
        Me.tlpPrincipal.AutoSize = True
        Me.tlpPrincipal.ColumnCount = 1
        Me.tlpPrincipal.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpPrincipal.Controls.Add(Me.ProcesosControl, 0, 0)
        Me.tlpPrincipal.Controls.Add(Me.tlpBotones, 0, 3)
        Me.tlpPrincipal.Controls.Add(Me.tlpRegistros, 0, 2)
        Me.tlpPrincipal.Controls.Add(Me.PanelOpcionesCalendario, 0, 1)
        Me.tlpPrincipal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpPrincipal.Location = New System.Drawing.Point(0, 0)
        Me.tlpPrincipal.Name = "tlpPrincipal"
        Me.tlpPrincipal.RowCount = 4
        Me.tlpPrincipal.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpPrincipal.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpPrincipal.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.tlpPrincipal.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 38.0!))
        Me.tlpPrincipal.Size = New System.Drawing.Size(1049, 777)
        Me.tlpPrincipal.TabIndex = 4
        '
        'tlpBotones
        '
        Me.tlpBotones.ColumnCount = 4
        Me.tlpBotones.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 200.0!))
        Me.tlpBotones.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpBotones.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 200.0!))
        Me.tlpBotones.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 200.0!))
        Me.tlpBotones.Controls.Add(Me.btnRegistros, 0, 0)
        Me.tlpBotones.Controls.Add(Me.btnEliminarRegistro, 2, 0)
        Me.tlpBotones.Controls.Add(Me.btnAceptar, 3, 0)
        Me.tlpBotones.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpBotones.Location = New System.Drawing.Point(3, 742)
        Me.tlpBotones.Name = "tlpBotones"
        Me.tlpBotones.RowCount = 1
        Me.tlpBotones.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpBotones.Size = New System.Drawing.Size(1043, 32)
        Me.tlpBotones.TabIndex = 27
        '
        'btnRegistros
        '
        Me.btnRegistros.BackColor = System.Drawing.Color.White
        Me.btnRegistros.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnRegistros.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRegistros.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.btnRegistros.ForeColor = System.Drawing.Color.Green
        Me.btnRegistros.Location = New System.Drawing.Point(3, 3)
        Me.btnRegistros.Name = "btnRegistros"
        Me.btnRegistros.Size = New System.Drawing.Size(194, 26)
        Me.btnRegistros.TabIndex = 27
        Me.btnRegistros.Text = "Registros vigentes"
        Me.btnRegistros.UseVisualStyleBackColor = False
        '
        'btnAceptar
        '
        Me.btnAceptar.BackColor = System.Drawing.Color.White
        Me.btnAceptar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnAceptar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAceptar.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.btnAceptar.ForeColor = System.Drawing.Color.Blue
        Me.btnAceptar.Location = New System.Drawing.Point(846, 3)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(194, 26)
        Me.btnAceptar.TabIndex = 25
        Me.btnAceptar.Text = "Insertar registro"
        Me.btnAceptar.UseVisualStyleBackColor = False
        '
        'tlpRegistros
        '
        Me.tlpRegistros.ColumnCount = 1
        Me.tlpRegistros.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpRegistros.Controls.Add(Me.dgvRegistros, 0, 1)
        Me.tlpRegistros.Controls.Add(Me.Label6, 0, 0)
        Me.tlpRegistros.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpRegistros.Location = New System.Drawing.Point(3, 592)
        Me.tlpRegistros.Name = "tlpRegistros"
        Me.tlpRegistros.RowCount = 2
        Me.tlpRegistros.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpRegistros.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpRegistros.Size = New System.Drawing.Size(1043, 144)
        Me.tlpRegistros.TabIndex = 27
        '
        'dgvRegistros
        '
        Me.dgvRegistros.AllowUserToAddRows = False
        Me.dgvRegistros.AllowUserToDeleteRows = False
        Me.dgvRegistros.AllowUserToResizeColumns = False
        Me.dgvRegistros.AllowUserToResizeRows = False
        Me.dgvRegistros.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCells
        Me.dgvRegistros.BackgroundColor = System.Drawing.Color.White
        Me.dgvRegistros.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Verdana", 9.0!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvRegistros.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvRegistros.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvRegistros.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvRegistros.Location = New System.Drawing.Point(10, 24)
        Me.dgvRegistros.Margin = New System.Windows.Forms.Padding(10)
        Me.dgvRegistros.MultiSelect = False
        Me.dgvRegistros.Name = "dgvRegistros"
        Me.dgvRegistros.ReadOnly = True
        Me.dgvRegistros.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvRegistros.RowsDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvRegistros.RowTemplate.DefaultCellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvRegistros.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvRegistros.Size = New System.Drawing.Size(1023, 110)
        Me.dgvRegistros.TabIndex = 24
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.Label6.Location = New System.Drawing.Point(3, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(183, 14)
        Me.Label6.TabIndex = 23
        Me.Label6.Text = "Ciclos escolares registrados"
        '
        'ProcesosControl
        '
        Me.ProcesosControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ProcesosControl.Location = New System.Drawing.Point(0, 0)
        Me.ProcesosControl.Margin = New System.Windows.Forms.Padding(0)
        Me.ProcesosControl.Name = "ProcesosControl"
        Me.ProcesosControl.Size = New System.Drawing.Size(1049, 124)
        Me.ProcesosControl.TabIndex = 24
        '
        'ExamenesControl1
        '
        Me.ExamenesControl1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ExamenesControl1.BackColor = System.Drawing.SystemColors.Control
        Me.ExamenesControl1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ExamenesControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.ExamenesControl1.Location = New System.Drawing.Point(0, 967)
        Me.ExamenesControl1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.ExamenesControl1.Name = "ExamenesControl1"
        Me.ExamenesControl1.Size = New System.Drawing.Size(1032, 415)
        Me.ExamenesControl1.TabIndex = 4
        '
        'DatosEnviarControl
        '
        Me.DatosEnviarControl.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.DatosEnviarControl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DatosEnviarControl.Dock = System.Windows.Forms.DockStyle.Top
        Me.DatosEnviarControl.Location = New System.Drawing.Point(0, 709)
        Me.DatosEnviarControl.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.DatosEnviarControl.MinimumSize = New System.Drawing.Size(767, 2)
        Me.DatosEnviarControl.Name = "DatosEnviarControl"
        Me.DatosEnviarControl.Size = New System.Drawing.Size(1032, 258)
        Me.DatosEnviarControl.TabIndex = 3
        '
        'RequisitosControl
        '
        Me.RequisitosControl.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.RequisitosControl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.RequisitosControl.CicloEscolar = Nothing
        Me.RequisitosControl.CicloInscripcion = Nothing
        Me.RequisitosControl.Dock = System.Windows.Forms.DockStyle.Top
        Me.RequisitosControl.Editando = True
        Me.RequisitosControl.Location = New System.Drawing.Point(0, 283)
        Me.RequisitosControl.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.RequisitosControl.MinimumSize = New System.Drawing.Size(767, 2)
        Me.RequisitosControl.Name = "RequisitosControl"
        Me.RequisitosControl.Size = New System.Drawing.Size(1032, 426)
        Me.RequisitosControl.TabIndex = 2
        '
        'FechasControl
        '
        Me.FechasControl.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.FechasControl.BackColor = System.Drawing.SystemColors.Control
        Me.FechasControl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FechasControl.Dock = System.Windows.Forms.DockStyle.Top
        Me.FechasControl.Location = New System.Drawing.Point(0, 0)
        Me.FechasControl.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.FechasControl.MinimumSize = New System.Drawing.Size(767, 2)
        Me.FechasControl.Name = "FechasControl"
        Me.FechasControl.Size = New System.Drawing.Size(1032, 283)
        Me.FechasControl.TabIndex = 1
        '
        'btnEliminarRegistro
        '
        Me.btnEliminarRegistro.BackColor = System.Drawing.Color.White
        Me.btnEliminarRegistro.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnEliminarRegistro.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEliminarRegistro.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.btnEliminarRegistro.ForeColor = System.Drawing.Color.Red
        Me.btnEliminarRegistro.Location = New System.Drawing.Point(646, 3)
        Me.btnEliminarRegistro.Name = "btnEliminarRegistro"
        Me.btnEliminarRegistro.Size = New System.Drawing.Size(194, 26)
        Me.btnEliminarRegistro.TabIndex = 26
        Me.btnEliminarRegistro.Text = "Eliminar registro"
        Me.btnEliminarRegistro.UseVisualStyleBackColor = False
        '
        'FormularioProcesoControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(231, Byte), Integer))
        Me.Controls.Add(Me.tlpPrincipal)
        Me.Name = "FormularioProcesoControl"
        Me.Size = New System.Drawing.Size(1049, 777)
        Me.PanelOpcionesCalendario.ResumeLayout(False)
        Me.tlpPrincipal.ResumeLayout(False)
        Me.tlpBotones.ResumeLayout(False)
        Me.tlpRegistros.ResumeLayout(False)
        Me.tlpRegistros.PerformLayout()
        CType(Me.dgvRegistros, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PanelOpcionesCalendario As System.Windows.Forms.Panel
    Friend WithEvents RequisitosControl As Calendario_Procesos.RequisitosControl
    Friend WithEvents DatosEnviarControl As Calendario_Procesos.DatosEnviarControl
    Friend WithEvents FechasControl As Calendario_Procesos.FechasControl
    Friend WithEvents tlpPrincipal As TableLayoutPanel
    Friend WithEvents tlpRegistros As TableLayoutPanel
    Friend WithEvents dgvRegistros As DataGridView
    Friend WithEvents Label6 As Label
    Friend WithEvents ProcesosControl As ProcesosControl
    Friend WithEvents tlpBotones As TableLayoutPanel
    Friend WithEvents btnAceptar As Button
    Friend WithEvents btnRegistros As Button
    Friend WithEvents ExamenesControl1 As ExamenesControl
    Friend WithEvents btnEliminarRegistro As Button
End Class
