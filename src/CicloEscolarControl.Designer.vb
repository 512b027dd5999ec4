<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CicloEscolarControl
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
        Me.tlpConfigCiclo = New System.Windows.Forms.TableLayoutPanel
        Me.Label1 = New System.Windows.Forms.Label
        Me.labDescripcionCiclo = New System.Windows.Forms.Label
        Me.labCicloNuevo = New System.Windows.Forms.Label
        Me.cbPeriodo = New System.Windows.Forms.ComboBox
        Me.lbAnioFinal = New System.Windows.Forms.Label
        Me.labPeriodo = New System.Windows.Forms.Label
        Me.lbCiclo = New System.Windows.Forms.Label
        Me.nupAnioInicial = New System.Windows.Forms.NumericUpDown
        Me.tlpConfigCiclo.SuspendLayout()
        CType(Me.nupAnioInicial, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tlpConfigCiclo
        '
        Me.tlpConfigCiclo.ColumnCount = 9
        Me.tlpConfigCiclo.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.tlpConfigCiclo.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.tlpConfigCiclo.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.tlpConfigCiclo.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.tlpConfigCiclo.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.tlpConfigCiclo.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.tlpConfigCiclo.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.tlpConfigCiclo.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.tlpConfigCiclo.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpConfigCiclo.Controls.Add(Me.Label1, 2, 0)
        Me.tlpConfigCiclo.Controls.Add(Me.labDescripcionCiclo, 7, 0)
        Me.tlpConfigCiclo.Controls.Add(Me.labCicloNuevo, 6, 0)
        Me.tlpConfigCiclo.Controls.Add(Me.cbPeriodo, 5, 0)
        Me.tlpConfigCiclo.Controls.Add(Me.lbAnioFinal, 3, 0)
        Me.tlpConfigCiclo.Controls.Add(Me.labPeriodo, 4, 0)
        Me.tlpConfigCiclo.Controls.Add(Me.lbCiclo, 0, 0)
        Me.tlpConfigCiclo.Controls.Add(Me.nupAnioInicial, 1, 0)
        Me.tlpConfigCiclo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpConfigCiclo.Location = New System.Drawing.Point(0, 0)
        Me.tlpConfigCiclo.Name = "tlpConfigCiclo"
        Me.tlpConfigCiclo.RowCount = 1
        Me.tlpConfigCiclo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpConfigCiclo.Size = New System.Drawing.Size(873, 33)
        Me.tlpConfigCiclo.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(161, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(12, 14)
        Me.Label1.TabIndex = 28
        Me.Label1.Text = "-"
        '
        'labDescripcionCiclo
        '
        Me.labDescripcionCiclo.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.labDescripcionCiclo.BackColor = System.Drawing.Color.Transparent
        Me.labDescripcionCiclo.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.labDescripcionCiclo.ForeColor = System.Drawing.Color.Blue
        Me.labDescripcionCiclo.Location = New System.Drawing.Point(675, 7)
        Me.labDescripcionCiclo.Name = "labDescripcionCiclo"
        Me.labDescripcionCiclo.Size = New System.Drawing.Size(167, 18)
        Me.labDescripcionCiclo.TabIndex = 27
        Me.labDescripcionCiclo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'labCicloNuevo
        '
        Me.labCicloNuevo.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.labCicloNuevo.BackColor = System.Drawing.Color.Transparent
        Me.labCicloNuevo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.labCicloNuevo.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.labCicloNuevo.ForeColor = System.Drawing.Color.Blue
        Me.labCicloNuevo.Location = New System.Drawing.Point(526, 7)
        Me.labCicloNuevo.Margin = New System.Windows.Forms.Padding(20, 0, 20, 0)
        Me.labCicloNuevo.Name = "labCicloNuevo"
        Me.labCicloNuevo.Size = New System.Drawing.Size(126, 18)
        Me.labCicloNuevo.TabIndex = 24
        Me.labCicloNuevo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cbPeriodo
        '
        Me.cbPeriodo.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbPeriodo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbPeriodo.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.cbPeriodo.ForeColor = System.Drawing.Color.Blue
        Me.cbPeriodo.FormattingEnabled = True
        Me.cbPeriodo.Location = New System.Drawing.Point(337, 5)
        Me.cbPeriodo.Name = "cbPeriodo"
        Me.cbPeriodo.Size = New System.Drawing.Size(166, 22)
        Me.cbPeriodo.TabIndex = 26
        '
        'lbAnioFinal
        '
        Me.lbAnioFinal.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbAnioFinal.AutoSize = True
        Me.lbAnioFinal.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbAnioFinal.Location = New System.Drawing.Point(179, 9)
        Me.lbAnioFinal.Name = "lbAnioFinal"
        Me.lbAnioFinal.Size = New System.Drawing.Size(39, 14)
        Me.lbAnioFinal.TabIndex = 23
        Me.lbAnioFinal.Text = "2026"
        '
        'labPeriodo
        '
        Me.labPeriodo.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.labPeriodo.AutoSize = True
        Me.labPeriodo.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labPeriodo.Location = New System.Drawing.Point(271, 9)
        Me.labPeriodo.Margin = New System.Windows.Forms.Padding(50, 0, 3, 0)
        Me.labPeriodo.Name = "labPeriodo"
        Me.labPeriodo.Size = New System.Drawing.Size(60, 14)
        Me.labPeriodo.TabIndex = 25
        Me.labPeriodo.Text = "Periodo:"
        '
        'lbCiclo
        '
        Me.lbCiclo.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbCiclo.AutoSize = True
        Me.lbCiclo.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbCiclo.Location = New System.Drawing.Point(3, 9)
        Me.lbCiclo.Name = "lbCiclo"
        Me.lbCiclo.Size = New System.Drawing.Size(90, 14)
        Me.lbCiclo.TabIndex = 0
        Me.lbCiclo.Text = "Ciclo escolar:"
        '
        'nupAnioInicial
        '
        Me.nupAnioInicial.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.nupAnioInicial.BackColor = System.Drawing.Color.White
        Me.nupAnioInicial.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.nupAnioInicial.ForeColor = System.Drawing.Color.Black
        Me.nupAnioInicial.Location = New System.Drawing.Point(99, 5)
        Me.nupAnioInicial.Maximum = New Decimal(New Integer() {2070, 0, 0, 0})
        Me.nupAnioInicial.Minimum = New Decimal(New Integer() {2016, 0, 0, 0})
        Me.nupAnioInicial.Name = "nupAnioInicial"
        Me.nupAnioInicial.Size = New System.Drawing.Size(56, 22)
        Me.nupAnioInicial.TabIndex = 22
        Me.nupAnioInicial.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nupAnioInicial.Value = New Decimal(New Integer() {2016, 0, 0, 0})
        '
        'CicloEscolarControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.tlpConfigCiclo)
        Me.Name = "CicloEscolarControl"
        Me.Size = New System.Drawing.Size(873, 33)
        Me.tlpConfigCiclo.ResumeLayout(False)
        Me.tlpConfigCiclo.PerformLayout()
        CType(Me.nupAnioInicial, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tlpConfigCiclo As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents labDescripcionCiclo As System.Windows.Forms.Label
    Friend WithEvents labCicloNuevo As System.Windows.Forms.Label
    Friend WithEvents cbPeriodo As System.Windows.Forms.ComboBox
    Friend WithEvents lbAnioFinal As System.Windows.Forms.Label
    Friend WithEvents labPeriodo As System.Windows.Forms.Label
    Friend WithEvents lbCiclo As System.Windows.Forms.Label
    Friend WithEvents nupAnioInicial As System.Windows.Forms.NumericUpDown

End Class
