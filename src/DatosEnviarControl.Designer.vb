<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DatosEnviarControl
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
        Me.tlpPrincipal = New System.Windows.Forms.TableLayoutPanel()
        Me.tbxInstrucciones = New System.Windows.Forms.TextBox()
        Me.panelControl = New Calendario_Procesos.PanelControl()
        Me.tlpPrincipal.SuspendLayout()
        Me.SuspendLayout()
        '
        'tlpPrincipal
        '
        Me.tlpPrincipal.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.tlpPrincipal.BackColor = System.Drawing.SystemColors.Control
        Me.tlpPrincipal.ColumnCount = 1
        Me.tlpPrincipal.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpPrincipal.Controls.Add(Me.tbxInstrucciones, 0, 1)
        Me.tlpPrincipal.Controls.Add(Me.panelControl, 0, 0)
        Me.tlpPrincipal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpPrincipal.Location = New System.Drawing.Point(0, 0)
        Me.tlpPrincipal.Name = "tlpPrincipal"
        Me.tlpPrincipal.RowCount = 2
        Me.tlpPrincipal.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpPrincipal.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpPrincipal.Size = New System.Drawing.Size(765, 256)
        Me.tlpPrincipal.TabIndex = 12
        '
        'tbxInstrucciones
        '
        Me.tbxInstrucciones.BackColor = System.Drawing.Color.White
        Me.tbxInstrucciones.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbxInstrucciones.ForeColor = System.Drawing.Color.Blue
        Me.tbxInstrucciones.Location = New System.Drawing.Point(50, 86)
        Me.tbxInstrucciones.Margin = New System.Windows.Forms.Padding(50)
        Me.tbxInstrucciones.MaxLength = 5000
        Me.tbxInstrucciones.Multiline = True
        Me.tbxInstrucciones.Name = "tbxInstrucciones"
        Me.tbxInstrucciones.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tbxInstrucciones.Size = New System.Drawing.Size(665, 120)
        Me.tbxInstrucciones.TabIndex = 12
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
        'DatosEnviarControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.tlpPrincipal)
        Me.MinimumSize = New System.Drawing.Size(767, 0)
        Me.Name = "DatosEnviarControl"
        Me.Size = New System.Drawing.Size(765, 256)
        Me.tlpPrincipal.ResumeLayout(False)
        Me.tlpPrincipal.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tlpPrincipal As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents panelControl As Calendario_Procesos.PanelControl
    Friend WithEvents tbxInstrucciones As System.Windows.Forms.TextBox

End Class
