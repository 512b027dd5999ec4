<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FechasControl
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.tlpFechaFinal = New System.Windows.Forms.TableLayoutPanel()
        Me.lbTituloFechaF = New System.Windows.Forms.Label()
        Me.mcFinal = New System.Windows.Forms.MonthCalendar()
        Me.lbFechaF = New System.Windows.Forms.Label()
        Me.lbModificar = New System.Windows.Forms.Label()
        Me.gbxHoras = New System.Windows.Forms.GroupBox()
        Me.tlpHoras = New System.Windows.Forms.TableLayoutPanel()
        Me.lbHoraI = New System.Windows.Forms.Label()
        Me.dtpHoraI = New System.Windows.Forms.DateTimePicker()
        Me.lbHoraF = New System.Windows.Forms.Label()
        Me.dtpHoraF = New System.Windows.Forms.DateTimePicker()
        Me.mcInicio = New System.Windows.Forms.MonthCalendar()
        Me.lbFechaI = New System.Windows.Forms.Label()
        Me.tlpFechaInicial = New System.Windows.Forms.TableLayoutPanel()
        Me.lbTituloFechaI = New System.Windows.Forms.Label()
        Me.tlpContenido = New System.Windows.Forms.TableLayoutPanel()
        Me.tlpPrincipal = New System.Windows.Forms.TableLayoutPanel()
        Me.PanelControl = New Calendario_Procesos.PanelControl()
        Me.tlpFechaFinal.SuspendLayout()
        Me.gbxHoras.SuspendLayout()
        Me.tlpHoras.SuspendLayout()
        Me.tlpFechaInicial.SuspendLayout()
        Me.tlpContenido.SuspendLayout()
        Me.tlpPrincipal.SuspendLayout()
        Me.SuspendLayout()
        '
        'tlpFechaFinal
        '
        Me.tlpFechaFinal.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.tlpFechaFinal.BackColor = System.Drawing.SystemColors.Control
        Me.tlpFechaFinal.ColumnCount = 1
        Me.tlpFechaFinal.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpFechaFinal.Controls.Add(Me.lbTituloFechaF, 0, 0)
        Me.tlpFechaFinal.Controls.Add(Me.mcFinal, 0, 1)
        Me.tlpFechaFinal.Controls.Add(Me.lbFechaF, 0, 2)
        Me.tlpFechaFinal.Controls.Add(Me.lbModificar, 0, 3)
        Me.tlpFechaFinal.Location = New System.Drawing.Point(315, 3)
        Me.tlpFechaFinal.Name = "tlpFechaFinal"
        Me.tlpFechaFinal.RowCount = 4
        Me.tlpFechaFinal.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpFechaFinal.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpFechaFinal.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpFechaFinal.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpFechaFinal.Size = New System.Drawing.Size(263, 233)
        Me.tlpFechaFinal.TabIndex = 3
        '
        'lbTituloFechaF
        '
        Me.lbTituloFechaF.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbTituloFechaF.AutoSize = True
        Me.lbTituloFechaF.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.lbTituloFechaF.ForeColor = System.Drawing.Color.Navy
        Me.lbTituloFechaF.Location = New System.Drawing.Point(3, 0)
        Me.lbTituloFechaF.Name = "lbTituloFechaF"
        Me.lbTituloFechaF.Size = New System.Drawing.Size(257, 14)
        Me.lbTituloFechaF.TabIndex = 1
        Me.lbTituloFechaF.Text = "Final"
        Me.lbTituloFechaF.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'mcFinal
        '
        Me.mcFinal.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.mcFinal.BackColor = System.Drawing.Color.White
        Me.mcFinal.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold)
        Me.mcFinal.ForeColor = System.Drawing.Color.Black
        Me.mcFinal.Location = New System.Drawing.Point(7, 21)
        Me.mcFinal.Margin = New System.Windows.Forms.Padding(0)
        Me.mcFinal.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.mcFinal.Name = "mcFinal"
        Me.mcFinal.TabIndex = 7
        Me.mcFinal.TitleForeColor = System.Drawing.Color.Black
        Me.mcFinal.TodayDate = Date.Today
        Me.mcFinal.TrailingForeColor = System.Drawing.Color.DarkGray
        '
        'lbFechaF
        '
        Me.lbFechaF.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lbFechaF.BackColor = System.Drawing.Color.White
        Me.lbFechaF.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbFechaF.ForeColor = System.Drawing.Color.Blue
        Me.lbFechaF.Location = New System.Drawing.Point(63, 195)
        Me.lbFechaF.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.lbFechaF.Name = "lbFechaF"
        Me.lbFechaF.Size = New System.Drawing.Size(137, 19)
        Me.lbFechaF.TabIndex = 5
        Me.lbFechaF.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbModificar
        '
        Me.lbModificar.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lbModificar.AutoSize = True
        Me.lbModificar.BackColor = System.Drawing.Color.Red
        Me.lbModificar.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.lbModificar.ForeColor = System.Drawing.Color.White
        Me.lbModificar.Location = New System.Drawing.Point(78, 219)
        Me.lbModificar.Margin = New System.Windows.Forms.Padding(10, 0, 10, 0)
        Me.lbModificar.Name = "lbModificar"
        Me.lbModificar.Size = New System.Drawing.Size(106, 14)
        Me.lbModificar.TabIndex = 10
        Me.lbModificar.Text = "es posible actualizar"
        Me.lbModificar.Visible = False
        '
        'gbxHoras
        '
        Me.gbxHoras.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.gbxHoras.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.gbxHoras.Controls.Add(Me.tlpHoras)
        Me.gbxHoras.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbxHoras.ForeColor = System.Drawing.Color.Black
        Me.gbxHoras.Location = New System.Drawing.Point(581, 52)
        Me.gbxHoras.Margin = New System.Windows.Forms.Padding(0)
        Me.gbxHoras.Name = "gbxHoras"
        Me.gbxHoras.Padding = New System.Windows.Forms.Padding(10)
        Me.gbxHoras.Size = New System.Drawing.Size(135, 135)
        Me.gbxHoras.TabIndex = 9
        Me.gbxHoras.TabStop = False
        Me.gbxHoras.Text = "Horas"
        Me.gbxHoras.Visible = False
        '
        'tlpHoras
        '
        Me.tlpHoras.ColumnCount = 1
        Me.tlpHoras.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpHoras.Controls.Add(Me.lbHoraI, 0, 0)
        Me.tlpHoras.Controls.Add(Me.dtpHoraI, 0, 1)
        Me.tlpHoras.Controls.Add(Me.lbHoraF, 0, 2)
        Me.tlpHoras.Controls.Add(Me.dtpHoraF, 0, 3)
        Me.tlpHoras.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpHoras.Location = New System.Drawing.Point(10, 25)
        Me.tlpHoras.Margin = New System.Windows.Forms.Padding(0)
        Me.tlpHoras.Name = "tlpHoras"
        Me.tlpHoras.RowCount = 4
        Me.tlpHoras.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpHoras.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpHoras.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpHoras.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpHoras.Size = New System.Drawing.Size(115, 100)
        Me.tlpHoras.TabIndex = 2
        '
        'lbHoraI
        '
        Me.lbHoraI.AutoSize = True
        Me.lbHoraI.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbHoraI.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.lbHoraI.ForeColor = System.Drawing.Color.Navy
        Me.lbHoraI.Location = New System.Drawing.Point(3, 10)
        Me.lbHoraI.Margin = New System.Windows.Forms.Padding(3, 10, 3, 0)
        Me.lbHoraI.Name = "lbHoraI"
        Me.lbHoraI.Size = New System.Drawing.Size(109, 14)
        Me.lbHoraI.TabIndex = 1
        Me.lbHoraI.Text = "Inicio"
        Me.lbHoraI.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dtpHoraI
        '
        Me.dtpHoraI.CalendarForeColor = System.Drawing.Color.Blue
        Me.dtpHoraI.CalendarMonthBackground = System.Drawing.Color.White
        Me.dtpHoraI.CustomFormat = "hh:mm tt"
        Me.dtpHoraI.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtpHoraI.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpHoraI.Location = New System.Drawing.Point(0, 24)
        Me.dtpHoraI.Margin = New System.Windows.Forms.Padding(0)
        Me.dtpHoraI.MaxDate = New Date(2040, 12, 31, 0, 0, 0, 0)
        Me.dtpHoraI.MinDate = New Date(2012, 1, 1, 0, 0, 0, 0)
        Me.dtpHoraI.Name = "dtpHoraI"
        Me.dtpHoraI.ShowCheckBox = True
        Me.dtpHoraI.ShowUpDown = True
        Me.dtpHoraI.Size = New System.Drawing.Size(115, 22)
        Me.dtpHoraI.TabIndex = 8
        '
        'lbHoraF
        '
        Me.lbHoraF.AutoSize = True
        Me.lbHoraF.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbHoraF.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.lbHoraF.ForeColor = System.Drawing.Color.Navy
        Me.lbHoraF.Location = New System.Drawing.Point(3, 60)
        Me.lbHoraF.Margin = New System.Windows.Forms.Padding(3, 10, 3, 0)
        Me.lbHoraF.Name = "lbHoraF"
        Me.lbHoraF.Size = New System.Drawing.Size(109, 14)
        Me.lbHoraF.TabIndex = 1
        Me.lbHoraF.Text = "Final"
        Me.lbHoraF.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dtpHoraF
        '
        Me.dtpHoraF.CalendarForeColor = System.Drawing.Color.Blue
        Me.dtpHoraF.CalendarMonthBackground = System.Drawing.Color.White
        Me.dtpHoraF.CustomFormat = "hh:mm tt"
        Me.dtpHoraF.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtpHoraF.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpHoraF.Location = New System.Drawing.Point(0, 74)
        Me.dtpHoraF.Margin = New System.Windows.Forms.Padding(0)
        Me.dtpHoraF.MaxDate = New Date(2040, 12, 31, 0, 0, 0, 0)
        Me.dtpHoraF.MinDate = New Date(2012, 1, 1, 0, 0, 0, 0)
        Me.dtpHoraF.Name = "dtpHoraF"
        Me.dtpHoraF.ShowCheckBox = True
        Me.dtpHoraF.ShowUpDown = True
        Me.dtpHoraF.Size = New System.Drawing.Size(115, 22)
        Me.dtpHoraF.TabIndex = 8
        '
        'mcInicio
        '
        Me.mcInicio.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.mcInicio.BackColor = System.Drawing.Color.White
        Me.mcInicio.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold)
        Me.mcInicio.ForeColor = System.Drawing.Color.Black
        Me.mcInicio.Location = New System.Drawing.Point(7, 28)
        Me.mcInicio.Margin = New System.Windows.Forms.Padding(0)
        Me.mcInicio.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.mcInicio.Name = "mcInicio"
        Me.mcInicio.TabIndex = 6
        Me.mcInicio.TitleForeColor = System.Drawing.Color.Black
        Me.mcInicio.TodayDate = Date.Today
        Me.mcInicio.TrailingForeColor = System.Drawing.Color.DarkGray
        '
        'lbFechaI
        '
        Me.lbFechaI.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lbFechaI.BackColor = System.Drawing.Color.White
        Me.lbFechaI.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbFechaI.ForeColor = System.Drawing.Color.Blue
        Me.lbFechaI.Location = New System.Drawing.Point(63, 209)
        Me.lbFechaI.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.lbFechaI.Name = "lbFechaI"
        Me.lbFechaI.Size = New System.Drawing.Size(137, 19)
        Me.lbFechaI.TabIndex = 3
        Me.lbFechaI.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tlpFechaInicial
        '
        Me.tlpFechaInicial.BackColor = System.Drawing.SystemColors.Control
        Me.tlpFechaInicial.ColumnCount = 1
        Me.tlpFechaInicial.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpFechaInicial.Controls.Add(Me.lbTituloFechaI, 0, 0)
        Me.tlpFechaInicial.Controls.Add(Me.mcInicio, 0, 1)
        Me.tlpFechaInicial.Controls.Add(Me.lbFechaI, 0, 2)
        Me.tlpFechaInicial.Location = New System.Drawing.Point(46, 3)
        Me.tlpFechaInicial.Name = "tlpFechaInicial"
        Me.tlpFechaInicial.RowCount = 3
        Me.tlpFechaInicial.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpFechaInicial.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpFechaInicial.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpFechaInicial.Size = New System.Drawing.Size(263, 233)
        Me.tlpFechaInicial.TabIndex = 11
        '
        'lbTituloFechaI
        '
        Me.lbTituloFechaI.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbTituloFechaI.AutoSize = True
        Me.lbTituloFechaI.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.lbTituloFechaI.ForeColor = System.Drawing.Color.Navy
        Me.lbTituloFechaI.Location = New System.Drawing.Point(3, 0)
        Me.lbTituloFechaI.Name = "lbTituloFechaI"
        Me.lbTituloFechaI.Size = New System.Drawing.Size(257, 14)
        Me.lbTituloFechaI.TabIndex = 1
        Me.lbTituloFechaI.Text = "Inicial"
        Me.lbTituloFechaI.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tlpContenido
        '
        Me.tlpContenido.BackColor = System.Drawing.SystemColors.Control
        Me.tlpContenido.ColumnCount = 5
        Me.tlpContenido.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpContenido.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpContenido.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpContenido.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpContenido.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpContenido.Controls.Add(Me.tlpFechaInicial, 1, 0)
        Me.tlpContenido.Controls.Add(Me.tlpFechaFinal, 2, 0)
        Me.tlpContenido.Controls.Add(Me.gbxHoras, 3, 0)
        Me.tlpContenido.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpContenido.Location = New System.Drawing.Point(3, 39)
        Me.tlpContenido.Name = "tlpContenido"
        Me.tlpContenido.RowCount = 1
        Me.tlpContenido.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpContenido.Size = New System.Drawing.Size(759, 239)
        Me.tlpContenido.TabIndex = 12
        '
        'tlpPrincipal
        '
        Me.tlpPrincipal.ColumnCount = 1
        Me.tlpPrincipal.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpPrincipal.Controls.Add(Me.PanelControl, 0, 0)
        Me.tlpPrincipal.Controls.Add(Me.tlpContenido, 0, 1)
        Me.tlpPrincipal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpPrincipal.Location = New System.Drawing.Point(0, 0)
        Me.tlpPrincipal.Name = "tlpPrincipal"
        Me.tlpPrincipal.RowCount = 2
        Me.tlpPrincipal.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpPrincipal.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpPrincipal.Size = New System.Drawing.Size(765, 281)
        Me.tlpPrincipal.TabIndex = 13
        '
        'PanelControl
        '
        Me.PanelControl.AlturaOriginal = 0!
        Me.PanelControl.BackColor = System.Drawing.SystemColors.Control
        Me.PanelControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl.Expandido = True
        Me.PanelControl.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl.Margin = New System.Windows.Forms.Padding(0)
        Me.PanelControl.MinimumSize = New System.Drawing.Size(0, 36)
        Me.PanelControl.Name = "PanelControl"
        Me.PanelControl.Size = New System.Drawing.Size(765, 36)
        Me.PanelControl.TabIndex = 13
        '
        'FechasControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.tlpPrincipal)
        Me.MinimumSize = New System.Drawing.Size(767, 2)
        Me.Name = "FechasControl"
        Me.Size = New System.Drawing.Size(765, 281)
        Me.tlpFechaFinal.ResumeLayout(False)
        Me.tlpFechaFinal.PerformLayout()
        Me.gbxHoras.ResumeLayout(False)
        Me.tlpHoras.ResumeLayout(False)
        Me.tlpHoras.PerformLayout()
        Me.tlpFechaInicial.ResumeLayout(False)
        Me.tlpFechaInicial.PerformLayout()
        Me.tlpContenido.ResumeLayout(False)
        Me.tlpPrincipal.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lbModificar As Label
    Friend WithEvents gbxHoras As GroupBox
    Friend WithEvents mcFinal As MonthCalendar
    Friend WithEvents lbTituloFechaF As Label
    Friend WithEvents mcInicio As MonthCalendar
    Friend WithEvents lbFechaF As Label
    Friend WithEvents lbFechaI As Label
    Friend WithEvents dtpHoraF As DateTimePicker
    Friend WithEvents lbHoraI As Label
    Friend WithEvents dtpHoraI As DateTimePicker
    Friend WithEvents lbHoraF As Label
    Friend WithEvents tlpHoras As TableLayoutPanel
    Friend WithEvents tlpFechaFinal As TableLayoutPanel
    Friend WithEvents tlpFechaInicial As TableLayoutPanel
    Friend WithEvents lbTituloFechaI As Label
    Friend WithEvents tlpContenido As TableLayoutPanel
    Friend WithEvents tlpPrincipal As TableLayoutPanel
    Friend WithEvents PanelControl As PanelControl
End Class
