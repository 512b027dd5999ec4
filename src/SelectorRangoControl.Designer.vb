<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SelectorRangoControl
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
        Me.dtpFin = New System.Windows.Forms.DateTimePicker()
        Me.lbFin = New System.Windows.Forms.Label()
        Me.dtpInicio = New System.Windows.Forms.DateTimePicker()
        Me.lbInicio = New System.Windows.Forms.Label()
        Me.tlpSecundario = New System.Windows.Forms.TableLayoutPanel()
        Me.lbTitulo = New System.Windows.Forms.Label()
        Me.tlpPrincipal = New System.Windows.Forms.TableLayoutPanel()
        Me.tlpSecundario.SuspendLayout()
        Me.tlpPrincipal.SuspendLayout()
        Me.SuspendLayout()
        '
        'dtpFin
        '
        Me.dtpFin.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtpFin.Checked = False
        Me.dtpFin.Location = New System.Drawing.Point(40, 48)
        Me.dtpFin.MinDate = New Date(2015, 1, 1, 0, 0, 0, 0)
        Me.dtpFin.Name = "dtpFin"
        Me.dtpFin.ShowCheckBox = True
        Me.dtpFin.Size = New System.Drawing.Size(371, 20)
        Me.dtpFin.TabIndex = 0
        '
        'lbFin
        '
        Me.lbFin.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbFin.AutoSize = True
        Me.lbFin.ForeColor = System.Drawing.Color.Navy
        Me.lbFin.Location = New System.Drawing.Point(3, 52)
        Me.lbFin.Name = "lbFin"
        Me.lbFin.Size = New System.Drawing.Size(31, 13)
        Me.lbFin.TabIndex = 1
        Me.lbFin.Text = "fin"
        '
        'dtpInicio
        '
        Me.dtpInicio.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtpInicio.CalendarForeColor = System.Drawing.Color.Blue
        Me.dtpInicio.CalendarMonthBackground = System.Drawing.Color.White
        Me.dtpInicio.Checked = False
        Me.dtpInicio.Location = New System.Drawing.Point(40, 9)
        Me.dtpInicio.MinDate = New Date(2015, 1, 1, 0, 0, 0, 0)
        Me.dtpInicio.Name = "dtpInicio"
        Me.dtpInicio.ShowCheckBox = True
        Me.dtpInicio.Size = New System.Drawing.Size(371, 20)
        Me.dtpInicio.TabIndex = 0
        '
        'lbInicio
        '
        Me.lbInicio.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbInicio.AutoSize = True
        Me.lbInicio.ForeColor = System.Drawing.Color.Navy
        Me.lbInicio.Location = New System.Drawing.Point(3, 13)
        Me.lbInicio.Name = "lbInicio"
        Me.lbInicio.Size = New System.Drawing.Size(31, 13)
        Me.lbInicio.TabIndex = 1
        Me.lbInicio.Text = "inicio"
        '
        'tlpSecundario
        '
        Me.tlpSecundario.ColumnCount = 2
        Me.tlpSecundario.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpSecundario.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpSecundario.Controls.Add(Me.dtpFin, 1, 1)
        Me.tlpSecundario.Controls.Add(Me.lbInicio, 0, 0)
        Me.tlpSecundario.Controls.Add(Me.dtpInicio, 1, 0)
        Me.tlpSecundario.Controls.Add(Me.lbFin, 0, 1)
        Me.tlpSecundario.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpSecundario.Location = New System.Drawing.Point(3, 27)
        Me.tlpSecundario.Name = "tlpSecundario"
        Me.tlpSecundario.RowCount = 2
        Me.tlpSecundario.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpSecundario.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpSecundario.Size = New System.Drawing.Size(414, 78)
        Me.tlpSecundario.TabIndex = 12
        '
        'lbTitulo
        '
        Me.lbTitulo.AutoSize = True
        Me.lbTitulo.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.lbTitulo.Location = New System.Drawing.Point(5, 5)
        Me.lbTitulo.Margin = New System.Windows.Forms.Padding(5)
        Me.lbTitulo.Name = "lbTitulo"
        Me.lbTitulo.Size = New System.Drawing.Size(41, 14)
        Me.lbTitulo.TabIndex = 13
        Me.lbTitulo.Text = "Titulo"
        '
        'tlpPrincipal
        '
        Me.tlpPrincipal.ColumnCount = 1
        Me.tlpPrincipal.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpPrincipal.Controls.Add(Me.lbTitulo, 0, 0)
        Me.tlpPrincipal.Controls.Add(Me.tlpSecundario, 0, 1)
        Me.tlpPrincipal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpPrincipal.Location = New System.Drawing.Point(0, 0)
        Me.tlpPrincipal.Name = "tlpPrincipal"
        Me.tlpPrincipal.RowCount = 2
        Me.tlpPrincipal.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpPrincipal.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpPrincipal.Size = New System.Drawing.Size(420, 108)
        Me.tlpPrincipal.TabIndex = 13
        '
        'SelectorRangoControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.tlpPrincipal)
        Me.Name = "SelectorRangoControl"
        Me.Size = New System.Drawing.Size(420, 108)
        Me.tlpSecundario.ResumeLayout(False)
        Me.tlpSecundario.PerformLayout()
        Me.tlpPrincipal.ResumeLayout(False)
        Me.tlpPrincipal.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents dtpFin As DateTimePicker
    Friend WithEvents lbFin As Label
    Friend WithEvents dtpInicio As DateTimePicker
    Friend WithEvents lbInicio As Label
    Friend WithEvents tlpSecundario As TableLayoutPanel
    Friend WithEvents lbTitulo As Label
    Friend WithEvents tlpPrincipal As TableLayoutPanel
End Class
