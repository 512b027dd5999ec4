' Shared enumerations and three-digit string codes used across the program. ID_TIPOS_PROCESOS and
' ID_PROCESOS tag their members with Description attributes. The GetDescription extension reads
' those attributes to produce display text for any enum value. For members without the attribute,
' it falls back to the member name. Every member is declared at module level, so other code can
' use it without qualifying the module name.
Imports System.ComponentModel
Imports System.Reflection

Public Module EnumsGlobales


    ''' <summary>
    ''' Members take implicit values 0 to 4 in declaration order, so inserting a member before the
    ''' end shifts the numeric value of every later member.
    ''' </summary>
    Public Enum SELECTOR
        SEMESTRE
        CURSO
        VIGENCIA
        VACACIONES_ADMIN
        VACACIONES_ALUM
    End Enum

    'ENUMERACIÓN DE LAS REPETICIONES DE LOS PROCESOS
    Public Enum REPETICION_PROC
        ''' <summary>
        ''' Implicit values are SIN_LIMITE 0, UNICO 1, MENSUAL 2.
        ''' </summary>
        SIN_LIMITE
        UNICO
        MENSUAL
    End Enum

    ''' <summary>
    ''' DESCONOCIDO is 0, so an EDO_SISTEMA variable that was never assigned reads as DESCONOCIDO.
    ''' </summary>
    Public Enum EDO_SISTEMA
        DESCONOCIDO
        MODIFICAR
        NUEVO
        LECTURA
        CONSULTA
    End Enum

    ''' <summary>
    ''' Numbering starts at 1, so the default value 0 of a LIMITE variable matches no member.
    ''' </summary>
    Public Enum LIMITE
        INICIO = 1
        FIN = 2
    End Enum

    Public Enum INICIO_SEMESTRE
        NORMAL
        PREINSCRIPCION
    End Enum

    ''' <summary>
    ''' Implicit numbering continues from the previous member, so CICLOS is 0 and PROCESO is 1. An
    ''' unassigned MODOPANTALLA variable therefore reads as CICLOS, not DESCONOCIDO.
    ''' </summary>
    Public Enum MODOPANTALLA
        DESCONOCIDO = -1
        CICLOS
        PROCESO
    End Enum

    ''' <summary>
    ''' Values are explicit and not contiguous: 24, 33, 35 and 36 have no member.
    ''' FECHAS_SOLICITUDES_AUTORIZACION (37) is declared before ENTREVISTA_TUTORIA (34), so
    ''' declaration order is not numeric order. Reordering lines here never changes a value.
    ''' </summary>
    Public Enum ID_TIPOS_PROCESOS

        <Description("Desconocido")>
        DESCONOCIDO = -1

        <Description("Altas")>
        ALTAS = 1

        <Description("Bajas")>
        BAJAS = 2

        <Description("Pagos")>
        PAGOS = 3

        <Description("Solicitudes y pagos")>
        SOLICITUDES_EXAMENES = 4

        <Description("Normales")>
        NORMALES = 5

        <Description("Aplicación")>
        APLICACION = 6

        <Description("Autorización")>
        AUTORIZACION = 7

        <Description("Visualización")>
        VISUALIZACION = 8

        <Description("Hoja de inscripción")>
        HOJA_INSCRIPCION = 9

        <Description("Solicitudes extemporáneas")>
        SOLICITUD_EXTEMPORANEAS = 10

        <Description("Solicitudes extraordinarias")>
        SOLICITUD_EXTRAORDINARIAS = 11

        <Description("Servicio social selección de plaza")>
        SERVICIO_SOCIAL_SELECCION_PLAZA = 12

        <Description("Impresión de listas de asistencia")>
        IMPRESION_LISTAS_ASISTENCIA = 13

        <Description("Parcial 1")>
        PARCIAL1 = 14

        <Description("Parcial 2")>
        PARCIAL2 = 15

        <Description("Parcial 3")>
        PARCIAL3 = 16

        <Description("Parcial 4")>
        PARCIAL4 = 17

        <Description("Parcial 5")>
        PARCIAL5 = 18

        <Description("Parcial 6")>
        PARCIAL6 = 19

        <Description("Parcial 7")>
        PARCIAL7 = 20

        <Description("Parcial 8")>
        PARCIAL8 = 21

        <Description("Parcial 9")>
        PARCIAL9 = 22

        <Description("Parcial 10")>
        PARCIAL10 = 23

        <Description("Parcial ordinario")>
        PARCIAL_ORDINARIO = 25

        <Description("Parcial extraordinario")>
        PARCIAL_EXTRAORDINARIO = 26

        <Description("Examen Ordinario")>
        ORDINARIO = 27

        <Description("Exámen Extraordinario")>
        EXTRA = 28

        <Description("Exámen a Título")>
        TITULO = 29

        <Description("Examen de Regularización")>
        REGU = 30

        <Description("Servicio social solicitud de plaza")>
        SERVICIO_SOCIAL_SOLICITUD_PLAZA = 31


        <Description("Impresión de hojas de actividades")>
        IMPRESION_HOJAS_ACTIVIDADES = 32

        <Description("Fechas de solicitudes de autorización")>
        FECHAS_SOLICITUDES_AUTORIZACION = 37

        <Description("Entrevista de tutoría")>
        ENTREVISTA_TUTORIA = 34

        <Description("Contáctanos")>
        CONTACTANOS = 38

        <Description("Altas y bajas DUI")>
        ALTAS_BAJAS_DUI = 39

        <Description("Definición de estatus del alumno")>
        DEFINICION_ESTATUS_ALUMNO = 40

    End Enum

    ''' <summary>
    ''' POR_ASIGNAR is 0, the default of an unassigned variable. Values 5 and 14 have no member.
    ''' </summary>
    Public Enum ID_PROCESOS
        <Description("Proceso desconocido")>
        DESCONOCIDO = -1

        <Description("Por asignar")>
        POR_ASIGNAR = 0
        'datos generales
        <Description("Inscripciones")>
        INSCRIPCIONESS = 1
        <Description("Pre inscripciones")>
        PRE_INSCRIPCIONESS = 2
        <Description("Regularizaciones")>
        REGULARIZACIONES = 3
        <Description("Títulos")>
        TITULOS = 4
        <Description("Servicio social")>
        SERVICIO_SOCIAL = 6
        <Description("Listas de asistencia de profesores")>
        LISTAS_ASISTENCIAS_PROFESORES = 7
        <Description("Captura de calificaciones parciales")>
        CAPTURA_CALIF_PARCIALES = 8
        <Description("Captura de calificaciones finales")>
        CAPTURA_CALIF_FINALES = 9
        <Description("Programación de calificaciones parciales")>
        PROGRAMACION_CALIF_PARCIALES = 10
        <Description("Programación de calificaciones finales")>
        PROGRAMACION_CALIF_FINALES = 11
        <Description("Insertar ciclos escolares")>
        INSERTAR_CICLOS_ESC = 12
        <Description("Impresión de hoja de actividades")>
        IMPRESION_HOJA_ACTIVIDADES = 13
        'vida estudiantil
        <Description("Tutorías")>
        TUTORIAS = 15
        <Description("Preinscripciones de posgrado")>
        PREINSCRIPCIONES_POSGRADO = 16
        <Description("Inscripciones de posgrado")>
        INSCRIPCIONES_POSGRADO = 17
        'SOLICITUD DE ATORIZACIONES
        <Description("Solicitud de autorizaciones")>
        SOLICITUD_AUTORIZACIONES = 18

        <Description("Mensajes y avisos")>
        MENSAJES_Y_AVISOS = 19

        <Description("Definición de estatus del alumno")>
        DEFINICION_ESTATUS_ALUMNO = 20

    End Enum

    'MODALIDADES
    Public Enum MODALIDAD
        ''' <summary>
        ''' Values are explicit, and 0 names no member.
        ''' </summary>
        ANUAL = 1
        CUATRIMESTRAL = 3
        SEMESTRAL = 6
    End Enum

    'DESCRIPCION  DE ENUM
    <Runtime.CompilerServices.Extension()>
    Public Function GetDescription([value] As [Enum]) As String
        ' For a declared member, ToString yields its name, such as "TUTORIAS" for
        ' ID_PROCESOS.TUTORIAS. That name then locates the public static field declaring the
        ' member. The lookup relies on the value being one of the declared members.
        Dim fieldInfo As FieldInfo = [value].[GetType]().GetField([value].ToString())
        ' Passing False skips inherited attributes. Filtering by DescriptionAttribute lets the
        ' result be cast to that array type.
        Dim attributes As DescriptionAttribute() = DirectCast(fieldInfo.GetCustomAttributes(GetType(DescriptionAttribute), False), DescriptionAttribute())
        ' For example, ID_TIPOS_PROCESOS.PAGOS has the attribute, so "Pagos" is returned.
        ' SELECTOR.CURSO has none, so the empty array falls through to the member name.
        If attributes IsNot Nothing AndAlso attributes.Length > 0 Then
            Return attributes(0).Description
        Else
            ' Without a Description attribute, callers get the identifier text, such as
            ' "VACACIONES_ALUM", underscores included.
            Return [value].ToString()
        End If
    End Function


    ''' <summary>
    ''' FECHA is 0, MIN 1, MAX 2, all explicit.
    ''' </summary>
    Public Enum RANGO
        FECHA = 0
        MIN = 1
        MAX = 2
    End Enum

    'UNIDADES ACADEMICAS
    Public Const MEDICINA As String = "009"
    ''' <summary>
    ''' The codes are kept as strings so their leading zeros survive. "009" stays distinct from "9"
    ''' when compared or concatenated, which a numeric type would not preserve.
    ''' </summary>
    Public Const ENFERMERIA As String = "010"
    Public Const ESTOMA As String = "011"
    Public Const HABITAT As String = "015"
    Public Const CONTADURIA As String = "018"
    Public Const ECONOMIA As String = "019"
    Public Const DERECHO As String = "020"
    Public Const PSICOLOGIA As String = "021"
    Public Const CI As String = "081"
    Public Const FEPZH As String = "092"
    Public Const UAMRA As String = "795"
    Public Const CARHS As String = "824"

End Module
