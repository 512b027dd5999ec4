Imports System.IO
Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Threading
Imports Npgsql

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Base de datos de pruebas, creada una vez por corrida desde el esquema del proyecto y vaciada
''' antes de cada prueba.
''' </summary>
Friend Module BaseDatos
    ''' <summary>
    ''' Server part of the connection string, with no database in it; when CALENDARIO_SERVIDOR is
    ''' set it replaces the local default as a whole, so it must carry host, port and credentials
    ''' itself.
    ''' </summary>
    Private ReadOnly Servidor As String = If(Environment.GetEnvironmentVariable("CALENDARIO_SERVIDOR"),
                                             "Host=127.0.0.1;Port=5432;Username=postgres;Password=postgres")
    ''' <summary>
    ''' Every query the tests make and the window opened by AbrirVentana use this string, and
    ''' Preparar also hands it to ConsultasSQL.
    ''' </summary>
    Friend ReadOnly Cadena As String = Servidor & ";Database=calendario_pruebas"
    ''' <summary>
    ''' Module state shared by all test classes: the database is rebuilt once per test run and only
    ''' emptied after that. Tests run one at a time because of the assembly attribute, so this flag
    ''' and the truncation never race.
    ''' </summary>
    Private _creada As Boolean

    ''' <summary>
    ''' Each test class constructor calls this, and xUnit makes a new instance per test, so it runs
    ''' before every test; the order drop, create, load schema, truncate matters because the
    ''' truncation needs the tables to exist.
    ''' </summary>
    Friend Sub Preparar()
        If Not _creada Then
            ' Drop and create go through the postgres maintenance database, because a connection
            ' can't drop or create the database it is attached to; pooling is off so these one-off
            ' connections really close.
            Ejecutar(Servidor & ";Database=postgres;Pooling=false", "DROP DATABASE IF EXISTS calendario_pruebas")
            Ejecutar(Servidor & ";Database=postgres;Pooling=false", "CREATE DATABASE calendario_pruebas")
            ' The stub script is concatenated ahead of db/schema.sql and both run as one command
            ' on the new database; Raiz finds each file by climbing up from the test binaries.
            Ejecutar(Cadena, File.ReadAllText(Raiz("stubs/operador_texto.sql")) & File.ReadAllText(Raiz("db/schema.sql")))
            ' Set only after all three statements succeed, so a failure here makes the next call
            ' start again from the drop.
            _creada = True
        End If
        ' RESTART IDENTITY resets the serial ids, which lets tests assume the first inserted
        ' calendar gets id 1; the Facultad row is put back to '015' because one test changes it.
        Ejecutar(Cadena, "TRUNCATE CalendarioProcesos, ModalidadInscripciones, CiclosEscolares, RequisitosAlumnos RESTART IDENTITY;
                          UPDATE Facultad SET id_dependencia = '015'")
        ' ConsultasSQL holds this in shared state; a test that points it elsewhere restores it,
        ' and this line resets it anyway for the next test.
        ConsultasSQL.Conexion = Cadena
    End Sub

    Friend Function Ejecutar(cadenaConexion As String, sql As String, ParamArray valores As Object()) As DataTable
        Using conexion As New NpgsqlConnection(cadenaConexion)
            conexion.Open()
            Using comando As New NpgsqlCommand(sql, conexion)
                For i = 0 To valores.Length - 1
                    comando.Parameters.AddWithValue("p" & i, valores(i))
                Next
                Dim tabla As New DataTable
                ' The reader is used for every statement, whether it is a query or not; a
                ' statement with no result set leaves the table without rows.
                tabla.Load(comando.ExecuteReader())
                Return tabla
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Ejecutar fixed to the test database; the statement may hold several commands separated by
    ''' semicolons, as Preparar and InsertarCiclo send.
    ''' </summary>
    Friend Function Consultar(sql As String, ParamArray valores As Object()) As DataTable
        Return Ejecutar(Cadena, sql, valores)
    End Function

    ''' <summary>
    ''' Registra un ciclo con sus fechas de semestre y cursos.
    ''' </summary>
    Friend Sub InsertarCiclo(ciclo As String, periodo As String, inicio As Date, fin As Date, Optional lema As String = "")
        ' One parameter set feeds both inserts. ciclo_meses is built as @p0 || '/' || @p1, so
        ' "2031-2032" and "S1" give "2031-2032/S1". The start date fills the course start and the
        ' short validity start, the end date fills every other end and vacation column, and the
        ' modality row gets a fixed 1.
        Consultar("INSERT INTO CiclosEscolares (clave_ciclo_escolar, periodo, inicio_semestre, fin_semestre, ciclo_meses, inicio_cursos,
                   fin_cursos, inicio_periodo_vacacional, fin_periodo_vacacional, lema_semestre, vigenciacorta_inicio_hoja_actividades,
                   vigenciacorta_fin_hoja_actividades, inicio_periodo_vacacional_fin_cursos, fin_periodo_vacacional_fin_cursos)
                   VALUES (@p0, @p1, @p2, @p3, @p0 || '/' || @p1, @p2, @p3, @p3, @p3, @p4, @p2, @p3, @p3, @p3);
                   INSERT INTO ModalidadInscripciones VALUES (@p0, @p1, 1)", ciclo, periodo, inicio, fin, lema)
    End Sub

    ''' <summary>
    ''' Starts from the folder of the test assembly and climbs one parent at a time until the
    ''' relative path exists there; if no ancestor has it, GetDirectoryName returns Nothing at the
    ''' root and Path.Combine throws.
    ''' </summary>
    Private Function Raiz(ruta As String) As String
        Dim carpeta = Path.GetDirectoryName(GetType(BaseDatos).Assembly.Location)
        While Not File.Exists(Path.Combine(carpeta, ruta))
            carpeta = Path.GetDirectoryName(carpeta)
        End While
        Return Path.Combine(carpeta, ruta)
    End Function
End Module

''' <summary>
''' Controles en un hilo STA, eventos de usuario y cierre de los cuadros de mensaje desde la prueba.
''' </summary>
Friend Module Ui

    ''' <summary>
    ''' WinForms controls and message boxes need a single-threaded apartment, so the action runs on
    ''' a new STA thread while the caller blocks on Join; controls created inside belong to that
    ''' thread and are disposed there.
    ''' </summary>
    Friend Sub EnHiloUI(accion As Action)
        Dim fallo As ExceptionDispatchInfo = Nothing
        Dim hilo As New Thread(Sub()
                                   Try
                                       accion()
                                   Catch ex As Exception
                                       ' An assertion failing on the worker thread would otherwise
                                       ' be lost; capturing it keeps the original stack trace.
                                       fallo = ExceptionDispatchInfo.Capture(ex)
                                   End Try
                               End Sub)
        ' The apartment state can only be set before Start.
        hilo.SetApartmentState(ApartmentState.STA)
        hilo.Start()
        hilo.Join()
        ' Rethrows on the test thread after Join, so xUnit reports the failure as if it happened
        ' in the test itself; nothing happens when the action completed.
        fallo?.Throw()
    End Sub

    ''' <summary>
    ''' La ventana principal como la abre Sub Main, ya cargada.
    ''' </summary>
    Friend Function AbrirVentana() As FCalendarioProcesos
        ' Must run on the EnHiloUI thread; DoEvents processes Load and the other pending messages
        ' so the controls are filled before the test reads them.
        Dim ventana As New FCalendarioProcesos(BaseDatos.Cadena)
        ventana.Show()
        Application.DoEvents()
        Return ventana
    End Function

    ''' <summary>
    ''' Lanza el evento protegido del control, como lo haría el usuario.
    ''' </summary>
    Friend Sub Disparar(control As Control, metodo As String, e As EventArgs)
        ' Looks up the non-public instance method by name, with exactly the runtime type of e as
        ' its one parameter: OnCellClick is found through DataGridViewCellEventArgs and OnClick
        ' through EventArgs. A name that doesn't match gives Nothing, and Invoke then fails with
        ' NullReferenceException. DoEvents afterward runs whatever the handlers queued.
        control.GetType().GetMethod(metodo, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {e.GetType()}, Nothing).Invoke(control, {e})
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Elige la opción cuyo texto o valor es el dado.
    ''' </summary>
    Friend Sub Elegir(combo As ComboBox, texto As String)
        ' Every item must be an Opcion, and an item matches on either its shown text or its value.
        ' FindIndex returns -1 when nothing matches, which clears the selection. Setting
        ' SelectedIndex from code doesn't raise SelectionChangeCommitted, so the next line raises
        ' it as a user's choice would.
        combo.SelectedIndex = combo.Items.Cast(Of Opcion)().ToList().FindIndex(Function(o) o.Mostrar = texto OrElse o.Valor = texto)
        Disparar(combo, "OnSelectionChangeCommitted", EventArgs.Empty)
    End Sub

    Friend Sub ClicFila(dgv As DataGridView, fila As Integer)
        ' Clicks column 0 of the given row index.
        Disparar(dgv, "OnCellClick", New DataGridViewCellEventArgs(0, fila))
    End Sub

    Friend Sub Clic(boton As Button)
        Disparar(boton, "OnClick", EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Los controles visibles dentro del dado cuya ventana de X no está mapeada (Hwnd de Mono).
    ''' </summary>
    Friend Function SinMostrar(control As Control) As IEnumerable(Of String)
        ' Reads the private mapped flag of the internal Hwnd object behind each control's handle;
        ' reading Handle creates the handle if it doesn't exist yet.
        Dim hwnd = GetType(Control).Assembly.GetType("System.Windows.Forms.Hwnd")
        Dim mapeado = Function(c As Control) CBool(hwnd.GetField("mapped", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(
            hwnd.GetMethod("ObjectFromHandle", BindingFlags.Public Or BindingFlags.Static).Invoke(Nothing, {c.Handle})))
        ' Only visible children are walked, depth first. A mapped child contributes just its
        ' unmapped descendants, and an unmapped one contributes its own name followed by theirs.
        Return control.Controls.Cast(Of Control)().Where(Function(c) c.Visible).
            SelectMany(Function(c) If(mapeado(c), SinMostrar(c), {c.Name}.Concat(SinMostrar(c)))).ToList()
    End Function
End Module

''' <summary>
''' Cierra cada cuadro de mensaje que se abra mientras exista, y guarda su título y su texto.
''' Las preguntas se responden con Respuesta.
''' </summary>
Friend Class Dialogos
    Implements IDisposable

    ''' <summary>
    ''' Titles and texts are appended in the order the boxes were seen; file dialogs add only a
    ''' title, so the two lists fall out of step once one appears.
    ''' </summary>
    Friend ReadOnly Titulos As New List(Of String)
    Friend ReadOnly Textos As New List(Of String)
    ''' <summary>
    ''' Only used for Yes/No boxes: No clicks No, and any other value clicks Yes.
    ''' </summary>
    Friend Respuesta As DialogResult = DialogResult.Yes
    ''' <summary>
    ''' Ruta que se escribe en el diálogo de abrir archivo.
    ''' </summary>
    Friend Archivo As String
    ''' <summary>
    ''' A WinForms timer ticks on the thread that created it, and only while that thread pumps
    ''' messages, as in the modal loop of MessageBox.Show or a file dialog, or during DoEvents. So
    ''' Dialogos has to be created on the EnHiloUI thread.
    ''' </summary>
    Private WithEvents _reloj As New Windows.Forms.Timer With {.Interval = 20}

    ''' <summary>
    ''' Boxes are handled from construction until Dispose.
    ''' </summary>
    Friend Sub New()
        _reloj.Start()
    End Sub

    Private Sub Revisar(sender As Object, e As EventArgs) Handles _reloj.Tick
        ' The open forms are copied to a list first because closing a box changes
        ' Application.OpenForms while it is being walked; the box is recognised by the type name
        ' MessageBoxForm, and its text is read from a private field.
        For Each caja In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.GetType().Name = "MessageBoxForm" AndAlso f.Visible).ToList()
            Titulos.Add(caja.Text)
            Textos.Add(CStr(caja.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(caja)))
            ' Una pregunta (Sí/No) se responde con Respuesta; un aviso se acepta.
            Dim pregunta = CType(caja.GetType().GetField("msgbox_buttons", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(caja), MessageBoxButtons) = MessageBoxButtons.YesNo
            ' YesNo with Respuesta No gives NoClick, YesNo with Yes gives YesClick, and an OK-only
            ' notice gives OkClick.
            Dim boton = If(Not pregunta, "OkClick", If(Respuesta = DialogResult.No, "NoClick", "YesClick"))
            ' Calling the private button handler closes the box, which ends its modal loop and
            ' returns that answer to the code that called MessageBox.Show.
            caja.GetType().GetMethod(boton, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(caja, {caja, EventArgs.Empty})
        Next
        ' For open-file dialogs, the path in Archivo is typed into the first editable ComboBox of
        ' exactly that type, and then the button labelled Open is clicked; First throws if the
        ' dialog lacks either control.
        For Each dialogo In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.GetType().Name = "DialogForm" AndAlso f.Visible).ToList()
            Titulos.Add(dialogo.Text)
            Dim controles = Descendientes(dialogo).ToList()
            controles.OfType(Of ComboBox)().First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown).Text = Archivo
            controles.OfType(Of Button)().First(Function(b) b.Text = "Open").PerformClick()
        Next
    End Sub

    ''' <summary>
    ''' Depth first, with each control yielded before its own children.
    ''' </summary>
    Private Shared Iterator Function Descendientes(control As Control) As IEnumerable(Of Control)
        For Each hijo As Control In control.Controls
            Yield hijo
            For Each nieto In Descendientes(hijo)
                Yield nieto
            Next
        Next
    End Function

    ''' <summary>
    ''' Title of the last box handled, or Nothing when none has appeared; tests compare it with the
    ''' expected notice title.
    ''' </summary>
    Friend ReadOnly Property Ultimo As String
        Get
            Return Titulos.LastOrDefault()
        End Get
    End Property

    ''' <summary>
    ''' Stops the timer; boxes opened after this stay open.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        _reloj.Dispose()
    End Sub
End Class

''' <summary>
''' Escribe un .xlsx mínimo con los valores en la primera columna de la primera hoja.
''' </summary>
Friend Module ExcelPrueba
    Private Const HOJA As String = "http://schemas.openxmlformats.org/spreadsheetml/2006/main"
    Private Const RELACIONES As String = "http://schemas.openxmlformats.org/package/2006/relationships"
    Private Const TIPO As String = "http://schemas.openxmlformats.org/officeDocument/2006/relationships/"

    ''' <summary>
    ''' Each value becomes its own row in column A as an inline string, so no shared-strings part is
    ''' needed: Crear("Clave Unica", "A001") gives A1 = Clave Unica and A2 = A001. The file gets a
    ''' new GUID name in the temp folder.
    ''' </summary>
    Friend Function Crear(ParamArray valores As String()) As String
        Dim ruta = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".xlsx")
        Dim filas = String.Concat(valores.Select(Function(v, i) $"<row r=""{i + 1}""><c r=""A{i + 1}"" t=""inlineStr""><is><t>{v}</t></is></c></row>"))
        ' Disposing the archive writes the zip directory and closes the file, so the path can only
        ' be read after this block ends.
        Using zip As New Compression.ZipArchive(File.Create(ruta), Compression.ZipArchiveMode.Create)
            ' Declares content types for the workbook and the one worksheet; together with the two
            ' relationship parts below, this is what a reader follows to reach sheet1.
            Escribir(zip, "[Content_Types].xml", "<Types xmlns=""http://schemas.openxmlformats.org/package/2006/content-types""><Default Extension=""rels"" ContentType=""application/vnd.openxmlformats-package.relationships+xml""/><Default Extension=""xml"" ContentType=""application/xml""/><Override PartName=""/xl/workbook.xml"" ContentType=""application/vnd.openxmlformats-officedocument.spreadsheetml.sheet.main+xml""/><Override PartName=""/xl/worksheets/sheet1.xml"" ContentType=""application/vnd.openxmlformats-officedocument.spreadsheetml.worksheet+xml""/></Types>")
            Escribir(zip, "_rels/.rels", $"<Relationships xmlns=""{RELACIONES}""><Relationship Id=""rId1"" Type=""{TIPO}officeDocument"" Target=""xl/workbook.xml""/></Relationships>")
            Escribir(zip, "xl/workbook.xml", $"<workbook xmlns=""{HOJA}"" xmlns:r=""http://schemas.openxmlformats.org/officeDocument/2006/relationships""><sheets><sheet name=""Hoja1"" sheetId=""1"" r:id=""rId1""/></sheets></workbook>")
            ' rId1 here must match the r:id given to Hoja1 in workbook.xml.
            Escribir(zip, "xl/_rels/workbook.xml.rels", $"<Relationships xmlns=""{RELACIONES}""><Relationship Id=""rId1"" Type=""{TIPO}worksheet"" Target=""worksheets/sheet1.xml""/></Relationships>")
            Escribir(zip, "xl/worksheets/sheet1.xml", $"<worksheet xmlns=""{HOJA}""><sheetData>{filas}</sheetData></worksheet>")
        End Using
        Return ruta
    End Function

    ''' <summary>
    ''' Disposing the writer flushes and closes the entry, which Create mode needs before the next
    ''' entry can be opened.
    ''' </summary>
    Private Sub Escribir(zip As Compression.ZipArchive, nombre As String, contenido As String)
        Using escritor As New StreamWriter(zip.CreateEntry(nombre).Open())
            escritor.Write(contenido)
        End Using
    End Sub
End Module
