<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The start, the settings file, the language file and the import check.
''' </summary>
Public Class ConfiguracionTests

    ''' <summary>
    ''' The test build's folder, which holds the program, its Idiomas folder and the shipped
    ''' BoatCFG.ini that later tests read.
    ''' </summary>
    Private ReadOnly carpeta As String = AppDomain.CurrentDomain.BaseDirectory

    ''' <summary>
    ''' The program started as a user starts it, from the folder that holds it and its Idiomas: its
    ''' main window comes up titled with the version and [DEMO].
    ''' </summary>
    <Fact>
    Public Sub Arranque_muestra_la_ventana_principal_en_demo()
        ' The program is started under mono with this folder as working directory. UseShellExecute
        ' is False so that mono itself is run as the command.
        Dim programa As Process = Process.Start(New ProcessStartInfo("mono", "ColocacinBloques1.exe") With {
            .WorkingDirectory = carpeta, .UseShellExecute = False})
        Try
            Dim titulo As String = ""
            ' Polls at most 60 times, 500 ms apart, so about 30 seconds. It stops as soon as a
            ' window name with [DEMO] is found or the process has ended; in the second case titulo
            ' stays "" and the match below fails.
            For i As Integer = 1 To 60
                Threading.Thread.Sleep(500)
                ' The brackets are escaped because xdotool takes the name as a regular expression;
                ' getwindowname prints the matching window's title.
                titulo = Ejecutar("xdotool", "search --name ""\[DEMO\]"" getwindowname")
                If titulo <> "" Or programa.HasExited Then Exit For
            Next
            Assert.Matches("v\d+\.\d+\.\d+\.\d+ \[DEMO\]", titulo)
        Finally
            ' Done in Finally so the started program is ended even when the assertion fails.
            If Not programa.HasExited Then programa.Kill()
        End Try
    End Sub

    ''' <summary>
    ''' Runs a command and gives its standard output trimmed, or "" when it prints nothing. The
    ''' output is read to the end before WaitForExit, so a full output pipe cannot block the child
    ''' while the test waits on it.
    ''' </summary>
    Private Function Ejecutar(ByVal orden As String, ByVal argumentos As String) As String
        Using p As Process = Process.Start(New ProcessStartInfo(orden, argumentos) With {.UseShellExecute = False, .RedirectStandardOutput = True})
            Dim salida As String = p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            Return Trim(salida)
        End Using
    End Function

    <Fact>
    Public Sub Configuracion_vuelve_igual_con_las_claves_de_blancos()
        ' GetTempFileName creates an empty file, so LeerConfiguracion starts p from the defaults.
        Dim fichero As String = Path.GetTempFileName()
        Dim p As New cProyecto
        p.LeerConfiguracion(fichero)
        ' Paths with a drive colon and backslashes must come back unchanged after
        ' GuardarConfiguracion and LeerConfiguracion.
        p.ultimoFich_cuadricula = "c:\obra\malla.cds"
        p.ultimoFich_fondosDXF1 = "c:\obra\fondo.dxf"
        p.ultimoFich_LOG = "c:\obra\dia1.log"
        p.fondo_visibilidad1 = 77
        p.GuardarConfiguracion(fichero)

        Dim q As New cProyecto
        q.LeerConfiguracion(fichero)
        Assert.Equal("c:\obra\malla.cds", q.ultimoFich_cuadricula)
        Assert.Equal("c:\obra\fondo.dxf", q.ultimoFich_fondosDXF1)
        Assert.Equal("c:\obra\dia1.log", q.ultimoFich_LOG)
        Assert.Equal(77, q.fondo_visibilidad1)
    End Sub

    ''' <summary>
    ''' Saved and read back on a system that writes numbers with a decimal comma, the cell size,
    ''' the fixed view azimuth and the geoid constant keep their fractions.
    ''' </summary>
    <Fact>
    Public Sub Configuracion_con_coma_decimal_guarda_las_fracciones()
        Dim cultura As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        ' es-ES formats 12.5 as "12,5". Under it, a culture-dependent write or read would lose or
        ' misread the fractions that the assertion checks.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("es-ES")
        Try
            Dim fichero As String = Path.GetTempFileName()
            Dim p As New cProyecto With {.malla_largocelda = 12.5, .malla_anchocelda = 7.25, .orientacion_valorfijo = 45.5, .geo_Constante = 0.75}
            p.GuardarConfiguracion(fichero)
            Dim q As New cProyecto
            q.LeerConfiguracion(fichero)
            Assert.Equal({12.5, 7.25, 45.5, 0.75}, {q.malla_largocelda, q.malla_anchocelda, q.orientacion_valorfijo, q.geo_Constante})
        Finally
            ' Restored in Finally so the tests after this one run in the culture they started
            ' with.
            Threading.Thread.CurrentThread.CurrentCulture = cultura
        End Try
    End Sub

    <Fact>
    Public Sub IniWrite_cambia_solo_su_valor_e_IniGet_da_el_defecto_si_falta()
        Dim fichero As String = Path.GetTempFileName()
        ' A comment line before the first section and a blank line between the sections. The
        ' expected result shows both kept in place.
        File.WriteAllLines(fichero, {"; notas", "[Config]", "idioma=Español", "", "[Malla]", "malla_Nfilas=10"})
        Dim ini As New CIniArray
        ' "CONFIG" finds [Config], so the section name is matched without regard to case. The
        ' existing "idioma" line is replaced in place and takes the key's new spelling "Idioma".
        ini.IniWrite(fichero, "CONFIG", "Idioma", "Catalán")
        ' A key not yet in the section is added at the section's end, before its blank line.
        ini.IniWrite(fichero, "Config", "programa", "x")
        Assert.Equal({"; notas", "[Config]", "Idioma=Catalán", "programa=x", "", "[Malla]", "malla_Nfilas=10"}, File.ReadAllLines(fichero))
        ' The default comes back for a key missing from its section (606), a key that exists only
        ' under another section (607) and a file that does not exist (608).
        Assert.Equal("d", ini.IniGet(fichero, "Malla", "malla_Ncolumnas", "d"))
        Assert.Equal("d", ini.IniGet(fichero, "Ganguil", "malla_Nfilas", "d"))
        Assert.Equal("d", ini.IniGet(fichero & ".no", "Malla", "malla_Nfilas", "d"))
    End Sub

    <Fact>
    Public Sub Etiqueta_del_idioma_activo()
        oProyecto = New cProyecto
        oProyecto.direccionbase = carpeta
        oProyecto.Fichidioma = "ES.ini"
        ' A key missing from the language file gives "".
        Assert.Equal("Archivo", leeretiqueta("Form1", "ts0Archivo"))
        Assert.Equal("", leeretiqueta("Form1", "no_existe"))
    End Sub

    ''' <summary>
    ''' A second language file beside ES.ini: chosen in the Idioma menu, it relabels the main window
    ''' and is kept in BoatCFG.ini; Español brings the Spanish labels back. An .ini with no language
    ''' in it gets no item.
    ''' </summary>
    <Fact>
    Public Sub Idioma_elegido_en_el_menu_cambia_los_textos()
        ' Notas.ini has no [idioma] section, so the menu must not list it. Both files are deleted
        ' in Finally, leaving ES.ini alone for the other tests.
        Dim otro As String = Path.Combine(carpeta, "Idiomas", "EN.ini"), notas As String = Path.Combine(carpeta, "Idiomas", "Notas.ini")
        File.WriteAllLines(otro, {"[idioma]", "lenguaje=English", "[Form1]", "ts0Archivo=File", "ts0Configuracion=Settings"})
        File.WriteAllLines(notas, {"[notas]", "autor=x"})
        Try
            Dim ventana As Form1 = Preparar()
            ' As Load builds the menu.
            GetType(Form1).GetMethod("cargar_listaIdiomas", Privado).Invoke(ventana, Nothing)
            ' The names are sorted before comparing, so the order of the menu items is not
            ' checked.
            Assert.Equal({"English", "Español"}, ventana.ToolStripIdioma.DropDownItems.Cast(Of ToolStripItem).Select(Function(i) i.Text).OrderBy(Function(t) t))
            Dim ini As New CIniArray
            ' Joins the two menu labels with the language and file name stored in the project's
            ' settings file, so each click is checked in the window and on disk at once.
            Dim estado = Function() ventana.ToolStripDropArchivo.Text & "|" & ventana.ToolStripDropConfiguracion.Text & "|" &
                             ini.IniGet(oProyecto.archivoini, "Config", "idioma", "") & "|" & ini.IniGet(oProyecto.archivoini, "Config", "Fichidioma", "")
            ventana.ToolStripIdioma.DropDownItems("English").PerformClick()
            Assert.Equal("File|Settings|English|EN.ini", estado())
            ventana.ToolStripIdioma.DropDownItems("Español").PerformClick()
            Assert.Equal("Archivo|Configuración|Español|ES.ini", estado())
        Finally
            File.Delete(otro) : File.Delete(notas)
        End Try
    End Sub

    ''' <summary>
    ''' Without a key the licence dialog shows none, its extension dialog refuses the code and stays
    ''' open, and Conectar still finds the program in demo mode.
    ''' </summary>
    <Fact>
    Public Sub Licencia_sin_llave_rechaza_la_ampliacion()
        Dim ventana As Form1 = Preparar()
        Dim vistos As New List(Of String)
        ' Each window that opens is handed to the handler. The length of vistos tells which step
        ' has been reached: first the licence dialog asks for Ampliar, then the extension dialog
        ' tries the code, then the refusal message is closed, then the extension dialog is closed,
        ' and finally the licence dialog is accepted.
        Responder(Sub() ventana.InformaciónLicenciasToolStripMenuItem.PerformClick(),
                  Sub(f)
                      If TypeOf f Is Form_Licencias Then
                          Dim l As Form_Licencias = f
                          vistos.Add(l.txtNdongle.Text & "|" & l.txtFechaCrane.Text & "|" & l.txtFechaBoat.Text & "|" & l.txtFechaCase.Text)
                          ' The click is queued with BeginInvoke so that it runs after the handler
                          ' has returned.
                          If vistos.Count = 1 Then l.BeginInvoke(Sub() l.Button_Ampliar.PerformClick()) Else l.Button_Aceptar.PerformClick()
                      ElseIf TypeOf f Is Form_ampliaciónLicencias Then
                          Dim a As Form_ampliaciónLicencias = f
                          vistos.Add(a.Text)
                          a.txtCodigo.Text = "1234-5678-9ABC"
                          If vistos.Count = 2 Then a.BeginInvoke(Sub() a.Button_Aceptar.PerformClick()) Else a.Close()
                      Else
                          ' The refusal's text is read from the message window's private field
                          ' msgbox_text.
                          vistos.Add(f.GetType().GetField("msgbox_text", Privado).GetValue(f)) : f.Close()
                      End If
                  End Sub)
        ' The licence fields as they show with the empty values the key functions return.
        Dim ninguna As String = "|   ver.|   ver.|   ver."
        Dim titulo As String = leeretiqueta("ampliacion_Licencias", "me")
        Assert.Equal({ninguna, titulo, leeretiqueta("ampliacion_Licencias", "frase2"), titulo, ninguna}, vistos)

        ' Any window Conectar opens is closed. The assertions show the program stays in demo mode
        ' and its timer is not started.
        Responder(Sub() ventana.Toolconectar.PerformClick(), Sub(f) f.Close())
        Assert.EndsWith("[DEMO]", ventana.Text)
        Assert.False(ventana.Timer1.Enabled)
    End Sub

    <Fact>
    Public Sub Rutpunto_cambia_la_coma_y_deja_vacio_un_texto_vacio()
        Dim coma As String = "1,5", vacio As String = ""
        ' rutpunto changes its argument in place, turning "1,5" into "1.5".
        rutpunto(coma)
        rutpunto(vacio)
        Assert.Equal("1.5", coma)
        Assert.Equal("", vacio)
    End Sub

    <Fact>
    Public Sub Importar_acepta_un_cfg_exportado_y_rechaza_otro_fichero()
        Dim cfg As String = Path.GetTempFileName()
        Dim p As New cProyecto
        p.LeerConfiguracion(cfg)
        p.GuardarConfiguracion(cfg)
        Dim correcto As Boolean
        comprobación_fichero_importado(cfg, correcto)
        Assert.True(correcto)

        ' A language file is not a settings export, so it is refused.
        comprobación_fichero_importado(Path.Combine(carpeta, "Idiomas", "ES.ini"), correcto)
        Assert.False(correcto)

        ' Through the main window's menu, the shipped settings with no grid loaded: they are
        ' taken in, and the import ends in its message.
        oProyecto = New cProyecto With {.direccionbase = carpeta, .Fichidioma = "ES.ini", .archivoini = Path.GetTempFileName()}
        oMalla = New cMalla
        cargar_tabla()
        cargar_tabla_elipsoides()
        File.Copy(Path.Combine(carpeta, "BoatCFG.ini"), cfg, True)
        p.LeerConfiguracion(cfg)
        ' -16777088 differs from the default -16777216, so reading it back proves the import took
        ' this file.
        p.color_fondo = -16777088
        p.GuardarConfiguracion(cfg)
        Dim principal As Form1 = Global.Colocación_Bloques_1.My.MyProject.Forms.Form1
        Dim avisos As Integer
        Responder(Sub() principal.ImportarConfiguraciónToolStripMenuItem.PerformClick(),
                  Sub(f)
                      ' The file dialog is recognised by its focused ComboBox. The path is typed
                      ' there and the dialog's AcceptButton is pressed.
                      If TypeOf f.ActiveControl Is ComboBox Then
                          f.ActiveControl.Text = cfg
                          CType(f.AcceptButton, Button).PerformClick()
                      Else
                          ' Every other window is counted as a message and closed; exactly one is
                          ' expected.
                          avisos += 1 : f.Close()
                      End If
                  End Sub)
        Dim leido As New cProyecto
        ' Reading from the project's own settings file shows that the import wrote the values
        ' there.
        leido.LeerConfiguracion(oProyecto.archivoini)
        Assert.Equal(-16777088.0, leido.color_fondo)
        Assert.Equal(1, avisos)
    End Sub

End Class
