' Builds a language menu from the .ini files in the project's Idiomas folder, switches the
' interface language when an entry is clicked, shows or hides groups of rows in TableLayout1, and
' checks the cell number typed into txtNumCelda. cargar_listaIdiomas fills listLenguajes (column 1
' file name, column 2 language) in rows 1..M and adds one ToolStripIdioma item per row in the same
' order. The click handler relies on that order: menu item i matches row i+1. Clicking saves the
' choice through oProyecto and then calls rut_cargarIdioma, which rereads the settings and reloads
' every caption, tooltip and frase string through leeretiqueta.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Idioma"

    ''' <summary>
    ''' Loops over every dropdown item so the clicked one is checked and all others are cleared,
    ''' because CheckOnClick is off. Items are matched by Name, which cargar_listaIdiomas set to the
    ''' language string. Example: clicking the third item gives i = 2, so the file name is read from
    ''' listLenguajes(3, 1). If two files declare the same language, both items match and the later
    ''' row's file is the one left in Fichidioma.
    ''' </summary>
    Private Sub ToolStripIdioma_DropDownItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ToolStripIdioma.DropDownItemClicked

        Dim i As Integer
        Dim itemLenguaje As System.Windows.Forms.ToolStripMenuItem
        Dim nombreItem As String
        Dim lenguajeClick As String

        lenguajeClick = e.ClickedItem.Name

        For i = 0 To ToolStripIdioma.DropDownItems.Count - 1

            ' Every dropdown item is cast to ToolStripMenuItem, so the dropdown must hold only
            ' menu items for this cast to succeed.
            itemLenguaje = CType(ToolStripIdioma.DropDownItems.Item(i), System.Windows.Forms.ToolStripMenuItem)
            nombreItem = itemLenguaje.Name

            If nombreItem = lenguajeClick Then
                itemLenguaje.CheckState = CheckState.Checked
                ' The project language becomes the item's Name, which is the lenguaje value read
                ' from the file.
                oProyecto.idioma = lenguajeClick
                oProyecto.Fichidioma = listLenguajes(i + 1, 1)
                ' Saving must come before rut_cargarIdioma, because that routine reads idioma and
                ' Fichidioma back from the same ini file. Saved first, the new choice survives
                ' that read.
                oProyecto.GuardarConfiguracion(oProyecto.archivoini)
                rut_cargarIdioma()
            Else
                itemLenguaje.CheckState = CheckState.Unchecked
            End If

        Next

    End Sub
    ''' <summary>
    ''' The ficheros array has slots 0..15, and filling starts at index 1, so at most 15 language
    ''' files fit. listLenguajes is filled from row 1, and only files with a non-empty lenguaje key
    ''' get a row, so M can be smaller than N.
    ''' </summary>
    Private Sub cargar_listaIdiomas()

        '    cargar la lista de idiomas diponibles del proyecto actual
        '***********************************************************************
        '   guardamos en listLenguajes la lista de ficheros idioma disponibles
        '
        Dim j As Integer
        Dim fichero As String
        Dim miniArray As New CIniArray
        Dim N As Integer
        Dim ficheros(15) As String
        Dim M As Integer
        Dim idioma As String
        Dim i As Integer
        M = 0
        i = 0
        Dim idiomado As String

        idiomado = ""

        ' Dir with a pattern starts the search, and each Dir() call with no arguments returns the
        ' next match, or "" when none are left.
        fichero = Dir(Trim(oProyecto.direccionbase & "\Idiomas\*.ini"))

        ' With no language files, the menu stays empty and no item is checked.
        If fichero = "" Then Exit Sub

        Do While fichero <> ""

            N = N + 1
            ' N starts at 0 and is incremented first, so the first file lands in ficheros(1) and
            ' slot 0 is never used.
            ficheros(N) = fichero

            fichero = Dir()

        Loop
        '   guardamos en la matriz listLenguajes el nombre del fichero y el idioma
        '
        For j = 1 To N
            fichero = ficheros(j)

            idioma = ""
            ' The default "" means a file without an [idioma] lenguaje entry is skipped rather
            ' than listed under an empty name.
            idioma = miniArray.IniGet((oProyecto.direccionbase & "\Idiomas\" & fichero), "idioma", "lenguaje", "")

            If idioma <> "" Then
                M = M + 1
                listLenguajes(M, 1) = fichero
                listLenguajes(M, 2) = idioma
            End If
        Next
        '           cargamos los submenus en toolstripidioma
        '***********************************************************
        For j = 1 To M

            idioma = listLenguajes(j, 2)
            ' Adding by text creates a new dropdown item. It is always the last one, so Count - 1
            ' is its index.
            ToolStripIdioma.DropDownItems.Add(idioma)
            i = ToolStripIdioma.DropDownItems.Count
            ' The Name is set to the language string, which the click handler and the check loop
            ' below compare against.
            ToolStripIdioma.DropDownItems.Item(i - 1).Name = idioma
            Dim lenguaje As ToolStripMenuItem
            lenguaje = CType(ToolStripIdioma.DropDownItems.Item(i - 1), System.Windows.Forms.ToolStripMenuItem)


            ' The item ends up unchecked. The check mark is set only by the handler or by the loop
            ' below.
            lenguaje.Checked = True
            lenguaje.CheckOnClick = False
            lenguaje.CheckState = CheckState.Unchecked

        Next

        '           cargamos las variables de la aplicacion
        '**************************************************************
        idiomado = miniArray.IniGet((oProyecto.direccionbase & "\BoatCFG.ini"), "Config", "idioma", oProyecto.idioma)

        '           colocamos el check en el idioma correspondiente
        '*************************************************************
        i = ToolStripIdioma.DropDownItems.Count
        ' idiomado was read from BoatCFG.ini under Config/idioma, with the current project
        ' language as the default. Only an item whose Name equals it gets checked; if none
        ' matches, all items stay unchecked.
        For j = 0 To i - 1

            Dim lenguaje As ToolStripMenuItem
            lenguaje = CType(ToolStripIdioma.DropDownItems.Item(j), System.Windows.Forms.ToolStripMenuItem)

            If lenguaje.Name = idiomado Then
                lenguaje.CheckState = CheckState.Checked
            End If
        Next

    End Sub
    Private Sub rut_cargarIdioma()
        Dim miniarray As New CIniArray
        Dim archivo As String

        '***********************************************************************
        '           cargamos las variables de la aplicacion
        '*
        archivo = oProyecto.archivoini

        ' These values come back from the file, so they reflect whatever GuardarConfiguracion last
        ' wrote; a file without them keeps the values that LeerConfiguracion set.
        oProyecto.idioma = miniarray.IniGet(archivo, "Config", "idioma", oProyecto.idioma)
        oProyecto.Fichidioma = miniarray.IniGet(archivo, "Config", "Fichidioma", oProyecto.Fichidioma)

        '           Cambio en cada texto del formulario principal
        '*************************************************************************
        '           cargamos las etiquetas de cada boton del formulario principal
        '

        ToolStripDropArchivo.Text = leeretiqueta("Form1", "ts0Archivo")
        ' Each caption is looked up by section "Form1" and a fixed key. Renaming a key here
        ' requires the same key in every language file.
        ImportarConfiguraciónToolStripMenuItem.Text = leeretiqueta("Form1", "ts0ArchivoImport")
        ExportarConfiguraciónToolStripMenuItem.Text = leeretiqueta("Form1", "ts0ArchivoExport")
        SalirToolStripMenuItem.Text = leeretiqueta("Form1", "ts0ArchivoSalir")

        'menu toolstripconfiguracion
        '**************************
        ToolStripDropConfiguracion.Text = leeretiqueta("Form1", "ts0Configuracion")
        ' Configuration menu entries, including the language menu's own caption.
        ToolStripComunicacion.Text = leeretiqueta("Form1", "tsoConfigComunicacion")
        ToolStripFicheros.Text = leeretiqueta("Form1", "ts0ConfigFicheros")
        ToolStripVisualizacion.Text = leeretiqueta("Form1", "ts0ConfigVisualización")
        ToolStripGanguil.Text = leeretiqueta("Form1", "ts0ConfigGanguil")
        ToolStripCuadricula.Text = leeretiqueta("Form1", "ts0ConfigCuadricula")
        ToolStripGeodesia.Text = leeretiqueta("Form1", "ts0ConfigGeodesia")
        ToolStripIdioma.Text = leeretiqueta("Form1", "ts0ConfigIdioma")

        'menu toolstripver
        '**************************
        ToolStripDropVer.Text = leeretiqueta("Form1", "ts0Ver")
        ' View menu entries for centring on the GPS position and the zoom commands.
        ToolStripCentrarGPS.Text = leeretiqueta("Form1", "ts0VerCentrarGPS")
        ToolStripZoomMenos.Text = leeretiqueta("Form1", "ts0VerZmenos")
        ToolStripZoomMas.Text = leeretiqueta("Form1", "ts0VerZmas")
        ToolStripZoomTotal.Text = leeretiqueta("Form1", "ts0VerZtot")
        ToolStripZoomVentana.Text = leeretiqueta("Form1", "ts0VerZventana")

        'menu toolstripherramientas
        '**************************************************************************************
        ToolStripDropHerramientas.Text = leeretiqueta("Form1", "ts0Herramientas")
        ' Tools menu entries; these keys use the ts0Herr prefix.
        ToolStripConectarDesconectar.Text = leeretiqueta("Form1", "ts0HerrConectar")
        ToolStripGuadarPosicion.Text = leeretiqueta("Form1", "ts0HerrGuardaVertido")
        ToolStripGuardarFicheroLOG.Text = leeretiqueta("Form1", "ts0HerrGuardarLog")
        ToolStripMedirDistancia.Text = leeretiqueta("Form1", "ts0HerrMedir")
        ToolStripCapturarPunto.Text = leeretiqueta("Form1", "ts0HerrCapturar")
        ToolStripInforme.Text = leeretiqueta("Form1", "ts0HerrInforme")

        'menu toolstripayuda
        '*********************
        ToolStripDropAyuda.Text = leeretiqueta("Form1", "ts0Ayuda")
        ' Help menu entries.
        AcercaDeToolStripMenuItem.Text = leeretiqueta("Form1", "ts0AyudaAcerca")
        InformaciónLicenciasToolStripMenuItem.Text = leeretiqueta("Form1", "ts0AyudaLicencias")

        'barra toolstriporiginal
        '*************************************************************************************
        'herramientas a la izq. la segunda
        Toolconectar.ToolTipText = leeretiqueta("Form1", "ts2Conectar")
        ToolconfigComunicaciones.ToolTipText = leeretiqueta("Form1", "ts2Comunicaciones")
        ToolconfigArchivos.ToolTipText = leeretiqueta("Form1", "ts2ConfigArchivo")
        ToolconfigGraficos.ToolTipText = leeretiqueta("Form1", "ts2ConfigGraficos")
        ToolconfigGanguil.ToolTipText = leeretiqueta("Form1", "ts2ConfigGanguil")
        ToolconfigCuadricula.ToolTipText = leeretiqueta("Form1", "ts2ConfigCuadricula")
        ToolconfigGeodesia.ToolTipText = leeretiqueta("Form1", "ts2ConfigGeodesia")
        ToolcentradoGPS.ToolTipText = leeretiqueta("Form1", "ts2CentradoGPS")
        Tooldescargar.ToolTipText = leeretiqueta("Form1", "ts2Descargar")
        ToolMedir.ToolTipText = leeretiqueta("Form1", "ts2Medir")
        ToolCaptura.ToolTipText = leeretiqueta("Form1", "ts2Capturar")
        Toolzoommenos.ToolTipText = leeretiqueta("Form1", "ts2Zmenos")
        Toolzoommas.ToolTipText = leeretiqueta("Form1", "ts2Zmas")
        Toolzoomtot.ToolTipText = leeretiqueta("Form1", "ts2Ztot")
        Toolzoomventana.ToolTipText = leeretiqueta("Form1", "ts2Zventana")
        'herramientas lado derecha
        ToolRumboCelda.ToolTipText = leeretiqueta("Form1", "ts2CeldaDestino")
        'barra de estado
        ToolGrabacion.ToolTipText = leeretiqueta("Form1", "ToolTipTextGrabacion")
        ToolIncrementGiro.ToolTipText = leeretiqueta("Form1", "ToolTipTextIncrementoGiro")

        '          llamamos a los textos de columna 3 del TLP
        '************************************************************************************************
        tlp1Info.Text = leeretiqueta("Form1", "tlp1Info")
        ' Labels inside TableLayout1, including the layer checkboxes and the heading, speed,
        ' distance and heading-difference captions.
        labtl3_1.Text = leeretiqueta("Form1", "labtl3_1")
        labtl3_2.Text = leeretiqueta("Form1", "labtl3_2")
        labtl3_3.Text = leeretiqueta("Form1", "labtl3_3")
        labtl4_1.Text = leeretiqueta("Form1", "labtl4_1")
        labtl4_2.Text = leeretiqueta("Form1", "labtl4_2")
        labtl4_3.Text = leeretiqueta("Form1", "labtl4_3")
        tlp5Capas.Text = leeretiqueta("Form1", "tlp5Capas")
        tlp5checkGrid.Text = leeretiqueta("Form1", "tlp5Grid")
        tlp5checkCuadricula.Text = leeretiqueta("Form1", "tlp5Cuadricula")
        tlp5checkFondo1.Text = leeretiqueta("Form1", "tlp5Fondo1")
        tlp5checkFondo2.Text = leeretiqueta("Form1", "tlp5Fondo2")

        tlp6Rumbo.Text = leeretiqueta("Form1", "tlp6Rumbo")
        tlp7Velocidad.Text = leeretiqueta("Form1", "tlp7Velocidad")
        tlp8Distancia.Text = leeretiqueta("Form1", "tlp8Distancia")
        tlp9DifRumbo.Text = leeretiqueta("Form1", "tlp9DifRumbo")

        '*****************************
        '           Frases del sistema.
        '*****************************
        frase0 = leeretiqueta("Form1", "frase0")
        ' The frase fields hold message strings used elsewhere in the form. For example,
        ' txtNumCelda_TextChanged builds its warning from frase25 and uses frase0 as the title.
        ' Until this routine has run, those messages have no text from the language file.
        frase1 = leeretiqueta("Form1", "frase1")
        frase2 = leeretiqueta("Form1", "frase2")
        frase3 = leeretiqueta("Form1", "frase3")
        frase4 = leeretiqueta("Form1", "frase4")
        frase5 = leeretiqueta("Form1", "frase5")
        frase6 = leeretiqueta("Form1", "frase6")
        frase7 = leeretiqueta("Form1", "frase7")
        frase8 = leeretiqueta("Form1", "frase8")
        frase9 = leeretiqueta("Form1", "frase9")
        frase10 = leeretiqueta("Form1", "frase10")
        frase11 = leeretiqueta("Form1", "frase11")
        frase12 = leeretiqueta("Form1", "frase12")
        frase13 = leeretiqueta("Form1", "frase13")
        frase14 = leeretiqueta("Form1", "frase14")
        frase15 = leeretiqueta("Form1", "frase15")
        frase16 = leeretiqueta("Form1", "frase16")
        frase17 = leeretiqueta("Form1", "frase17")
        frase18 = leeretiqueta("Form1", "frase18")
        frase19 = leeretiqueta("Form1", "frase19")
        frase20 = leeretiqueta("Form1", "frase20")
        frase21 = leeretiqueta("Form1", "frase21")
        frase22 = leeretiqueta("Form1", "frase22")
        frase23 = leeretiqueta("Form1", "frase23")
        frase24 = leeretiqueta("Form1", "frase24")
        frase25 = leeretiqueta("Form1", "frase25")
        frase26 = leeretiqueta("Form1", "frase26")
        frase27 = leeretiqueta("Form1", "frase27")
        frase28 = leeretiqueta("Form1", "frase28")
        frase29 = leeretiqueta("Form1", "frase29")
        frase30 = leeretiqueta("Form1", "frase30")
        frase31 = leeretiqueta("Form1", "frase31")
        frase32 = leeretiqueta("Form1", "frase32")

    End Sub
#End Region
#Region "Visualización"

    '*****************************************************************
    '       visualizamos la columna de rumbo-velocidad
    '*
    Private Sub Visualizacion_RumboVelocidad_Ganguil(ByVal visible As Boolean)

        ' Rows 7 to 10 hold the heading and speed captions and values. Showing them sets fixed
        ' heights of 24, 47, 24 and 47 (142 pixels in total). Hiding them sets height 0 in
        ' Absolute mode, which collapses the rows without removing their controls. Both branches
        ' reset the value fields to "---", so no stale reading shows when the rows reappear.
        If visible = True Then
            tlp6_rumbo.Text = "---"
            tlp7_velocidad.Text = "---"

            TableLayout1.RowStyles(7).SizeType = SizeType.Absolute
            TableLayout1.RowStyles(7).Height = 24
            TableLayout1.RowStyles(8).SizeType = SizeType.Absolute
            TableLayout1.RowStyles(8).Height = 47
            TableLayout1.RowStyles(9).SizeType = SizeType.Absolute
            TableLayout1.RowStyles(9).Height = 24
            TableLayout1.RowStyles(10).SizeType = SizeType.Absolute
            TableLayout1.RowStyles(10).Height = 47
        Else
            tlp6_rumbo.Text = "---"
            tlp7_velocidad.Text = "---"

            TableLayout1.RowStyles(7).SizeType = SizeType.Absolute
            TableLayout1.RowStyles(7).Height = 0
            TableLayout1.RowStyles(8).SizeType = SizeType.Absolute
            TableLayout1.RowStyles(8).Height = 0
            TableLayout1.RowStyles(9).SizeType = SizeType.Absolute
            TableLayout1.RowStyles(9).Height = 0
            TableLayout1.RowStyles(10).SizeType = SizeType.Absolute
            TableLayout1.RowStyles(10).Height = 0

        End If

    End Sub
    '*****************************************************************
    '       visualizamos la columna de distancia-diferencia con rumbo en la evaluacion de las celdas
    '*
    Private Sub Visualizacion_DistanciaOrientacion_Celda(ByVal visible As Boolean)

        ' Same scheme for rows 11 to 14, which hold the distance to the destination cell and the
        ' heading difference: 24, 47, 24 and 47 pixels when shown, 0 when hidden, with both values
        ' reset to "---".
        If visible = True Then
            tlp8_distanciaCelda.Text = "---"
            tlp9_diferencialRumbo.Text = "---"
            TableLayout1.RowStyles(11).SizeType = SizeType.Absolute
            TableLayout1.RowStyles(11).Height = 24
            TableLayout1.RowStyles(12).SizeType = SizeType.Absolute
            TableLayout1.RowStyles(12).Height = 47
            TableLayout1.RowStyles(13).SizeType = SizeType.Absolute
            TableLayout1.RowStyles(13).Height = 24
            TableLayout1.RowStyles(14).SizeType = SizeType.Absolute
            TableLayout1.RowStyles(14).Height = 47
        Else
            tlp8_distanciaCelda.Text = "---"
            tlp9_diferencialRumbo.Text = "---"
            TableLayout1.RowStyles(11).SizeType = SizeType.Absolute
            TableLayout1.RowStyles(11).Height = 0
            TableLayout1.RowStyles(12).SizeType = SizeType.Absolute
            TableLayout1.RowStyles(12).Height = 0
            TableLayout1.RowStyles(13).SizeType = SizeType.Absolute
            TableLayout1.RowStyles(13).Height = 0
            TableLayout1.RowStyles(14).SizeType = SizeType.Absolute
            TableLayout1.RowStyles(14).Height = 0

        End If

    End Sub

#End Region
#Region "Cambios en las cajas de texto"

    '*************************************************************************
    ' cambio en las cajas de texto
    '
    Private Sub txtNumCelda_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNumCelda.TextChanged

        ' Val reads only the leading numeric part, and text with no number gives 0. So "12abc"
        ' counts as 12, and an empty box counts as 0 and passes. The accepted range is 0 to
        ' m_Celdas.Count inclusive. With 50 cells, "51" or "-3" shows the warning.
        If Math.Truncate(Val(txtNumCelda.Text)) < 0 Or Math.Truncate(Val(txtNumCelda.Text)) > oMalla.m_Celdas.Count Then
            MsgBox(frase25 & " " & Str(oMalla.m_Celdas.Count), MsgBoxStyle.Exclamation, frase0)
            ' Clearing the box raises TextChanged again. The empty text evaluates to 0 and passes,
            ' so m_numCeldaDestino ends up as 0.
            txtNumCelda.Text = ""
            ' An invalid number also cancels any orientation to a cell that is in progress: the
            ' box is re-enabled, the flag is cleared, the toolbar icon is restored and the
            ' distance and heading-difference rows are hidden.
            If oProyecto.orientandoAcelda Then
                txtNumCelda.Enabled = True
                oProyecto.orientandoAcelda = False
                ToolRumboCelda.Image = My.Resources.go_OEM
                Visualizacion_DistanciaOrientacion_Celda(False)
            End If
        Else
            ' The fractional part is dropped, so "7.9" selects cell 7.
            oMalla.m_numCeldaDestino = Math.Truncate(Val(txtNumCelda.Text))
        End If

    End Sub


#End Region
End Class
