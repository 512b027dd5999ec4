<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ProcesosControl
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
        Me.tlpProcesos = New System.Windows.Forms.TableLayoutPanel()
        Me.cboTipo = New System.Windows.Forms.ComboBox()
        Me.cboProceso = New System.Windows.Forms.ComboBox()
        Me.lbProceso = New System.Windows.Forms.Label()
        Me.lbTipo = New System.Windows.Forms.Label()
        Me.lbCiclo = New System.Windows.Forms.Label()
        Me.cboDetalleMeses = New System.Windows.Forms.ComboBox()
        Me.tlpCiclo = New System.Windows.Forms.TableLayoutPanel()
        Me.tlpPrincipal = New System.Windows.Forms.TableLayoutPanel()
        Me.lbDescripcion = New System.Windows.Forms.Label()
        Me.tlpProcesos.SuspendLayout()
        Me.tlpCiclo.SuspendLayout()
        Me.tlpPrincipal.SuspendLayout()
        Me.SuspendLayout()
        '
        'tlpProcesos
        '
        Me.tlpProcesos.ColumnCount = 5
        Me.tlpProcesos.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpProcesos.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpProcesos.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tlpProcesos.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpProcesos.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpProcesos.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpProcesos.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpProcesos.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpProcesos.Controls.Add(Me.cboTipo, 4, 0)
        Me.tlpProcesos.Controls.Add(Me.cboProceso, 1, 0)
        Me.tlpProcesos.Controls.Add(Me.lbProceso, 0, 0)
        Me.tlpProcesos.Controls.Add(Me.lbTipo, 3, 0)
        Me.tlpProcesos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpProcesos.Location = New System.Drawing.Point(3, 56)
        Me.tlpProcesos.Name = "tlpProcesos"
        Me.tlpProcesos.RowCount = 1
        Me.tlpProcesos.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpProcesos.Size = New System.Drawing.Size(811, 48)
        Me.tlpProcesos.TabIndex = 1
        '
        'cboTipo
        '
        Me.cboTipo.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboTipo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboTipo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboTipo.BackColor = System.Drawing.Color.White
        Me.cboTipo.DisplayMember = "nombre"
        Me.cboTipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTipo.Font = New System.Drawing.Font("Verdana", 8.5!)
        Me.cboTipo.ForeColor = System.Drawing.Color.Blue
        Me.cboTipo.FormattingEnabled = True
        Me.cboTipo.Location = New System.Drawing.Point(506, 13)
        Me.cboTipo.Name = "cboTipo"
        Me.cboTipo.Size = New System.Drawing.Size(302, 21)
        Me.cboTipo.TabIndex = 4
        Me.cboTipo.ValueMember = "id_proceso"
        '
        'cboProceso
        '
        Me.cboProceso.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboProceso.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboProceso.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboProceso.BackColor = System.Drawing.Color.White
        Me.cboProceso.DisplayMember = "nombre"
        Me.cboProceso.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboProceso.Font = New System.Drawing.Font("Verdana", 8.5!)
        Me.cboProceso.ForeColor = System.Drawing.Color.Blue
        Me.cboProceso.FormattingEnabled = True
        Me.cboProceso.Location = New System.Drawing.Point(71, 13)
        Me.cboProceso.Name = "cboProceso"
        Me.cboProceso.Size = New System.Drawing.Size(301, 21)
        Me.cboProceso.TabIndex = 3
        Me.cboProceso.ValueMember = "id_proceso"
        '
        'lbProceso
        '
        Me.lbProceso.AutoSize = True
        Me.lbProceso.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbProceso.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.lbProceso.Location = New System.Drawing.Point(3, 0)
        Me.lbProceso.Name = "lbProceso"
        Me.lbProceso.Size = New System.Drawing.Size(62, 48)
        Me.lbProceso.TabIndex = 0
        Me.lbProceso.Text = "Proceso:"
        Me.lbProceso.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbTipo
        '
        Me.lbTipo.AutoSize = True
        Me.lbTipo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbTipo.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.lbTipo.Location = New System.Drawing.Point(408, 0)
        Me.lbTipo.Name = "lbTipo"
        Me.lbTipo.Size = New System.Drawing.Size(92, 48)
        Me.lbTipo.TabIndex = 4
        Me.lbTipo.Text = "Tipo proceso:"
        Me.lbTipo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbCiclo
        '
        Me.lbCiclo.AutoSize = True
        Me.lbCiclo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbCiclo.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.lbCiclo.Location = New System.Drawing.Point(3, 0)
        Me.lbCiclo.Name = "lbCiclo"
        Me.lbCiclo.Size = New System.Drawing.Size(90, 47)
        Me.lbCiclo.TabIndex = 30
        Me.lbCiclo.Text = "Ciclo escolar:"
        Me.lbCiclo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cboDetalleMeses
        '
        Me.cboDetalleMeses.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboDetalleMeses.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboDetalleMeses.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboDetalleMeses.BackColor = System.Drawing.Color.White
        Me.cboDetalleMeses.DisplayMember = "ciclo_periodo"
        Me.cboDetalleMeses.Font = New System.Drawing.Font("Verdana", 10.0!)
        Me.cboDetalleMeses.ForeColor = System.Drawing.Color.Blue
        Me.cboDetalleMeses.FormattingEnabled = True
        Me.cboDetalleMeses.Location = New System.Drawing.Point(99, 11)
        Me.cboDetalleMeses.Name = "cboDetalleMeses"
        Me.cboDetalleMeses.Size = New System.Drawing.Size(194, 24)
        Me.cboDetalleMeses.TabIndex = 28
        Me.cboDetalleMeses.ValueMember = "ciclo_periodo"
        '
        'tlpCiclo
        '
        Me.tlpCiclo.ColumnCount = 4
        Me.tlpCiclo.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpCiclo.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 200.0!))
        Me.tlpCiclo.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpCiclo.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpCiclo.Controls.Add(Me.lbCiclo, 0, 0)
        Me.tlpCiclo.Controls.Add(Me.cboDetalleMeses, 1, 0)
        Me.tlpCiclo.Controls.Add(Me.lbDescripcion, 2, 0)
        Me.tlpCiclo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpCiclo.Location = New System.Drawing.Point(3, 3)
        Me.tlpCiclo.Name = "tlpCiclo"
        Me.tlpCiclo.RowCount = 1
        Me.tlpCiclo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpCiclo.Size = New System.Drawing.Size(811, 47)
        Me.tlpCiclo.TabIndex = 31
        '
        'tlpPrincipal
        '
        Me.tlpPrincipal.ColumnCount = 1
        Me.tlpPrincipal.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpPrincipal.Controls.Add(Me.tlpProcesos, 0, 1)
        Me.tlpPrincipal.Controls.Add(Me.tlpCiclo, 0, 0)
        Me.tlpPrincipal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpPrincipal.Location = New System.Drawing.Point(0, 0)
        Me.tlpPrincipal.Name = "tlpPrincipal"
        Me.tlpPrincipal.RowCount = 2
        Me.tlpPrincipal.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpPrincipal.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpPrincipal.Size = New System.Drawing.Size(817, 107)
        Me.tlpPrincipal.TabIndex = 32
        '
        'lbDescripcion
        '
        Me.lbDescripcion.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbDescripcion.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbDescripcion.ForeColor = System.Drawing.Color.Blue
        Me.lbDescripcion.Location = New System.Drawing.Point(299, 11)
        Me.lbDescripcion.Name = "lbDescripcion"
        Me.lbDescripcion.Size = New System.Drawing.Size(152, 25)
        Me.lbDescripcion.TabIndex = 32
        Me.lbDescripcion.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ProcesosControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.tlpPrincipal)
        Me.Name = "ProcesosControl"
        Me.Size = New System.Drawing.Size(817, 107)
        Me.tlpProcesos.ResumeLayout(False)
        Me.tlpProcesos.PerformLayout()
        Me.tlpCiclo.ResumeLayout(False)
        Me.tlpCiclo.PerformLayout()
        Me.tlpPrincipal.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tlpProcesos As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lbProceso As System.Windows.Forms.Label
    Friend WithEvents lbTipo As System.Windows.Forms.Label
    Friend WithEvents cboTipo As System.Windows.Forms.ComboBox
    Friend WithEvents cboProceso As System.Windows.Forms.ComboBox
    Friend WithEvents lbCiclo As System.Windows.Forms.Label
    Friend WithEvents cboDetalleMeses As System.Windows.Forms.ComboBox
    Friend WithEvents tlpCiclo As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlpPrincipal As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lbDescripcion As System.Windows.Forms.Label

End Class
