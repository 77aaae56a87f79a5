Imports System.Threading.Tasks

Public Class EquipoTests

    Const GGA As String = "$GPGGA,120000.00,4130.6000,N,00210.5000,E,4,12,0.8,10.000,M,50.000,M,1.0,0000*7C"
    Const GGA_SO As String = "$GPGGA,120001.00,3345.0000,S,07015.0000,W,2,08,1.2,5.000,M,-20.000,M,,*41"
    Const VTG As String = "$GPVTG,45.0,T,44.0,M,5.0,N,9.3,K,D*28"
    Const GST As String = "$GPGST,120000.00,0.5,0.02,0.01,30.0,0.03,0.04,0.05*53"
    Const HDT As String = "$GPHDT,47.5,T*03"

    <Fact>
    Public Sub Reproduce_log_con_Importar_y_CopiarDatos()
        Dim f As String = Path.GetTempFileName()
        ' The log has a RAWDATA line before the SOH…EOH header and a START,DATA line opening each
        ' record; only the two START blocks are expected to become records, each gathering the
        ' RAWDATA sentences that follow it.
        File.WriteAllLines(f, {"10:00:00,RAWDATA,," & GGA_SO, "SOH", "SOFTWARE,Norleto Neptune Boat", "MODO,1",
            "GEODESIA,España,UTM,ETRS89", "EOH", "10:00:00,START,DATA",
            "10:00:00,RAWDATA,GPS1," & GGA, "10:00:00,RAWDATA,GPS1," & VTG, "10:00:00,RAWDATA,GPS1," & GST,
            "10:00:00,RAWDATA,GPS1," & HDT, "10:00:00,DATA,GPS1, 430000.1, 4595000.2, 60, 4, 12",
            "10:00:01,START,DATA", "10:00:01,RAWDATA,GPS1," & GGA_SO})
        Dim oSim As New cSimula
        oSim.Importar(f)
        ' Lista is read from index 1, so the two records are Lista(1) and Lista(2).
        Assert.Equal(2, oSim.Lista.Count)
        Assert.Equal("10:00:01", oSim.Lista(2).Time_PC)
        Assert.Equal(GGA_SO, oSim.Lista(2).GGA1_NMEA)
        ' A record with no VTG sentence leaves VTG1_NMEA as Nothing rather than an empty string.
        Assert.Null(oSim.Lista(2).VTG1_NMEA)

        ' As the window's timer plays record 1.
        Dim eq As New cEquipo
        Dim r As cElemSimulacion = oSim.Lista(1)
        ' The asserts are read only after CopiarDatos, which takes the buffered sentences into the
        ' properties.
        For Each s As String In {r.GGA1_NMEA, r.VTG1_NMEA, r.GST1_NMEA, r.HDT1_NMEA}
            eq.Cargar_NMEA_Buffer(s)
        Next
        eq.CopiarDatos()
        Assert.Equal(4, eq.Estado)
        Assert.Equal(12, eq.Satelites)
        ' 4130.6000,N is 41 degrees 30.6 minutes, so 41 + 30.6/60 = 41.51; 00210.5000,E gives 2 +
        ' 10.5/60 = 2.175; both are written with ten decimals.
        Assert.Equal("41.5100000000", eq.Latitud_Str)
        Assert.Equal("2.1750000000", eq.Longitud_Str)
        ' 60 is the GGA altitude 10.000 plus the geoid separation 50.000.
        Assert.Equal(60.0, eq.UTM_CotaElipsoidal, 6)
        Assert.Equal(47.5, eq.Heading)
        Assert.Equal(45.0, eq.Rumbo_NorteV)
        Assert.Equal(5.0, eq.Velocidad_Nudos)
        Assert.Equal(9.3, eq.Velocidad_KmH)
        Assert.Equal(0.05, eq.Error_Hz, 6)
        Assert.Equal(GGA, eq.GGA_NMEA)
        Assert.Equal(HDT, eq.HDT_NMEA)

        ' Record 2 has only a GGA: the log of that tick gets no VTG again, the speed stays.
        eq.Cargar_NMEA_Buffer(oSim.Lista(2).GGA1_NMEA)
        eq.CopiarDatos()
        Assert.Equal(GGA_SO, eq.GGA_NMEA)
        Assert.Equal("", eq.VTG_NMEA)
        Assert.Equal(5.0, eq.Velocidad_Nudos)
    End Sub

    ''' <summary>
    ''' A log recorded from the main window while it replays one: "Guardar fichero LOG" writes the
    ''' header, then each tick a START block with the sentences played, which Importar gives back.
    ''' </summary>
    <Fact>
    Public Sub Grabacion_durante_la_reproduccion()
        Dim ventana As Form1 = Preparar()
        ' The recording goes to a second file beside the replayed one, so the replay and the
        ' recording are different files.
        Dim reproducido As String = Path.GetTempFileName(), grabado As String = reproducido & ".log"
        File.WriteAllLines(reproducido, {"10:00:00,START,DATA", "10:00:00,RAWDATA,GPS1," & GGA, "10:00:00,RAWDATA,GPS1," & VTG,
                                         "10:00:00,RAWDATA,GPS1," & GST, "10:00:00,RAWDATA,GPS1," & HDT})
        Dim ficheros As New Form_configArchivos
        ficheros.Show()
        ficheros.txtFicheroLog.Text = reproducido
        ficheros.CheckReproducirLog.Checked = True
        ' Accepting with CheckReproducirLog checked chooses the replay of reproducido as the
        ' window's data source.
        ficheros.Button_Aceptar.PerformClick()
        ' A replay needs no port: an empty one is no hindrance.
        oProyecto.GPS1_PuertoTCP = ""
        ' The save dialog gets the file name and its Save button.
        Responder(Sub() ventana.ToolStripGuardarFicheroLOG.PerformClick(),
                  Sub(d)
                      ' The save dialog's own controls are private fields of FileDialog, reached
                      ' by reflection with the Privado binding flags.
                      Dim campo = Function(n As String) GetType(FileDialog).GetField(n, Privado).GetValue(ventana.dialogoguardaLog)
                      campo("fileNameComboBox").Text = grabado
                      campo("openSaveButton").PerformClick()
                  End Sub)
        ventana.Toolconectar.PerformClick()
        ' Polls for up to 40 × 50 ms = 2 s until the recording holds more than two START blocks;
        ' DoEvents lets the window's timer ticks run on this thread meanwhile.
        For i As Integer = 1 To 40
            If File.Exists(grabado) AndAlso File.ReadAllLines(grabado).Count(Function(l) l.EndsWith(",START,DATA")) > 2 Then Exit For
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        Next
        ' A second click on the same button stops the replay and the recording.
        ventana.Toolconectar.PerformClick()
        ' The fix played is now the plan's GPS position; the tests that draw expect none.
        Modul_graficos.coordenadaX_UTM = 0 : Modul_graficos.coordenadaY_UTM = 0

        Dim lineas() As String = File.ReadAllLines(grabado)
        ' The first 14 lines are the header, each checked by the key before its first comma.
        Assert.Equal({"SOH", "SOFTWARE", "VERSION", "MODO", "OFF_GPS1", "GANGUIL", "CANTARA", "OFF_RUMBO", "GEODESIA", "GEOIDE", "DXF1", "DXF2", "CUADRICULA", "EOH"},
                     lineas.Take(14).Select(Function(l) Split(l, ",")(0)))
        ' Index 14, just after EOH, must open the first record.
        Assert.Matches("^\d\d:\d\d:\d\d,START,DATA$", lineas.ElementAtOrDefault(14))
        Dim oSim As New cSimula
        oSim.Importar(grabado)
        ' More than two START lines were needed to leave the loop, so at least three records are
        ' expected.
        Assert.InRange(oSim.Lista.Count, 3, 40)
        For Each r As cElemSimulacion In oSim.Lista
            ' Each record must carry the four sentences played, one in each of its GGA, VTG, GST
            ' and HDT fields.
            Assert.Equal({GGA, VTG, GST, HDT}, {r.GGA1_NMEA, r.VTG1_NMEA, r.GST1_NMEA, r.HDT1_NMEA})
        Next
    End Sub

    ''' <summary>
    ''' A sentence that arrives in the afternoon is logged at 15 h, not 03 h.
    ''' </summary>
    <Fact>
    Public Sub Sentencia_de_la_tarde_con_hora_de_24()
        Dim ventana As Form1 = Preparar(), zona As String = Environment.GetEnvironmentVariable("TZ")
        ' The clock's time zone set so that it is 15 h there: Etc/GMT-N is N hours ahead of UTC.
        Dim adelanto As Integer = (15 - DateTime.UtcNow.Hour + 24) Mod 24
        ' Above 14 the zone lies behind UTC instead: 19 becomes Etc/GMT+5, and 20 − 5 = 15; at 10
        ' h UTC adelanto is 5 and the zone is Etc/GMT-5.
        Environment.SetEnvironmentVariable("TZ", "Etc/GMT" & If(adelanto > 14, "+" & 24 - adelanto, "-" & adelanto))
        ' Clears the cached local zone so the new TZ is read when the time is next taken.
        TimeZoneInfo.ClearCachedData()
        Try
            Dim oLog As cLog = GetType(Form1).GetField("oLog", Privado).GetValue(ventana)
            oLog.Filename = Path.GetTempFileName()
            oProyecto.grabar = True
            ' The private handler is invoked directly with one GGA, as if the receiver had sent
            ' it, while grabar is on.
            GetType(Form1).GetMethod("Datos_NMEA_Recibidos", Privado).Invoke(ventana, {GGA})
            oLog.SaveLog()
            oProyecto.grabar = False
            ' The logged line begins with the PC time, which must use the 24-hour clock.
            Assert.StartsWith("15:", File.ReadAllText(oLog.Filename))
        Finally
            ' The zone is put back even when an assert fails, so later tests see the real clock.
            Environment.SetEnvironmentVariable("TZ", zona)
            TimeZoneInfo.ClearCachedData()
        End Try
    End Sub

    <Fact>
    Public Sub CopiarDatos_sur_oeste_sin_GST()
        Dim eq As New cEquipo
        ' With no sentence loaded, CopiarDatos sets Estado to -1.
        eq.CopiarDatos()
        Assert.Equal(-1, eq.Estado)
        eq.Cargar_NMEA_Buffer(GGA_SO)
        eq.Cargar_NMEA_Buffer(VTG)
        eq.CopiarDatos()
        Assert.Equal(2, eq.Estado)
        ' 3345.0000,S gives −(33 + 45/60) = −33.75 and 07015.0000,W gives −(70 + 15/60) = −70.25:
        ' south and west make the signs negative.
        Assert.Equal(-33.75, eq.GEO_Latitud, 9)
        Assert.Equal(-70.25, eq.GEO_Longitud, 9)
        Assert.Equal(-33.75, Val(eq.Latitud_Str), 9)
        ' Altitude 5.000 plus separation −20.000 gives −15.
        Assert.Equal(-15.0, eq.UTM_CotaElipsoidal, 6)
        Assert.True(eq.Posicion_Data)
        ' No GST was loaded, so there is no precision data, and Error_Hz and GST_NMEA stay at zero
        ' and empty.
        Assert.False(eq.Precision_Data)
        Assert.Equal(0.0, eq.Error_Hz)
        Assert.Equal("", eq.GST_NMEA)
    End Sub

    <Fact>
    Public Async Function Enlace_TCP_lee_hasta_Desconectar() As Task
        ' Port 0 lets the system pick a free port, read back from LocalEndpoint.
        Dim servidor As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        servidor.Start()
        Dim recibidas As New Concurrent.ConcurrentQueue(Of String)
        Dim eq As New cEquipo
        eq.IP = "127.0.0.1"
        eq.Puerto = CType(servidor.LocalEndpoint, Net.IPEndPoint).Port
        eq.TipoComunicacion = 0
        AddHandler eq.Datos_NMEA_Recibidos, Sub(s) recibidas.Enqueue(s)

        ' Conectar returns True before the listener accepts, as the connection waits in the
        ' listener's queue.
        Assert.True(eq.Conectar())
        Assert.Equal("Conectado", eq.EstadoConnexion)
        Dim cliente = servidor.AcceptTcpClient()
        Dim escritor As New StreamWriter(cliente.GetStream()) With {.AutoFlush = True, .NewLine = vbCrLf}
        escritor.WriteLine(GGA)
        ' Wrong checksum: logged, but it changes nothing.
        escritor.WriteLine(Replace(GGA_SO, "*41", "*42"))
        ' The event is raised for both lines, the bad one included; Esperar gives up silently
        ' after its wait, leaving the asserts to fail.
        Await Esperar(Function() recibidas.Count = 2)
        ' The fix is still the first GGA: the sentence with the wrong checksum was not taken.
        eq.CopiarDatos()
        Assert.Equal(4, eq.Estado)
        Assert.Equal("41.5100000000", eq.Latitud_Str)
        Assert.Equal(GGA, eq.GGA_NMEA)

        eq.Desconectar()
        Assert.Equal("Desconectado", eq.EstadoConnexion)
        Assert.Equal(-1, eq.Estado)
        ' The socket may already be closed on the other side, so a failed write is ignored.
        Try
            escritor.WriteLine(HDT)
        Catch ex As IOException
        End Try
        ' Half a second for any late sentence: none may arrive after Desconectar, and no HDT
        ' reaches the heading.
        Await Task.Delay(500)
        eq.CopiarDatos()
        Assert.Equal(2, recibidas.Count)
        Assert.False(eq.Heading_Data)
        cliente.Close()
        servidor.Stop()
    End Function

    <Fact>
    Public Sub Conectar_sin_receptor_devuelve_False()
        Dim servidor As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        servidor.Start()
        Dim eq As New cEquipo
        eq.IP = "127.0.0.1"
        eq.Puerto = CType(servidor.LocalEndpoint, Net.IPEndPoint).Port
        ' Stopping the listener leaves a port that nobody listens on, so the connection is
        ' refused.
        servidor.Stop()
        Assert.False(eq.Conectar())
        Assert.Equal("Desconectado", eq.EstadoConnexion)
    End Sub

    ''' <summary>
    ''' Polls the condition every 50 ms, up to 100 times (about 5 s), and returns without error when
    ''' it never holds.
    ''' </summary>
    Private Async Function Esperar(ByVal condicion As Func(Of Boolean)) As Task
        For i As Integer = 1 To 100
            If condicion() Then Return
            Await Task.Delay(50)
        Next
    End Function

End Class
