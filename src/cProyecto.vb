''' <summary>
''' Holds the program's settings as public fields, moves them to and from an INI file, and applies
''' them when the program starts. The constructor must run first: it creates the CIniArray helper
''' that LeerConfiguracion and GuardarConfiguracion use, and it builds a default file path from the
''' application folder. LeerConfiguracion fills the fields from sections such as Config, Geodesia,
''' Graficos, Ganguil, Cantara and Malla, using a built-in default text for each key, and
''' GuardarConfiguracion writes the values back to those sections. CargarConfiguracion then takes
''' the loaded file paths and geodesy positions and does several things: it loads the DXF
''' backgrounds and the grid file, sets projection values in shared variables, and draws the first
''' view. Several of its steps read settings through the shared oProyecto instance, not through Me,
''' so oProyecto is the instance that must already hold the loaded values.
''' </summary>
Public Class cProyecto

    '-----------------------------------------------------
    '----propiedades del proyecto------------------

    '--Propiedades del equipo------------------------
    ' '-------Conexiones------------
    'Tipok de Conexiones GPS1
    Private mINI As CIniArray
    ''' <summary>
    ''' Neither LeerConfiguracion nor GuardarConfiguracion reads or writes this field, so its value
    ''' comes from this initializer.
    ''' </summary>
    Public PGMversion As String = "1.0.0.0"  'Guarda la versión del programa
    Public idioma As String 'Guardar el idioma seleccionado
    Public Fichidioma As String  'Guarda el nombre del fichero traducción activo
    'Conexiones GPS
    Public GPS_mostrar As String 'Si ha de mostrarse el punto GPS
    ''' <summary>
    ''' All GPS connection settings are kept as text, including ports and baud rates.
    ''' LeerConfiguracion stores the INI text without converting it (defaults: type "0", TCP port
    ''' "20000", baud "57600", mode "Autónomo"), and GuardarConfiguracion writes it back unchanged,
    ''' so this class never parses these values.
    ''' </summary>
    Public GPS1_tipoConexion As String
    Public GPS1_IP As String
    Public GPS1_PuertoTCP As String
    Public GPS1_PuertoSerie As String
    Public GPS1_Baudios As String
    Public GPS1_modo As String
    'Tipo de Conexiones GPS2
    Public GPS2_tipoConexion As String
    ''' <summary>
    ''' The GPS2 fields mirror GPS1 with the same defaults, stored under keys ending in _GPS2.
    ''' </summary>
    Public GPS2_IP As String
    Public GPS2_PuertoTCP As String
    Public GPS2_PuertoSerie As String
    Public GPS2_Baudios As String
    Public GPS2_modo As String

    ''' <summary>
    ''' Set by the constructor to the application startup folder, and used to build archivoini.
    ''' </summary>
    Public direccionbase As String
    ''' <summary>
    ''' The path of BoatCFG.ini in the startup folder. The two INI methods take their file path as a
    ''' parameter and do not read this field themselves.
    ''' </summary>
    Public archivoini As String
    Public programa As String

    'Rutas de directorios
    Public ruta_cuadricula As String 'Ruta del archivo de cuadricula
    Public ruta_fondosDXF As String 'Ruta del archivo que guarda los ficheros dxf de fondo
    ''' <summary>
    ''' CargarConfiguracion loads the three ultimoFich_ paths at start-up. An empty value means that
    ''' file is skipped without raising the missing-file message.
    ''' </summary>
    Public ultimoFich_cuadricula As String 'Ruta del último fichero de cuadricula utilizado
    Public ultimoFich_fondosDXF1 As String 'Ruta del último fichero de fondo1 utilizado
    Public ultimoFich_fondosDXF2 As String 'Ruta del último fichero de fondo2 utilizado

    'Orientación de visión
    Public orientacion_opcion As Integer 'Cardinal, graus, sentido de la marcha
    ''' <summary>
    ''' Read with Val and written with Str, so the decimal point stays "." whatever the culture. For
    ''' example, 45.5 is saved as " 45.5" and Val reads it back as 45.5.
    ''' </summary>
    Public orientacion_valorfijo As Double 'Guarda el azimut de la vision en una orientacion fija
    Public orientacion_modalidad As Integer 'Imagen fija (centrada) o Movil (imagen se desplaza con el navio)
    Public orientacion_margen As Single 'en %,  0-99. Es entera pero se guarda como single
    'colores
    Public color_fondo As Double 'Color del fondo
    ''' <summary>
    ''' Colours are whole numbers held in Double fields. LeerConfiguracion parses them with Val, so
    ''' text that does not start with a number gives 0.
    ''' </summary>
    Public color_rejilla As Double
    Public color_GPS1 As Double
    Public color_GPS2 As Double
    Public color_cuadricula As Double

    'Cántara
    Public cantara_ancho As Double 'Almacena el ancho de la canara
    Public cantara_largo As Double 'Almacena la longitud de la canara
    Public cantara_distproa As Double
    Public color_Cantara As Double 'Almacena el color de la Cántara
    ''' <summary>
    ''' Free text, read from the Cantara section with default "Caolí" and written back unchanged.
    ''' </summary>
    Public cantara_tipoCarga As String
    'Rejilla
    Public grid_mostrar As String '0=Marcar casillas, 1=Mostrar rejilla
    ''' <summary>
    ''' These display flags are strings, not Booleans, and keep whatever case was stored (the
    ''' defaults are "False" and "true").
    ''' </summary>
    Public grid_modo As String 'si True es una rejilla calculada a partir de un intervalo fijo de la misma
    Public grid_lineasfijas As Integer 'Número de líneas horizontales que se desea mostrar
    Public grid_lineasintervalo As Integer 'Intervalo entre las líneas de la rejilla
    'Fondo1
    Public fondo1_mostrar As String 'Visibilidad de fondo1 true o false
    ''' <summary>
    ''' Read without Val, so the text is converted to Integer implicitly. Text that is not a number
    ''' raises a conversion error here, where Val would give 0.
    ''' </summary>
    Public fondo_visibilidad1 As Integer 'Selección de la tabla de visibilidad
    Public fondo_vertexto1 As String 'Si se ven o no los textos
    Public fondo_modocolor1 As String ' False=Color de las capas. True=Usar un color fijo para todas las capas
    Public color_trazofijo1 As Double 'Color de las líneas, en el caso que se usa fondo fijo para todas las layers
    'Fondo2
    Public fondo2_mostrar As String 'Visibilidad de fondo2 true o false
    Public fondo_visibilidad2 As Integer 'Selección de la tabla de visibilidad
    Public fondo_vertexto2 As String 'Si se ven o no los textos
    Public fondo_modocolor2 As String ' False=Color de las capas. True=Usar un color fijo para todas las capas
    Public color_trazofijo2 As Double 'Color de las líneas, en el caso que se usa fondo fijo para todas las layers
    'Ficheros
    Public nomDXF_1 As String   'Nombre del archivo de fondo DXF1
    Public nomDXF_2 As String   'Nombre del archivo de fondo DXF2
    Public nomASC_cuadricula As String  'Nombre del archivo de cuadricula ASC

    'Paso de tiempo
    Public paso_tiempo As Integer

    'Geodesia------------------------
    Public geo_Pais As Integer
    ''' <summary>
    ''' geo_Pais, geo_Proyeccion and geo_Datum are positions in mat_listaPaises,
    ''' mat_listaProyecciones and mat_listaDatums. They mean nothing until CargarConfiguracion has
    ''' refreshed those lists.
    ''' </summary>
    Public geo_Proyeccion As Integer
    Public geo_Datum As Integer
    Public geo_Geoide As Integer
    ''' <summary>
    ''' Both values are read with Val. geo_Constante is written with Str, so its decimal point stays
    ''' "." in the file.
    ''' </summary>
    Public geo_checkConstante As Integer
    Public geo_Constante As Double

    ''' <summary>
    ''' Unlike the positions above, these are texts compared with trimmed mattabla cells.
    ''' geo_txtPais is matched against column 1, and geo_txtDatum against column 5 joined to column
    ''' 18 with "/".
    ''' </summary>
    Public geo_txtPais As String
    Public geo_txtProyeccion As String
    Public geo_txtDatum As String

    'Propiedades del Ganguíl------------------------
    Public ganguil_Modalidad As Integer
    Public ganguil_distfrontalGPS1 As Double 'distanciada frontal respecto el GPS1
    Public ganguil_distlateralGPS1 As Double 'distancia lateral respecto el GPS1 Estribor (+) Babor (-)
    Public ganguil_distfrontalGPS2 As Double
    Public ganguil_distlateralGPS2 As Double
    Public ganguil_manga As Double
    Public ganguil_slora As Double
    ''' <summary>
    ''' Projected coordinates of the stern centre, written with Str so large values like 432167.486
    ''' keep their decimals with a "." separator.
    ''' </summary>
    Public ganguil_XcentroPopa As Double
    Public ganguil_YcentroPopa As Double
    Public color_Ganguil As Double
    Public grosorlinea_Ganguil As Integer 'Almacena el grosor de las líneas del Gánguil
    Public ganguil_CorreccionHeading As Double
    Public ganguil_decimalRumbo As Integer
    Public ganguil_decimalVelocidad As Integer
    ''' <summary>
    ''' Both INI methods use the key spelled "ganguil_medidaValocidad". Both spellings must stay
    ''' identical or saved values will no longer be found.
    ''' </summary>
    Public ganguil_medidaVelocidad As Integer
    Public grosorlinea_ganguil_orientaCelda As Integer
    Public color_ganguil_orientacelda As Double

    'Propiedades de la Malla------------------------
    Public malla_mostrar As String 'En True si ha de mostrarse la malla
    ''' <summary>
    ''' Row and column counts of the mesh, parsed with Val (defaults 10 and 20).
    ''' </summary>
    Public malla_Nfilas As Integer
    Public malla_Ncolumnas As Integer
    Public malla_largocelda As Double
    Public malla_anchocelda As Double
    Public color_malla As Double
    Public grosorlinea_malla As Integer

    ''' <summary>
    ''' Integer switches (default 1), each with its own colour and line width read from the Malla
    ''' section.
    ''' </summary>
    Public malla_RemarcarCeldaActual As Integer
    Public malla_colorRemarcarCeldaActual As Double
    Public grosorlinea_CeldaActual As Integer

    Public malla_RemarcarCeldaReplanteo As Integer
    Public malla_colorRemarcarCeldaReplanteo As Double
    Public grosorlinea_CeldaReplanteo As Integer

    ''' <summary>
    ''' The origin coordinates pass through rutpunto before Val when read, but are written without
    ''' Str.
    ''' </summary>
    Public malla_origencoordenadaX As Double
    Public malla_origencoordenadaY As Double
    ''' <summary>
    ''' When a grid file loads in CargarConfiguracion, this is replaced by the azimuth stored in
    ''' that file, so the INI value only lasts until then.
    ''' </summary>
    Public malla_origenacimut As Double

    ''' <summary>
    ''' Ten colours read one by one with Val, each with its own negative default.
    ''' </summary>
    Public color_1descargamalla As Double
    Public color_2descargamalla As Double
    Public color_3descargamalla As Double
    Public color_4descargamalla As Double
    Public color_5descargamalla As Double
    Public color_6descargamalla As Double
    Public color_7descargamalla As Double
    Public color_8descargamalla As Double
    Public color_9descargamalla As Double
    Public color_10descargamalla As Double


    '-------¿replanteando? o ¿orientando a celda?---------------------------------------
    Public replanteando As Boolean = False
    ''' <summary>
    ''' These two flags are not in the INI file, so every new instance starts with both False.
    ''' </summary>
    Public orientandoAcelda As Boolean = False

    '-------Grabación de LOG---------------------------------------
    Public ruta_ficherosLOG As String
    ''' <summary>
    ''' ultimoFich_LOG is read from and written to the Ficheros section. nomfichLOG and grabar are
    ''' not saved.
    ''' </summary>
    Public ultimoFich_LOG As String
    Public nomfichLOG As String
    Public grabar As Boolean = False

    'Status de activación del tablelayout1
    Public tablelayout1activado As Boolean = True

    'Simulacion-------------------------------
    Public Simulacion_Activada As Boolean = False
    ''' <summary>
    ''' Only the simulation file path is saved (Simulacion/ruta_ficheroSimulacion).
    ''' Simulacion_Activada starts False on each new instance.
    ''' </summary>
    Public Simulacion_Fichero As String


    '-----------------------------------------------------
    Public Sub LeerConfiguracion(ByVal iniFile As String)
        ' Holds the raw text of the three mesh origin values so rutpunto can process it before Val
        ' parses it.
        Dim v As String = ""

        '[CONFIG]------------------------
        GPS_mostrar = mINI.IniGet(iniFile, "Config", "GPS_mostrar", "true")
        GPS1_tipoConexion = mINI.IniGet(iniFile, "Config", "tipoConexion_GPS1", "0")
        GPS1_IP = mINI.IniGet(iniFile, "Config", "IP_GPS1", "")
        GPS1_PuertoTCP = mINI.IniGet(iniFile, "Config", "Port_GPS1", "20000")
        GPS1_PuertoSerie = mINI.IniGet(iniFile, "Config", "PortSerie_GPS1", "")
        GPS1_Baudios = mINI.IniGet(iniFile, "Config", "Baudios_GPS1", "57600")
        GPS1_modo = mINI.IniGet(iniFile, "Config", "Modo_GPS1", "Autónomo")
        GPS2_tipoConexion = mINI.IniGet(iniFile, "Config", "tipoConexion_GPS2", "0")
        GPS2_IP = mINI.IniGet(iniFile, "Config", "IP_GPS2", "")
        GPS2_PuertoTCP = mINI.IniGet(iniFile, "Config", "Port_GPS2", "20000")
        GPS2_PuertoSerie = mINI.IniGet(iniFile, "Config", "PortSerie_GPS2", "")
        GPS2_Baudios = mINI.IniGet(iniFile, "Config", "Baudios_GPS2", "57600")
        GPS2_modo = mINI.IniGet(iniFile, "Config", "Modo_GPS2", "Autónomo")
        programa = mINI.IniGet(iniFile, "Config", "programa", "")
        idioma = mINI.IniGet(iniFile, "Config", "idioma", "Español")
        Fichidioma = mINI.IniGet(iniFile, "Config", "Fichidioma", "ES.ini")

        'GEODESIA---------------------------
        geo_Pais = Val(mINI.IniGet(iniFile, "Geodesia", "geo_Pais", "73"))
        geo_Proyeccion = Val(mINI.IniGet(iniFile, "Geodesia", "geo_Proyeccion", "0"))
        geo_Datum = Val(mINI.IniGet(iniFile, "Geodesia", "geo_Datum", "60"))
        geo_Geoide = Val(mINI.IniGet(iniFile, "Geodesia", "geo_Geoide", "0"))
        geo_checkConstante = Val(mINI.IniGet(iniFile, "Geodesia", "geo_checkConstante", "0"))
        geo_Constante = Val(mINI.IniGet(iniFile, "Geodesia", "geo_Constante", "0"))

        ' These defaults must match the mattabla text format. For instance "31 North/" equals
        ' column 5 holding "31 North" joined to an empty column 18.
        geo_txtPais = mINI.IniGet(iniFile, "Geodesia", "geo_txtPais", "UTM")
        geo_txtProyeccion = mINI.IniGet(iniFile, "Geodesia", "geo_txtProyeccion", "Transversal Mercator")
        geo_txtDatum = mINI.IniGet(iniFile, "Geodesia", "geo_txtDatum", "31 North/")

        '[RUTAS DE ARCHIVOS]-------------------
        ruta_cuadricula = mINI.IniGet(iniFile, "Ficheros", "ruta_cuadricula", "")
        ruta_fondosDXF = mINI.IniGet(iniFile, "Ficheros", "ruta_fondosDXF", "")
        ultimoFich_cuadricula = mINI.IniGet(iniFile, "Ficheros", " ultimoFich_cuadricula", "")
        ultimoFich_fondosDXF1 = mINI.IniGet(iniFile, "Ficheros", " ultimoFich_fondosDXF1", "")
        ultimoFich_fondosDXF2 = mINI.IniGet(iniFile, "Ficheros", " ultimoFich_fondosDXF2", "")

        '[GRAFICOS]----------------------------
        '   Orientación de visión
        orientacion_opcion = mINI.IniGet(iniFile, "Graficos", "orientacion_opcion", "0")
        orientacion_valorfijo = Val(mINI.IniGet(iniFile, "Graficos", "orientacion_valorfijo", "0"))
        orientacion_modalidad = mINI.IniGet(iniFile, "Graficos", "orientacion_modalidad", "0")
        ' Stored in a Single. The default "5" means a 5 % margin.
        orientacion_margen = mINI.IniGet(iniFile, "Graficos", "orientacion_margen", "5")

        'Colores gráfico
        color_fondo = Val(mINI.IniGet(iniFile, "Graficos", "color_fondo", "-16777216"))
        color_rejilla = Val(mINI.IniGet(iniFile, "Graficos", "color_rejilla", "-16756835"))
        color_GPS1 = Val(mINI.IniGet(iniFile, "Graficos", "color_GPS1", "-16711936"))
        color_GPS2 = Val(mINI.IniGet(iniFile, "Graficos", "color_GPS2", "-256"))

        'Rejilla
        grid_mostrar = mINI.IniGet(iniFile, "Graficos", "grid_mostrar", "False")
        grid_modo = mINI.IniGet(iniFile, "Graficos", "grid_modo", "true")
        ' Implicit Integer conversion, as for the orientation values above (defaults 5 lines and
        ' an interval of 50).
        grid_lineasfijas = mINI.IniGet(iniFile, "Graficos", "grid_lineasfijas", "5")
        grid_lineasintervalo = mINI.IniGet(iniFile, "Graficos", "grid_lineasintervalo", "50")
        'Fondos
        fondo1_mostrar = mINI.IniGet(iniFile, "Graficos", "fondo1_mostrar", "true")
        ' Implicit Integer conversion with default 132 (138 for fondo 2).
        fondo_visibilidad1 = mINI.IniGet(iniFile, "Graficos", "fondo_visibilidad1 ", "132")
        fondo_vertexto1 = mINI.IniGet(iniFile, "Graficos", "fondo_vertexto1", "false")
        fondo_modocolor1 = mINI.IniGet(iniFile, "Graficos", "fondo_modocolor1", "false")
        color_trazofijo1 = Val(mINI.IniGet(iniFile, "Graficos", "color_trazofijo1", "-8323073"))
        fondo2_mostrar = mINI.IniGet(iniFile, "Graficos", "fondo2_mostrar", "false")
        fondo_visibilidad2 = mINI.IniGet(iniFile, "Graficos", "fondo_visibilidad2 ", "138")
        fondo_vertexto2 = mINI.IniGet(iniFile, "Graficos", "fondo_vertexto2", "true")
        fondo_modocolor2 = mINI.IniGet(iniFile, "Graficos", "fondo_modocolor2", "true")
        color_trazofijo2 = Val(mINI.IniGet(iniFile, "Graficos", "color_trazofijo2", "-8323073"))

        '[GRÁNGUIL]----------------------------
        ganguil_Modalidad = Val(mINI.IniGet(iniFile, "Ganguil", "ganguil_Modalidad", "3"))
        ganguil_distfrontalGPS1 = Val(mINI.IniGet(iniFile, "Ganguil", "ganguil_distfrontalGPS1", "19"))
        ganguil_distlateralGPS1 = Val(mINI.IniGet(iniFile, "Ganguil", "ganguil_distlateralGPS1", "0.5"))
        ganguil_distfrontalGPS2 = Val(mINI.IniGet(iniFile, "Ganguil", "ganguil_distfrontalGPS2", "2"))
        ganguil_distlateralGPS2 = Val(mINI.IniGet(iniFile, "Ganguil", "ganguil_distlateralGPS2", "-0.4"))
        ganguil_manga = Val(mINI.IniGet(iniFile, "Ganguil", "ganguil_manga", "20"))
        ganguil_slora = Val(mINI.IniGet(iniFile, "Ganguil", "ganguil_slora", "80"))
        ' The defaults are full projected coordinates, and Val keeps their decimals because the
        ' text uses ".".
        ganguil_XcentroPopa = Val(mINI.IniGet(iniFile, "Ganguil", "ganguil_XcentroPopa", "432167.486"))
        ganguil_YcentroPopa = Val(mINI.IniGet(iniFile, "Ganguil", "ganguil_YcentroPopa", "4585201.543"))
        color_Ganguil = Val(mINI.IniGet(iniFile, "Ganguil", "color_Ganguil", "-16744193"))
        grosorlinea_Ganguil = Val(mINI.IniGet(iniFile, "Ganguil", "grosorlinea_Ganguil", "3"))
        ganguil_CorreccionHeading = Val(mINI.IniGet(iniFile, "Ganguil", "ganguil_CorreccionHeading", "0"))
        ganguil_decimalRumbo = Val(mINI.IniGet(iniFile, "Ganguil", "ganguil_decimalRumbo", "2"))
        ganguil_decimalVelocidad = Val(mINI.IniGet(iniFile, "Ganguil", "ganguil_decimalVelocidad", "2"))
        ' The key keeps the "Valocidad" spelling that GuardarConfiguracion also writes.
        ganguil_medidaVelocidad = Val(mINI.IniGet(iniFile, "Ganguil", "ganguil_medidaValocidad", "1"))
        grosorlinea_ganguil_orientaCelda = Val(mINI.IniGet(iniFile, "Ganguil", "grosorlinea_ganguil_orientaCelda", "2"))
        color_ganguil_orientacelda = Val(mINI.IniGet(iniFile, "Ganguil", "color_ganguil_orientacelda", "-65536"))

        '[Cántara]----------------------------
        cantara_distproa = Val(mINI.IniGet(iniFile, "Cantara", "cantara_distproa", "10"))
        cantara_ancho = Val(mINI.IniGet(iniFile, "Cantara", "cantara_ancho", "18"))
        cantara_largo = Val(mINI.IniGet(iniFile, "Cantara", "cantara_largo", "60"))
        color_Cantara = Val(mINI.IniGet(iniFile, "Cantara", "color_Cantara", "-16711936"))
        cantara_tipoCarga = mINI.IniGet(iniFile, "Cantara", "cantara_tipoCarga", "Caolí")

        '[MALLA]-------------------------------------------------
        malla_mostrar = mINI.IniGet(iniFile, "Malla", "malla_mostrar", "true")
        malla_Nfilas = Val(mINI.IniGet(iniFile, "Malla", "malla_Nfilas", "10"))
        malla_Ncolumnas = Val(mINI.IniGet(iniFile, "Malla", "malla_Ncolumnas", "20"))
        malla_largocelda = Val(mINI.IniGet(iniFile, "Malla", "malla_largocelda", "20"))
        malla_anchocelda = Val(mINI.IniGet(iniFile, "Malla", "malla_anchocelda", "10"))
        color_malla = Val(mINI.IniGet(iniFile, "Malla", "color_malla", "-8323073"))
        grosorlinea_malla = Val(mINI.IniGet(iniFile, "Malla", "grosorlinea_malla", "1"))

        malla_RemarcarCeldaActual = Val(mINI.IniGet(iniFile, "Malla", "malla_RemarcarCeldaActual", "1"))
        malla_colorRemarcarCeldaActual = Val(mINI.IniGet(iniFile, "Malla", "malla_colorRemarcarCeldaActual", "-8323073"))
        grosorlinea_CeldaActual = Val(mINI.IniGet(iniFile, "Malla", "grosorlinea_CeldaActual", "4"))

        malla_RemarcarCeldaReplanteo = Val(mINI.IniGet(iniFile, "Malla", "malla_RemarcarCeldaReplanteo", "1"))
        malla_colorRemarcarCeldaReplanteo = Val(mINI.IniGet(iniFile, "Malla", "malla_colorRemarcarCeldaReplanteo", "-65536"))
        grosorlinea_CeldaReplanteo = Val(mINI.IniGet(iniFile, "Malla", "grosorlinea_CeldaReplanteo", "4"))

        ' Val stops at the first character it cannot read as part of a number. rutpunto runs on
        ' the text first, so its effect comes before parsing.
        v = mINI.IniGet(iniFile, "Malla", "malla_origencoordenadaX", "434287.74")
        rutpunto(v)
        malla_origencoordenadaX = Val(v)

        v = mINI.IniGet(iniFile, "Malla", "malla_origencoordenadaY", "4583651.556")
        rutpunto(v)
        malla_origencoordenadaY = Val(v)

        ' This azimuth is only kept if CargarConfiguracion finds no grid file that loads.
        v = mINI.IniGet(iniFile, "Malla", "malla_origenacimut", "316.357")
        rutpunto(v)
        malla_origenacimut = Val(v)

        ' Each of the ten colours uses its own key and its own default.
        color_1descargamalla = Val(mINI.IniGet(iniFile, "Malla", "color_1descargamalla", "-128"))
        color_2descargamalla = Val(mINI.IniGet(iniFile, "Malla", "color_2descargamalla", "-65536"))
        color_3descargamalla = Val(mINI.IniGet(iniFile, "Malla", "color_3descargamalla", "-32768"))
        color_4descargamalla = Val(mINI.IniGet(iniFile, "Malla", "color_4descargamalla", "-16776961"))
        color_5descargamalla = Val(mINI.IniGet(iniFile, "Malla", "color_5descargamalla", "-16744448"))
        color_6descargamalla = Val(mINI.IniGet(iniFile, "Malla", "color_6descargamalla", "-32576"))
        color_7descargamalla = Val(mINI.IniGet(iniFile, "Malla", "color_7descargamalla", "-16744256"))
        color_8descargamalla = Val(mINI.IniGet(iniFile, "Malla", "color_8descargamalla", "-65408"))
        color_9descargamalla = Val(mINI.IniGet(iniFile, "Malla", "color_9descargamalla", "-8323073"))
        color_10descargamalla = Val(mINI.IniGet(iniFile, "Malla", "color_10descargamalla", "-8355840"))

        '--------------GRABACIÓN DE LOG------------
        ruta_ficherosLOG = mINI.IniGet(iniFile, "Ficheros", "ruta_ficherosLOG", "")
        ultimoFich_LOG = mINI.IniGet(iniFile, "Ficheros", " ultimoFich_LOG", "")

        '-------------------------------------------
        '-----------------SIMULACIÓN----------------
        Simulacion_Fichero = mINI.IniGet(iniFile, "Simulacion", "ruta_ficheroSimulacion", "")
    End Sub

    ''' <summary>
    ''' Writes the fields back to the same sections LeerConfiguracion reads. Str saves a Double with
    ''' "." and a leading space when it is not negative, and Val ignores that space: 0.5 is saved as
    ''' " .5" and -0.4 as "-.4", and both read back unchanged.
    ''' </summary>
    Public Sub GuardarConfiguracion(ByVal iniFile As String)

        '[CONFIG]-----------------------------------------
        mINI.IniWrite(iniFile, "Config", "GPS_mostrar", GPS_mostrar)
        mINI.IniWrite(iniFile, "Config", "tipoConexion_GPS1", GPS1_tipoConexion)
        mINI.IniWrite(iniFile, "Config", "IP_GPS1", GPS1_IP)
        mINI.IniWrite(iniFile, "Config", "Port_GPS1", GPS1_PuertoTCP)
        mINI.IniWrite(iniFile, "Config", "PortSerie_GPS1", GPS1_PuertoSerie)
        mINI.IniWrite(iniFile, "Config", "Baudios_GPS1", GPS1_Baudios)
        mINI.IniWrite(iniFile, "Config", "Modo_GPS1", GPS1_modo)
        mINI.IniWrite(iniFile, "Config", "tipoConexion_GPS2", GPS2_tipoConexion)
        mINI.IniWrite(iniFile, "Config", "IP_GPS2", GPS2_IP)
        mINI.IniWrite(iniFile, "Config", "Port_GPS2", GPS2_PuertoTCP)
        mINI.IniWrite(iniFile, "Config", "PortSerie_GPS2", GPS2_PuertoSerie)
        mINI.IniWrite(iniFile, "Config", "Baudios_GPS2", GPS2_Baudios)
        mINI.IniWrite(iniFile, "Config", "Modo_GPS2", GPS2_modo)
        mINI.IniWrite(iniFile, "Config", "programa", programa)
        mINI.IniWrite(iniFile, "Config", "idioma", idioma)
        mINI.IniWrite(iniFile, "Config", "Fichidioma", Fichidioma)

        '[GEODESIA]----------------------------
        mINI.IniWrite(iniFile, "Geodesia", "geo_Pais", geo_Pais)
        mINI.IniWrite(iniFile, "Geodesia", "geo_Proyeccion", geo_Proyeccion)
        mINI.IniWrite(iniFile, "Geodesia", "geo_Datum", geo_Datum)
        mINI.IniWrite(iniFile, "Geodesia", "geo_Geoide", geo_Geoide)
        mINI.IniWrite(iniFile, "Geodesia", "geo_checkConstante", geo_checkConstante)
        mINI.IniWrite(iniFile, "Geodesia", "geo_Constante", Str(geo_Constante))

        mINI.IniWrite(iniFile, "Geodesia", "geo_txtPais", geo_txtPais)
        mINI.IniWrite(iniFile, "Geodesia", "geo_txtProyeccion", geo_txtProyeccion)
        mINI.IniWrite(iniFile, "Geodesia", "geo_txtDatum", geo_txtDatum)

        '[RUTAS DE ARCHIVOS]-------------------
        mINI.IniWrite(iniFile, "Ficheros", "ruta_cuadricula", ruta_cuadricula)
        mINI.IniWrite(iniFile, "Ficheros", "ruta_fondosDXF", ruta_fondosDXF)
        mINI.IniWrite(iniFile, "Ficheros", "ultimoFich_cuadricula", ultimoFich_cuadricula)
        mINI.IniWrite(iniFile, "Ficheros", "ultimoFich_fondosDXF1", ultimoFich_fondosDXF1)
        mINI.IniWrite(iniFile, "Ficheros", "ultimoFich_fondosDXF2", ultimoFich_fondosDXF2)

        '[GRAFICOS]----------------------------
        'Orientación visión
        mINI.IniWrite(iniFile, "Graficos", "orientacion_opcion", orientacion_opcion)
        mINI.IniWrite(iniFile, "Graficos", "orientacion_valorfijo", Str(orientacion_valorfijo))
        mINI.IniWrite(iniFile, "Graficos", "orientacion_modalidad", orientacion_modalidad)
        mINI.IniWrite(iniFile, "Graficos", "orientacion_margen", orientacion_margen)

        'Colores
        mINI.IniWrite(iniFile, "Graficos", "color_fondo", color_fondo)
        mINI.IniWrite(iniFile, "Graficos", "color_rejilla", color_rejilla)
        mINI.IniWrite(iniFile, "Graficos", "color_GPS1", color_GPS1)
        mINI.IniWrite(iniFile, "Graficos", "color_GPS2", color_GPS2)
        mINI.IniWrite(iniFile, "Graficos", "color_puntoGPS", color_cuadricula)
        'Rejilla y fondos
        mINI.IniWrite(iniFile, "Graficos", "grid_mostrar", grid_mostrar)
        mINI.IniWrite(iniFile, "Graficos", "grid_modo", grid_modo)
        mINI.IniWrite(iniFile, "Graficos", "grid_lineasfijas", grid_lineasfijas)
        mINI.IniWrite(iniFile, "Graficos", "grid_lineasintervalo", grid_lineasintervalo)

        mINI.IniWrite(iniFile, "Graficos", "fondo1_mostrar", fondo1_mostrar)
        mINI.IniWrite(iniFile, "Graficos", "fondo_visibilidad1", fondo_visibilidad1)
        mINI.IniWrite(iniFile, "Graficos", "fondo_vertexto1", fondo_vertexto1)
        mINI.IniWrite(iniFile, "Graficos", "fondo_modocolor1", fondo_modocolor1)
        mINI.IniWrite(iniFile, "Graficos", "color_trazofijo1", color_trazofijo1)
        mINI.IniWrite(iniFile, "Graficos", "fondo2_mostrar", fondo2_mostrar)
        mINI.IniWrite(iniFile, "Graficos", "fondo_visibilidad2", fondo_visibilidad2)
        mINI.IniWrite(iniFile, "Graficos", "fondo_vertexto2", fondo_vertexto2)
        mINI.IniWrite(iniFile, "Graficos", "fondo_modocolor2", fondo_modocolor2)
        mINI.IniWrite(iniFile, "Graficos", "color_trazofijo2", color_trazofijo2)

        '[GÁNGUIL]-----------------------------------------
        mINI.IniWrite(iniFile, "Ganguil", "ganguil_Modalidad", ganguil_Modalidad)
        ' The distances all go through Str, keeping "." decimals that Val reads back.
        mINI.IniWrite(iniFile, "Ganguil", "ganguil_distfrontalGPS1", Str(ganguil_distfrontalGPS1))
        mINI.IniWrite(iniFile, "Ganguil", "ganguil_distlateralGPS1", Str(ganguil_distlateralGPS1))
        mINI.IniWrite(iniFile, "Ganguil", "ganguil_distfrontalGPS2", Str(ganguil_distfrontalGPS2))
        mINI.IniWrite(iniFile, "Ganguil", "ganguil_distlateralGPS2", Str(ganguil_distlateralGPS2))
        mINI.IniWrite(iniFile, "Ganguil", "ganguil_manga", Str(ganguil_manga))
        mINI.IniWrite(iniFile, "Ganguil", "ganguil_slora", Str(ganguil_slora))
        mINI.IniWrite(iniFile, "Ganguil", "ganguil_XcentroPopa", Str(ganguil_XcentroPopa))
        mINI.IniWrite(iniFile, "Ganguil", "ganguil_YcentroPopa", Str(ganguil_YcentroPopa))
        mINI.IniWrite(iniFile, "Ganguil", "color_Ganguil", color_Ganguil)
        mINI.IniWrite(iniFile, "Ganguil", "grosorlinea_Ganguil", grosorlinea_Ganguil)
        mINI.IniWrite(iniFile, "Ganguil", "ganguil_CorreccionHeading", Str(ganguil_CorreccionHeading))
        mINI.IniWrite(iniFile, "Ganguil", "ganguil_decimalRumbo", Str(ganguil_decimalRumbo))
        mINI.IniWrite(iniFile, "Ganguil", "ganguil_decimalVelocidad", Str(ganguil_decimalVelocidad))
        ' This uses the same "ganguil_medidaValocidad" key spelling that LeerConfiguracion reads.
        mINI.IniWrite(iniFile, "Ganguil", "ganguil_medidaValocidad", Str(ganguil_medidaVelocidad))
        mINI.IniWrite(iniFile, "Ganguil", "grosorlinea_ganguil_orientaCelda", grosorlinea_ganguil_orientaCelda)
        mINI.IniWrite(iniFile, "Ganguil", "color_ganguil_orientacelda", color_ganguil_orientacelda)
        '[CÁNTARA]-----------------------------------------
        mINI.IniWrite(iniFile, "Cantara", "cantara_distproa", Str(cantara_distproa))
        mINI.IniWrite(iniFile, "Cantara", "cantara_ancho", Str(cantara_ancho))
        mINI.IniWrite(iniFile, "Cantara", "cantara_largo", Str(cantara_largo))
        mINI.IniWrite(iniFile, "Cantara", "color_Cantara", color_Cantara)
        mINI.IniWrite(iniFile, "Cantara", "cantara_tipoCarga", cantara_tipoCarga)
        'Malla--------------------------------------------------
        mINI.IniWrite(iniFile, "Malla", "malla_mostrar", malla_mostrar)
        mINI.IniWrite(iniFile, "Malla", "malla_Nfilas", malla_Nfilas)
        mINI.IniWrite(iniFile, "Malla", "malla_Ncolumnas", malla_Ncolumnas)
        ' Cell sizes use Str. Counts, colour and line width are passed as they are.
        mINI.IniWrite(iniFile, "Malla", "malla_largocelda", Str(malla_largocelda))
        mINI.IniWrite(iniFile, "Malla", "malla_anchocelda", Str(malla_anchocelda))
        mINI.IniWrite(iniFile, "Malla", "color_malla", color_malla)
        mINI.IniWrite(iniFile, "Malla", "grosorlinea_malla", grosorlinea_malla)

        mINI.IniWrite(iniFile, "Malla", "malla_RemarcarCeldaActual", malla_RemarcarCeldaActual)
        mINI.IniWrite(iniFile, "Malla", "malla_colorRemarcarCeldaActual", malla_colorRemarcarCeldaActual)
        mINI.IniWrite(iniFile, "Malla", "grosorlinea_CeldaActual", grosorlinea_CeldaActual)

        mINI.IniWrite(iniFile, "Malla", "malla_RemarcarCeldaReplanteo", malla_RemarcarCeldaReplanteo)
        mINI.IniWrite(iniFile, "Malla", "malla_colorRemarcarCeldaReplanteo", malla_colorRemarcarCeldaReplanteo)
        mINI.IniWrite(iniFile, "Malla", "grosorlinea_CeldaReplanteo", grosorlinea_CeldaReplanteo)

        ' Origin values are passed without Str. When they are read back, rutpunto runs on the text
        ' before Val.
        mINI.IniWrite(iniFile, "Malla", "malla_origencoordenadaX", malla_origencoordenadaX)
        mINI.IniWrite(iniFile, "Malla", "malla_origencoordenadaY", malla_origencoordenadaY)
        ' After a grid file has loaded, this holds the azimuth taken from that file, not the one
        ' first read from the INI.
        mINI.IniWrite(iniFile, "Malla", "malla_origenacimut", malla_origenacimut)

        mINI.IniWrite(iniFile, "Malla", "color_1descargamalla", color_1descargamalla)
        mINI.IniWrite(iniFile, "Malla", "color_2descargamalla", color_2descargamalla)
        mINI.IniWrite(iniFile, "Malla", "color_3descargamalla", color_3descargamalla)
        mINI.IniWrite(iniFile, "Malla", "color_4descargamalla", color_4descargamalla)
        mINI.IniWrite(iniFile, "Malla", "color_5descargamalla", color_5descargamalla)
        mINI.IniWrite(iniFile, "Malla", "color_6descargamalla", color_6descargamalla)
        mINI.IniWrite(iniFile, "Malla", "color_7descargamalla", color_7descargamalla)
        mINI.IniWrite(iniFile, "Malla", "color_8descargamalla", color_8descargamalla)
        mINI.IniWrite(iniFile, "Malla", "color_9descargamalla", color_9descargamalla)
        mINI.IniWrite(iniFile, "Malla", "color_10descargamalla", color_10descargamalla)

        '--------------GRABACIÓN DE LOG------------
        mINI.IniWrite(iniFile, "Ficheros", "ruta_ficherosLOG", ruta_ficherosLOG)
        mINI.IniWrite(iniFile, "Ficheros", "ultimoFich_LOG", ultimoFich_LOG)

        '-----------------SIMULACIÓN----------------
        mINI.IniWrite(iniFile, "Simulacion", "ruta_ficheroSimulacion", Simulacion_Fichero)
    End Sub

    ''' <summary>
    ''' Creates the INI helper before anything can read or write, because both INI methods use mINI
    ''' without checking it.
    ''' </summary>
    Public Sub New()
        mINI = New CIniArray
        ' Application.StartupPath is the folder holding the executable, so BoatCFG.ini is expected
        ' next to it.
        direccionbase = Application.StartupPath
        archivoini = direccionbase & "\BoatCFG.ini"
    End Sub

    ''' <summary>
    ''' Loads the saved background and grid files, reports any that are missing, works out
    ''' projection values from the geodesy tables, and draws the view. It depends on
    ''' LeerConfiguracion having filled the settings first.
    ''' </summary>
    Public Sub CargarConfiguracion()
        Dim errorficheros As Boolean
        Dim respuesta As Integer
        ' The same layer-name array (indices 0 to 2000) and the same totcargados counter are
        ' handed to both DXF loads.
        Dim matrizcapas(2000) As String
        Dim i As Integer
        Dim HEMI As String
        Dim codigoPais, elipsoide, validardatum1 As String
        Dim proyeccionpuntos As String
        Dim datumpuntos As String
        Dim totcargados As Integer
        Dim hemisferio As String
        Dim itotal As Integer
        Dim txtmsg2 As String

        ' Fresh moving-object and GPS instances, used only as arguments to dibuja_fondo at the
        ' end.
        Dim oMoviles = New cMoviles
        Dim oGPS1 As cEquipo
        Dim oGPS2 As cEquipo
        oGPS1 = New cEquipo
        oGPS2 = New cEquipo

        errorficheros = False

        ' All three checkboxes start disabled, and each is enabled again only when its file
        ' actually loads.
        Form1.tlp5checkCuadricula.Enabled = False
        Form1.tlp5checkFondo1.Enabled = False 'Atenuado por defecto
        Form1.tlp5checkFondo2.Enabled = False

        ' When ganguil_Modalidad is 2, rows 3 and 4 are given fixed heights of 24 and 154 pixels.
        ' Any other value gives them height 0, which hides them.
        If oProyecto.ganguil_Modalidad = 2 Then
            Form1.TableLayout1.RowStyles(3).SizeType = SizeType.Absolute
            Form1.TableLayout1.RowStyles(3).Height = 24
            Form1.TableLayout1.RowStyles(4).SizeType = SizeType.Absolute
            Form1.TableLayout1.RowStyles(4).Height = 154
        Else
            Form1.TableLayout1.RowStyles(3).SizeType = SizeType.Absolute
            Form1.TableLayout1.RowStyles(3).Height = 0
            Form1.TableLayout1.RowStyles(4).SizeType = SizeType.Absolute
            Form1.TableLayout1.RowStyles(4).Height = 0
        End If

        '--------CARGAMOS LOS FICHEROS DE FONDO--------------------------------------
        oProyecto.nomDXF_1 = ultimoFich_fondosDXF1
        oProyecto.nomDXF_2 = ultimoFich_fondosDXF2

        '--Si ultimoFich_fondosDXF1 no es nulo y el fichero DXF existe(para backups sin opcion a crearse)-----------
        If oProyecto.nomDXF_1 <> "" Then
            If Not IO.File.Exists(oProyecto.nomDXF_1) Then
                errorficheros = True
            Else
                ' The list is cleared first so that entities from an earlier load do not mix with
                ' the new file.
                alist1.Clear()
                cargar_fondoDXF_matcapas(oProyecto.nomDXF_1, alist1, totcargados, matrizcapas)

                ' The bounds go into the xminDXF1..ymaxDXF1 shared variables, and fondo1cargado
                ' records that they are valid.
                hallar_minmaxDXF(alist1, xminDXF1, yminDXF1, xmaxDXF1, ymaxDXF1) 'Hallamos el rango de coordenadas del dxf
                fondo1cargado = True
                Form1.tlp5checkFondo1.Enabled = True
                oProyecto.ultimoFich_fondosDXF1 = oProyecto.nomDXF_1
            End If
        End If
        '--Si ultimoFich_fondosDXF2 no es nulo y el fichero DXF existe(para backups sin opcion a crearse)-----------
        If oProyecto.nomDXF_2 <> "" Then
            ' Fondo 2 follows the same steps as fondo 1, using alist2, the *DXF2 bounds and
            ' fondo2cargado.
            If Not IO.File.Exists(oProyecto.nomDXF_2) Then
                errorficheros = True
            Else
                alist2.Clear()
                cargar_fondoDXF_matcapas(oProyecto.nomDXF_2, alist2, totcargados, matrizcapas)

                hallar_minmaxDXF(alist2, xminDXF2, yminDXF2, xmaxDXF2, ymaxDXF2) 'Hallamos el rango de coordenadas del dxf
                fondo2cargado = True
                Form1.tlp5checkFondo2.Enabled = True
                oProyecto.ultimoFich_fondosDXF2 = oProyecto.nomDXF_2
            End If
        End If

        '-------Cargar cuadricula---------------------------------------------
        oProyecto.nomASC_cuadricula = ultimoFich_cuadricula

        ' A grid is only attempted when a path was saved.
        If oProyecto.nomASC_cuadricula <> "" Then 'Si ultimoFich_cuadricula no es nulo(para backups sin opcion a crearse)
            ' A missing file only raises the flag. LeerMalla is still called on the same path
            ' below.
            If Not IO.File.Exists(oProyecto.nomASC_cuadricula) Then
                errorficheros = True
            End If

            ' A new cMalla replaces any earlier one before reading, so a failed read leaves an
            ' inactive object rather than the previous mesh.
            oMalla = New cMalla
            If oMalla.LeerMalla(oProyecto.nomASC_cuadricula) Then
                oMalla.m_Activa = True
                hallar_minmaxCuadricula(xmincuadricula, ymincuadricula, xmaxcuadricula, ymaxcuadricula)
                cuadriculacargado = True
                Form1.tlp5checkCuadricula.Enabled = True ' Activa la malla

                oProyecto.ultimoFich_cuadricula = oProyecto.nomASC_cuadricula

                ' The grid file's own azimuth overrides the value read from the INI file.
                oProyecto.malla_origenacimut = oMalla.m_AzOrigen
            Else
                oMalla.m_Activa = False
                cuadriculacargado = False
                Form1.tlp5checkCuadricula.Enabled = False
                ' The path is kept even when reading fails, so GuardarConfiguracion saves it and
                ' the next start tries it again.
                oProyecto.ultimoFich_cuadricula = oProyecto.nomASC_cuadricula
            End If

        End If

        ' The message texts come from leeretiqueta under cfgArchivos, so the wording follows the
        ' loaded translation.
        Dim leidoError1 As String = leeretiqueta("cfgArchivos", "frase0")
        Dim leidoError14 As String = leeretiqueta("cfgArchivos", "frase14")
        Dim leidoError15 As String = leeretiqueta("cfgArchivos", "frase15")

        'No se encontró alguno de los archivos
        If errorficheros = True Then
            ' One message covers however many of the three files were missing.
            txtmsg2 = leidoError14 & vbCrLf & leidoError15
            mensaje(txtmsg2, "A", leidoError1, respuesta)
        End If


        '--Geodesia y sistemas de proyección-----------------------------------

        elipsoide = ""
        ' Rebuilds mat_listaPaises, which geo_Pais indexes in the lines below.
        Call actualizar_ListaPaises(mat_listaPaises, itotal)  'Dispone los paises cargados del Excel en la listaPaises visible

        'Buscar código del país para ubicarnos en'Numérico
        codigoPais = ""
        ' Copies columns 13 and 14 of the first mattabla row whose code equals the selected
        ' country into LatitudPositiva and LongitudPositiva. If no row matches, both keep their
        ' previous values.
        For i = 1 To totmattabla 'Busca el código que se corresponde al país
            codigoPais = Trim(mattabla(i, 1))
            If codigoPais = Trim(mat_listaPaises(geo_Pais)) Then   'Si hay texto
                LatitudPositiva = Trim(mattabla(i, 13))
                LongitudPositiva = Trim(mattabla(i, 14))
                Exit For
            End If
        Next i

        'Buscar código del país para ubicarnos en'Numérico
        codigoPais = Trim(mat_listaPaises(geo_Pais))
        ' codigoPais is reset from the list before the projection and datum lists are rebuilt.
        ' geo_Proyeccion and geo_Datum index those new lists, so this order matters.
        Call actualizar_ListaProyecciones(mat_listaProyecciones, codigoPais, geo_Pais)
        proyeccionpuntos = Trim(mat_listaProyecciones(geo_Proyeccion))
        Call actualizar_ListaDatums(mat_listaDatums, codigoPais, proyeccionpuntos, geo_Pais)
        datumpuntos = Trim(mat_listaDatums(geo_Datum))

        ' Only 0, 1 and 2 are mapped. Any other value leaves TipoGeoide as it was.
        If geo_Geoide = 0 Then TipoGeoide = "ninguno"
        If geo_Geoide = 1 Then TipoGeoide = "EGM96"
        If geo_Geoide = 2 Then TipoGeoide = "EGM08"

        'Atencion, este no se ha cambiado con el ArrayList
        Call rut_halla_Metodo(codigoPais, proyeccionpuntos, datumpuntos)
        Call rut_buscardatos_proyectada(codigoPais, datumpuntos, tipoproyectadas, latcentragrad, latcentramin, latcentraseg, loncentragrad, loncentramin, loncentraseg, falsonorte, falsoeste, factorescala, paralelo1grad, paralelo1min, paralelo1seg, paralelo2grad, paralelo2min, paralelo2seg)
        '------------Proceso de calculo de Utm Observador------------------------------
        Call actualizar_valor_elipsoide(codigoPais, proyeccionpuntos, datumpuntos, elipsoide)
        ' Columns 2 and 3 of the matching row are parsed with Val into facElipALocal and
        ' facElipBLocal. With no match, both keep their earlier values.
        For i = 1 To totmattablaelipsoides
            If mattablaelipsoides(i, 1) = elipsoide Then
                facElipALocal = Val(mattablaelipsoides(i, 2))
                facElipBLocal = Val(mattablaelipsoides(i, 3))
                Exit For
            End If
        Next i
        ' A row matches when its trimmed code equals geo_txtPais and column 5 + "/" + column 18
        ' equals geo_txtDatum. For example, "31 North" with an empty column 18 gives "31 North/".
        For i = 1 To totmattabla         '-----------------------Buscamos proyección
            codigoPais = Trim(mattabla(i, 1))           'Estaría en listaPaises
            validardatum1 = Trim(mattabla(i, 5)) & "/" & Trim(mattabla(i, 18)) 'le2 Datum
            If codigoPais = Trim(geo_txtPais) And validardatum1 = Trim(geo_txtDatum) Then
                ' "E" gives E, and "O" or "W" both give W. Any other text in column 9 leaves
                ' OrientaEW unchanged.
                If Trim(mattabla(i, 9)) = "E" Then
                    OrientaEW = "E"
                End If
                If Trim(mattabla(i, 9)) = "O" Or Trim(mattabla(i, 9)) = "W" Then
                    OrientaEW = "W"
                End If
                ' Only the first letter of column 2 is used. Blank or "N" gives N, "S" gives S,
                ' and anything else leaves OrientaNS unchanged.
                hemisferio = Trim(mattabla(i, 2))
                If hemisferio <> "" Then
                    hemisferio = Mid(hemisferio, 1, 1)
                End If
                If hemisferio = "N" Or hemisferio = "" Then
                    OrientaNS = "N"
                End If
                If hemisferio = "S" Then
                    OrientaNS = "S"
                    Exit For
                End If
                Exit For
            End If
        Next i

        Dim LongitudCentral As Double
        ' After the loop above, codigoPais holds column 1 of the row where that loop stopped (the
        ' matching row, or the last row when none matched), and that value is passed here.
        Call busca_LongitudCentral(codigoPais, proyeccionpuntos, datumpuntos, LongitudCentral)
        ' Zone number from the central longitude. For 3 degrees, (180 + 3) / 6 = 30.5, which
        ' truncates to 30, plus 1 gives 31. For -3 degrees, 177 / 6 = 29.5, giving 29 + 1 = 30.
        HusoCentral = Math.Truncate((180 + LongitudCentral) / 6) + 1

        ' Huso1 starts equal to the central zone just computed.
        Huso1 = HusoCentral

        ' LetraHemisferio gets the first character of column 2, or "N" when that column is blank.
        ' If no row matches, LetraHemisferio keeps its previous value.
        For i = 1 To totmattabla        '----------------------Buscamos proyección fila i==> 1a1 (E ó O)------
            codigoPais = Trim(mattabla(i, 1))           'Estaría en listaPaises
            validardatum1 = Trim(mattabla(i, 5)) & "/" & Trim(mattabla(i, 18)) 'le2 Datum
            If codigoPais = Trim(geo_txtPais) And validardatum1 = Trim(geo_txtDatum) Then
                HEMI = Trim(mattabla(i, 2)) 'El hemisferio
                If HEMI <> "" Then
                    LetraHemisferio = Mid(HEMI, 1, 1)
                    Exit For
                End If
                'Vacío puede ser N
                LetraHemisferio = "N"
                Exit For
            End If
        Next i

        ' A zero scale means no view has been set up yet, so the whole extent is drawn with zoom 0
        ' and the resulting view is saved into the *ant variables.
        If escala = 0 Then
            zoom = 0 'calibramos una posición de origen
            Call dibuja_fondo(oMoviles, oGPS1, oGPS2, oGanguil, True, "tot")
            xminant = xmin
            yminant = ymin
            escalaant = escala
            increxant = increx
            increyant = increy
        Else
            'Establecemos la posición de origen guardada
            zoom = -1
            ' On later calls the saved view is restored before drawing with zoom -1, so reloading
            ' the settings keeps the user's current pan and scale.
            xmin = xminant
            ymin = yminant
            escala = escalaant
            increx = increxant
            increy = increyant
            Call dibuja_fondo(oMoviles, oGPS1, oGPS2, oGanguil, True, "tot")
        End If
    End Sub


End Class
