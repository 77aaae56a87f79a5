' Resizes the plan view and handles toolbar clicks that toggle point capture, start or cancel
' measuring, and open the graphics, geodesy and grid configuration dialogs. The handlers share
' form-level state: accionmom holds the current interactive mode, formulariocargado decides
' whether a resize triggers a redraw, and Toolconectar is disabled while a modal dialog is open
' and re-enabled on each return. Grid configuration either loads a chosen grid file into a new
' cMalla or, when a grid is already active, shows its settings dialog. After either, it saves the
' project configuration and redraws the background.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    Private Sub Form1_Resize(sender As System.Object, e As System.EventArgs) Handles Me.Resize
        ' A left offset of 172 leaves room for the side panel when tablelayout1activado is set,
        ' and is also used before the form is loaded; otherwise the view starts at 23.
        If formulariocargado Then
            If (oProyecto.tablelayout1activado) Then

                Me.ventaplan.Left = 172
            Else
                Me.ventaplan.Left = 23
            End If
        Else
            Me.ventaplan.Left = 172
        End If
        Dim margensup As Integer
        margensup = 68

        Me.ventaplan.Top = margensup

        ' The view fills the form minus fixed margins; e.g. a 1000-pixel-wide form with the side
        ' panel shown gives 1000 - 18 - 172 = 810.
        Me.ventaplan.Width = Me.Width - 18 - Me.ventaplan.Left
        Me.ventaplan.Height = Me.Height - margensup - 69
        ' Only a loaded form redraws; accion and zoom are reset to 0 first, so the full ("tot")
        ' background redraw starts with no pending action.
        If formulariocargado Then
            accion = 0
            zoom = 0
            dibuja_fondo(oMoviles, oEquipo, oEquipo2, oGanguil, True, "tot")
        End If

    End Sub

    Private Sub ToolCaptura_Click(sender As System.Object, e As System.EventArgs) Handles ToolCaptura.Click
        ' Flips the capture flag and swaps the icon so the button shows the current state.
        If Not oMoviles.capturar Then
            oMoviles.capturar = True
            Me.ToolCaptura.Image = My.Resources.ResourceManager.GetObject("capturar_punt-2")
        Else
            oMoviles.capturar = False
            Me.ToolCaptura.Image = My.Resources.ResourceManager.GetObject("capturar_punt-OEM")
        End If

    End Sub

    Private Sub ToolMedir_Click(sender As System.Object, e As System.EventArgs) Handles ToolMedir.Click
        ' A second click while measuring (mode 1012 or 2012) cancels it: icon restored, actions
        ' disabled, mode cleared.
        If accionmom = 1012 Or accionmom = 2012 Then
            Me.ToolMedir.Image = My.Resources.ResourceManager.GetObject("mesurar-OEM")
            Call rut_deshabilitar_acciones(oMoviles)
            accionmom = 0
            Exit Sub
        End If

        ' Other actions are disabled before entering mode 1012; the cross cursor and four emptied
        ' info fields then receive the measurement output.
        Call rut_deshabilitar_acciones(oMoviles)
        Me.Panel1.Focus()
        accionmom = 1012

        Me.ventaplan.Cursor = Cursors.Cross
        ToolProceso1.Text = frase18
        ToolText1.Visible = True
        ToolInfo1.Visible = True
        ToolInfo1.Text = ""
        ToolText2.Visible = True
        ToolInfo2.Visible = True
        ToolInfo2.Text = ""
        ToolText3.Visible = True
        ToolInfo3.Visible = True
        ToolInfo3.Text = ""
        ToolText4.Visible = True
        ToolInfo4.Visible = True
        ToolInfo4.Text = ""
        Me.ToolMedir.Image = My.Resources.ResourceManager.GetObject("mesurar-2")


    End Sub

    Private Sub ToolconfigGraficos_Click(sender As System.Object, e As System.EventArgs) Handles ToolconfigGraficos.Click
        Dim graficosForm As New Form_configGraficos

        Toolconectar.Enabled = False
        graficosForm.ShowDialog()
        ' A form shown with ShowDialog is not disposed when closed, so it is released here.
        graficosForm.Dispose()
        Toolconectar.Enabled = True

    End Sub


    Private Sub ToolconfigGeodesia_Click(sender As System.Object, e As System.EventArgs) Handles ToolconfigGeodesia.Click
        Toolconectar.Enabled = False
        Form_configGeodesia.ShowDialog()
        Toolconectar.Enabled = True

    End Sub

    Private Sub ToolconfigCuadricula_Click(sender As System.Object, e As System.EventArgs) Handles ToolconfigCuadricula.Click
        Dim cuadriculaForm As New Form_configCuadricula
        Toolconectar.Enabled = False

        ' With no active grid, the user picks a .cds file; cancelling clears the file name and
        ' leaves the grid inactive.
        If Not oMalla.m_Activa Then
            oProyecto.nomASC_cuadricula = ""
            dialogoimport.CheckFileExists = False
            dialogoimport.FileName = ""
            dialogoimport.InitialDirectory = oProyecto.ruta_cuadricula
            dialogoimport.Filter = frase15 + " (.cds)|*.cds|" + frase16 + " (*.*)|*.*"

            If dialogoimport.ShowDialog() = DialogResult.OK Then
                oProyecto.nomASC_cuadricula = dialogoimport.FileName
                halla_path(dialogoimport.FileName, oProyecto.ruta_cuadricula)
                cuadriculacargado = False
                Dim intResult As Integer

                ' For a missing file, Yes opens the grid definition dialog with
                ' Malla_activaDefinicionGrafica set, and anything but OK resets the grid; No
                ' resets it as well.
                If Not System.IO.File.Exists(oProyecto.nomASC_cuadricula) Then


                    Call mensaje(frase17, "SN", frase0, intResult)
                    If intResult = vbYes Then
                        Malla_activaDefinicionGrafica = True

                        If (cuadriculaForm.ShowDialog <> System.Windows.Forms.DialogResult.OK) Then
                            Malla_activaDefinicionGrafica = False
                            oProyecto.nomASC_cuadricula = ""
                            cuadriculacargado = False
                            oMalla.m_Activa = False
                            Toolconectar.Enabled = True
                            Exit Sub
                        End If

                    End If
                    If intResult = vbNo Then
                        oProyecto.nomASC_cuadricula = ""
                        cuadriculacargado = False
                        oMalla.m_Activa = False
                        Toolconectar.Enabled = True
                        Exit Sub
                    End If

                End If

                ' A new cMalla replaces the old one before reading. On success the bounds are
                ' computed, the grid checkbox is enabled and the file is stored as the last used;
                ' on failure the grid stays inactive.
                oMalla = New cMalla
                If oMalla.LeerMalla(oProyecto.nomASC_cuadricula) Then  ' desactiva la cuadricula y la vuelve a leer
                    oMalla.m_Activa = True
                    hallar_minmaxCuadricula(xmincuadricula, ymincuadricula, xmaxcuadricula, ymaxcuadricula)
                    cuadriculacargado = True
                    tlp5checkCuadricula.Enabled = True
                    oProyecto.ultimoFich_cuadricula = oProyecto.nomASC_cuadricula
                Else
                    oMalla.m_Activa = False
                    cuadriculacargado = False
                    oProyecto.nomASC_cuadricula = ""
                    Toolconectar.Enabled = True
                    Exit Sub
                End If
            Else ''no han seleccionado archivo
                oMalla.m_Activa = False
                cuadriculacargado = False
                oProyecto.nomASC_cuadricula = ""
                Toolconectar.Enabled = True
                Exit Sub

            End If

        Else ' now presentamos el form de ajustes para el archivo de la cuadricula
            ' With a grid already active, only the settings dialog is shown; cancelling skips the
            ' save and the redraw.
            If (cuadriculaForm.ShowDialog <> System.Windows.Forms.DialogResult.OK) Then
                Toolconectar.Enabled = True
                Exit Sub
            End If

        End If
        ' Reached only after a successful load or confirmed settings; the configuration is written
        ' to archivoini before the full redraw.
        oProyecto.GuardarConfiguracion(oProyecto.archivoini)
        dibuja_fondo(oMoviles, oEquipo, oEquipo2, oGanguil, True, "tot")
        Toolconectar.Enabled = True

    End Sub

End Class
