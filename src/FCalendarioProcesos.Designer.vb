<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FCalendarioProcesos
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.lbEstado = New System.Windows.Forms.Label()
        Me.IdDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FechainicialDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FechafinalDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ClavecicloescolarDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PeriodoDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IdprocesoDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.tlpAccion = New System.Windows.Forms.TableLayoutPanel()
        Me.rbCiclo = New System.Windows.Forms.RadioButton()
        Me.rbProceso = New System.Windows.Forms.RadioButton()
        Me.TabDatos = New Calendario_Procesos.TabControl3()
        Me.tab_Calendario = New System.Windows.Forms.TabPage()
        Me.FormularioCicloControl1 = New Calendario_Procesos.FormularioCicloControl()
        Me.tab_Procesos = New System.Windows.Forms.TabPage()
        Me.FormularioProcesoControl1 = New Calendario_Procesos.FormularioProcesoControl()
        Me.MenuStrip2 = New System.Windows.Forms.MenuStrip()
        Me.tsm_nuevo = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlpAccion.SuspendLayout()
        Me.TabDatos.SuspendLayout()
        Me.tab_Calendario.SuspendLayout()
        Me.tab_Procesos.SuspendLayout()
        Me.MenuStrip2.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbEstado
        '
        Me.lbEstado.BackColor = System.Drawing.Color.White
        Me.lbEstado.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbEstado.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbEstado.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lbEstado.ForeColor = System.Drawing.Color.Black
        Me.lbEstado.Location = New System.Drawing.Point(1047, 0)
        Me.lbEstado.Name = "lbEstado"
        Me.lbEstado.Size = New System.Drawing.Size(106, 55)
        Me.lbEstado.TabIndex = 0
        Me.lbEstado.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'IdDataGridViewTextBoxColumn
        '
        Me.IdDataGridViewTextBoxColumn.DataPropertyName = "id"
        Me.IdDataGridViewTextBoxColumn.HeaderText = "id"
        Me.IdDataGridViewTextBoxColumn.Name = "IdDataGridViewTextBoxColumn"
        Me.IdDataGridViewTextBoxColumn.Visible = False
        '
        'FechainicialDataGridViewTextBoxColumn
        '
        Me.FechainicialDataGridViewTextBoxColumn.DataPropertyName = "fecha_inicial"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.FechainicialDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle1
        Me.FechainicialDataGridViewTextBoxColumn.HeaderText = "Fecha Inicial"
        Me.FechainicialDataGridViewTextBoxColumn.Name = "FechainicialDataGridViewTextBoxColumn"
        Me.FechainicialDataGridViewTextBoxColumn.ReadOnly = True
        Me.FechainicialDataGridViewTextBoxColumn.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.FechainicialDataGridViewTextBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'FechafinalDataGridViewTextBoxColumn
        '
        Me.FechafinalDataGridViewTextBoxColumn.DataPropertyName = "fecha_final"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.FechafinalDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle2
        Me.FechafinalDataGridViewTextBoxColumn.HeaderText = "Fecha Final"
        Me.FechafinalDataGridViewTextBoxColumn.Name = "FechafinalDataGridViewTextBoxColumn"
        Me.FechafinalDataGridViewTextBoxColumn.ReadOnly = True
        Me.FechafinalDataGridViewTextBoxColumn.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.FechafinalDataGridViewTextBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ClavecicloescolarDataGridViewTextBoxColumn
        '
        Me.ClavecicloescolarDataGridViewTextBoxColumn.DataPropertyName = "clave_ciclo_escolar"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ClavecicloescolarDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle3
        Me.ClavecicloescolarDataGridViewTextBoxColumn.HeaderText = "Ciclo Escolar"
        Me.ClavecicloescolarDataGridViewTextBoxColumn.Name = "ClavecicloescolarDataGridViewTextBoxColumn"
        Me.ClavecicloescolarDataGridViewTextBoxColumn.ReadOnly = True
        Me.ClavecicloescolarDataGridViewTextBoxColumn.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ClavecicloescolarDataGridViewTextBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'PeriodoDataGridViewTextBoxColumn
        '
        Me.PeriodoDataGridViewTextBoxColumn.DataPropertyName = "periodo"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.PeriodoDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle4
        Me.PeriodoDataGridViewTextBoxColumn.HeaderText = "Periodo"
        Me.PeriodoDataGridViewTextBoxColumn.Name = "PeriodoDataGridViewTextBoxColumn"
        Me.PeriodoDataGridViewTextBoxColumn.ReadOnly = True
        Me.PeriodoDataGridViewTextBoxColumn.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.PeriodoDataGridViewTextBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'IdprocesoDataGridViewTextBoxColumn
        '
        Me.IdprocesoDataGridViewTextBoxColumn.DataPropertyName = "id_proceso"
        Me.IdprocesoDataGridViewTextBoxColumn.HeaderText = "id_proceso"
        Me.IdprocesoDataGridViewTextBoxColumn.Name = "IdprocesoDataGridViewTextBoxColumn"
        Me.IdprocesoDataGridViewTextBoxColumn.Visible = False
        '
        'nombre
        '
        Me.nombre.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.nombre.DataPropertyName = "nombre"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.nombre.DefaultCellStyle = DataGridViewCellStyle5
        Me.nombre.HeaderText = "Proceso"
        Me.nombre.Name = "nombre"
        Me.nombre.ReadOnly = True
        Me.nombre.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.nombre.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label3.Location = New System.Drawing.Point(3, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(161, 55)
        Me.Label3.TabIndex = 28
        Me.Label3.Text = "¿ Qué desea registrar ?"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tlpAccion
        '
        Me.tlpAccion.ColumnCount = 5
        Me.tlpAccion.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpAccion.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpAccion.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpAccion.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpAccion.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpAccion.Controls.Add(Me.rbCiclo, 2, 0)
        Me.tlpAccion.Controls.Add(Me.lbEstado, 4, 0)
        Me.tlpAccion.Controls.Add(Me.Label3, 0, 0)
        Me.tlpAccion.Controls.Add(Me.rbProceso, 1, 0)
        Me.tlpAccion.Location = New System.Drawing.Point(8, 37)
        Me.tlpAccion.Name = "tlpAccion"
        Me.tlpAccion.RowCount = 1
        Me.tlpAccion.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpAccion.Size = New System.Drawing.Size(1156, 55)
        Me.tlpAccion.TabIndex = 27
        '
        'rbCiclo
        '
        Me.rbCiclo.AutoSize = True
        Me.rbCiclo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rbCiclo.Location = New System.Drawing.Point(279, 3)
        Me.rbCiclo.Margin = New System.Windows.Forms.Padding(10, 3, 10, 3)
        Me.rbCiclo.Name = "rbCiclo"
        Me.rbCiclo.Size = New System.Drawing.Size(99, 49)
        Me.rbCiclo.TabIndex = 30
        Me.rbCiclo.Text = "CicloEscolar"
        Me.rbCiclo.UseVisualStyleBackColor = True
        '
        'rbProceso
        '
        Me.rbProceso.AutoSize = True
        Me.rbProceso.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rbProceso.Location = New System.Drawing.Point(177, 3)
        Me.rbProceso.Margin = New System.Windows.Forms.Padding(10, 3, 10, 3)
        Me.rbProceso.Name = "rbProceso"
        Me.rbProceso.Size = New System.Drawing.Size(82, 49)
        Me.rbProceso.TabIndex = 29
        Me.rbProceso.Text = "Procesos"
        Me.rbProceso.UseVisualStyleBackColor = True
        '
        'TabDatos
        '
        Me.TabDatos.BackColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(231, Byte), Integer))
        Me.TabDatos.Controls.Add(Me.tab_Calendario)
        Me.TabDatos.Controls.Add(Me.tab_Procesos)
        Me.TabDatos.Location = New System.Drawing.Point(4, 0)
        Me.TabDatos.Name = "TabDatos"
        Me.TabDatos.SelectedIndex = 0
        Me.TabDatos.Size = New System.Drawing.Size(1164, 824)
        Me.TabDatos.TabIndex = 25
        '
        'tab_Calendario
        '
        Me.tab_Calendario.BackColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(231, Byte), Integer))
        Me.tab_Calendario.Controls.Add(Me.FormularioCicloControl1)
        Me.tab_Calendario.Location = New System.Drawing.Point(4, 25)
        Me.tab_Calendario.Name = "tab_Calendario"
        Me.tab_Calendario.Padding = New System.Windows.Forms.Padding(3)
        Me.tab_Calendario.Size = New System.Drawing.Size(1156, 795)
        Me.tab_Calendario.TabIndex = 0
        Me.tab_Calendario.Text = "Calendario"
        '
        'FormularioCicloControl1
        '
        Me.FormularioCicloControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FormularioCicloControl1.FechasCiclo = Nothing
        Me.FormularioCicloControl1.Location = New System.Drawing.Point(3, 3)
        Me.FormularioCicloControl1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.FormularioCicloControl1.Name = "FormularioCicloControl1"
        Me.FormularioCicloControl1.Size = New System.Drawing.Size(1150, 789)
        Me.FormularioCicloControl1.TabIndex = 3
        '
        'tab_Procesos
        '
        Me.tab_Procesos.BackColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(231, Byte), Integer))
        Me.tab_Procesos.Controls.Add(Me.FormularioProcesoControl1)
        Me.tab_Procesos.Location = New System.Drawing.Point(4, 25)
        Me.tab_Procesos.Name = "tab_Procesos"
        Me.tab_Procesos.Padding = New System.Windows.Forms.Padding(3)
        Me.tab_Procesos.Size = New System.Drawing.Size(1156, 739)
        Me.tab_Procesos.TabIndex = 1
        Me.tab_Procesos.Text = "Procesos"
        '
        'FormularioProcesoControl1
        '
        Me.FormularioProcesoControl1.AutoSize = True
        Me.FormularioProcesoControl1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.FormularioProcesoControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FormularioProcesoControl1.Location = New System.Drawing.Point(3, 3)
        Me.FormularioProcesoControl1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.FormularioProcesoControl1.Name = "FormularioProcesoControl1"
        Me.FormularioProcesoControl1.ProcesosFiltrados = False
        Me.FormularioProcesoControl1.Size = New System.Drawing.Size(1150, 733)
        Me.FormularioProcesoControl1.TabIndex = 0
        '
        'MenuStrip2
        '
        Me.MenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsm_nuevo})
        Me.MenuStrip2.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip2.Name = "MenuStrip2"
        Me.MenuStrip2.Size = New System.Drawing.Size(1187, 24)
        Me.MenuStrip2.TabIndex = 28
        Me.MenuStrip2.Text = "MenuStrip2"
        '
        'tsm_nuevo
        '
        Me.tsm_nuevo.ForeColor = System.Drawing.Color.Blue
        Me.tsm_nuevo.Name = "tsm_nuevo"
        Me.tsm_nuevo.Size = New System.Drawing.Size(54, 20)
        Me.tsm_nuevo.Text = "Nuevo"
        '
        'FCalendarioProcesos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(231, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1187, 833)
        Me.Controls.Add(Me.MenuStrip2)
        Me.Controls.Add(Me.tlpAccion)
        Me.Controls.Add(Me.TabDatos)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(1203, 915)
        Me.MinimumSize = New System.Drawing.Size(1070, 858)
        Me.Name = "FCalendarioProcesos"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = " Calendario de Procesos"
        Me.TopMost = True
        Me.tlpAccion.ResumeLayout(False)
        Me.tlpAccion.PerformLayout()
        Me.TabDatos.ResumeLayout(False)
        Me.tab_Calendario.ResumeLayout(False)
        Me.tab_Procesos.ResumeLayout(False)
        Me.tab_Procesos.PerformLayout()
        Me.MenuStrip2.ResumeLayout(False)
        Me.MenuStrip2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TipoprocesoDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IdDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FechainicialDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FechafinalDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ClavecicloescolarDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PeriodoDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IdprocesoDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nombre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lbEstado As System.Windows.Forms.Label
    Friend WithEvents TabDatos As Calendario_Procesos.TabControl3
    Friend WithEvents tab_Procesos As System.Windows.Forms.TabPage
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents tlpAccion As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tab_Calendario As System.Windows.Forms.TabPage
    Friend WithEvents FormularioCicloControl1 As Calendario_Procesos.FormularioCicloControl
    Friend WithEvents FormularioProcesoControl1 As Calendario_Procesos.FormularioProcesoControl
    Friend WithEvents rbCiclo As System.Windows.Forms.RadioButton
    Friend WithEvents rbProceso As System.Windows.Forms.RadioButton
    Friend WithEvents MenuStrip2 As System.Windows.Forms.MenuStrip
    Friend WithEvents tsm_nuevo As System.Windows.Forms.ToolStripMenuItem
End Class
