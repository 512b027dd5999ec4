<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormularioCicloControl
	Inherits System.Windows.Forms.UserControl

	'UserControl reemplaza a Dispose para limpiar la lista de componentes.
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
		Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Me.tlpFormulario = New System.Windows.Forms.TableLayoutPanel()
		Me.srcSemestre = New Calendario_Procesos.SelectorRangoControl()
		Me.srcVacacionesAdmin = New Calendario_Procesos.SelectorRangoControl()
		Me.srcCursos = New Calendario_Procesos.SelectorRangoControl()
		Me.srcVacacionesAlum = New Calendario_Procesos.SelectorRangoControl()
		Me.srcVigencias = New Calendario_Procesos.SelectorRangoControl()
		Me.tlpSecundario = New System.Windows.Forms.TableLayoutPanel()
		Me.tlpLema = New System.Windows.Forms.TableLayoutPanel()
		Me.tbxLema = New System.Windows.Forms.TextBox()
		Me.lbLema = New System.Windows.Forms.Label()
		Me.tlpModalidad = New System.Windows.Forms.TableLayoutPanel()
		Me.lbModalidad = New System.Windows.Forms.Label()
		Me.cbxModalidad = New System.Windows.Forms.ComboBox()
		Me.tlpPrincipal = New System.Windows.Forms.TableLayoutPanel()
		Me.tlpBotones = New System.Windows.Forms.TableLayoutPanel()
		Me.btnAceptar = New System.Windows.Forms.Button()
		Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
		Me.dgvRegistros = New System.Windows.Forms.DataGridView()
		Me.Label6 = New System.Windows.Forms.Label()
		Me.CicloEscolarControl1 = New Calendario_Procesos.CicloEscolarControl()
		Me.tlpFormulario.SuspendLayout()
		Me.tlpSecundario.SuspendLayout()
		Me.tlpLema.SuspendLayout()
		Me.tlpModalidad.SuspendLayout()
		Me.tlpPrincipal.SuspendLayout()
		Me.tlpBotones.SuspendLayout()
		Me.TableLayoutPanel2.SuspendLayout()
		CType(Me.dgvRegistros, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'tlpFormulario
		'
		Me.tlpFormulario.ColumnCount = 2
		Me.tlpFormulario.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
		Me.tlpFormulario.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
		Me.tlpFormulario.Controls.Add(Me.srcSemestre, 0, 1)
		Me.tlpFormulario.Controls.Add(Me.srcVacacionesAdmin, 1, 1)
		Me.tlpFormulario.Controls.Add(Me.srcCursos, 0, 2)
		Me.tlpFormulario.Controls.Add(Me.srcVacacionesAlum, 1, 2)
		Me.tlpFormulario.Controls.Add(Me.srcVigencias, 0, 3)
		Me.tlpFormulario.Controls.Add(Me.tlpSecundario, 1, 3)
		Me.tlpFormulario.Dock = System.Windows.Forms.DockStyle.Fill
		Me.tlpFormulario.Location = New System.Drawing.Point(3, 42)
		Me.tlpFormulario.Name = "tlpFormulario"
		Me.tlpFormulario.RowCount = 5
		Me.tlpFormulario.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
		Me.tlpFormulario.RowStyles.Add(New System.Windows.Forms.RowStyle())
		Me.tlpFormulario.RowStyles.Add(New System.Windows.Forms.RowStyle())
		Me.tlpFormulario.RowStyles.Add(New System.Windows.Forms.RowStyle())
		Me.tlpFormulario.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
		Me.tlpFormulario.Size = New System.Drawing.Size(929, 373)
		Me.tlpFormulario.TabIndex = 2
		'
		'srcSemestre
		'
		Me.srcSemestre.Dock = System.Windows.Forms.DockStyle.Fill
		Me.srcSemestre.Location = New System.Drawing.Point(3, 3)
		Me.srcSemestre.Name = "srcSemestre"
		Me.srcSemestre.Size = New System.Drawing.Size(458, 108)
		Me.srcSemestre.TabIndex = 15
		'
		'srcVacacionesAdmin
		'
		Me.srcVacacionesAdmin.Dock = System.Windows.Forms.DockStyle.Fill
		Me.srcVacacionesAdmin.Location = New System.Drawing.Point(467, 3)
		Me.srcVacacionesAdmin.Name = "srcVacacionesAdmin"
		Me.srcVacacionesAdmin.Size = New System.Drawing.Size(459, 108)
		Me.srcVacacionesAdmin.TabIndex = 17
		'
		'srcCursos
		'
		Me.srcCursos.Dock = System.Windows.Forms.DockStyle.Fill
		Me.srcCursos.Location = New System.Drawing.Point(3, 117)
		Me.srcCursos.Name = "srcCursos"
		Me.srcCursos.Size = New System.Drawing.Size(458, 108)
		Me.srcCursos.TabIndex = 18
		'
		'srcVacacionesAlum
		'
		Me.srcVacacionesAlum.Dock = System.Windows.Forms.DockStyle.Fill
		Me.srcVacacionesAlum.Location = New System.Drawing.Point(467, 117)
		Me.srcVacacionesAlum.Name = "srcVacacionesAlum"
		Me.srcVacacionesAlum.Size = New System.Drawing.Size(459, 108)
		Me.srcVacacionesAlum.TabIndex = 19
		'
		'srcVigencias
		'
		Me.srcVigencias.Dock = System.Windows.Forms.DockStyle.Fill
		Me.srcVigencias.Location = New System.Drawing.Point(3, 231)
		Me.srcVigencias.Name = "srcVigencias"
		Me.srcVigencias.Size = New System.Drawing.Size(458, 139)
		Me.srcVigencias.TabIndex = 20
		'
		'tlpSecundario
		'
		Me.tlpSecundario.ColumnCount = 1
		Me.tlpSecundario.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
		Me.tlpSecundario.Controls.Add(Me.tlpLema, 0, 1)
		Me.tlpSecundario.Controls.Add(Me.tlpModalidad, 0, 0)
		Me.tlpSecundario.Dock = System.Windows.Forms.DockStyle.Fill
		Me.tlpSecundario.Location = New System.Drawing.Point(467, 231)
		Me.tlpSecundario.Name = "tlpSecundario"
		Me.tlpSecundario.RowCount = 2
		Me.tlpSecundario.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
		Me.tlpSecundario.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
		Me.tlpSecundario.Size = New System.Drawing.Size(459, 139)
		Me.tlpSecundario.TabIndex = 21
		'
		'tlpLema
		'
		Me.tlpLema.ColumnCount = 1
		Me.tlpLema.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
		Me.tlpLema.Controls.Add(Me.tbxLema, 0, 1)
		Me.tlpLema.Controls.Add(Me.lbLema, 0, 0)
		Me.tlpLema.Dock = System.Windows.Forms.DockStyle.Fill
		Me.tlpLema.Location = New System.Drawing.Point(3, 72)
		Me.tlpLema.Name = "tlpLema"
		Me.tlpLema.RowCount = 2
		Me.tlpLema.RowStyles.Add(New System.Windows.Forms.RowStyle())
		Me.tlpLema.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
		Me.tlpLema.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
		Me.tlpLema.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
		Me.tlpLema.Size = New System.Drawing.Size(453, 64)
		Me.tlpLema.TabIndex = 23
		'
		'tbxLema
		'
		Me.tbxLema.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.tbxLema.Location = New System.Drawing.Point(50, 29)
		Me.tbxLema.Margin = New System.Windows.Forms.Padding(50, 3, 50, 3)
		Me.tbxLema.Name = "tbxLema"
		Me.tbxLema.Size = New System.Drawing.Size(353, 20)
		Me.tbxLema.TabIndex = 24
		'
		'lbLema
		'
		Me.lbLema.AutoSize = True
		Me.lbLema.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lbLema.Location = New System.Drawing.Point(3, 0)
		Me.lbLema.Name = "lbLema"
		Me.lbLema.Size = New System.Drawing.Size(127, 14)
		Me.lbLema.TabIndex = 23
		Me.lbLema.Text = "Lema del semestre"
		'
		'tlpModalidad
		'
		Me.tlpModalidad.ColumnCount = 1
		Me.tlpModalidad.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
		Me.tlpModalidad.Controls.Add(Me.lbModalidad, 0, 0)
		Me.tlpModalidad.Controls.Add(Me.cbxModalidad, 0, 1)
		Me.tlpModalidad.Dock = System.Windows.Forms.DockStyle.Fill
		Me.tlpModalidad.Location = New System.Drawing.Point(3, 3)
		Me.tlpModalidad.Name = "tlpModalidad"
		Me.tlpModalidad.RowCount = 2
		Me.tlpModalidad.RowStyles.Add(New System.Windows.Forms.RowStyle())
		Me.tlpModalidad.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
		Me.tlpModalidad.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
		Me.tlpModalidad.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
		Me.tlpModalidad.Size = New System.Drawing.Size(453, 63)
		Me.tlpModalidad.TabIndex = 22
		'
		'lbModalidad
		'
		Me.lbModalidad.AutoSize = True
		Me.lbModalidad.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lbModalidad.Location = New System.Drawing.Point(3, 0)
		Me.lbModalidad.Name = "lbModalidad"
		Me.lbModalidad.Size = New System.Drawing.Size(160, 14)
		Me.lbModalidad.TabIndex = 0
		Me.lbModalidad.Text = "Modalidad de inscripción"
		'
		'cbxModalidad
		'
		Me.cbxModalidad.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cbxModalidad.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cbxModalidad.FormattingEnabled = True
		Me.cbxModalidad.Location = New System.Drawing.Point(50, 28)
		Me.cbxModalidad.Margin = New System.Windows.Forms.Padding(50, 3, 50, 3)
		Me.cbxModalidad.Name = "cbxModalidad"
		Me.cbxModalidad.Size = New System.Drawing.Size(353, 21)
		Me.cbxModalidad.TabIndex = 1
		'
		'tlpPrincipal
		'
		Me.tlpPrincipal.ColumnCount = 1
		Me.tlpPrincipal.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
		Me.tlpPrincipal.Controls.Add(Me.tlpBotones, 0, 3)
		Me.tlpPrincipal.Controls.Add(Me.TableLayoutPanel2, 0, 2)
		Me.tlpPrincipal.Controls.Add(Me.CicloEscolarControl1, 0, 0)
		Me.tlpPrincipal.Controls.Add(Me.tlpFormulario, 0, 1)
		Me.tlpPrincipal.Dock = System.Windows.Forms.DockStyle.Fill
		Me.tlpPrincipal.Location = New System.Drawing.Point(0, 0)
		Me.tlpPrincipal.Name = "tlpPrincipal"
		Me.tlpPrincipal.RowCount = 4
		Me.tlpPrincipal.RowStyles.Add(New System.Windows.Forms.RowStyle())
		Me.tlpPrincipal.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
		Me.tlpPrincipal.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 200.0!))
		Me.tlpPrincipal.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 38.0!))
		Me.tlpPrincipal.Size = New System.Drawing.Size(935, 656)
		Me.tlpPrincipal.TabIndex = 3
		'
		'tlpBotones
		'
		Me.tlpBotones.ColumnCount = 3
		Me.tlpBotones.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
		Me.tlpBotones.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 200.0!))
		Me.tlpBotones.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 200.0!))
		Me.tlpBotones.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
		Me.tlpBotones.Controls.Add(Me.btnAceptar, 2, 0)
		Me.tlpBotones.Dock = System.Windows.Forms.DockStyle.Fill
		Me.tlpBotones.Location = New System.Drawing.Point(3, 621)
		Me.tlpBotones.Name = "tlpBotones"
		Me.tlpBotones.RowCount = 1
		Me.tlpBotones.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
		Me.tlpBotones.Size = New System.Drawing.Size(929, 32)
		Me.tlpBotones.TabIndex = 28
		'
		'btnAceptar
		'
		Me.btnAceptar.BackColor = System.Drawing.Color.White
		Me.btnAceptar.Dock = System.Windows.Forms.DockStyle.Fill
		Me.btnAceptar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.btnAceptar.Font = New System.Drawing.Font("Verdana", 9.0!)
		Me.btnAceptar.ForeColor = System.Drawing.Color.Blue
		Me.btnAceptar.Location = New System.Drawing.Point(732, 3)
		Me.btnAceptar.Name = "btnAceptar"
		Me.btnAceptar.Size = New System.Drawing.Size(194, 26)
		Me.btnAceptar.TabIndex = 25
		Me.btnAceptar.Text = "Guardar registro"
		Me.btnAceptar.UseVisualStyleBackColor = False
		'
		'TableLayoutPanel2
		'
		Me.TableLayoutPanel2.ColumnCount = 1
		Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
		Me.TableLayoutPanel2.Controls.Add(Me.dgvRegistros, 0, 1)
		Me.TableLayoutPanel2.Controls.Add(Me.Label6, 0, 0)
		Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
		Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 421)
		Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
		Me.TableLayoutPanel2.RowCount = 2
		Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
		Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
		Me.TableLayoutPanel2.Size = New System.Drawing.Size(929, 194)
		Me.TableLayoutPanel2.TabIndex = 27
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
		Me.dgvRegistros.Size = New System.Drawing.Size(909, 160)
		Me.dgvRegistros.TabIndex = 24
		'
		'Label6
		'
		Me.Label6.AutoSize = True
		Me.Label6.Font = New System.Drawing.Font("Verdana", 9.0!)
		Me.Label6.Location = New System.Drawing.Point(3, 0)
		Me.Label6.Name = "Label6"
		Me.Label6.Size = New System.Drawing.Size(254, 14)
		Me.Label6.TabIndex = 23
		Me.Label6.Text = "Registros existentes por ciclo y periodo"
		'
		'CicloEscolarControl1
		'
		Me.CicloEscolarControl1.Dock = System.Windows.Forms.DockStyle.Top
		Me.CicloEscolarControl1.Location = New System.Drawing.Point(4, 3)
		Me.CicloEscolarControl1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		Me.CicloEscolarControl1.Name = "CicloEscolarControl1"
		Me.CicloEscolarControl1.Size = New System.Drawing.Size(927, 33)
		Me.CicloEscolarControl1.TabIndex = 5
		'
		'FormularioCicloControl
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.Controls.Add(Me.tlpPrincipal)
		Me.Name = "FormularioCicloControl"
		Me.Size = New System.Drawing.Size(935, 656)
		Me.tlpFormulario.ResumeLayout(False)
		Me.tlpSecundario.ResumeLayout(False)
		Me.tlpLema.ResumeLayout(False)
		Me.tlpLema.PerformLayout()
		Me.tlpModalidad.ResumeLayout(False)
		Me.tlpModalidad.PerformLayout()
		Me.tlpPrincipal.ResumeLayout(False)
		Me.tlpBotones.ResumeLayout(False)
		Me.TableLayoutPanel2.ResumeLayout(False)
		Me.TableLayoutPanel2.PerformLayout()
		CType(Me.dgvRegistros, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents tlpFormulario As System.Windows.Forms.TableLayoutPanel
	Friend WithEvents srcSemestre As Calendario_Procesos.SelectorRangoControl
	Friend WithEvents srcVacacionesAdmin As Calendario_Procesos.SelectorRangoControl
	Friend WithEvents srcCursos As Calendario_Procesos.SelectorRangoControl
	Friend WithEvents srcVacacionesAlum As Calendario_Procesos.SelectorRangoControl
	Friend WithEvents srcVigencias As Calendario_Procesos.SelectorRangoControl
	Friend WithEvents tlpSecundario As System.Windows.Forms.TableLayoutPanel
	Friend WithEvents tlpLema As System.Windows.Forms.TableLayoutPanel
	Friend WithEvents tbxLema As System.Windows.Forms.TextBox
	Friend WithEvents lbLema As System.Windows.Forms.Label
	Friend WithEvents tlpModalidad As System.Windows.Forms.TableLayoutPanel
	Friend WithEvents lbModalidad As System.Windows.Forms.Label
	Friend WithEvents cbxModalidad As System.Windows.Forms.ComboBox
	Friend WithEvents tlpPrincipal As System.Windows.Forms.TableLayoutPanel
	Friend WithEvents CicloEscolarControl1 As Calendario_Procesos.CicloEscolarControl
	Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
	Friend WithEvents dgvRegistros As DataGridView
	Friend WithEvents Label6 As Label
	Friend WithEvents tlpBotones As TableLayoutPanel
	Friend WithEvents btnAceptar As Button
End Class
