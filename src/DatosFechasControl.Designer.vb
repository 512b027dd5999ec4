<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DatosFechasControl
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
        Me.dtpInicio = New System.Windows.Forms.DateTimePicker()
        Me.dtpFin = New System.Windows.Forms.DateTimePicker()
        Me.lbInicio = New System.Windows.Forms.Label()
        Me.lbFin = New System.Windows.Forms.Label()
        Me.lbDatos = New System.Windows.Forms.Label()
        Me.tbxInstrucciones = New System.Windows.Forms.TextBox()
        Me.tlpFechas = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.lbModificar = New System.Windows.Forms.Label()
        Me.tlpPrincipal = New System.Windows.Forms.TableLayoutPanel()
        Me.chbParcial = New System.Windows.Forms.CheckBox()
        Me.tlpSecundario = New System.Windows.Forms.TableLayoutPanel()
        Me.tlpDatos = New System.Windows.Forms.TableLayoutPanel()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.tlpFechas.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.tlpPrincipal.SuspendLayout()
        Me.tlpSecundario.SuspendLayout()
        Me.tlpDatos.SuspendLayout()
        Me.SuspendLayout()
        '
        'dtpInicio
        '
        Me.dtpInicio.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtpInicio.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpInicio.Location = New System.Drawing.Point(3, 17)
        Me.dtpInicio.Name = "dtpInicio"
        Me.dtpInicio.Size = New System.Drawing.Size(262, 22)
        Me.dtpInicio.TabIndex = 1
        '
        'dtpFin
        '
        Me.dtpFin.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtpFin.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpFin.Location = New System.Drawing.Point(3, 73)
        Me.dtpFin.Name = "dtpFin"
        Me.dtpFin.Size = New System.Drawing.Size(262, 22)
        Me.dtpFin.TabIndex = 2
        '
        'lbInicio
        '
        Me.lbInicio.AutoSize = True
        Me.lbInicio.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbInicio.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbInicio.Location = New System.Drawing.Point(3, 0)
        Me.lbInicio.Name = "lbInicio"
        Me.lbInicio.Size = New System.Drawing.Size(262, 14)
        Me.lbInicio.TabIndex = 3
        Me.lbInicio.Text = "Fecha de inicio"
        Me.lbInicio.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbFin
        '
        Me.lbFin.AutoSize = True
        Me.lbFin.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbFin.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbFin.Location = New System.Drawing.Point(3, 0)
        Me.lbFin.Name = "lbFin"
        Me.lbFin.Size = New System.Drawing.Size(83, 24)
        Me.lbFin.TabIndex = 4
        Me.lbFin.Text = "Fecha de fin"
        Me.lbFin.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbDatos
        '
        Me.lbDatos.AutoSize = True
        Me.lbDatos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbDatos.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbDatos.Location = New System.Drawing.Point(3, 0)
        Me.lbDatos.Name = "lbDatos"
        Me.lbDatos.Size = New System.Drawing.Size(262, 14)
        Me.lbDatos.TabIndex = 6
        Me.lbDatos.Text = "Datos que serán enviados al alumno:"
        '
        'tbxInstrucciones
        '
        Me.tbxInstrucciones.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbxInstrucciones.Location = New System.Drawing.Point(3, 17)
        Me.tbxInstrucciones.Multiline = True
        Me.tbxInstrucciones.Name = "tbxInstrucciones"
        Me.tbxInstrucciones.Size = New System.Drawing.Size(262, 77)
        Me.tbxInstrucciones.TabIndex = 7
        '
        'tlpFechas
        '
        Me.tlpFechas.ColumnCount = 1
        Me.tlpFechas.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpFechas.Controls.Add(Me.TableLayoutPanel1, 0, 2)
        Me.tlpFechas.Controls.Add(Me.lbInicio, 0, 0)
        Me.tlpFechas.Controls.Add(Me.dtpInicio, 0, 1)
        Me.tlpFechas.Controls.Add(Me.dtpFin, 0, 3)
        Me.tlpFechas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpFechas.Location = New System.Drawing.Point(3, 3)
        Me.tlpFechas.Name = "tlpFechas"
        Me.tlpFechas.RowCount = 4
        Me.tlpFechas.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpFechas.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpFechas.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpFechas.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpFechas.Size = New System.Drawing.Size(268, 97)
        Me.tlpFechas.TabIndex = 9
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.lbModificar, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lbFin, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 43)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(262, 24)
        Me.TableLayoutPanel1.TabIndex = 11
        '
        'lbModificar
        '
        Me.lbModificar.AutoSize = True
        Me.lbModificar.BackColor = System.Drawing.Color.Red
        Me.lbModificar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbModificar.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbModificar.ForeColor = System.Drawing.Color.White
        Me.lbModificar.Location = New System.Drawing.Point(109, 0)
        Me.lbModificar.Margin = New System.Windows.Forms.Padding(20, 0, 0, 0)
        Me.lbModificar.Name = "lbModificar"
        Me.lbModificar.Padding = New System.Windows.Forms.Padding(5)
        Me.lbModificar.Size = New System.Drawing.Size(133, 24)
        Me.lbModificar.TabIndex = 12
        Me.lbModificar.Text = "es posible actualizar"
        Me.lbModificar.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbModificar.Visible = False
        '
        'tlpPrincipal
        '
        Me.tlpPrincipal.BackColor = System.Drawing.SystemColors.Control
        Me.tlpPrincipal.ColumnCount = 1
        Me.tlpPrincipal.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpPrincipal.Controls.Add(Me.chbParcial, 0, 0)
        Me.tlpPrincipal.Controls.Add(Me.tlpSecundario, 0, 1)
        Me.tlpPrincipal.Controls.Add(Me.Splitter1, 0, 2)
        Me.tlpPrincipal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpPrincipal.Location = New System.Drawing.Point(0, 0)
        Me.tlpPrincipal.Margin = New System.Windows.Forms.Padding(0)
        Me.tlpPrincipal.Name = "tlpPrincipal"
        Me.tlpPrincipal.Padding = New System.Windows.Forms.Padding(10)
        Me.tlpPrincipal.RowCount = 3
        Me.tlpPrincipal.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpPrincipal.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpPrincipal.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpPrincipal.Size = New System.Drawing.Size(596, 168)
        Me.tlpPrincipal.TabIndex = 10
        '
        'chbParcial
        '
        Me.chbParcial.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.chbParcial.AutoSize = True
        Me.chbParcial.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold)
        Me.chbParcial.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chbParcial.Location = New System.Drawing.Point(20, 13)
        Me.chbParcial.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me.chbParcial.Name = "chbParcial"
        Me.chbParcial.Size = New System.Drawing.Size(86, 22)
        Me.chbParcial.TabIndex = 14
        Me.chbParcial.Text = "Parcial"
        Me.chbParcial.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chbParcial.UseVisualStyleBackColor = True
        '
        'tlpSecundario
        '
        Me.tlpSecundario.ColumnCount = 3
        Me.tlpSecundario.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpSecundario.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.tlpSecundario.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpSecundario.Controls.Add(Me.tlpDatos, 2, 0)
        Me.tlpSecundario.Controls.Add(Me.tlpFechas, 0, 0)
        Me.tlpSecundario.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpSecundario.Location = New System.Drawing.Point(13, 41)
        Me.tlpSecundario.Name = "tlpSecundario"
        Me.tlpSecundario.RowCount = 1
        Me.tlpSecundario.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpSecundario.Size = New System.Drawing.Size(570, 103)
        Me.tlpSecundario.TabIndex = 11
        '
        'tlpDatos
        '
        Me.tlpDatos.ColumnCount = 1
        Me.tlpDatos.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpDatos.Controls.Add(Me.lbDatos, 0, 0)
        Me.tlpDatos.Controls.Add(Me.tbxInstrucciones, 0, 1)
        Me.tlpDatos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpDatos.Location = New System.Drawing.Point(299, 3)
        Me.tlpDatos.Name = "tlpDatos"
        Me.tlpDatos.RowCount = 2
        Me.tlpDatos.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpDatos.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpDatos.Size = New System.Drawing.Size(268, 97)
        Me.tlpDatos.TabIndex = 11
        '
        'Splitter1
        '
        Me.Splitter1.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Splitter1.Cursor = System.Windows.Forms.Cursors.HSplit
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter1.Location = New System.Drawing.Point(20, 152)
        Me.Splitter1.Margin = New System.Windows.Forms.Padding(10, 5, 10, 5)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(556, 1)
        Me.Splitter1.TabIndex = 12
        Me.Splitter1.TabStop = False
        '
        'DatosFechasControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Highlight
        Me.Controls.Add(Me.tlpPrincipal)
        Me.Name = "DatosFechasControl"
        Me.Size = New System.Drawing.Size(596, 168)
        Me.tlpFechas.ResumeLayout(False)
        Me.tlpFechas.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.tlpPrincipal.ResumeLayout(False)
        Me.tlpPrincipal.PerformLayout()
        Me.tlpSecundario.ResumeLayout(False)
        Me.tlpDatos.ResumeLayout(False)
        Me.tlpDatos.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dtpInicio As DateTimePicker
    Friend WithEvents dtpFin As DateTimePicker
    Friend WithEvents lbInicio As Label
    Friend WithEvents lbFin As Label
    Friend WithEvents lbDatos As Label
    Friend WithEvents tbxInstrucciones As TextBox
    Friend WithEvents tlpFechas As TableLayoutPanel
    Friend WithEvents tlpPrincipal As TableLayoutPanel
    Friend WithEvents tlpSecundario As TableLayoutPanel
    Friend WithEvents tlpDatos As TableLayoutPanel
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents lbModificar As Label
    Friend WithEvents Splitter1 As Splitter
    Friend WithEvents chbParcial As CheckBox
End Class
