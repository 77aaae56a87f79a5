''' <summary>
''' One GPS receiver reached over TCP/IP or a serial port. A background thread reads its NMEA lines
''' into a ClaseBufferDevice, and CopiarDatos copies that buffer into the public fields that the
''' main window, the barge and the drawing read at each tick.
''' </summary>
Public Class cEquipo

    ''' <summary>
    ''' Raised once for each line read from the link. It is raised on the thread that called
    ''' Conectar (the window's), so the handler shares the log list safely with the timer.
    ''' </summary>
    Public Event Datos_NMEA_Recibidos(ByVal sCadena As String)

    Public nombreSensor As String
    Public tipoSensor As String
    Public IP As String
    Public Puerto As Integer
    Public ComPort As String
    Public Baudrate As String
    ' 0 TCP/IP, 1 puerto serie (como GPS1_tipoConexion)
    Public TipoComunicacion As Integer

    ''' <summary>
    ''' "Desconectado", "Conectando..." or "Conectado". Estado is the GGA fix quality, -1 while
    ''' there is no data.
    ''' </summary>
    Public EstadoConnexion As String = "Desconectado"
    Public Estado As Integer = -1

    '//GGA
    Public Satelites As Integer
    Public HDOP As Double
    Public EdadCorrec As Double
    ' Signed decimal degrees written with a point, e.g. "-33.7500000000" for 33°45' S.
    Public Latitud_Str As String = ""
    Public Longitud_Str As String = ""
    Public GEO_Latitud As Double
    Public GEO_Longitud As Double
    ' UTM_CotaElipsoidal is the GGA height plus its geoid separation until the window stores the
    ' computed one; the window sets the others.
    Public UTM_Este, UTM_Norte, UTM_CotaElipsoidal, UTM_CotaOrtometrica As Double
    '//HDT
    Public Heading As Double
    '//VTG
    Public Rumbo_NorteV, Rumbo_NorteM, Velocidad_Nudos, Velocidad_KmH As Double
    '//GST
    Public Error_Latitud, Error_Longitud, Error_Cota, Error_Hz As Double
    ' Whether a GGA, VTG, GST, HDT has been received.
    Public Posicion_Data, Rumbo_Data, Precision_Data, Heading_Data As Boolean
    Public TimeStamp_Current, TimeStamp_GGA, TimeStamp_VTG, TimeStamp_GST, TimeStamp_HDT As Double
    ' Sentences received since the previous CopiarDatos, "" when none.
    Public GGA_NMEA As String = ""
    Public VTG_NMEA As String = ""
    Public GST_NMEA As String = ""
    Public HDT_NMEA As String = ""
    Public VGK_NMEA As String = ""

    Private oBuffer As New ClaseBufferDevice
    ' Guards oBuffer, the new sentences and oLector between the reader thread and the window.
    Private ReadOnly oBloqueo As New Object
    Private sNuevaGGA, sNuevaVTG, sNuevaGST, sNuevaHDT, sNuevaVGK As String
    Private oCliente As System.Net.Sockets.TcpClient
    Private oPuertoSerie As System.IO.Ports.SerialPort
    Private oLector As System.IO.StreamReader
    Private oContexto As System.Threading.SynchronizationContext

    ''' <summary>
    ''' Opens IP:Puerto (TipoComunicacion 0) or ComPort at Baudrate, with an empty buffer, and starts
    ''' reading. False, and "Desconectado", when the link can't be opened.
    ''' </summary>
    Public Function Conectar() As Boolean
        Dim lector As System.IO.StreamReader
        Dim hilo As System.Threading.Thread

        EstadoConnexion = "Conectando..."
        Estado = -1
        SyncLock oBloqueo
            oBuffer = New ClaseBufferDevice
            sNuevaGGA = "" : sNuevaVTG = "" : sNuevaGST = "" : sNuevaHDT = "" : sNuevaVGK = ""
        End SyncLock
        Try
            If TipoComunicacion = 0 Then
                oCliente = New System.Net.Sockets.TcpClient
                oCliente.Connect(IP, Puerto)
                lector = New System.IO.StreamReader(oCliente.GetStream(), System.Text.Encoding.ASCII)
            Else
                oPuertoSerie = New System.IO.Ports.SerialPort(ComPort, CInt(Baudrate))
                oPuertoSerie.Open()
                lector = New System.IO.StreamReader(oPuertoSerie.BaseStream, System.Text.Encoding.ASCII)
            End If
        Catch ex As Exception
            Call Cerrar()
            EstadoConnexion = "Desconectado"
            Return False
        End Try

        oContexto = System.Threading.SynchronizationContext.Current
        oLector = lector
        EstadoConnexion = "Conectado"
        hilo = New System.Threading.Thread(AddressOf LeerLineas)
        hilo.IsBackground = True
        hilo.Start(lector)
        Return True
    End Function

    ''' <summary>
    ''' Closes the link. No line read after this reaches the buffer or the event.
    ''' </summary>
    Public Sub Desconectar()
        SyncLock oBloqueo
            oLector = Nothing
        End SyncLock
        Call Cerrar()
        EstadoConnexion = "Desconectado"
        Estado = -1
    End Sub

    Private Sub Cerrar()
        If oCliente IsNot Nothing Then oCliente.Close()
        If oPuertoSerie IsNot Nothing Then oPuertoSerie.Close()
        oCliente = Nothing
        oPuertoSerie = Nothing
    End Sub

    ''' <summary>
    ''' Reader thread: each line goes to the buffer and to the event until the link closes. When the
    ''' receiver closes it, the state turns to "Desconectado".
    ''' </summary>
    Private Sub LeerLineas(ByVal oLectorHilo As Object)
        Dim lector As System.IO.StreamReader = oLectorHilo
        Dim sLinea As String

        Try
            Do
                sLinea = lector.ReadLine()
                If sLinea Is Nothing Then Exit Do
                sLinea = Trim(sLinea)
                SyncLock oBloqueo
                    If lector IsNot oLector Then Exit Do
                    Cargar_NMEA_Buffer(sLinea)
                End SyncLock
                If oContexto Is Nothing Then
                    Avisar(New Object() {lector, sLinea})
                Else
                    oContexto.Post(AddressOf Avisar, New Object() {lector, sLinea})
                End If
            Loop
        Catch ex As Exception
            ' Desconectar closed the link under the pending read.
        End Try
        SyncLock oBloqueo
            If lector Is oLector Then EstadoConnexion = "Desconectado"
        End SyncLock
    End Sub

    Private Sub Avisar(ByVal oDatos As Object)
        ' oDatos holds the reader that read the line and the line.
        If oDatos(0) Is oLector Then RaiseEvent Datos_NMEA_Recibidos(oDatos(1))
    End Sub

    ''' <summary>
    ''' Parses one sentence into the buffer. A wrong checksum or a line the parser can't split
    ''' (no '*', cut short) changes nothing.
    ''' </summary>
    Public Sub Cargar_NMEA_Buffer(ByVal sCadena As String)
        Dim bDatosOk As Boolean = False
        Dim sTipo As String = ""

        SyncLock oBloqueo
            Try
                oBuffer.descomponer_enseñar_Datos(sCadena, bDatosOk, sTipo)
            Catch ex As Exception
                Exit Sub
            End Try
            If Not bDatosOk Then Exit Sub
            Select Case sTipo
                Case "$GPGGA" : sNuevaGGA = oBuffer.GGA_Str
                Case "$GPVTG" : sNuevaVTG = oBuffer.VTG_Str
                Case "$GPGST" : sNuevaGST = oBuffer.GST_Str
                Case "$GPHDT" : sNuevaHDT = oBuffer.HDT_Str
                Case "$VGK" : sNuevaVGK = oBuffer.VGK_Str
            End Select
        End SyncLock
    End Sub

    ''' <summary>
    ''' Copies the buffer into the public fields. Positions are NMEA degrees and minutes turned into
    ''' signed decimal degrees (S and W negative). A type never received leaves its values at 0.
    ''' </summary>
    Public Sub CopiarDatos()
        SyncLock oBloqueo
            ' Same clock as the buffer's stamps, so the window can show their age.
            TimeStamp_Current = (DateTime.UtcNow - New DateTime(1970, 1, 1, 0, 0, 0, 0, DateTimeKind.Utc)).TotalSeconds
            TimeStamp_GGA = oBuffer.Time_Stamp_GGA
            TimeStamp_VTG = oBuffer.Time_Stamp_VTG
            TimeStamp_GST = oBuffer.Time_Stamp_GST
            TimeStamp_HDT = oBuffer.Time_Stamp_HDT
            Posicion_Data = TimeStamp_GGA > 0
            Rumbo_Data = TimeStamp_VTG > 0
            Precision_Data = TimeStamp_GST > 0
            Heading_Data = TimeStamp_HDT > 0

            '//GGA
            If Posicion_Data Then Estado = Val(oBuffer.calidad_GGA) Else Estado = -1
            Satelites = Val(oBuffer.nSatelites_GGA)
            HDOP = Val(oBuffer.HDOP_GGA)
            EdadCorrec = Val(oBuffer.edadCorreccion_GGA)
            GEO_Latitud = Grados(oBuffer.Latitud_GGA, oBuffer.direcLatitud_GGA = "S")
            GEO_Longitud = Grados(oBuffer.Longitud_GGA, oBuffer.direcLongitud_GGA = "W")
            Latitud_Str = GEO_Latitud.ToString("0.0000000000", System.Globalization.CultureInfo.InvariantCulture)
            Longitud_Str = GEO_Longitud.ToString("0.0000000000", System.Globalization.CultureInfo.InvariantCulture)
            UTM_CotaElipsoidal = Val(oBuffer.hORTO_GGA) + Val(oBuffer.geoide_GGA)
            '//HDT
            Heading = Val(oBuffer.Heading_HDT)
            '//VTG
            Rumbo_NorteV = Val(oBuffer.track_VTG)
            Rumbo_NorteM = Val(oBuffer.trackMagnetic_VTG)
            Velocidad_Nudos = Val(oBuffer.speed_VTG)
            Velocidad_KmH = Val(oBuffer.speedOverGround_VTG)
            '//GST
            Error_Latitud = Val(oBuffer.Latituderror_GST)
            Error_Longitud = Val(oBuffer.Longituderror_GST)
            Error_Cota = Val(oBuffer.Herror_GST)
            Error_Hz = Math.Sqrt(Error_Latitud ^ 2 + Error_Longitud ^ 2)

            GGA_NMEA = sNuevaGGA : sNuevaGGA = ""
            VTG_NMEA = sNuevaVTG : sNuevaVTG = ""
            GST_NMEA = sNuevaGST : sNuevaGST = ""
            HDT_NMEA = sNuevaHDT : sNuevaHDT = ""
            VGK_NMEA = sNuevaVGK : sNuevaVGK = ""
        End SyncLock
    End Sub

    ''' <summary>
    ''' "ddmm.mmmm" or "dddmm.mmmm" to decimal degrees, negative for S or W: "3345.0000" gives 33.75.
    ''' </summary>
    Private Function Grados(ByVal sValor As String, ByVal bNegativo As Boolean) As Double
        Dim dValor As Double = Val(sValor)
        Dim dGrados As Double = Int(dValor / 100)

        dGrados = dGrados + (dValor - dGrados * 100) / 60
        If bNegativo Then dGrados = -dGrados
        Return dGrados
    End Function

End Class
