''' <summary>
''' Parses and buffers the latest NMEA sentences of each supported kind (GGA, VTG, GST, HDT and the
''' proprietary PTNL VGK). The caller passes one complete sentence to descomponer_enseñar_Datos. It
''' verifies the XOR checksum, splits the sentence at commas into a local array, and copies the
''' fields of the recognised type into that type's private strings through the public properties. It
''' also stores the raw sentence and a Unix timestamp of when the sentence was accepted. Each type
''' owns its own group of fields, and GN talkers share the GP group, so a new sentence overwrites
''' only its own group while the others keep their last values. Every field is kept as unconverted
''' text, and readers can compare the Time_Stamp_* values to judge how fresh each group is.
''' </summary>
Public Class ClaseBufferDevice

    Private DatosDisponibles As Boolean

    ''' <summary>
    ''' Seconds since the Unix epoch, with a fractional part, taken when the last sentence of each
    ''' type passed the checksum. The value stays 0 until then, so 0 means that type has not been
    ''' accepted yet.
    ''' </summary>
    Private TimeStamp_GGA As Double = 0
    Private TimeStamp_VTG As Double = 0
    Private TimeStamp_GST As Double = 0
    Private TimeStamp_HDT As Double = 0
    Private TimeStamp_VGK As Double = 0

    ''' <summary>
    ''' Whole sentence as received, including the '*' and checksum digits. It is written by the
    ''' parser or directly through the matching *_Str setter.
    ''' </summary>
    Private RAW_GGA As String
    Private RAW_VTG As String
    Private RAW_GST As String
    Private RAW_HDT As String
    Private RAW_VGK As String

    Dim TiempoGGA As Double
    ''' <summary>
    ''' Field buffers for each sentence type. The parser fills them by position from the split
    ''' array, so each holds the text of one comma-separated field: "" for an empty field, Nothing
    ''' for a position the sentence did not reach, and "*" plus the hex digits for the checksum
    ''' entries.
    ''' </summary>
    Dim MessageGGA As String
    Dim UTCGGA As String
    Dim LatitudGGA As String
    Dim direcLatitudGGA As String
    Dim LongitudGGA As String
    Dim direcLongitudGGA As String
    Dim calidadGGA As String
    Dim nSatelitesGGA As String
    Dim HDOPGGA As String
    Dim hORTOGGA As String
    Dim unidadhORTOGGA As String
    Dim geoideGGA As String
    Dim unidadgeoideGGA As String
    Dim edadCorreccionGGA As String
    Dim refEstacionGGA As String
    Dim checksumGGA As String

    '//GST
    Dim MessageGST As String
    Dim UTCGST As String
    Dim rmsGST As String
    Dim errorElipSemiMayorGST As String
    Dim errorElipSemiMenorGST As String
    Dim errorElipOrientaGST As String
    Dim LatituderrorGST As String
    Dim LongituderrorGST As String
    Dim HerrorGST As String
    Dim checksumGST As String

    '//VTG
    Dim MessageVTG As String
    Dim trackVTG As String
    Dim TtrackVTG As String
    Dim trackMagneticVTG As String
    Dim MtrackMagneticVTG As String
    Dim speedVTG As String
    Dim NspeedVTG As String
    Dim speedOverGroundVTG As String
    Dim KspeedVTG As String
    Dim modeVTG As String
    Dim checksumVTG As String

    '//HDT
    Dim MessageHDT As String
    Dim HeadingHDT As String
    Dim TrueNorthHDT As String
    Dim checksumHDT As String

    '//VGK
    Dim MessageVGK As String
    Dim UTCVGK As String
    Dim dateVGK As String
    Dim eastVGK As String
    Dim northVGK As String
    Dim upVGK As String
    Dim gpsStatusVGK As String
    Dim numSatVGK As String
    Dim dopVGK As String
    Dim MComponentVGK As String
    Dim cheksumVGK As String

    '---------------------------------------------------------------------------
    '   Indica si hay datos disponibles
    '---------------------------------------------------------------------------
    Public ReadOnly Property Data_Ready() As Boolean
        Get
            Return DatosDisponibles
        End Get
    End Property

#Region "Propiedades metodos Time Stamp"

    ''' <summary>
    ''' These are read-only from outside; only the parser sets them, from this machine's clock at
    ''' the moment of acceptance, not from the UTC time carried inside the sentence.
    ''' </summary>
    Public ReadOnly Property Time_Stamp_GGA() As Double
        Get
            Return TimeStamp_GGA
        End Get
    End Property
    Public ReadOnly Property Time_Stamp_VTG() As Double
        Get
            Return TimeStamp_VTG
        End Get
    End Property
    Public ReadOnly Property Time_Stamp_GST() As Double
        Get
            Return TimeStamp_GST
        End Get
    End Property
    Public ReadOnly Property Time_Stamp_HDT() As Double
        Get
            Return TimeStamp_HDT
        End Get
    End Property
    Public ReadOnly Property Time_Stamp_VGK() As Double
        Get
            Return TimeStamp_VGK
        End Get
    End Property
#End Region

#Region "Propiedad GGA"

    '---------------------------------------------------------------------------
    '   Recupera/inserta el texto GGA completo
    '---------------------------------------------------------------------------
    Public Property GGA_Str() As String
        Get
            Return RAW_GGA
        End Get
        Set(ByVal Value As String)
            ' Setting the raw string does not re-parse it, update the field properties or touch
            ' the timestamp; only descomponer_enseñar_Datos keeps the raw text and the fields in
            ' step.
            RAW_GGA = Value
        End Set
    End Property

#End Region

#Region "Propiedad VTG"

    '---------------------------------------------------------------------------
    '   Recupera/inserta el texto VTG completo
    '---------------------------------------------------------------------------
    Public Property VTG_Str() As String
        Get
            Return RAW_VTG
        End Get
        Set(ByVal Value As String)
            RAW_VTG = Value
        End Set
    End Property

#End Region

#Region "Propiedad GST"

    '---------------------------------------------------------------------------
    '   Recupera/inserta el texto GST completo
    '---------------------------------------------------------------------------
    Public Property GST_Str() As String
        Get
            Return RAW_GST
        End Get
        Set(ByVal Value As String)
            RAW_GST = Value
        End Set
    End Property

#End Region

#Region "Propiedad HDT"

    '---------------------------------------------------------------------------
    '   Recupera/inserta el texto HDT completo
    '---------------------------------------------------------------------------
    Public Property HDT_Str() As String
        Get
            Return RAW_HDT
        End Get
        Set(ByVal Value As String)
            RAW_HDT = Value
        End Set
    End Property

#End Region

#Region "Propiedad VGK"

    '---------------------------------------------------------------------------
    '   Recupera/inserta el texto VGK completo
    '---------------------------------------------------------------------------
    Public Property VGK_Str() As String
        Get
            Return RAW_VGK
        End Get
        Set(ByVal Value As String)
            RAW_VGK = Value
        End Set
    End Property

#End Region

#Region "metodos para guardar datos GGA"


    ''' <summary>
    ''' Plain storage with no validation. The parser assigns these in sentence order, with v(1)
    ''' holding the talker and type such as "$GPGGA", so Message_GGA includes the '$'.
    ''' </summary>
    Public Property Message_GGA() As String
        Get
            Return MessageGGA
        End Get
        Set(ByVal Value As String)
            MessageGGA = Value

        End Set
    End Property
    Public Property UTC_GGA() As String
        Get
            Return UTCGGA
        End Get
        Set(ByVal Value As String)
            UTCGGA = Value
           
        End Set
    End Property
    Public Property Latitud_GGA() As String
        Get
            Return LatitudGGA
        End Get
        Set(ByVal Value As String)
            LatitudGGA = Value
          
        End Set
    End Property
    Public Property direcLatitud_GGA() As String
        Get
            Return direcLatitudGGA
        End Get
        Set(ByVal Value As String)
            direcLatitudGGA = Value
           
        End Set
    End Property
    Public Property Longitud_GGA() As String
        Get
            Return LongitudGGA
        End Get
        Set(ByVal Value As String)
            LongitudGGA = Value
          
        End Set
    End Property
    Public Property direcLongitud_GGA() As String
        Get
            Return direcLongitudGGA
        End Get
        Set(ByVal Value As String)
            direcLongitudGGA = Value
           
        End Set
    End Property
    Public Property calidad_GGA() As String
        Get
            Return calidadGGA
        End Get
        Set(ByVal Value As String)
            calidadGGA = Value
            
        End Set
    End Property
    Public Property nSatelites_GGA() As String
        Get
            Return nSatelitesGGA
        End Get
        Set(ByVal Value As String)
            nSatelitesGGA = Value
           
        End Set
    End Property
    Public Property HDOP_GGA() As String
        Get
            Return HDOPGGA
        End Get
        Set(ByVal Value As String)
            HDOPGGA = Value
         
        End Set
    End Property
    Public Property hORTO_GGA() As String
        Get
            Return hORTOGGA
        End Get
        Set(ByVal Value As String)
            hORTOGGA = Value
           
        End Set
    End Property
    Public Property unidadhORTO_GGA() As String
        Get
            Return unidadhORTOGGA
        End Get
        Set(ByVal Value As String)
            unidadhORTOGGA = Value
         
        End Set
    End Property
    Public Property geoide_GGA() As String
        Get
            Return geoideGGA
        End Get
        Set(ByVal Value As String)
            geoideGGA = Value
            
        End Set
    End Property
    Public Property unidadgeoide_GGA() As String
        Get
            Return unidadgeoideGGA
        End Get
        Set(ByVal Value As String)
            unidadgeoideGGA = Value
           
        End Set
    End Property
    Public Property edadCorreccion_GGA() As String
        Get
            Return edadCorreccionGGA
        End Get
        Set(ByVal Value As String)
            edadCorreccionGGA = Value
           
        End Set
    End Property
    Public Property refEstacion_GGA() As String
        Get
            Return refEstacionGGA
        End Get
        Set(ByVal Value As String)
            refEstacionGGA = Value
          
        End Set
    End Property
    Public Property checksum_GGA() As String
        Get
            Return checksumGGA
        End Get
        Set(ByVal Value As String)
            checksumGGA = Value
           
        End Set
    End Property
#End Region

#Region "met todos para guardar datos GST"
    Public Property Message_GST() As String
        Get
            Return MessageGST
        End Get
        Set(ByVal Value As String)
            MessageGST = Value
          
        End Set
    End Property
    Public Property UTC_GST() As String
        Get
            Return UTCGST
        End Get
        Set(ByVal Value As String)
            UTCGST = Value
          
        End Set
    End Property
    Public Property rms_GST() As String
        Get
            Return rmsGST
        End Get
        Set(ByVal Value As String)
            rmsGST = Value
           
        End Set
    End Property
    Public Property errorElipSemiMayor_GST() As String
        Get
            Return errorElipSemiMayorGST
        End Get
        Set(ByVal Value As String)
            errorElipSemiMayorGST = Value
          
        End Set
    End Property
    Public Property errorElipSemiMenor_GST() As String
        Get
            Return errorElipSemiMenorGST
        End Get
        Set(ByVal Value As String)
            errorElipSemiMenorGST = Value
           
        End Set
    End Property
    Public Property errorElipOrienta_GST() As String
        Get
            Return errorElipOrientaGST
        End Get
        Set(ByVal Value As String)
            errorElipOrientaGST = Value
         
        End Set
    End Property
    Public Property Latituderror_GST() As String
        Get
            Return LatituderrorGST
        End Get
        Set(ByVal Value As String)
            LatituderrorGST = Value
           
        End Set
    End Property
    Public Property Longituderror_GST() As String
        Get
            Return LongituderrorGST
        End Get
        Set(ByVal Value As String)
            LongituderrorGST = Value
          
        End Set
    End Property
    Public Property Herror_GST() As String
        Get
            Return HerrorGST
        End Get
        Set(ByVal Value As String)
            HerrorGST = Value
          
        End Set
    End Property
    Public Property checksum_GST() As String
        Get
            Return checksumGST
        End Get
        Set(ByVal Value As String)
            checksumGST = Value
           
        End Set
    End Property

#End Region

#Region "Métodos para guardar datos VTG"

    Public Property Message_VTG() As String
        Get
            Return MessageVTG
        End Get
        Set(ByVal Value As String)
            MessageVTG = Value
           
        End Set
    End Property
    Public Property track_VTG() As String
        Get
            Return trackVTG
        End Get
        Set(ByVal Value As String)
            trackVTG = Value
         
        End Set
    End Property
    Public Property Ttrack_VTG() As String
        Get
            Return TtrackVTG
        End Get
        Set(ByVal Value As String)
            TtrackVTG = Value
            
        End Set
    End Property
    Public Property trackMagnetic_VTG() As String
        Get
            Return trackMagneticVTG
        End Get
        Set(ByVal Value As String)
            trackMagneticVTG = Value
         
        End Set
    End Property
    Public Property MtrackMagnetic_VTG() As String
        Get
            Return MtrackMagneticVTG
        End Get
        Set(ByVal Value As String)
            MtrackMagneticVTG = Value
          
        End Set
    End Property
    Public Property speed_VTG() As String
        Get
            Return speedVTG
        End Get
        Set(ByVal Value As String)
            speedVTG = Value
         
        End Set
    End Property
    Public Property Nspeed_VTG() As String
        Get
            Return NspeedVTG
        End Get
        Set(ByVal Value As String)
            NspeedVTG = Value
           
        End Set
    End Property
    Public Property speedOverGround_VTG() As String
        Get
            Return speedOverGroundVTG
        End Get
        Set(ByVal Value As String)
            speedOverGroundVTG = Value
           
        End Set
    End Property
    Public Property Kspeed_VTG() As String
        Get
            Return KspeedVTG
        End Get
        Set(ByVal Value As String)
            KspeedVTG = Value
          
        End Set
    End Property
    Public Property mode_VTG() As String
        Get
            Return modeVTG
        End Get
        Set(ByVal Value As String)
            modeVTG = Value
           
        End Set
    End Property
    Public Property checksum_VTG() As String
        Get
            Return checksumVTG
        End Get
        Set(ByVal Value As String)
            checksumVTG = Value
          
        End Set
    End Property

#End Region

#Region "Métodos para guardar datos HDT"

    Public Property Message_HDT() As String
        Get
            Return MessageHDT
        End Get
        Set(ByVal Value As String)
            MessageHDT = Value
           
        End Set
    End Property
    Public Property Heading_HDT() As String
        Get
            Return HeadingHDT
        End Get
        Set(ByVal Value As String)
            HeadingHDT = Value
           
        End Set
    End Property
    Public Property TrueNorth_HDT() As String
        Get
            Return TrueNorthHDT
        End Get
        Set(ByVal Value As String)
            TrueNorthHDT = Value
       
        End Set
    End Property
    Public Property checksum_HDT() As String
        Get
            Return checksumHDT
        End Get
        Set(ByVal Value As String)
            checksumHDT = Value
           
        End Set
    End Property

#End Region

#Region "Métodos datos para VGK"

    Public Property Message_VGK() As String
        Get
            Return MessageVGK
        End Get
        Set(ByVal Value As String)
            MessageVGK = Value
          
        End Set
    End Property

    Public Property UTC_VGK() As String
        Get
            Return UTCVGK
        End Get
        Set(ByVal Value As String)
            UTCVGK = Value
          

        End Set
    End Property

    Public Property date_VGK() As String
        Get
            Return dateVGK
        End Get
        Set(ByVal Value As String)
            dateVGK = Value
          

        End Set
    End Property

    Public Property east_VGK() As String
        Get
            Return eastVGK
        End Get
        Set(ByVal Value As String)
            eastVGK = Value

        End Set
    End Property

    Public Property North_VGK() As String
        Get
            Return northVGK
        End Get
        Set(ByVal Value As String)
            northVGK = Value
          

        End Set
    End Property

    Public Property Up_VGK() As String
        Get
            Return upVGK
        End Get
        Set(ByVal Value As String)
            upVGK = Value
           

        End Set
    End Property

    Public Property GPS_Status_VGK() As String
        Get
            Return gpsStatusVGK
        End Get
        Set(ByVal Value As String)
            gpsStatusVGK = Value
          
        End Set
    End Property

    Public Property NuMSat_VGK() As String
        Get
            Return numSatVGK
        End Get
        Set(ByVal Value As String)
            numSatVGK = Value
          
        End Set
    End Property


    Public Property dop_VGK() As String
        Get
            Return dopVGK
        End Get
        Set(ByVal Value As String)
            dopVGK = Value
         
        End Set
    End Property

    Public Property M_Component_VGK() As String
        Get
            Return MComponentVGK
        End Get
        Set(ByVal Value As String)
            MComponentVGK = Value
           
        End Set
    End Property


    Public Property checksum_VGK() As String
        Get
            Return cheksumVGK
        End Get
        Set(ByVal Value As String)
            cheksumVGK = Value
           
        End Set
    End Property

#End Region

    '---------------------------------------------------------------------------
    '   Descompone mensaje del GPS 
    '---------------------------------------------------------------------------
    Public Sub descomponer_enseñar_Datos(ByVal datos As String, ByRef bDatosOk As Boolean, ByRef sCadenaNMEA As String)

        ' Split fields are stored from index 1, and index 0 is never written. With an upper bound
        ' of 20, a sentence whose fields plus the checksum entry exceed 20 indexes past the end
        ' and throws IndexOutOfRangeException. Because v is local, unreached entries are Nothing
        ' on every call.
        Dim v(20) As String
        Dim Checksum As Integer
        Dim RCheksum As String
        Dim Contador, finDatos, posAsterisco As Integer
        Dim ultimaComa As Integer
        Dim I As Integer
        Dim Mensajegps, campoChecksum, checksumCalculado, Xchecksum, tramaSinChecksum As String
        Dim par As Char

        Contador = 0
        Checksum = 0  'se pone a cero el checksum
        ultimaComa = 0
        finDatos = 0
        I = 0

        '//Posición de delimitador "*"
        posAsterisco = InStr(1, datos, "*", CompareMethod.Text)

        '//Tomamos los datos sobre los que se calcula el checksum
        Xchecksum = Mid(datos, 2, posAsterisco - 2)

        '//checksum enviado.
        RCheksum = Mid(datos, posAsterisco + 1, Len(datos))

        ' For "$A,B*2F" the '*' is at position 5. The checksum covers "A,B" and the sent checksum
        ' is "2F". tramaSinChecksum is "$A,B" and campoChecksum is "*2F".
        tramaSinChecksum = Mid(datos, 1, posAsterisco - 1)
        campoChecksum = Mid(datos, posAsterisco, Len(datos))

        '//Se calcula el checksum de la trama, si el calculo no coincide con el checksum enviado por el GPS, se aborta la lectura
        For Each par In Xchecksum
            ' XOR of every character code; Convert.ToByte(Char) throws OverflowException for
            ' characters above 255. For the "A,B" example, &H41 Xor &H2C Xor &H42 = &H2F, which
            ' formats as "2F" and matches.
            Checksum = Checksum Xor Convert.ToByte(par)
        Next

        ' The result is always 0 to 255, and X2 turns it into exactly two uppercase hex digits (10
        ' gives "0A"). The received checksum must therefore be uppercase and zero-padded to
        ' compare equal.
        checksumCalculado = Checksum.ToString("X2")

        ' On a mismatch the call returns before any buffer, timestamp or ByRef argument is
        ' touched, so bDatosOk and sCadenaNMEA keep whatever the caller put in them.
        If RCheksum <> checksumCalculado Then Exit Sub

        ' Splitting covers only the text before '*'; the checksum part is appended as its own
        ' entry afterwards.
        finDatos = Len(tramaSinChecksum)

        ' Each comma closes the field that began after the previous comma, and reaching the last
        ' character closes the final field. For "$GPHDT,123.4,T" this gives v(1)="$GPHDT",
        ' v(2)="123.4" and v(3)="T".
        For I = 1 To finDatos
            If Mid(datos, I, 1) = "," Then
                Contador = Contador + 1
                v(Contador) = Mid(datos, ultimaComa + 1, I - 1 - ultimaComa)
                ultimaComa = I
            End If
            ' When the last character is itself a comma, the first branch has already stored the
            ' field before it. This branch then stores "" (a zero-length Mid), so a trailing empty
            ' field still gets its own slot.
            If I = finDatos Then
                Contador = Contador + 1
                v(Contador) = Mid(datos, ultimaComa + 1, I - ultimaComa)
                ultimaComa = I
            End If
        Next

        Contador = Contador + 1

        ' The checksum text, '*' included, goes in the slot right after the last data field; in
        ' the HDT example that is v(4).
        v(Contador) = campoChecksum

        ' The first six characters select the case; for "$PTNL,..." this includes the comma, and
        ' the subtype in v(2) is checked inside that case. A sentence that matches no case passes
        ' the checksum but changes nothing.
        Mensajegps = Mid(datos, 1, 6)

        Select Case Mensajegps

            '-------------------------------GGA------------------------------------
            Case "$GPGGA"
               
                ' GGA mapping: v(2) to v(15) are the fourteen fields after the talker and v(16) is
                ' the checksum. A sentence with fewer fields shifts the checksum into an earlier
                ' slot and leaves the later properties set to Nothing.
                RAW_GGA = datos
                Message_GGA = v(1)
                UTC_GGA = v(2)
                Latitud_GGA = v(3)
                direcLatitud_GGA = v(4)
                Longitud_GGA = v(5)
                direcLongitud_GGA = v(6)
                calidad_GGA = v(7)
                nSatelites_GGA = v(8)
                HDOP_GGA = v(9)
                hORTO_GGA = v(10)
                unidadhORTO_GGA = v(11)
                geoide_GGA = v(12)
                unidadgeoide_GGA = v(13)
                edadCorreccion_GGA = v(14)
                refEstacion_GGA = v(15)
                checksum_GGA = v(16)

                ' The timestamp comes from the PC clock at parse time; the UTC text in v(2) is
                ' stored separately and is not used here.
                TimeStamp_GGA = GetUnixTimestamp(DateTime.UtcNow)
                bDatosOk = True

                ' The tag tells the caller which group was just refreshed; bDatosOk is only ever
                ' set to True, so the caller must reset it before each call.
                sCadenaNMEA = "$GPGGA"

                Exit Select

            Case "$GNGGA"   ' Posicionamiento GPS y GLONASS 
              
                RAW_GGA = datos
                Message_GGA = v(1)
                UTC_GGA = v(2)
                Latitud_GGA = v(3)
                direcLatitud_GGA = v(4)
                Longitud_GGA = v(5)
                direcLongitud_GGA = v(6)
                calidad_GGA = v(7)
                nSatelites_GGA = v(8)
                HDOP_GGA = v(9)
                hORTO_GGA = v(10)
                unidadhORTO_GGA = v(11)
                geoide_GGA = v(12)
                unidadgeoide_GGA = v(13)
                edadCorreccion_GGA = v(14)
                refEstacion_GGA = v(15)
                checksum_GGA = v(16)

                TimeStamp_GGA = GetUnixTimestamp(DateTime.UtcNow)
                bDatosOk = True
                ' GN sentences fill the same GGA group as GP ones and report "$GPGGA", so callers
                ' see one GGA kind whichever talker sent it. The GST and HDT cases below do the
                ' same.
                sCadenaNMEA = "$GPGGA"

                Exit Select


            '-------------------------------VTG------------------------------------
            Case "$GPVTG"
               
                ' VTG mapping: v(2) to v(10) are the nine data fields and v(11) is the checksum.
                RAW_VTG = datos
                Message_VTG = v(1)
                track_VTG = v(2)
                Ttrack_VTG = v(3)
                trackMagnetic_VTG = v(4)
                MtrackMagnetic_VTG = v(5)
                speed_VTG = v(6)
                Nspeed_VTG = v(7)
                speedOverGround_VTG = v(8)
                Kspeed_VTG = v(9)
                mode_VTG = v(10)
                checksum_VTG = v(11)

                TimeStamp_VTG = GetUnixTimestamp(DateTime.UtcNow)
                bDatosOk = True
                sCadenaNMEA = "$GPVTG"

                Exit Select

            '-------------------------------GST------------------------------------
            Case "$GPGST"
              
                ' GST mapping: v(2) to v(9) are the eight data fields and v(10) is the checksum.
                RAW_GST = datos
                Message_GST = v(1)
                UTC_GST = v(2)
                rms_GST = v(3)
                errorElipSemiMayor_GST = v(4)
                errorElipSemiMenor_GST = v(5)
                errorElipOrienta_GST = v(6)
                Latituderror_GST = v(7)
                Longituderror_GST = v(8)
                Herror_GST = v(9)
                checksum_GST = v(10)

                TimeStamp_GST = GetUnixTimestamp(DateTime.UtcNow)
                bDatosOk = True
                sCadenaNMEA = "$GPGST"

                Exit Select

            Case "$GNGST"   ' Posicionamiento GPS y GLONASS
               
                RAW_GST = datos
                Message_GST = v(1)
                UTC_GST = v(2)
                rms_GST = v(3)
                errorElipSemiMayor_GST = v(4)
                errorElipSemiMenor_GST = v(5)
                errorElipOrienta_GST = v(6)
                Latituderror_GST = v(7)
                Longituderror_GST = v(8)
                Herror_GST = v(9)
                checksum_GST = v(10)

                TimeStamp_GST = GetUnixTimestamp(DateTime.UtcNow)
                bDatosOk = True
                sCadenaNMEA = "$GPGST"

                Exit Select

            '-------------------------------HDT------------------------------------
            Case "$GPHDT"
              
                ' HDT mapping: v(2) is the heading, v(3) the field after it, and v(4) the
                ' checksum.
                RAW_HDT = datos
                Message_HDT = v(1)
                Heading_HDT = v(2)
                TrueNorth_HDT = v(3)
                checksum_HDT = v(4)

                TimeStamp_HDT = GetUnixTimestamp(DateTime.UtcNow)
                bDatosOk = True
                sCadenaNMEA = "$GPHDT"

                Exit Select

            '-------------------------------GNHDT-------------------------------------
            Case "$GNHDT"   ' Posicionamiento GPS y GLONASS 
               
                RAW_HDT = datos
                Message_HDT = v(1)
                Heading_HDT = v(2)
                TrueNorth_HDT = v(3)
                checksum_HDT = v(4)

                TimeStamp_HDT = GetUnixTimestamp(DateTime.UtcNow)
                bDatosOk = True
                sCadenaNMEA = "$GPHDT"

                Exit Select


            '-------------------------------VGK-------------------------------------
            Case "$PTNL,"
                ' Only the VGK subtype is taken. Any other $PTNL sentence is ignored here even
                ' though its checksum was valid.
                If v(2) = "VGK" Then
                    RAW_VGK = datos
                    ' The split put "$PTNL" and "VGK" in separate slots, so the name is rebuilt as
                    ' "$PTNL,VGK". The data fields start at v(3) and the checksum is v(12).
                    Message_VGK = v(1) + "," + v(2)
                    UTC_VGK = v(3)
                    date_VGK = v(4)
                    east_VGK = v(5)
                    North_VGK = v(6)
                    Up_VGK = v(7)
                    GPS_Status_VGK = v(8)
                    NuMSat_VGK = v(9)
                    dop_VGK = v(10)
                    M_Component_VGK = v(11)
                    checksum_VGK = v(12)

                    TimeStamp_VGK = GetUnixTimestamp(DateTime.UtcNow)
                    bDatosOk = True
                    ' The reported tag is "$VGK", not the six-character prefix used to select this
                    ' case.
                    sCadenaNMEA = "$VGK"
                End If
                Exit Select


        End Select

    End Sub
   
    '*
    'Coges un TimeStamp
    '*
    Private Function GetUnixTimestamp(ByVal currDate As DateTime) As Double
        ' DateTime subtraction ignores Kind, so the result is correct only for a UTC argument;
        ' every caller here passes DateTime.UtcNow. One day after the epoch gives 86400.0, and the
        ' fractional part keeps sub-second resolution.
        Return (currDate - (New DateTime(1970, 1, 1, 0, 0, 0, 0, DateTimeKind.Utc))).TotalSeconds
    End Function

End Class
