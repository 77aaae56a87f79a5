''' <summary>
''' Objects and values shared by the main window, the dialogs and the drawing routines.
''' </summary>
Module Modul_variables

    Public oProyecto As cProyecto
    Public oMalla As cMalla
    Public oGanguil As cGanguil

    ' Fixed limits of the view, in projected coordinates.
    Public xminfijo As Double
    Public xmaxfijo As Double
    Public yminfijo As Double
    Public ymaxfijo As Double

    ' True while a grid is being placed with the mouse on the plan.
    Public Malla_activaDefinicionGrafica As Boolean

    '--Geodesia---------------------------------
    Public TipoGeoide As String = "ninguno"
    ' Projection table, rows 1 to totmattabla, and ellipsoid table, rows 1 to totmattablaelipsoides.
    Public mattabla(,) As String
    Public totmattabla As Integer
    Public mattablaelipsoides(,) As String
    Public totmattablaelipsoides As Integer
    ' Lists shown in the geodesy dialog, from index 0.
    Public mat_listaPaises() As String
    Public mat_listaProyecciones() As String
    Public mat_listaDatums() As String

    Public LetraHemisferio As String
    Public Huso1 As Integer
    Public HusoCentral As Integer
    Public OrientaEW As String
    Public OrientaNS As String
    Public LatitudPositiva As String
    Public LongitudPositiva As String

    ' Parameters of the active projection.
    Public tipoproyectadas As String
    Public facElipALocal As Double
    Public facElipBLocal As Double
    Public factorescala As Double
    Public falsoeste As Double
    Public falsonorte As Double
    Public latcentragrad, latcentramin, latcentraseg As Double
    Public loncentragrad, loncentramin, loncentraseg As Double
    Public paralelo1grad, paralelo1min, paralelo1seg As Double
    Public paralelo2grad, paralelo2min, paralelo2seg As Double

End Module
