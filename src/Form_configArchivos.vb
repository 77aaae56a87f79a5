''' <summary>
''' Lets the user pick two DXF background files, a grid file and a log file to replay, then reads
''' whatever is picked but not yet loaded when Accept is pressed. Load saves the current view (xmin,
''' ymin, escala, increx, increy) into the matching *ant variables and fills the boxes from
''' oProyecto. For a file not yet loaded, Load falls back to the last name remembered in the project
''' and shades the box light pink. The pick and clear buttons edit names and reset the shared
''' fondo1cargado, fondo2cargado and cuadriculacargado flags. Button_Aceptar_Click does the reading
''' into alist1, alist2 and oMalla, saves the configuration, syncs Form1's check boxes and redraws.
''' </summary>
Public Class Form_configArchivos

    ''' <summary>
    ''' frase0 to frase13 hold the translated captions and messages; they stay empty until
    ''' rut_cargarIdioma runs from Load, so every handler depends on Load having run first.
    ''' </summary>
    Dim frase0 As String
    Dim frase1 As String
    Dim frase2 As String
    Dim frase3 As String
    Dim frase4 As String
    Dim frase5 As String
    Dim frase6 As String
    Dim frase7 As String
    Dim frase8 As String
    Dim frase9 As String
    Dim frase10 As String
    Dim frase11 As String
    Dim frase12 As String
    Dim frase13 As String

    Private Sub Form_configArchivos_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' The view is saved here so that Accept can put it back and redraw at the same zoom when
        ' escala is not 0.
        xminant = xmin
        yminant = ymin
        escalaant = escala
        increxant = increx
        increyant = increy

        ' Captions go in before anything that may show frase texts.
        rut_cargarIdioma()

        If fondo1cargado Then
            txtFondo1.Text = oProyecto.nomDXF_1
            txtFondo1.BackColor = Color.White
        Else
            ' Not loaded yet: the last remembered name is reused, and pink marks a name that is
            ' set but still unread. For example, with ultimoFich_fondosDXF1 set and fondo1cargado
            ' False, the box shows that path in pink, and Accept reads it if the file exists.
            oProyecto.nomDXF_1 = oProyecto.ultimoFich_fondosDXF1
            txtFondo1.Text = oProyecto.nomDXF_1
            If Trim(oProyecto.nomDXF_1) <> "" Then txtFondo1.BackColor = Color.LightPink
        End If
        If fondo2cargado Then
            txtFondo2.Text = oProyecto.nomDXF_2
            txtFondo2.BackColor = Color.White
        Else
            oProyecto.nomDXF_2 = oProyecto.ultimoFich_fondosDXF2
            txtFondo2.Text = oProyecto.nomDXF_2
            If Trim(oProyecto.nomDXF_2) <> "" Then txtFondo2.BackColor = Color.LightPink
        End If
        If cuadriculacargado Then
            txtFicheroCuadricula.Text = oProyecto.nomASC_cuadricula
            txtFicheroCuadricula.BackColor = Color.White
        Else
            oProyecto.nomASC_cuadricula = oProyecto.ultimoFich_cuadricula
            txtFicheroCuadricula.Text = oProyecto.nomASC_cuadricula
            If Trim(oProyecto.nomASC_cuadricula) <> "" Then txtFicheroCuadricula.BackColor = Color.LightPink
        End If
        ' The log name and the replay switch come straight from the project; they have no loaded
        ' flag.
        txtFicheroLog.Text = oProyecto.Simulacion_Fichero
        CheckReproducirLog.Checked = oProyecto.Simulacion_Activada

        CheckReproducirLog.Select()
    End Sub


    Private Sub Button_Aceptar_Click(sender As System.Object, e As System.EventArgs) Handles Button_Aceptar.Click

        ' cadnul has indices 0 through 2000 and, like i, is only handed to
        ' cargar_fondoDXF_matcapas.
        Dim cadnul(2000) As String
        Dim i, respuesta As Integer
        Dim oGanguil0, oGanguil1 As cEquipo
        ' These three fresh objects are used only as arguments to dibuja_fondo at the end.
        Dim oMoviles As New cMoviles

        oGanguil0 = New cEquipo
        oGanguil1 = New cEquipo

        ' Form1's check boxes first follow the current loaded state; each successful load below
        ' enables its box again.
        If cuadriculacargado = False Then
            Form1.tlp5checkCuadricula.Enabled = False
        Else
            Form1.tlp5checkCuadricula.Enabled = True
        End If

        If fondo1cargado = False Then
            Form1.tlp5checkFondo1.Enabled = False
        Else
            Form1.tlp5checkFondo1.Enabled = True
        End If
        If fondo2cargado = False Then
            Form1.tlp5checkFondo2.Enabled = False
        Else
            Form1.tlp5checkFondo2.Enabled = True
        End If

        '****************************************************
        If fondo1cargado = False And oProyecto.nomDXF_1 <> "" Then
            ' A missing file is skipped silently, so the flag stays False and the box keeps its
            ' colour. On success the list is cleared, the file is read, its bounds go into
            ' xminDXF1 through ymaxDXF1, and the name becomes the remembered one.
            If IO.File.Exists(oproyecto.nomDXF_1) Then
                alist1.Clear()
                Labproceso.Text = frase1
                ' DoEvents lets the progress label repaint before the possibly long read blocks
                ' the UI thread.
                Application.DoEvents()
                cargar_fondoDXF_matcapas(oProyecto.nomDXF_1, alist1, i, cadnul)
                hallar_minmaxDXF(alist1, xminDXF1, yminDXF1, xmaxDXF1, ymaxDXF1)
                txtFondo1.BackColor = Color.White
                fondo1cargado = True
                Labproceso.Text = ""
                Application.DoEvents()
                oproyecto.ultimoFich_fondosDXF1 = oProyecto.nomDXF_1
                Form1.tlp5checkFondo1.Enabled = True
            End If
        End If
        '****************************************************
        If fondo2cargado = False And oProyecto.nomDXF_2 <> "" Then
            ' Same sequence as the first background, writing into alist2 and the *DXF2 bounds.
            If IO.File.Exists(oProyecto.nomDXF_2) Then
                alist2.Clear()
                Labproceso.Text = frase2
                Application.DoEvents()
                cargar_fondoDXF_matcapas(oProyecto.nomDXF_2, alist2, i, cadnul)
                hallar_minmaxDXF(alist2, xminDXF2, yminDXF2, xmaxDXF2, ymaxDXF2)
                txtFondo2.BackColor = Color.White
                fondo2cargado = True
                Labproceso.Text = ""
                Application.DoEvents()
                oproyecto.ultimoFich_fondosDXF2 = oProyecto.nomDXF_2
                Form1.tlp5checkFondo2.Enabled = True
            End If
        End If
        '****************************************
        If cuadriculacargado = False And oProyecto.nomASC_cuadricula <> "" Then
            ' The progress text appears only when the file exists, but LeerMalla is tried either
            ' way, and its Boolean result decides between the two branches.
            If IO.File.Exists(oProyecto.nomASC_cuadricula) Then
                Labproceso.Text = frase3
                Application.DoEvents()
            End If
            ' A new cMalla replaces the previous grid object before reading.
            oMalla = New cMalla
            If oMalla.LeerMalla(oProyecto.nomASC_cuadricula) Then
                oMalla.m_Activa = True
                cuadriculacargado = True
                hallar_minmaxCuadricula(xmincuadricula, ymincuadricula, xmaxcuadricula, ymaxcuadricula)
                txtFicheroCuadricula.BackColor = Color.White
                Labproceso.Text = ""
                Application.DoEvents()
                oproyecto.ultimoFich_cuadricula = oProyecto.nomASC_cuadricula
                Form1.tlp5checkCuadricula.Enabled = True
                ' The grid's origin azimuth is copied into the project for later orientation use.
                oProyecto.malla_origenacimut = oMalla.m_AzOrigen
            Else
                oMalla.m_Activa = False
                cuadriculacargado = False
                Labproceso.Text = ""
                Application.DoEvents()
                ' On failure the name is still remembered as the last grid, while the grid stays
                ' inactive and its check box disabled.
                oproyecto.ultimoFich_cuadricula = oProyecto.nomASC_cuadricula
                Form1.tlp5checkCuadricula.Enabled = False
            End If
        End If
        '****************************************
        If txtFicheroLog.Text <> "" Then oProyecto.Simulacion_Fichero = txtFicheroLog.Text
        If CheckReproducirLog.Checked = True Then
            'validar que exista este fichero        
            If IO.File.Exists(oProyecto.Simulacion_Fichero) = False Then
                'fichero Log no existe
                mensaje(frase12 & "  " & oProyecto.Simulacion_Fichero & "  " & frase13, "A", "Atención", respuesta)
                Exit Sub
            Else
                oProyecto.Simulacion_Activada = True
                ' Each accept with replay on builds a new cSimula and imports the whole log again.
                oSimula = New cSimula
                oSimula.Importar(oProyecto.Simulacion_Fichero)
            End If
        Else
            oProyecto.Simulacion_Activada = False
        End If
        '****************************************
        'fondos
        If oProyecto.orientacion_opcion = 1 And oProyecto.orientacion_modalidad = 0 Then rut_OrientacionSegunMalla()
        oproyecto.GuardarConfiguracion(oProyecto.archivoini)

        ' The display flags are strings compared with the literal "true"; any other value unchecks
        ' the box.
        If oProyecto.grid_mostrar = "true" Then
            Form1.tlp5checkGrid.Checked = True
        Else
            Form1.tlp5checkGrid.Checked = False
        End If
        If oProyecto.malla_mostrar = "true" Then
            Form1.tlp5checkCuadricula.Checked = True
        Else
            Form1.tlp5checkCuadricula.Checked = False
        End If
        If oProyecto.fondo1_mostrar = "true" Then
            Form1.tlp5checkFondo1.Checked = True
        Else
            Form1.tlp5checkFondo1.Checked = False
        End If
        If oProyecto.fondo2_mostrar = "true" Then
            Form1.tlp5checkFondo2.Checked = True
        Else
            Form1.tlp5checkFondo2.Checked = False
        End If

        ' escala 0 means no view has been set yet: a full redraw with zoom 0 builds one, and its
        ' values are then captured. Otherwise zoom is set to -1, the view saved in Load is
        ' restored, and the redraw keeps it.
        If escala = 0 Then
            zoom = 0
            dibuja_fondo(oMoviles, oGanguil0, oGanguil1, oGanguil, True, "tot")
            xminant = xmin
            yminant = ymin
            escalaant = escala
            increxant = increx
            increyant = increy
        Else
            zoom = -1
            xmin = xminant
            ymin = yminant
            escala = escalaant
            increx = increxant
            increy = increyant
            dibuja_fondo(oMoviles, oGanguil0, oGanguil1, oGanguil, True, "tot")
        End If

        ' The form is hidden and then closed only after a successful run; the early exit above
        ' skips this.
        Me.Hide()
        Me.Close()

    End Sub

    Private Sub eligeFondo1_Click(sender As System.Object, e As System.EventArgs) Handles eligeFondo1.Click
        ' Reset drops the dialog's earlier settings. halla_path stores the chosen file's folder in
        ' ruta_fondosDXF, so the next dialog opens there.
        dialogoDXF_1.Reset()
        dialogoDXF_1.InitialDirectory = oProyecto.ruta_fondosDXF
        dialogoDXF_1.Filter = frase4 & " (.dxf)|*.dxf"
        If dialogoDXF_1.ShowDialog = Windows.Forms.DialogResult.OK Then
            oProyecto.nomDXF_1 = dialogoDXF_1.FileName
            halla_path(dialogoDXF_1.FileName, oProyecto.ruta_fondosDXF)
            txtFondo1.Text = oProyecto.nomDXF_1
            ' A new pick is marked unloaded so Accept reads it; the box turns white rather than
            ' pink.
            fondo1cargado = False
            txtFondo1.BackColor = Color.White
        End If
    End Sub

    Private Sub eliminaFichFondo1_Click(sender As System.Object, e As System.EventArgs) Handles eliminaFichFondo1.Click
        ' Both the current and the remembered names are cleared, so Load cannot bring the file
        ' back, and its drawn entities in alist1 are dropped.
        If MsgBox(frase5, MsgBoxStyle.YesNo, frase0) = MsgBoxResult.Yes Then
            oProyecto.nomDXF_1 = ""
            oProyecto.ultimoFich_fondosDXF1 = ""
            alist1.Clear()
            fondo1cargado = False
            txtFondo1.BackColor = Color.White
            txtFondo1.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Mirrors eligeFondo1_Click for the second background.
    ''' </summary>
    Private Sub eligeFondo2_Click(sender As System.Object, e As System.EventArgs) Handles eligeFondo2.Click
        dialogoDXF_2.Reset()
        dialogoDXF_2.InitialDirectory = oProyecto.ruta_fondosDXF
        dialogoDXF_2.Filter = frase4 & " (.dxf)|*.dxf"
        If dialogoDXF_2.ShowDialog = Windows.Forms.DialogResult.OK Then
            oProyecto.nomDXF_2 = dialogoDXF_2.FileName
            halla_path(dialogoDXF_2.FileName, oProyecto.ruta_fondosDXF)
            txtFondo2.Text = oProyecto.nomDXF_2
            fondo2cargado = False
            txtFondo2.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' Mirrors eliminaFichFondo1_Click for the second background, emptying alist2.
    ''' </summary>
    Private Sub eliminaFichFondo2_Click(sender As System.Object, e As System.EventArgs) Handles eliminaFichFondo2.Click
        If MsgBox(frase6, MsgBoxStyle.YesNo, frase0) = MsgBoxResult.Yes Then
            oProyecto.nomDXF_2 = ""
            oProyecto.ultimoFich_fondosDXF2 = ""
            alist2.Clear()
            fondo2cargado = False
            txtFondo2.BackColor = Color.White
            txtFondo2.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' The grid name is cleared before the dialog opens; cancelling puts back the one in the box.
    ''' </summary>
    Private Sub eligeCuadricula_Click(sender As System.Object, e As System.EventArgs) Handles eligeCuadricula.Click
        Dim respuesta As Integer
        Dim f As Form_configCuadricula
        oProyecto.nomASC_cuadricula = ""
        ' CheckFileExists is off so a name for a grid that does not exist yet can be typed; that
        ' case is handled below.
        dialogoascCuadricula.CheckFileExists = False
        dialogoascCuadricula.FileName = ""
        dialogoascCuadricula.InitialDirectory = oProyecto.ruta_cuadricula
        dialogoascCuadricula.Filter = frase7 & "(.cds)|*.cds|" & frase8 & "(*.*)|*.*"
        If dialogoascCuadricula.ShowDialog = Windows.Forms.DialogResult.OK Then
            oProyecto.nomASC_cuadricula = dialogoascCuadricula.FileName
            halla_path(dialogoascCuadricula.FileName, oProyecto.ruta_cuadricula)
            txtFicheroCuadricula.Text = oProyecto.nomASC_cuadricula
            cuadriculacargado = False
            ' This line expects oMalla to exist already; picking a grid deactivates it until
            ' Accept reads the new file.
            oMalla.m_Activa = False
            txtFicheroCuadricula.BackColor = Color.White

            ' For a missing file the user is asked whether to define it. Yes opens
            ' Form_configCuadricula, and on OK oMalla is written to the typed name; cancelling
            ' that form or answering No empties the name.
            If Not IO.File.Exists(oproyecto.nomASC_cuadricula) Then
                mensaje(frase9, "SN", frase0, respuesta)
                If respuesta = MsgBoxResult.Yes Then
                    f = New Form_configCuadricula
                    Malla_activaDefinicionGrafica = False
                    If f.ShowDialog() = DialogResult.OK Then
                        oMalla.GuardarMalla(txtFicheroCuadricula.Text)
                    Else
                        txtFicheroCuadricula.Text = ""
                        oProyecto.nomASC_cuadricula = ""
                    End If
                End If
                If respuesta = MsgBoxResult.No Then
                    txtFicheroCuadricula.Text = ""
                    oProyecto.nomASC_cuadricula = ""
                End If
            End If
        Else
            oProyecto.nomASC_cuadricula = txtFicheroCuadricula.Text
        End If
    End Sub

    Private Sub eliminaFichCuadricula_Click(sender As System.Object, e As System.EventArgs) Handles eliminaFichCuadricula.Click
        Dim r As Integer
        ' Clears the current and remembered grid names, as the background clear buttons do, and
        ' deactivates oMalla.
        mensaje(frase10, "SN", frase0, r)
        If r = MsgBoxResult.Yes Then
            oProyecto.nomASC_cuadricula = ""
            oProyecto.ultimoFich_cuadricula = ""
            cuadriculacargado = False
            oMalla.m_Activa = False
            txtFicheroCuadricula.BackColor = Color.White
            txtFicheroCuadricula.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' The pick goes into nomfichLOG and the box only; Simulacion_Fichero is taken from the box
    ''' when Accept runs.
    ''' </summary>
    Private Sub eligeFicheroLog_Click(sender As System.Object, e As System.EventArgs) Handles eligeFicheroLog.Click
        dialogoReproductor.Reset()
        dialogoReproductor.InitialDirectory = oProyecto.ruta_ficherosLOG
        dialogoReproductor.Filter = frase11 & "(.log)|*.log|" & frase8 & "(*.*)|*.*"
        If dialogoReproductor.ShowDialog = Windows.Forms.DialogResult.OK Then
            oProyecto.nomfichLOG = dialogoReproductor.FileName
            halla_path(dialogoReproductor.FileName, oProyecto.ruta_ficherosLOG)
            txtFicheroLog.Text = oProyecto.nomfichLOG
        End If
    End Sub

    ''' <summary>
    ''' Opens Form_configCuadricula modally and ignores its result.
    ''' </summary>
    Private Sub nuevaCuadricula_Click(sender As System.Object, e As System.EventArgs)
        Dim f As New Form_configCuadricula
        f.ShowDialog()

    End Sub
    ''' <summary>
    ''' Reads every caption and message from the "cfgArchivos" section through leeretiqueta; lab3
    ''' and lab4 share the "nombre" key.
    ''' </summary>
    Private Sub rut_cargarIdioma()
        '--- cargar idioma ---
        Me.Text = leeretiqueta("cfgArchivos", "me")

        grup1.Text = leeretiqueta("cfgArchivos", "grup1")
        lab1.Text = leeretiqueta("cfgArchivos", "lab1")
        lab2.Text = leeretiqueta("cfgArchivos", "lab2")

        grup2.Text = leeretiqueta("cfgArchivos", "grup2")
        lab3.Text = leeretiqueta("cfgArchivos", "nombre")

        grup3.Text = leeretiqueta("cfgArchivos", "grup3")
        CheckReproducirLog.Text = leeretiqueta("cfgArchivos", "CheckReproducirLog")
        lab4.Text = leeretiqueta("cfgArchivos", "nombre")

        frase0 = leeretiqueta("cfgArchivos", "frase0")
        frase1 = leeretiqueta("cfgArchivos", "frase1")
        frase2 = leeretiqueta("cfgArchivos", "frase2")
        frase3 = leeretiqueta("cfgArchivos", "frase3")
        frase4 = leeretiqueta("cfgArchivos", "frase4")
        frase5 = leeretiqueta("cfgArchivos", "frase5")
        frase6 = leeretiqueta("cfgArchivos", "frase6")
        frase7 = leeretiqueta("cfgArchivos", "frase7")
        frase8 = leeretiqueta("cfgArchivos", "frase8")
        frase9 = leeretiqueta("cfgArchivos", "frase9")
        frase10 = leeretiqueta("cfgArchivos", "frase10")
        frase11 = leeretiqueta("cfgArchivos", "frase11")
        frase12 = leeretiqueta("cfgArchivos", "frase12")
        frase13 = leeretiqueta("cfgArchivos", "frase13")

        Button_Aceptar.Text = leeretiqueta("cfgArchivos", "Aceptar")

    End Sub
End Class
