<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PanelControl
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
        Me.lbTitulo = New System.Windows.Forms.Label()
        Me.tlpEncabezado = New System.Windows.Forms.TableLayoutPanel()
        Me.btnMostrar = New System.Windows.Forms.Button()
        Me.tlpEncabezado.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbTitulo
        '
        Me.lbTitulo.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbTitulo.AutoSize = True
        Me.lbTitulo.BackColor = System.Drawing.Color.Transparent
        Me.lbTitulo.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lbTitulo.ForeColor = System.Drawing.Color.Navy
        Me.lbTitulo.Location = New System.Drawing.Point(34, 11)
        Me.lbTitulo.Name = "lbTitulo"
        Me.lbTitulo.Size = New System.Drawing.Size(734, 14)
        Me.lbTitulo.TabIndex = 0
        Me.lbTitulo.Text = "Titulo panel"
        Me.lbTitulo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tlpEncabezado
        '
        Me.tlpEncabezado.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.tlpEncabezado.ColumnCount = 2
        Me.tlpEncabezado.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpEncabezado.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpEncabezado.Controls.Add(Me.btnMostrar, 0, 0)
        Me.tlpEncabezado.Controls.Add(Me.lbTitulo, 1, 0)
        Me.tlpEncabezado.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpEncabezado.Location = New System.Drawing.Point(0, 0)
        Me.tlpEncabezado.Name = "tlpEncabezado"
        Me.tlpEncabezado.RowCount = 1
        Me.tlpEncabezado.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpEncabezado.Size = New System.Drawing.Size(771, 36)
        Me.tlpEncabezado.TabIndex = 3
        '
        'btnMostrar
        '
        Me.btnMostrar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnMostrar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMostrar.ForeColor = System.Drawing.SystemColors.Control
        Me.btnMostrar.Image = My.Resources.arrow_up_png
        Me.btnMostrar.Location = New System.Drawing.Point(3, 3)
        Me.btnMostrar.Name = "btnMostrar"
        Me.btnMostrar.Size = New System.Drawing.Size(25, 30)
        Me.btnMostrar.TabIndex = 0
        Me.btnMostrar.UseVisualStyleBackColor = True
        '
        'PanelControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.tlpEncabezado)
        Me.MinimumSize = New System.Drawing.Size(0, 36)
        Me.Name = "PanelControl"
        Me.Size = New System.Drawing.Size(771, 36)
        Me.tlpEncabezado.ResumeLayout(False)
        Me.tlpEncabezado.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lbTitulo As System.Windows.Forms.Label
    Friend WithEvents tlpEncabezado As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnMostrar As System.Windows.Forms.Button

End Class
