''' <summary>
''' Operaciones comunes sobre los controles de la interfaz.
''' </summary>
Public Module ManejoIntefaz

    Private Const TEXTO_SIN_SELECCION As String = "-- Seleccione --"

#Region "COMBOBOX"

    ''' <summary>
    ''' Llena el ComboBox con una opción por fila, encabezadas por la opción sin selección.
    ''' </summary>
    Public Sub LlenarCombobox(ByVal combo As ComboBox, ByVal campoValor As String, ByVal campoMostrar As String, ByVal tabla As DataTable)
        Dim opciones As New List(Of Opcion) From {New Opcion(Nothing, TEXTO_SIN_SELECCION, True)}
        If tabla IsNot Nothing Then
            opciones.AddRange(From fila As DataRow In tabla.Rows Select New Opcion(fila(campoValor).ToString(), fila(campoMostrar).ToString()))
        End If
        combo.DataSource = Nothing
        combo.DisplayMember = "Mostrar"
        combo.ValueMember = "Valor"
        combo.DataSource = opciones
    End Sub

    ''' <summary>
    ''' Llena el ComboBox secundario con lo que da obtenerDatos para el valor elegido en el primario;
    ''' sin elección en el primario solo queda la opción sin selección.
    ''' </summary>
    Public Sub LlenarComboboxSecundario(ByVal secundario As ComboBox, ByVal primario As ComboBox, ByVal campoValor As String, ByVal campoMostrar As String,
                                        ByVal obtenerDatos As Func(Of Object, DataTable))
        Dim opcion = TryCast(primario.SelectedItem, Opcion)
        Dim tabla As DataTable = If(opcion Is Nothing OrElse opcion.SinSeleccion, Nothing, obtenerDatos(opcion.Valor))
        LlenarCombobox(secundario, campoValor, campoMostrar, tabla)
    End Sub

    Public Sub ReiniciarSeleccionComboboxes(ByVal ParamArray combos As ComboBox())
        For Each combo In combos
            If combo.Items.Count > 0 Then combo.SelectedIndex = 0
        Next
    End Sub

    Public Sub VaciarCombobox(ByVal combo As ComboBox)
        combo.DataSource = Nothing
        combo.Items.Clear()
    End Sub

#End Region

#Region "LIMPIEZA"

    Public Sub LimpiarTextoControles(ByVal ParamArray controles As Control())
        For Each control In controles
            control.Text = String.Empty
        Next
    End Sub

    Public Sub LimpiarCheckboxes(ByVal ParamArray casillas As CheckBox())
        For Each casilla In casillas
            casilla.Checked = False
        Next
    End Sub

    Public Sub LimpiarRadiobutton(ByVal ParamArray botones As RadioButton())
        For Each boton In botones
            boton.Checked = False
        Next
    End Sub

    ''' <summary>
    ''' Quita los límites y la marca, y deja la fecha de hoy, para que el selector acepte la fecha y
    ''' los límites que se le den después.
    ''' </summary>
    Public Sub LimpiarDateTimePickers(ByVal ParamArray selectores As DateTimePicker())
        For Each selector In selectores
            selector.MinDate = DateTimePicker.MinimumDateTime
            selector.MaxDate = DateTimePicker.MaximumDateTime
            selector.Value = Date.Today
            selector.Checked = False
        Next
    End Sub

    Public Sub LimpiarMonthCalendar(ByVal ParamArray calendarios As MonthCalendar())
        For Each calendario In calendarios
            calendario.SetDate(Date.Today)
        Next
    End Sub

    ''' <summary>
    ''' Sin columnas ni columnas automáticas: las que se agreguen después muestran la tabla enlazada.
    ''' </summary>
    Public Sub LimpiarDGV(ByVal dgv As DataGridView)
        dgv.AutoGenerateColumns = False
        dgv.Columns.Clear()
    End Sub

#End Region

#Region "CONTROLES"

    Public Sub HabilitarControles(ByVal habilitar As Boolean, ByVal ParamArray controles As Control())
        For Each control In controles
            control.Enabled = habilitar
        Next
    End Sub

    Public Sub MostrarControl(ByVal mostrar As Boolean, ByVal ParamArray controles As Control())
        For Each control In controles
            control.Visible = mostrar
        Next
    End Sub

    Public Sub CambiarAlturaControl(ByVal altura As Single, ByVal control As Control)
        ' Mono deja sin mostrar el contenido que se quedó sin altura al plegarse si recupera su tamaño
        ' antes de desplegarse; pasar por otra altura lo vuelve a mostrar.
        control.Height = CInt(altura) - 1
        control.Height = CInt(altura)
    End Sub

    Public Sub InicializarNumericUpDown(ByVal valor As Decimal, ByVal selector As NumericUpDown)
        selector.Value = valor
    End Sub

    ''' <summary>
    ''' Muestra las pestañas y elige la del índice; -1 (MODOPANTALLA.DESCONOCIDO) no elige ninguna.
    ''' </summary>
    Public Sub ActivaTabxIndice(ByVal pestanas As TabControl, ByVal indice As Short)
        pestanas.Visible = True
        ' Mono no oculta la página que estaba elegida al pasar a -1; elegirla de nuevo y dejarla la oculta.
        For i As Integer = 0 To pestanas.TabCount - 1
            If i <> indice AndAlso pestanas.TabPages(i).Visible Then pestanas.SelectedIndex = i
        Next
        pestanas.SelectedIndex = indice
    End Sub

    ''' <summary>
    ''' Muestra el estado del sistema con su color.
    ''' </summary>
    Public Sub AsignarColorLabel(ByVal etiqueta As Label, ByVal estado As Estado)
        etiqueta.Text = If(estado.Id = EnumsGlobales.EDO_SISTEMA.DESCONOCIDO, String.Empty, estado.Id.ToString())
        Select Case estado.Id
            Case EnumsGlobales.EDO_SISTEMA.NUEVO
                etiqueta.BackColor = Color.LightGreen
            Case EnumsGlobales.EDO_SISTEMA.MODIFICAR
                etiqueta.BackColor = Color.Gold
            Case EnumsGlobales.EDO_SISTEMA.LECTURA, EnumsGlobales.EDO_SISTEMA.CONSULTA
                etiqueta.BackColor = Color.LightGray
            Case Else
                etiqueta.BackColor = Color.White
        End Select
    End Sub

    ''' <summary>
    ''' Columna de texto de solo lectura enlazada al campo de la tabla.
    ''' </summary>
    Public Function CrearColumnaTexto(ByVal campo As String, ByVal encabezado As String, ByVal config As ConfigColumna) As DataGridViewTextBoxColumn
        Dim columna As New DataGridViewTextBoxColumn With {.Name = campo, .DataPropertyName = campo, .HeaderText = encabezado, .ReadOnly = True}
        columna.SortMode = If(config.Sorteable, DataGridViewColumnSortMode.Automatic, DataGridViewColumnSortMode.NotSortable)
        columna.AutoSizeMode = If(config.AnchoAjustado, DataGridViewAutoSizeColumnMode.AllCells, DataGridViewAutoSizeColumnMode.Fill)
        If config.Centrado Then columna.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Return columna
    End Function

#End Region

End Module
