<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ExamenesControl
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
        Me.PanelControl = New Calendario_Procesos.PanelControl()
        Me.panelFechas = New System.Windows.Forms.Panel()
        Me.DatosFechasControl1 = New Calendario_Procesos.DatosFechasControl()
        Me.panelFechas.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelControl
        '
        Me.PanelControl.AlturaOriginal = 0!
        Me.PanelControl.BackColor = System.Drawing.SystemColors.Control
        Me.PanelControl.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl.Expandido = True
        Me.PanelControl.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl.MinimumSize = New System.Drawing.Size(0, 36)
        Me.PanelControl.Name = "PanelControl"
        Me.PanelControl.Size = New System.Drawing.Size(890, 36)
        Me.PanelControl.TabIndex = 0
        '
        'panelFechas
        '
        Me.panelFechas.Controls.Add(Me.DatosFechasControl1)
        Me.panelFechas.Dock = System.Windows.Forms.DockStyle.Top
        Me.panelFechas.Location = New System.Drawing.Point(0, 36)
        Me.panelFechas.Name = "panelFechas"
        Me.panelFechas.Size = New System.Drawing.Size(890, 231)
        Me.panelFechas.TabIndex = 1
        '
        'DatosFechasControl1
        '
        Me.DatosFechasControl1.BackColor = System.Drawing.SystemColors.Highlight
        Me.DatosFechasControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.DatosFechasControl1.Location = New System.Drawing.Point(0, 0)
        Me.DatosFechasControl1.Name = "DatosFechasControl1"
        Me.DatosFechasControl1.Size = New System.Drawing.Size(890, 168)
        Me.DatosFechasControl1.TabIndex = 0
        '
        'ExamenesControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.panelFechas)
        Me.Controls.Add(Me.PanelControl)
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ExamenesControl"
        Me.Size = New System.Drawing.Size(890, 268)
        Me.panelFechas.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelControl As Calendario_Procesos.PanelControl
    Friend WithEvents panelFechas As System.Windows.Forms.Panel
    Friend WithEvents DatosFechasControl1 As Calendario_Procesos.DatosFechasControl

End Class
