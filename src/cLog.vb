''' <summary>
''' Records a session log to a text file, switched on and off through the shared oProyecto.grabar
''' flag. Grabar_Log turns recording on by asking for a file, queuing header records built from
''' project settings and writing them at once. When recording is already on, it asks whether to
''' stop. Records wait in Llista as cLogElement entries until SaveLog appends them to Filename and
''' empties the queue. Filename must be set through Grabar_Log before SaveLog can write anywhere.
''' </summary>
Public Class cLog
    Public Status As Boolean
    Public Filename As String = ""
    ''' <summary>
    ''' A 1-based Collection of cLogElement used as a first-in, first-out queue; AddLogElement adds
    ''' at the end and SaveLog removes from the front.
    ''' </summary>
    Public Llista As New Collection
    ''' <summary>
    ''' The frase fields hold localized texts loaded by rut_cargarIdioma: the dialog title, the two
    ''' filter labels, the overwrite prompt, the toolbar texts for recording on and off, and the
    ''' stop prompt.
    ''' </summary>
    Dim frase0 As String
    Dim frase1 As String
    Dim frase2 As String
    Dim frase3 As String
    Dim frase4 As String
    Dim frase5 As String
    Dim frase6 As String

    Public Sub AddLogElement(ByVal oElemento As cLogElement)
        Llista.Add(oElemento)
    End Sub

    ''' <summary>
    ''' Append mode adds the SOH and version lines after any existing content, and the Finally block
    ''' closes the handle even if a Print fails.
    ''' </summary>
    Public Sub SaveLogHeader()
        Dim nfl As Integer
        Dim version As String
        version = "1.0"
        nfl = FreeFile()
        FileOpen(nfl, Filename, OpenMode.Append)
        Try
            Print(nfl, "SOH")
            Print(nfl, "VERSION," + version)
        Finally
            FileClose(nfl)
        End Try
    End Sub

    Public Sub SaveLog()
        On Error Resume Next
        Dim i As Integer
        Dim num As Integer

        ' While recording is off, nothing is written or removed, so queued elements stay in Llista
        ' until a later save with grabar True.
        If oProyecto.grabar = False Then Exit Sub

        Err.Clear()

        Dim nfl As Integer
        nfl = FreeFile()

        ' Append creates the file if it is missing and never truncates it, so each save adds to
        ' what earlier saves wrote.
        FileOpen(nfl, Filename, OpenMode.Append)

        num = Llista.Count
        If num = 0 Then
            FileClose(nfl)
            Exit Sub
        End If

        ' num is read before the loop because each pass removes the head and shrinks Count. For a
        ' queue of SOH, SOFTWARE and EOH, the output is "SOH", then "SOFTWARE,<Cadena>", then
        ' "EOH", and the queue ends empty.
        For i = 1 To num
            ' SOH and EOH are markers with no payload, so they are written without a comma field;
            ' Trim still matches a type that has surrounding spaces.
            If Trim(Llista.Item(1).tipus) <> "SOH" And Trim(Llista.Item(1).tipus) <> "EOH" Then
                ' Print adds no line terminator of its own, so the vbCrLf ends each record.
                Print(nfl, Llista.Item(1).Tipus + "," + Llista.Item(1).Cadena + vbCrLf)
            Else
                Print(nfl, Llista.Item(1).Tipus + vbCrLf)
            End If
            Llista.Remove(1)
        Next
        FileClose(nfl)
    End Sub

    Public Sub New()
        Me.Status = False
    End Sub

    Public Sub Grabar_Log()

        Dim resp As Integer
        Dim elemento As cLogElement
        Dim lat1 As String = ""
        Dim lon1 As String = ""
        Dim lat2 As String = ""
        Dim cam0 As String
        Dim cam1 As String
        Dim cam2 As String

        ' Labels are reloaded on every toggle, so prompts and toolbar texts follow the current
        ' language.
        rut_cargarIdioma()

        If oProyecto.grabar = False Then
            ' If the dialog is cancelled, nomfichLOG stays empty and grabar stays False, so
            ' recording does not start.
            oProyecto.nomfichLOG = ""
            Form1.dialogoguardaLog.CheckFileExists = False
            Form1.dialogoguardaLog.FileName = ""
            Form1.dialogoguardaLog.InitialDirectory = oProyecto.ruta_ficherosLOG
            Form1.dialogoguardaLog.Filter = frase1 + "(.log)|*.log|" + frase2 + "(*.*)|*.*"
            If Form1.dialogoguardaLog.ShowDialog() = DialogResult.OK Then
                oProyecto.nomfichLOG = Form1.dialogoguardaLog.FileName
                Me.Filename = oProyecto.nomfichLOG
                If System.IO.File.Exists(Form1.dialogoguardaLog.FileName) Then
                    Call mensaje(frase3, "ASC", frase0, resp)
                    ' A reply of No deletes the existing file, 8 cancels before recording starts,
                    ' and any other reply keeps the file so the new log is appended to it.
                    If resp = MsgBoxResult.No Then
                        My.Computer.FileSystem.DeleteFile(Form1.dialogoguardaLog.FileName)
                    End If
                    If resp = 8 Then
                        Exit Sub
                    End If
                End If
                ' grabar must be True before the SaveLog call at the end of this branch, otherwise
                ' the queued header would not be written.
                oProyecto.grabar = True
                Form1.ToolStripGuardarFicheroLOG.Text = frase4
                Form1.ToolGrabacion.Visible = True
                elemento = New cLogElement()
                elemento.Tipus = "SOH"
                Me.AddLogElement(elemento)
                elemento = New cLogElement()
                elemento.Tipus = "SOFTWARE"
                elemento.Cadena = "Norleto Neptune Boat"
                Me.AddLogElement(elemento)
                elemento = New cLogElement()
                elemento.Tipus = "VERSION"
                elemento.Cadena = oProyecto.PGMversion
                Me.AddLogElement(elemento)
                elemento = New cLogElement()
                elemento.Tipus = "MODO"
                elemento.Cadena = oProyecto.ganguil_Modalidad
                Me.AddLogElement(elemento)
                ' Offsets are formatted to three decimals, for example 1.5 becomes "1.500", before
                ' rutpunto is applied. The OFF_GPS1 record then carries lateral, frontal and a
                ' fixed 0.000.
                lat1 = Format(oProyecto.ganguil_distlateralGPS1, "0.000")
                lon1 = Format(oProyecto.ganguil_distfrontalGPS1, "0.000")
                rutpunto(lat1)
                rutpunto(lon1)
                elemento = New cLogElement()
                elemento.Tipus = "OFF_GPS1"
                elemento.Cadena = lat1 + "," + lon1 + ",0.000"
                Me.AddLogElement(elemento)
                ' A second GPS offset record is written only in mode 2.
                If oProyecto.ganguil_Modalidad = 2 Then
                    lat1 = Format(oProyecto.ganguil_distlateralGPS2, "0.000")
                    lon1 = Format(oProyecto.ganguil_distfrontalGPS2, "0.000")
                    rutpunto(lat1)
                    rutpunto(lon1)
                    elemento = New cLogElement()
                    elemento.Tipus = "OFF_GPS2"
                    elemento.Cadena = lat1 + "," + lon1 + ",0.000"
                    Me.AddLogElement(elemento)
                End If
                lat1 = Format(oProyecto.ganguil_manga, "0.000")
                lon1 = Format(oProyecto.ganguil_slora, "0.000")
                rutpunto(lat1)
                rutpunto(lon1)
                elemento = New cLogElement()
                elemento.Tipus = "GANGUIL"
                elemento.Cadena = lat1 + "," + lon1
                Me.AddLogElement(elemento)
                lat1 = Format(oProyecto.cantara_distproa, "0.000")
                lon1 = Format(oProyecto.cantara_ancho, "0.000")
                lat2 = Format(oProyecto.cantara_largo, "0.000")
                rutpunto(lat1)
                rutpunto(lon1)
                rutpunto(lat2)
                elemento = New cLogElement()
                elemento.Tipus = "CANTARA"
                elemento.Cadena = lat1 + "," + lon1 + "," + lat2
                Me.AddLogElement(elemento)
                elemento = New cLogElement()
                elemento.Tipus = "OFF_RUMBO"
                elemento.Cadena = Format(oProyecto.ganguil_CorreccionHeading, "0.0000")
                Me.AddLogElement(elemento)
                cam0 = oProyecto.geo_Pais
                cam1 = oProyecto.geo_Proyeccion
                cam2 = oProyecto.geo_Datum
                elemento = New cLogElement()
                elemento.Tipus = "GEODESIA"
                elemento.Cadena = cam0 + "," + cam1 + "," + cam2
                Me.AddLogElement(elemento)
                ' GEOIDE is EGM96 for 1, EGM08 for 2, "ninguno" for 0 without a constant, and the
                ' constant to three decimals for 0 with the constant checked.
                If oProyecto.geo_Geoide = 1 Then
                    lat1 = "EGM96"
                End If
                If oProyecto.geo_Geoide = 2 Then
                    lat1 = "EGM08"
                End If
                If oProyecto.geo_Geoide = 0 And oProyecto.geo_checkConstante = 0 Then
                    lat1 = "ninguno"
                End If
                If oProyecto.geo_Geoide = 0 And oProyecto.geo_checkConstante = 1 Then
                    lat1 = Format(oProyecto.geo_Constante, "0.000")
                    rutpunto(lat1)
                End If
                elemento = New cLogElement()
                elemento.Tipus = "GEOIDE"
                elemento.Cadena = lat1
                Me.AddLogElement(elemento)
                elemento = New cLogElement()
                elemento.Tipus = "DXF1"
                elemento.Cadena = oProyecto.nomDXF_1
                Me.AddLogElement(elemento)
                elemento = New cLogElement()
                elemento.Tipus = "DXF2"
                elemento.Cadena = oProyecto.nomDXF_2
                Me.AddLogElement(elemento)
                elemento = New cLogElement()
                elemento.Tipus = "CUADRICULA"
                elemento.Cadena = oProyecto.nomASC_cuadricula
                Me.AddLogElement(elemento)
                ' EOH closes the header block; records added later follow it in the same file.
                elemento = New cLogElement()
                elemento.Tipus = "EOH"
                Me.AddLogElement(elemento)
                Me.SaveLog()
            End If
        Else
            ' This branch runs only while recording is on. Answering No keeps recording and leaves
            ' the toolbar unchanged.
            resp = MsgBox(frase6, MsgBoxStyle.YesNo, frase0)
            If resp = vbNo Then Exit Sub
            ' Once grabar is cleared, later SaveLog calls do nothing, but Filename is kept.
            oProyecto.grabar = False
            Form1.ToolStripGuardarFicheroLOG.Text = frase5
            Form1.ToolGrabacion.Visible = False
        End If
    End Sub


    ''' <summary>
    ''' Each label is read from the "log" section under its own key.
    ''' </summary>
    Private Sub rut_cargarIdioma()
        frase0 = leeretiqueta("log", "frase0")
        frase1 = leeretiqueta("log", "frase1")
        frase2 = leeretiqueta("log", "frase2")
        frase3 = leeretiqueta("log", "frase3")
        frase4 = leeretiqueta("log", "frase4")
        frase5 = leeretiqueta("log", "frase5")
        frase6 = leeretiqueta("log", "frase6")
    End Sub

End Class

''' <summary>
''' A single log record: Tipus is the record type written first, and Cadena is the comma-joined
''' payload, which is ignored for SOH and EOH.
''' </summary>
Public Class cLogElement
    Public Tipus As String
    Public Cadena As String
End Class
