Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolCoordenadas = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolInfo4 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolText4 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolInfo3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolText3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolInfo2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolText2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolInfo1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolText1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolProceso1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Panel_RawData = New System.Windows.Forms.Panel()
        Me.Label_TS_HDT_DIF = New System.Windows.Forms.Label()
        Me.Label_TS_HDT = New System.Windows.Forms.Label()
        Me.Label_TimeStamp_HDT = New System.Windows.Forms.Label()
        Me.Label_L_Heading_Value = New System.Windows.Forms.Label()
        Me.Label_L_Heading = New System.Windows.Forms.Label()
        Me.Label_EstadoConexion = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label_L_ErrorHz = New System.Windows.Forms.Label()
        Me.Label_L_ErrorCota = New System.Windows.Forms.Label()
        Me.Label_L_ErrorLon = New System.Windows.Forms.Label()
        Me.Label_L_ErrorLat = New System.Windows.Forms.Label()
        Me.Label_L_ECota = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label_Error_Lo = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label_L_NV = New System.Windows.Forms.Label()
        Me.Label_L_RumboNM = New System.Windows.Forms.Label()
        Me.Label_L_Nudos = New System.Windows.Forms.Label()
        Me.Label_L_Kmh = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label_L_Edat = New System.Windows.Forms.Label()
        Me.Label_L_Sat = New System.Windows.Forms.Label()
        Me.Label_L_HDOP = New System.Windows.Forms.Label()
        Me.Label_L_Lat = New System.Windows.Forms.Label()
        Me.Label_L_Lon = New System.Windows.Forms.Label()
        Me.Label_L_Elipsoidal = New System.Windows.Forms.Label()
        Me.Label_L_Ortometrica = New System.Windows.Forms.Label()
        Me.Label_L_Norte = New System.Windows.Forms.Label()
        Me.Label_L_Este = New System.Windows.Forms.Label()
        Me.Label_L_Estado = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label_TS_GST_DIF = New System.Windows.Forms.Label()
        Me.Label_TS_VTG_DIF = New System.Windows.Forms.Label()
        Me.Label_TS_GGA_DIF = New System.Windows.Forms.Label()
        Me.Label_TS_Current = New System.Windows.Forms.Label()
        Me.Label_TS = New System.Windows.Forms.Label()
        Me.Label_TS_GST = New System.Windows.Forms.Label()
        Me.Label_TS_VTG = New System.Windows.Forms.Label()
        Me.Label_TS_GGA = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ToolStrip0 = New System.Windows.Forms.ToolStrip()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel_GPS2 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabel_GPS1 = New System.Windows.Forms.ToolStripLabel()
        Me.txtNumCelda = New System.Windows.Forms.ToolStripTextBox()
        Me.Angrota = New System.Windows.Forms.ToolStripLabel()
        Me.dialogoimport = New System.Windows.Forms.OpenFileDialog()
        Me.dialogoexport = New System.Windows.Forms.SaveFileDialog()
        Me.dinamicDist = New System.Windows.Forms.Label()
        Me.dialogoguardaLog = New System.Windows.Forms.SaveFileDialog()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.reduccionInforma = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.CheckBox_RawData = New System.Windows.Forms.CheckBox()
        Me.TableLayout1 = New System.Windows.Forms.TableLayoutPanel()
        Me.tlp9_diferencialRumbo = New System.Windows.Forms.Label()
        Me.tlp8_distanciaCelda = New System.Windows.Forms.Label()
        Me.TableLayout7 = New System.Windows.Forms.TableLayoutPanel()
        Me.tlp7_velocidad = New System.Windows.Forms.Label()
        Me.tlp7Velocidad = New System.Windows.Forms.Label()
        Me.tlp6Rumbo = New System.Windows.Forms.Label()
        Me.tlp5Capas = New System.Windows.Forms.Label()
        Me.TableLayout4 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.labtl4_1 = New System.Windows.Forms.Label()
        Me.labtl4_2 = New System.Windows.Forms.Label()
        Me.tlp4_valEthSerie = New System.Windows.Forms.Label()
        Me.tlp4_valSat = New System.Windows.Forms.Label()
        Me.tlp4_valEstado = New System.Windows.Forms.Label()
        Me.tlp4_valX = New System.Windows.Forms.Label()
        Me.tlp4_valY = New System.Windows.Forms.Label()
        Me.labtl4_3 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.tlp4_valElev = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.tlp4_valConexion = New System.Windows.Forms.Label()
        Me.tlp4valGPS2 = New System.Windows.Forms.Label()
        Me.tlp3valGPS1 = New System.Windows.Forms.Label()
        Me.tlp1Info = New System.Windows.Forms.Label()
        Me.TableLayout3 = New System.Windows.Forms.TableLayoutPanel()
        Me.labtl3_3 = New System.Windows.Forms.Label()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.labtl3_1 = New System.Windows.Forms.Label()
        Me.labtl3_2 = New System.Windows.Forms.Label()
        Me.tlp3_valEthSerie = New System.Windows.Forms.Label()
        Me.tlp3_valSat = New System.Windows.Forms.Label()
        Me.tlp3_valEstado = New System.Windows.Forms.Label()
        Me.tlp3_valX = New System.Windows.Forms.Label()
        Me.tlp3_valY = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.tlp3_valElev = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.tlp3_valConexion = New System.Windows.Forms.Label()
        Me.TableLayout5 = New System.Windows.Forms.TableLayoutPanel()
        Me.tlp5checkGrid = New System.Windows.Forms.CheckBox()
        Me.tlp5checkCuadricula = New System.Windows.Forms.CheckBox()
        Me.tlp5checkFondo1 = New System.Windows.Forms.CheckBox()
        Me.tlp5checkFondo2 = New System.Windows.Forms.CheckBox()
        Me.tlp5checkGPS = New System.Windows.Forms.CheckBox()
        Me.TableLayout6 = New System.Windows.Forms.TableLayoutPanel()
        Me.tlp6_rumbo = New System.Windows.Forms.Label()
        Me.tlp8Distancia = New System.Windows.Forms.Label()
        Me.tlp9DifRumbo = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.botonTLP1velocidad = New System.Windows.Forms.Button()
        Me.botonTLP1rumbo = New System.Windows.Forms.Button()
        Me.botonTLP1capas = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.botonTLP1gps2 = New System.Windows.Forms.Button()
        Me.botonTLP1gps1 = New System.Windows.Forms.Button()
        Me.botonTLP1info = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.botonTLP1distancia = New System.Windows.Forms.Button()
        Me.botonTLP1difrumbo = New System.Windows.Forms.Button()
        Me.Toolconectar = New System.Windows.Forms.ToolStripButton()
        Me.ToolconfigComunicaciones = New System.Windows.Forms.ToolStripButton()
        Me.ToolconfigArchivos = New System.Windows.Forms.ToolStripButton()
        Me.ToolconfigGraficos = New System.Windows.Forms.ToolStripButton()
        Me.ToolconfigGanguil = New System.Windows.Forms.ToolStripButton()
        Me.ToolconfigCuadricula = New System.Windows.Forms.ToolStripButton()
        Me.ToolconfigGeodesia = New System.Windows.Forms.ToolStripButton()
        Me.ToolcentradoGPS = New System.Windows.Forms.ToolStripButton()
        Me.Tooldescargar = New System.Windows.Forms.ToolStripButton()
        Me.ToolMedir = New System.Windows.Forms.ToolStripButton()
        Me.ToolCaptura = New System.Windows.Forms.ToolStripButton()
        Me.Toolzoommenos = New System.Windows.Forms.ToolStripButton()
        Me.Toolzoommas = New System.Windows.Forms.ToolStripButton()
        Me.Toolzoomtot = New System.Windows.Forms.ToolStripButton()
        Me.Toolzoomventana = New System.Windows.Forms.ToolStripButton()
        Me.ToolRumboCelda = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripDropArchivo = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ImportarConfiguraciónToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportarConfiguraciónToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.SalirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripDropConfiguracion = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ToolStripComunicacion = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripFicheros = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripVisualizacion = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripGanguil = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripCuadricula = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripGeodesia = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripIdioma = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripDropVer = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ToolStripCentrarGPS = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripZoomMenos = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripZoomMas = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripZoomTotal = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripZoomVentana = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripDropHerramientas = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ToolStripConectarDesconectar = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripGuadarPosicion = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripGuardarFicheroLOG = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMedirDistancia = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripCapturarPunto = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripInforme = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripDropAyuda = New System.Windows.Forms.ToolStripDropDownButton()
        Me.AcercaDeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InformaciónLicenciasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PictureBox_HDT = New System.Windows.Forms.PictureBox()
        Me.PictureBox_GST = New System.Windows.Forms.PictureBox()
        Me.PictureBox_VTG = New System.Windows.Forms.PictureBox()
        Me.PictureBox_GGA = New System.Windows.Forms.PictureBox()
        Me.ToolIncrementGiro = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolGrabacion = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ventaplan = New System.Windows.Forms.PictureBox()
        Me.StatusStrip1.SuspendLayout()
        Me.Panel_RawData.SuspendLayout()
        Me.ToolStrip0.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.TableLayout1.SuspendLayout()
        Me.TableLayout7.SuspendLayout()
        Me.TableLayout4.SuspendLayout()
        Me.TableLayout3.SuspendLayout()
        Me.TableLayout5.SuspendLayout()
        Me.TableLayout6.SuspendLayout()
        CType(Me.PictureBox_HDT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_GST, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_VTG, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_GGA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ventaplan, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Timer1
        '
        Me.Timer1.Interval = 200
        '
        'StatusStrip1
        '
        Me.StatusStrip1.AllowMerge = False
        Me.StatusStrip1.AutoSize = False
        Me.StatusStrip1.BackColor = System.Drawing.Color.LightGray
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolCoordenadas, Me.ToolIncrementGiro, Me.ToolGrabacion, Me.ToolInfo4, Me.ToolText4, Me.ToolInfo3, Me.ToolText3, Me.ToolInfo2, Me.ToolText2, Me.ToolInfo1, Me.ToolText1, Me.ToolProceso1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 848)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.StatusStrip1.ShowItemToolTips = True
        Me.StatusStrip1.Size = New System.Drawing.Size(1407, 30)
        Me.StatusStrip1.TabIndex = 84
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolCoordenadas
        '
        Me.ToolCoordenadas.AutoSize = False
        Me.ToolCoordenadas.BackColor = System.Drawing.Color.LightGray
        Me.ToolCoordenadas.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.ToolCoordenadas.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.ToolCoordenadas.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolCoordenadas.Margin = New System.Windows.Forms.Padding(10, 3, 10, 2)
        Me.ToolCoordenadas.Name = "ToolCoordenadas"
        Me.ToolCoordenadas.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ToolCoordenadas.Size = New System.Drawing.Size(170, 25)
        '
        'ToolInfo4
        '
        Me.ToolInfo4.AutoSize = False
        Me.ToolInfo4.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.ToolInfo4.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.ToolInfo4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolInfo4.Margin = New System.Windows.Forms.Padding(3, 3, 0, 2)
        Me.ToolInfo4.Name = "ToolInfo4"
        Me.ToolInfo4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ToolInfo4.Size = New System.Drawing.Size(80, 25)
        '
        'ToolText4
        '
        Me.ToolText4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolText4.Margin = New System.Windows.Forms.Padding(0, 3, 3, 2)
        Me.ToolText4.Name = "ToolText4"
        Me.ToolText4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ToolText4.Size = New System.Drawing.Size(29, 25)
        Me.ToolText4.Text = "dist:"
        '
        'ToolInfo3
        '
        Me.ToolInfo3.AutoSize = False
        Me.ToolInfo3.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.ToolInfo3.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.ToolInfo3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolInfo3.Margin = New System.Windows.Forms.Padding(3, 3, 0, 2)
        Me.ToolInfo3.Name = "ToolInfo3"
        Me.ToolInfo3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ToolInfo3.Size = New System.Drawing.Size(80, 25)
        '
        'ToolText3
        '
        Me.ToolText3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolText3.Margin = New System.Windows.Forms.Padding(0, 3, 3, 2)
        Me.ToolText3.Name = "ToolText3"
        Me.ToolText3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ToolText3.Size = New System.Drawing.Size(49, 25)
        Me.ToolText3.Text = "Acimut:"
        '
        'ToolInfo2
        '
        Me.ToolInfo2.AutoSize = False
        Me.ToolInfo2.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.ToolInfo2.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.ToolInfo2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolInfo2.Margin = New System.Windows.Forms.Padding(3, 3, 0, 2)
        Me.ToolInfo2.Name = "ToolInfo2"
        Me.ToolInfo2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ToolInfo2.Size = New System.Drawing.Size(80, 25)
        '
        'ToolText2
        '
        Me.ToolText2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolText2.Margin = New System.Windows.Forms.Padding(0, 3, 3, 2)
        Me.ToolText2.Name = "ToolText2"
        Me.ToolText2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ToolText2.Size = New System.Drawing.Size(36, 25)
        Me.ToolText2.Text = "Inc Y:"
        '
        'ToolInfo1
        '
        Me.ToolInfo1.AutoSize = False
        Me.ToolInfo1.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.ToolInfo1.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.ToolInfo1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolInfo1.Margin = New System.Windows.Forms.Padding(3, 3, 0, 2)
        Me.ToolInfo1.Name = "ToolInfo1"
        Me.ToolInfo1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ToolInfo1.Size = New System.Drawing.Size(80, 25)
        '
        'ToolText1
        '
        Me.ToolText1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolText1.Name = "ToolText1"
        Me.ToolText1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ToolText1.Size = New System.Drawing.Size(36, 25)
        Me.ToolText1.Text = "Inc X:"
        '
        'ToolProceso1
        '
        Me.ToolProceso1.AutoSize = False
        Me.ToolProceso1.BackColor = System.Drawing.Color.LightGray
        Me.ToolProceso1.BorderStyle = System.Windows.Forms.Border3DStyle.Bump
        Me.ToolProceso1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolProceso1.Margin = New System.Windows.Forms.Padding(3, 3, 3, 2)
        Me.ToolProceso1.Name = "ToolProceso1"
        Me.ToolProceso1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ToolProceso1.Size = New System.Drawing.Size(200, 25)
        '
        'Panel_RawData
        '
        Me.Panel_RawData.BackColor = System.Drawing.Color.Transparent
        Me.Panel_RawData.Controls.Add(Me.PictureBox_HDT)
        Me.Panel_RawData.Controls.Add(Me.Label_TS_HDT_DIF)
        Me.Panel_RawData.Controls.Add(Me.Label_TS_HDT)
        Me.Panel_RawData.Controls.Add(Me.Label_TimeStamp_HDT)
        Me.Panel_RawData.Controls.Add(Me.Label_L_Heading_Value)
        Me.Panel_RawData.Controls.Add(Me.Label_L_Heading)
        Me.Panel_RawData.Controls.Add(Me.Label_EstadoConexion)
        Me.Panel_RawData.Controls.Add(Me.Label18)
        Me.Panel_RawData.Controls.Add(Me.Label17)
        Me.Panel_RawData.Controls.Add(Me.PictureBox_GST)
        Me.Panel_RawData.Controls.Add(Me.PictureBox_VTG)
        Me.Panel_RawData.Controls.Add(Me.PictureBox_GGA)
        Me.Panel_RawData.Controls.Add(Me.Label_L_ErrorHz)
        Me.Panel_RawData.Controls.Add(Me.Label_L_ErrorCota)
        Me.Panel_RawData.Controls.Add(Me.Label_L_ErrorLon)
        Me.Panel_RawData.Controls.Add(Me.Label_L_ErrorLat)
        Me.Panel_RawData.Controls.Add(Me.Label_L_ECota)
        Me.Panel_RawData.Controls.Add(Me.Label30)
        Me.Panel_RawData.Controls.Add(Me.Label_Error_Lo)
        Me.Panel_RawData.Controls.Add(Me.Label32)
        Me.Panel_RawData.Controls.Add(Me.Label_L_NV)
        Me.Panel_RawData.Controls.Add(Me.Label_L_RumboNM)
        Me.Panel_RawData.Controls.Add(Me.Label_L_Nudos)
        Me.Panel_RawData.Controls.Add(Me.Label_L_Kmh)
        Me.Panel_RawData.Controls.Add(Me.Label21)
        Me.Panel_RawData.Controls.Add(Me.Label22)
        Me.Panel_RawData.Controls.Add(Me.Label23)
        Me.Panel_RawData.Controls.Add(Me.Label24)
        Me.Panel_RawData.Controls.Add(Me.Label_L_Edat)
        Me.Panel_RawData.Controls.Add(Me.Label_L_Sat)
        Me.Panel_RawData.Controls.Add(Me.Label_L_HDOP)
        Me.Panel_RawData.Controls.Add(Me.Label_L_Lat)
        Me.Panel_RawData.Controls.Add(Me.Label_L_Lon)
        Me.Panel_RawData.Controls.Add(Me.Label_L_Elipsoidal)
        Me.Panel_RawData.Controls.Add(Me.Label_L_Ortometrica)
        Me.Panel_RawData.Controls.Add(Me.Label_L_Norte)
        Me.Panel_RawData.Controls.Add(Me.Label_L_Este)
        Me.Panel_RawData.Controls.Add(Me.Label_L_Estado)
        Me.Panel_RawData.Controls.Add(Me.Label16)
        Me.Panel_RawData.Controls.Add(Me.Label15)
        Me.Panel_RawData.Controls.Add(Me.Label14)
        Me.Panel_RawData.Controls.Add(Me.Label13)
        Me.Panel_RawData.Controls.Add(Me.Label12)
        Me.Panel_RawData.Controls.Add(Me.Label8)
        Me.Panel_RawData.Controls.Add(Me.Label7)
        Me.Panel_RawData.Controls.Add(Me.Label6)
        Me.Panel_RawData.Controls.Add(Me.Label5)
        Me.Panel_RawData.Controls.Add(Me.Label4)
        Me.Panel_RawData.Controls.Add(Me.Label_TS_GST_DIF)
        Me.Panel_RawData.Controls.Add(Me.Label_TS_VTG_DIF)
        Me.Panel_RawData.Controls.Add(Me.Label_TS_GGA_DIF)
        Me.Panel_RawData.Controls.Add(Me.Label_TS_Current)
        Me.Panel_RawData.Controls.Add(Me.Label_TS)
        Me.Panel_RawData.Controls.Add(Me.Label_TS_GST)
        Me.Panel_RawData.Controls.Add(Me.Label_TS_VTG)
        Me.Panel_RawData.Controls.Add(Me.Label_TS_GGA)
        Me.Panel_RawData.Controls.Add(Me.Label3)
        Me.Panel_RawData.Controls.Add(Me.Label2)
        Me.Panel_RawData.Controls.Add(Me.Label1)
        Me.Panel_RawData.Location = New System.Drawing.Point(282, 77)
        Me.Panel_RawData.Name = "Panel_RawData"
        Me.Panel_RawData.Size = New System.Drawing.Size(279, 289)
        Me.Panel_RawData.TabIndex = 144
        Me.Panel_RawData.Visible = False
        '
        'Label_TS_HDT_DIF
        '
        Me.Label_TS_HDT_DIF.AutoSize = True
        Me.Label_TS_HDT_DIF.Location = New System.Drawing.Point(219, 90)
        Me.Label_TS_HDT_DIF.Name = "Label_TS_HDT_DIF"
        Me.Label_TS_HDT_DIF.Size = New System.Drawing.Size(16, 13)
        Me.Label_TS_HDT_DIF.TabIndex = 200
        Me.Label_TS_HDT_DIF.Text = "-1"
        '
        'Label_TS_HDT
        '
        Me.Label_TS_HDT.AutoSize = True
        Me.Label_TS_HDT.Location = New System.Drawing.Point(120, 92)
        Me.Label_TS_HDT.Name = "Label_TS_HDT"
        Me.Label_TS_HDT.Size = New System.Drawing.Size(16, 13)
        Me.Label_TS_HDT.TabIndex = 199
        Me.Label_TS_HDT.Text = "-1"
        '
        'Label_TimeStamp_HDT
        '
        Me.Label_TimeStamp_HDT.AutoSize = True
        Me.Label_TimeStamp_HDT.Location = New System.Drawing.Point(28, 91)
        Me.Label_TimeStamp_HDT.Name = "Label_TimeStamp_HDT"
        Me.Label_TimeStamp_HDT.Size = New System.Drawing.Size(89, 13)
        Me.Label_TimeStamp_HDT.TabIndex = 198
        Me.Label_TimeStamp_HDT.Text = "TimeStamp HDT:"
        '
        'Label_L_Heading_Value
        '
        Me.Label_L_Heading_Value.AutoSize = True
        Me.Label_L_Heading_Value.Location = New System.Drawing.Point(237, 177)
        Me.Label_L_Heading_Value.Name = "Label_L_Heading_Value"
        Me.Label_L_Heading_Value.Size = New System.Drawing.Size(16, 13)
        Me.Label_L_Heading_Value.TabIndex = 197
        Me.Label_L_Heading_Value.Text = "-1"
        '
        'Label_L_Heading
        '
        Me.Label_L_Heading.AutoSize = True
        Me.Label_L_Heading.Location = New System.Drawing.Point(177, 177)
        Me.Label_L_Heading.Name = "Label_L_Heading"
        Me.Label_L_Heading.Size = New System.Drawing.Size(50, 13)
        Me.Label_L_Heading.TabIndex = 196
        Me.Label_L_Heading.Text = "Heading:"
        '
        'Label_EstadoConexion
        '
        Me.Label_EstadoConexion.AutoSize = True
        Me.Label_EstadoConexion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_EstadoConexion.Location = New System.Drawing.Point(122, 10)
        Me.Label_EstadoConexion.Name = "Label_EstadoConexion"
        Me.Label_EstadoConexion.Size = New System.Drawing.Size(79, 15)
        Me.Label_EstadoConexion.TabIndex = 195
        Me.Label_EstadoConexion.Text = "Desconectado"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(125, 14)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(0, 13)
        Me.Label18.TabIndex = 194
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(28, 10)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(90, 13)
        Me.Label17.TabIndex = 193
        Me.Label17.Text = "Estado Conexión:"
        '
        'Label_L_ErrorHz
        '
        Me.Label_L_ErrorHz.AutoSize = True
        Me.Label_L_ErrorHz.Location = New System.Drawing.Point(237, 247)
        Me.Label_L_ErrorHz.Name = "Label_L_ErrorHz"
        Me.Label_L_ErrorHz.Size = New System.Drawing.Size(16, 13)
        Me.Label_L_ErrorHz.TabIndex = 189
        Me.Label_L_ErrorHz.Text = "-1"
        '
        'Label_L_ErrorCota
        '
        Me.Label_L_ErrorCota.AutoSize = True
        Me.Label_L_ErrorCota.Location = New System.Drawing.Point(237, 233)
        Me.Label_L_ErrorCota.Name = "Label_L_ErrorCota"
        Me.Label_L_ErrorCota.Size = New System.Drawing.Size(16, 13)
        Me.Label_L_ErrorCota.TabIndex = 188
        Me.Label_L_ErrorCota.Text = "-1"
        '
        'Label_L_ErrorLon
        '
        Me.Label_L_ErrorLon.AutoSize = True
        Me.Label_L_ErrorLon.Location = New System.Drawing.Point(237, 219)
        Me.Label_L_ErrorLon.Name = "Label_L_ErrorLon"
        Me.Label_L_ErrorLon.Size = New System.Drawing.Size(16, 13)
        Me.Label_L_ErrorLon.TabIndex = 187
        Me.Label_L_ErrorLon.Text = "-1"
        '
        'Label_L_ErrorLat
        '
        Me.Label_L_ErrorLat.AutoSize = True
        Me.Label_L_ErrorLat.Location = New System.Drawing.Point(237, 205)
        Me.Label_L_ErrorLat.Name = "Label_L_ErrorLat"
        Me.Label_L_ErrorLat.Size = New System.Drawing.Size(16, 13)
        Me.Label_L_ErrorLat.TabIndex = 186
        Me.Label_L_ErrorLat.Text = "-1"
        '
        'Label_L_ECota
        '
        Me.Label_L_ECota.AutoSize = True
        Me.Label_L_ECota.Location = New System.Drawing.Point(176, 233)
        Me.Label_L_ECota.Name = "Label_L_ECota"
        Me.Label_L_ECota.Size = New System.Drawing.Size(57, 13)
        Me.Label_L_ECota.TabIndex = 185
        Me.Label_L_ECota.Text = "Error Cota:"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(177, 247)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(48, 13)
        Me.Label30.TabIndex = 184
        Me.Label30.Text = "Error Hz:"
        '
        'Label_Error_Lo
        '
        Me.Label_Error_Lo.AutoSize = True
        Me.Label_Error_Lo.Location = New System.Drawing.Point(176, 219)
        Me.Label_Error_Lo.Name = "Label_Error_Lo"
        Me.Label_Error_Lo.Size = New System.Drawing.Size(53, 13)
        Me.Label_Error_Lo.TabIndex = 183
        Me.Label_Error_Lo.Text = "Error Lon:"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(175, 205)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(50, 13)
        Me.Label32.TabIndex = 182
        Me.Label32.Text = "Error Lat:"
        '
        'Label_L_NV
        '
        Me.Label_L_NV.AutoSize = True
        Me.Label_L_NV.Location = New System.Drawing.Point(237, 164)
        Me.Label_L_NV.Name = "Label_L_NV"
        Me.Label_L_NV.Size = New System.Drawing.Size(16, 13)
        Me.Label_L_NV.TabIndex = 181
        Me.Label_L_NV.Text = "-1"
        '
        'Label_L_RumboNM
        '
        Me.Label_L_RumboNM.AutoSize = True
        Me.Label_L_RumboNM.Location = New System.Drawing.Point(237, 150)
        Me.Label_L_RumboNM.Name = "Label_L_RumboNM"
        Me.Label_L_RumboNM.Size = New System.Drawing.Size(16, 13)
        Me.Label_L_RumboNM.TabIndex = 180
        Me.Label_L_RumboNM.Text = "-1"
        '
        'Label_L_Nudos
        '
        Me.Label_L_Nudos.AutoSize = True
        Me.Label_L_Nudos.Location = New System.Drawing.Point(237, 136)
        Me.Label_L_Nudos.Name = "Label_L_Nudos"
        Me.Label_L_Nudos.Size = New System.Drawing.Size(16, 13)
        Me.Label_L_Nudos.TabIndex = 179
        Me.Label_L_Nudos.Text = "-1"
        '
        'Label_L_Kmh
        '
        Me.Label_L_Kmh.AutoSize = True
        Me.Label_L_Kmh.Location = New System.Drawing.Point(237, 122)
        Me.Label_L_Kmh.Name = "Label_L_Kmh"
        Me.Label_L_Kmh.Size = New System.Drawing.Size(16, 13)
        Me.Label_L_Kmh.TabIndex = 178
        Me.Label_L_Kmh.Text = "-1"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(176, 149)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(64, 13)
        Me.Label21.TabIndex = 177
        Me.Label21.Text = "Rumbo NM:"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(177, 163)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(62, 13)
        Me.Label22.TabIndex = 176
        Me.Label22.Text = "Rumbo NV:"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(176, 135)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(41, 13)
        Me.Label23.TabIndex = 175
        Me.Label23.Text = "Nudos:"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(177, 121)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(36, 13)
        Me.Label24.TabIndex = 174
        Me.Label24.Text = "Km/h:"
        '
        'Label_L_Edat
        '
        Me.Label_L_Edat.AutoSize = True
        Me.Label_L_Edat.Location = New System.Drawing.Point(87, 247)
        Me.Label_L_Edat.Name = "Label_L_Edat"
        Me.Label_L_Edat.Size = New System.Drawing.Size(16, 13)
        Me.Label_L_Edat.TabIndex = 173
        Me.Label_L_Edat.Text = "-1"
        '
        'Label_L_Sat
        '
        Me.Label_L_Sat.AutoSize = True
        Me.Label_L_Sat.Location = New System.Drawing.Point(87, 219)
        Me.Label_L_Sat.Name = "Label_L_Sat"
        Me.Label_L_Sat.Size = New System.Drawing.Size(16, 13)
        Me.Label_L_Sat.TabIndex = 172
        Me.Label_L_Sat.Text = "-1"
        '
        'Label_L_HDOP
        '
        Me.Label_L_HDOP.AutoSize = True
        Me.Label_L_HDOP.Location = New System.Drawing.Point(87, 233)
        Me.Label_L_HDOP.Name = "Label_L_HDOP"
        Me.Label_L_HDOP.Size = New System.Drawing.Size(16, 13)
        Me.Label_L_HDOP.TabIndex = 171
        Me.Label_L_HDOP.Text = "-1"
        '
        'Label_L_Lat
        '
        Me.Label_L_Lat.AutoSize = True
        Me.Label_L_Lat.Location = New System.Drawing.Point(87, 191)
        Me.Label_L_Lat.Name = "Label_L_Lat"
        Me.Label_L_Lat.Size = New System.Drawing.Size(16, 13)
        Me.Label_L_Lat.TabIndex = 170
        Me.Label_L_Lat.Text = "-1"
        '
        'Label_L_Lon
        '
        Me.Label_L_Lon.AutoSize = True
        Me.Label_L_Lon.Location = New System.Drawing.Point(87, 205)
        Me.Label_L_Lon.Name = "Label_L_Lon"
        Me.Label_L_Lon.Size = New System.Drawing.Size(16, 13)
        Me.Label_L_Lon.TabIndex = 169
        Me.Label_L_Lon.Text = "-1"
        '
        'Label_L_Elipsoidal
        '
        Me.Label_L_Elipsoidal.AutoSize = True
        Me.Label_L_Elipsoidal.Location = New System.Drawing.Point(87, 163)
        Me.Label_L_Elipsoidal.Name = "Label_L_Elipsoidal"
        Me.Label_L_Elipsoidal.Size = New System.Drawing.Size(16, 13)
        Me.Label_L_Elipsoidal.TabIndex = 168
        Me.Label_L_Elipsoidal.Text = "-1"
        '
        'Label_L_Ortometrica
        '
        Me.Label_L_Ortometrica.AutoSize = True
        Me.Label_L_Ortometrica.Location = New System.Drawing.Point(87, 177)
        Me.Label_L_Ortometrica.Name = "Label_L_Ortometrica"
        Me.Label_L_Ortometrica.Size = New System.Drawing.Size(16, 13)
        Me.Label_L_Ortometrica.TabIndex = 167
        Me.Label_L_Ortometrica.Text = "-1"
        '
        'Label_L_Norte
        '
        Me.Label_L_Norte.AutoSize = True
        Me.Label_L_Norte.Location = New System.Drawing.Point(87, 149)
        Me.Label_L_Norte.Name = "Label_L_Norte"
        Me.Label_L_Norte.Size = New System.Drawing.Size(16, 13)
        Me.Label_L_Norte.TabIndex = 166
        Me.Label_L_Norte.Text = "-1"
        '
        'Label_L_Este
        '
        Me.Label_L_Este.AutoSize = True
        Me.Label_L_Este.Location = New System.Drawing.Point(87, 135)
        Me.Label_L_Este.Name = "Label_L_Este"
        Me.Label_L_Este.Size = New System.Drawing.Size(16, 13)
        Me.Label_L_Este.TabIndex = 165
        Me.Label_L_Este.Text = "-1"
        '
        'Label_L_Estado
        '
        Me.Label_L_Estado.AutoSize = True
        Me.Label_L_Estado.Location = New System.Drawing.Point(87, 121)
        Me.Label_L_Estado.Name = "Label_L_Estado"
        Me.Label_L_Estado.Size = New System.Drawing.Size(16, 13)
        Me.Label_L_Estado.TabIndex = 164
        Me.Label_L_Estado.Text = "-1"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(28, 149)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(36, 13)
        Me.Label16.TabIndex = 163
        Me.Label16.Text = "Norte:"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(29, 163)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(52, 13)
        Me.Label15.TabIndex = 162
        Me.Label15.Text = "Cota Elip:"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(29, 177)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(55, 13)
        Me.Label14.TabIndex = 161
        Me.Label14.Text = "Cota Orto:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(29, 191)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(42, 13)
        Me.Label13.TabIndex = 160
        Me.Label13.Text = "Latitud:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(29, 205)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(51, 13)
        Me.Label12.TabIndex = 159
        Me.Label12.Text = "Longitud:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(30, 219)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(26, 13)
        Me.Label8.TabIndex = 158
        Me.Label8.Text = "Sat:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(30, 233)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(41, 13)
        Me.Label7.TabIndex = 157
        Me.Label7.Text = "HDOP:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(30, 247)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(32, 13)
        Me.Label6.TabIndex = 156
        Me.Label6.Text = "Edat:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(28, 135)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(31, 13)
        Me.Label5.TabIndex = 155
        Me.Label5.Text = "Este:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(29, 121)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(43, 13)
        Me.Label4.TabIndex = 154
        Me.Label4.Text = "Estado:"
        '
        'Label_TS_GST_DIF
        '
        Me.Label_TS_GST_DIF.AutoSize = True
        Me.Label_TS_GST_DIF.Location = New System.Drawing.Point(219, 76)
        Me.Label_TS_GST_DIF.Name = "Label_TS_GST_DIF"
        Me.Label_TS_GST_DIF.Size = New System.Drawing.Size(16, 13)
        Me.Label_TS_GST_DIF.TabIndex = 153
        Me.Label_TS_GST_DIF.Text = "-1"
        '
        'Label_TS_VTG_DIF
        '
        Me.Label_TS_VTG_DIF.AutoSize = True
        Me.Label_TS_VTG_DIF.Location = New System.Drawing.Point(219, 62)
        Me.Label_TS_VTG_DIF.Name = "Label_TS_VTG_DIF"
        Me.Label_TS_VTG_DIF.Size = New System.Drawing.Size(16, 13)
        Me.Label_TS_VTG_DIF.TabIndex = 152
        Me.Label_TS_VTG_DIF.Text = "-1"
        '
        'Label_TS_GGA_DIF
        '
        Me.Label_TS_GGA_DIF.AutoSize = True
        Me.Label_TS_GGA_DIF.Location = New System.Drawing.Point(219, 47)
        Me.Label_TS_GGA_DIF.Name = "Label_TS_GGA_DIF"
        Me.Label_TS_GGA_DIF.Size = New System.Drawing.Size(16, 13)
        Me.Label_TS_GGA_DIF.TabIndex = 151
        Me.Label_TS_GGA_DIF.Text = "-1"
        '
        'Label_TS_Current
        '
        Me.Label_TS_Current.AutoSize = True
        Me.Label_TS_Current.Location = New System.Drawing.Point(120, 33)
        Me.Label_TS_Current.Name = "Label_TS_Current"
        Me.Label_TS_Current.Size = New System.Drawing.Size(16, 13)
        Me.Label_TS_Current.TabIndex = 150
        Me.Label_TS_Current.Text = "-1"
        '
        'Label_TS
        '
        Me.Label_TS.AutoSize = True
        Me.Label_TS.Location = New System.Drawing.Point(28, 32)
        Me.Label_TS.Name = "Label_TS"
        Me.Label_TS.Size = New System.Drawing.Size(88, 13)
        Me.Label_TS.TabIndex = 149
        Me.Label_TS.Text = "TimeStamp Now:"
        '
        'Label_TS_GST
        '
        Me.Label_TS_GST.AutoSize = True
        Me.Label_TS_GST.Location = New System.Drawing.Point(120, 78)
        Me.Label_TS_GST.Name = "Label_TS_GST"
        Me.Label_TS_GST.Size = New System.Drawing.Size(16, 13)
        Me.Label_TS_GST.TabIndex = 148
        Me.Label_TS_GST.Text = "-1"
        '
        'Label_TS_VTG
        '
        Me.Label_TS_VTG.AutoSize = True
        Me.Label_TS_VTG.Location = New System.Drawing.Point(120, 64)
        Me.Label_TS_VTG.Name = "Label_TS_VTG"
        Me.Label_TS_VTG.Size = New System.Drawing.Size(16, 13)
        Me.Label_TS_VTG.TabIndex = 147
        Me.Label_TS_VTG.Text = "-1"
        '
        'Label_TS_GGA
        '
        Me.Label_TS_GGA.AutoSize = True
        Me.Label_TS_GGA.Location = New System.Drawing.Point(120, 49)
        Me.Label_TS_GGA.Name = "Label_TS_GGA"
        Me.Label_TS_GGA.Size = New System.Drawing.Size(16, 13)
        Me.Label_TS_GGA.TabIndex = 146
        Me.Label_TS_GGA.Text = "-1"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(28, 62)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(88, 13)
        Me.Label3.TabIndex = 145
        Me.Label3.Text = "TimeStamp VTG:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(28, 77)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 13)
        Me.Label2.TabIndex = 144
        Me.Label2.Text = "TimeStamp GST:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(28, 47)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(89, 13)
        Me.Label1.TabIndex = 143
        Me.Label1.Text = "TimeStamp GGA:"
        '
        'ToolStrip0
        '
        Me.ToolStrip0.AutoSize = False
        Me.ToolStrip0.BackColor = System.Drawing.Color.LightGray
        Me.ToolStrip0.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripDropArchivo, Me.ToolStripDropConfiguracion, Me.ToolStripDropVer, Me.ToolStripDropHerramientas, Me.ToolStripDropAyuda})
        Me.ToolStrip0.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip0.Name = "ToolStrip0"
        Me.ToolStrip0.Size = New System.Drawing.Size(1407, 23)
        Me.ToolStrip0.TabIndex = 147
        Me.ToolStrip0.Text = "ToolStrip2"
        '
        'ToolStrip2
        '
        Me.ToolStrip2.AutoSize = False
        Me.ToolStrip2.BackColor = System.Drawing.Color.LightGray
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(40, 40)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Toolconectar, Me.ToolStripSeparator2, Me.ToolconfigComunicaciones, Me.ToolconfigArchivos, Me.ToolconfigGraficos, Me.ToolconfigGanguil, Me.ToolconfigCuadricula, Me.ToolconfigGeodesia, Me.ToolStripSeparator3, Me.ToolcentradoGPS, Me.ToolStripSeparator6, Me.Tooldescargar, Me.ToolStripSeparator4, Me.ToolMedir, Me.ToolCaptura, Me.ToolStripSeparator1, Me.Toolzoommenos, Me.Toolzoommas, Me.Toolzoomtot, Me.Toolzoomventana, Me.ToolStripSeparator5, Me.ToolStripLabel_GPS2, Me.ToolStripLabel_GPS1, Me.txtNumCelda, Me.ToolRumboCelda, Me.Angrota})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 23)
        Me.ToolStrip2.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip2.Size = New System.Drawing.Size(1407, 45)
        Me.ToolStrip2.TabIndex = 151
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 45)
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 45)
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 45)
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 45)
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 45)
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 45)
        '
        'ToolStripLabel_GPS2
        '
        Me.ToolStripLabel_GPS2.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripLabel_GPS2.AutoSize = False
        Me.ToolStripLabel_GPS2.BackColor = System.Drawing.Color.LimeGreen
        Me.ToolStripLabel_GPS2.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripLabel_GPS2.Margin = New System.Windows.Forms.Padding(1, 1, 2, 2)
        Me.ToolStripLabel_GPS2.Name = "ToolStripLabel_GPS2"
        Me.ToolStripLabel_GPS2.Padding = New System.Windows.Forms.Padding(2)
        Me.ToolStripLabel_GPS2.Size = New System.Drawing.Size(100, 42)
        Me.ToolStripLabel_GPS2.Text = "10"
        Me.ToolStripLabel_GPS2.Visible = False
        '
        'ToolStripLabel_GPS1
        '
        Me.ToolStripLabel_GPS1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripLabel_GPS1.AutoSize = False
        Me.ToolStripLabel_GPS1.BackColor = System.Drawing.Color.LimeGreen
        Me.ToolStripLabel_GPS1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripLabel_GPS1.Margin = New System.Windows.Forms.Padding(1, 1, 2, 2)
        Me.ToolStripLabel_GPS1.Name = "ToolStripLabel_GPS1"
        Me.ToolStripLabel_GPS1.Padding = New System.Windows.Forms.Padding(2)
        Me.ToolStripLabel_GPS1.Size = New System.Drawing.Size(100, 42)
        Me.ToolStripLabel_GPS1.Text = "8"
        Me.ToolStripLabel_GPS1.Visible = False
        '
        'txtNumCelda
        '
        Me.txtNumCelda.Font = New System.Drawing.Font("Segoe UI", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNumCelda.Margin = New System.Windows.Forms.Padding(1, 0, 2, 0)
        Me.txtNumCelda.MaxLength = 4
        Me.txtNumCelda.Name = "txtNumCelda"
        Me.txtNumCelda.Size = New System.Drawing.Size(60, 45)
        Me.txtNumCelda.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Angrota
        '
        Me.Angrota.Name = "Angrota"
        Me.Angrota.Size = New System.Drawing.Size(13, 42)
        Me.Angrota.Text = "0"
        Me.Angrota.Visible = False
        '
        'dinamicDist
        '
        Me.dinamicDist.AutoSize = True
        Me.dinamicDist.BackColor = System.Drawing.Color.White
        Me.dinamicDist.ForeColor = System.Drawing.Color.Black
        Me.dinamicDist.Location = New System.Drawing.Point(839, 162)
        Me.dinamicDist.Name = "dinamicDist"
        Me.dinamicDist.Size = New System.Drawing.Size(39, 13)
        Me.dinamicDist.TabIndex = 154
        Me.dinamicDist.Text = "Label1"
        Me.dinamicDist.Visible = False
        '
        'dialogoguardaLog
        '
        Me.dialogoguardaLog.CheckPathExists = False
        Me.dialogoguardaLog.OverwritePrompt = False
        Me.dialogoguardaLog.ValidateNames = False
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "Document Plain_128.png")
        Me.ImageList1.Images.SetKeyName(1, "satellite_icon-icons.com_53007.png")
        Me.ImageList1.Images.SetKeyName(2, "arrow-left.png")
        Me.ImageList1.Images.SetKeyName(3, "arrow-down.png")
        Me.ImageList1.Images.SetKeyName(4, "arrow-up.png")
        '
        'reduccionInforma
        '
        Me.reduccionInforma.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.reduccionInforma.Location = New System.Drawing.Point(906, 428)
        Me.reduccionInforma.Name = "reduccionInforma"
        Me.reduccionInforma.Size = New System.Drawing.Size(23, 214)
        Me.reduccionInforma.TabIndex = 172
        Me.reduccionInforma.Text = "I n f o r m a c i ó n"
        Me.reduccionInforma.UseVisualStyleBackColor = True
        Me.reduccionInforma.Visible = False
        '
        'Panel1
        '
        Me.Panel1.Location = New System.Drawing.Point(894, 77)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(18, 15)
        Me.Panel1.TabIndex = 172
        '
        'CheckBox_RawData
        '
        Me.CheckBox_RawData.AutoSize = True
        Me.CheckBox_RawData.Location = New System.Drawing.Point(1040, 36)
        Me.CheckBox_RawData.Name = "CheckBox_RawData"
        Me.CheckBox_RawData.Size = New System.Drawing.Size(71, 17)
        Me.CheckBox_RawData.TabIndex = 147
        Me.CheckBox_RawData.Text = "RawData"
        Me.CheckBox_RawData.UseVisualStyleBackColor = True
        Me.CheckBox_RawData.Visible = False
        '
        'TableLayout1
        '
        Me.TableLayout1.ColumnCount = 2
        Me.TableLayout1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayout1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayout1.Controls.Add(Me.tlp9_diferencialRumbo, 0, 14)
        Me.TableLayout1.Controls.Add(Me.tlp8_distanciaCelda, 0, 12)
        Me.TableLayout1.Controls.Add(Me.botonTLP1velocidad, 0, 9)
        Me.TableLayout1.Controls.Add(Me.TableLayout7, 0, 10)
        Me.TableLayout1.Controls.Add(Me.tlp7Velocidad, 1, 9)
        Me.TableLayout1.Controls.Add(Me.tlp6Rumbo, 1, 7)
        Me.TableLayout1.Controls.Add(Me.botonTLP1rumbo, 0, 7)
        Me.TableLayout1.Controls.Add(Me.tlp5Capas, 1, 5)
        Me.TableLayout1.Controls.Add(Me.botonTLP1capas, 0, 5)
        Me.TableLayout1.Controls.Add(Me.TableLayout4, 0, 4)
        Me.TableLayout1.Controls.Add(Me.tlp4valGPS2, 1, 3)
        Me.TableLayout1.Controls.Add(Me.botonTLP1gps2, 0, 3)
        Me.TableLayout1.Controls.Add(Me.tlp3valGPS1, 1, 1)
        Me.TableLayout1.Controls.Add(Me.botonTLP1gps1, 0, 1)
        Me.TableLayout1.Controls.Add(Me.tlp1Info, 1, 0)
        Me.TableLayout1.Controls.Add(Me.botonTLP1info, 0, 0)
        Me.TableLayout1.Controls.Add(Me.TableLayout3, 0, 2)
        Me.TableLayout1.Controls.Add(Me.TableLayout5, 0, 6)
        Me.TableLayout1.Controls.Add(Me.TableLayout6, 0, 8)
        Me.TableLayout1.Controls.Add(Me.tlp8Distancia, 1, 11)
        Me.TableLayout1.Controls.Add(Me.botonTLP1distancia, 0, 11)
        Me.TableLayout1.Controls.Add(Me.botonTLP1difrumbo, 0, 13)
        Me.TableLayout1.Controls.Add(Me.tlp9DifRumbo, 1, 13)
        Me.TableLayout1.Location = New System.Drawing.Point(0, 68)
        Me.TableLayout1.Name = "TableLayout1"
        Me.TableLayout1.RowCount = 16
        Me.TableLayout1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayout1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayout1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 154.0!))
        Me.TableLayout1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayout1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 154.0!))
        Me.TableLayout1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayout1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 110.0!))
        Me.TableLayout1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayout1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 47.0!))
        Me.TableLayout1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayout1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 47.0!))
        Me.TableLayout1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayout1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 47.0!))
        Me.TableLayout1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayout1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 47.0!))
        Me.TableLayout1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayout1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayout1.Size = New System.Drawing.Size(172, 807)
        Me.TableLayout1.TabIndex = 178
        '
        'tlp9_diferencialRumbo
        '
        Me.tlp9_diferencialRumbo.AutoSize = True
        Me.tlp9_diferencialRumbo.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TableLayout1.SetColumnSpan(Me.tlp9_diferencialRumbo, 2)
        Me.tlp9_diferencialRumbo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlp9_diferencialRumbo.Font = New System.Drawing.Font("Microsoft Sans Serif", 28.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tlp9_diferencialRumbo.Location = New System.Drawing.Point(0, 751)
        Me.tlp9_diferencialRumbo.Margin = New System.Windows.Forms.Padding(0)
        Me.tlp9_diferencialRumbo.Name = "tlp9_diferencialRumbo"
        Me.tlp9_diferencialRumbo.Size = New System.Drawing.Size(172, 47)
        Me.tlp9_diferencialRumbo.TabIndex = 188
        Me.tlp9_diferencialRumbo.Text = "---"
        Me.tlp9_diferencialRumbo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tlp8_distanciaCelda
        '
        Me.tlp8_distanciaCelda.AutoSize = True
        Me.tlp8_distanciaCelda.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TableLayout1.SetColumnSpan(Me.tlp8_distanciaCelda, 2)
        Me.tlp8_distanciaCelda.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlp8_distanciaCelda.Font = New System.Drawing.Font("Microsoft Sans Serif", 28.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tlp8_distanciaCelda.Location = New System.Drawing.Point(0, 680)
        Me.tlp8_distanciaCelda.Margin = New System.Windows.Forms.Padding(0)
        Me.tlp8_distanciaCelda.Name = "tlp8_distanciaCelda"
        Me.tlp8_distanciaCelda.Size = New System.Drawing.Size(172, 47)
        Me.tlp8_distanciaCelda.TabIndex = 187
        Me.tlp8_distanciaCelda.Text = "---"
        Me.tlp8_distanciaCelda.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayout7
        '
        Me.TableLayout7.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TableLayout7.ColumnCount = 2
        Me.TableLayout1.SetColumnSpan(Me.TableLayout7, 2)
        Me.TableLayout7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 0.0!))
        Me.TableLayout7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayout7.Controls.Add(Me.tlp7_velocidad, 1, 0)
        Me.TableLayout7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayout7.Location = New System.Drawing.Point(0, 609)
        Me.TableLayout7.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayout7.Name = "TableLayout7"
        Me.TableLayout7.RowCount = 1
        Me.TableLayout7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 47.0!))
        Me.TableLayout7.Size = New System.Drawing.Size(172, 47)
        Me.TableLayout7.TabIndex = 181
        '
        'tlp7_velocidad
        '
        Me.tlp7_velocidad.AutoSize = True
        Me.tlp7_velocidad.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlp7_velocidad.Font = New System.Drawing.Font("Microsoft Sans Serif", 28.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tlp7_velocidad.Location = New System.Drawing.Point(0, 0)
        Me.tlp7_velocidad.Margin = New System.Windows.Forms.Padding(0)
        Me.tlp7_velocidad.Name = "tlp7_velocidad"
        Me.tlp7_velocidad.Size = New System.Drawing.Size(172, 47)
        Me.tlp7_velocidad.TabIndex = 179
        Me.tlp7_velocidad.Text = "---"
        Me.tlp7_velocidad.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tlp7Velocidad
        '
        Me.tlp7Velocidad.AutoSize = True
        Me.tlp7Velocidad.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.tlp7Velocidad.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlp7Velocidad.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.tlp7Velocidad.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tlp7Velocidad.ForeColor = System.Drawing.Color.Black
        Me.tlp7Velocidad.Location = New System.Drawing.Point(40, 585)
        Me.tlp7Velocidad.Margin = New System.Windows.Forms.Padding(0)
        Me.tlp7Velocidad.Name = "tlp7Velocidad"
        Me.tlp7Velocidad.Size = New System.Drawing.Size(132, 24)
        Me.tlp7Velocidad.TabIndex = 180
        Me.tlp7Velocidad.Text = "Velocidad (nudos)"
        Me.tlp7Velocidad.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tlp6Rumbo
        '
        Me.tlp6Rumbo.AutoSize = True
        Me.tlp6Rumbo.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.tlp6Rumbo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlp6Rumbo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.tlp6Rumbo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tlp6Rumbo.ForeColor = System.Drawing.Color.Black
        Me.tlp6Rumbo.Location = New System.Drawing.Point(40, 514)
        Me.tlp6Rumbo.Margin = New System.Windows.Forms.Padding(0)
        Me.tlp6Rumbo.Name = "tlp6Rumbo"
        Me.tlp6Rumbo.Size = New System.Drawing.Size(132, 24)
        Me.tlp6Rumbo.TabIndex = 30
        Me.tlp6Rumbo.Text = "Rumbo (º)"
        Me.tlp6Rumbo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tlp5Capas
        '
        Me.tlp5Capas.AutoSize = True
        Me.tlp5Capas.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.tlp5Capas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlp5Capas.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.tlp5Capas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tlp5Capas.ForeColor = System.Drawing.Color.Black
        Me.tlp5Capas.Location = New System.Drawing.Point(40, 380)
        Me.tlp5Capas.Margin = New System.Windows.Forms.Padding(0)
        Me.tlp5Capas.Name = "tlp5Capas"
        Me.tlp5Capas.Size = New System.Drawing.Size(132, 24)
        Me.tlp5Capas.TabIndex = 24
        Me.tlp5Capas.Text = "Capas"
        Me.tlp5Capas.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayout4
        '
        Me.TableLayout4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TableLayout4.ColumnCount = 2
        Me.TableLayout1.SetColumnSpan(Me.TableLayout4, 2)
        Me.TableLayout4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 45.0!))
        Me.TableLayout4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayout4.Controls.Add(Me.Label81, 0, 3)
        Me.TableLayout4.Controls.Add(Me.labtl4_1, 0, 4)
        Me.TableLayout4.Controls.Add(Me.labtl4_2, 0, 5)
        Me.TableLayout4.Controls.Add(Me.tlp4_valEthSerie, 1, 0)
        Me.TableLayout4.Controls.Add(Me.tlp4_valSat, 1, 2)
        Me.TableLayout4.Controls.Add(Me.tlp4_valEstado, 1, 3)
        Me.TableLayout4.Controls.Add(Me.tlp4_valX, 1, 4)
        Me.TableLayout4.Controls.Add(Me.tlp4_valY, 1, 5)
        Me.TableLayout4.Controls.Add(Me.labtl4_3, 0, 6)
        Me.TableLayout4.Controls.Add(Me.Button6, 0, 2)
        Me.TableLayout4.Controls.Add(Me.Label48, 0, 0)
        Me.TableLayout4.Controls.Add(Me.tlp4_valElev, 1, 6)
        Me.TableLayout4.Controls.Add(Me.Label37, 0, 1)
        Me.TableLayout4.Controls.Add(Me.tlp4_valConexion, 1, 1)
        Me.TableLayout4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayout4.ForeColor = System.Drawing.Color.Blue
        Me.TableLayout4.Location = New System.Drawing.Point(0, 226)
        Me.TableLayout4.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayout4.Name = "TableLayout4"
        Me.TableLayout4.RowCount = 7
        Me.TableLayout4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.TableLayout4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.TableLayout4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.TableLayout4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.TableLayout4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.TableLayout4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.TableLayout4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.TableLayout4.Size = New System.Drawing.Size(172, 154)
        Me.TableLayout4.TabIndex = 21
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label81.ForeColor = System.Drawing.Color.Black
        Me.Label81.Location = New System.Drawing.Point(3, 66)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(25, 22)
        Me.Label81.TabIndex = 36
        Me.Label81.Text = "Est:"
        Me.Label81.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'labtl4_1
        '
        Me.labtl4_1.AutoSize = True
        Me.labtl4_1.Dock = System.Windows.Forms.DockStyle.Left
        Me.labtl4_1.ForeColor = System.Drawing.Color.Black
        Me.labtl4_1.Location = New System.Drawing.Point(3, 88)
        Me.labtl4_1.Name = "labtl4_1"
        Me.labtl4_1.Size = New System.Drawing.Size(31, 22)
        Me.labtl4_1.TabIndex = 37
        Me.labtl4_1.Text = "Este:"
        Me.labtl4_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'labtl4_2
        '
        Me.labtl4_2.AutoSize = True
        Me.labtl4_2.Dock = System.Windows.Forms.DockStyle.Left
        Me.labtl4_2.ForeColor = System.Drawing.Color.Black
        Me.labtl4_2.Location = New System.Drawing.Point(3, 110)
        Me.labtl4_2.Name = "labtl4_2"
        Me.labtl4_2.Size = New System.Drawing.Size(36, 22)
        Me.labtl4_2.TabIndex = 38
        Me.labtl4_2.Text = "Norte:"
        Me.labtl4_2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tlp4_valEthSerie
        '
        Me.tlp4_valEthSerie.AutoSize = True
        Me.tlp4_valEthSerie.Dock = System.Windows.Forms.DockStyle.Right
        Me.tlp4_valEthSerie.ForeColor = System.Drawing.Color.Black
        Me.tlp4_valEthSerie.Location = New System.Drawing.Point(150, 0)
        Me.tlp4_valEthSerie.Name = "tlp4_valEthSerie"
        Me.tlp4_valEthSerie.Size = New System.Drawing.Size(19, 22)
        Me.tlp4_valEthSerie.TabIndex = 39
        Me.tlp4_valEthSerie.Text = "--  "
        Me.tlp4_valEthSerie.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tlp4_valSat
        '
        Me.tlp4_valSat.AutoSize = True
        Me.tlp4_valSat.Dock = System.Windows.Forms.DockStyle.Right
        Me.tlp4_valSat.ForeColor = System.Drawing.Color.Black
        Me.tlp4_valSat.Location = New System.Drawing.Point(150, 44)
        Me.tlp4_valSat.Name = "tlp4_valSat"
        Me.tlp4_valSat.Size = New System.Drawing.Size(19, 22)
        Me.tlp4_valSat.TabIndex = 40
        Me.tlp4_valSat.Text = "--  "
        Me.tlp4_valSat.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tlp4_valEstado
        '
        Me.tlp4_valEstado.AutoSize = True
        Me.tlp4_valEstado.Dock = System.Windows.Forms.DockStyle.Right
        Me.tlp4_valEstado.ForeColor = System.Drawing.Color.Black
        Me.tlp4_valEstado.Location = New System.Drawing.Point(150, 66)
        Me.tlp4_valEstado.Name = "tlp4_valEstado"
        Me.tlp4_valEstado.Size = New System.Drawing.Size(19, 22)
        Me.tlp4_valEstado.TabIndex = 41
        Me.tlp4_valEstado.Text = "--  "
        Me.tlp4_valEstado.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tlp4_valX
        '
        Me.tlp4_valX.AutoSize = True
        Me.tlp4_valX.Dock = System.Windows.Forms.DockStyle.Right
        Me.tlp4_valX.ForeColor = System.Drawing.Color.Black
        Me.tlp4_valX.Location = New System.Drawing.Point(150, 88)
        Me.tlp4_valX.Name = "tlp4_valX"
        Me.tlp4_valX.Size = New System.Drawing.Size(19, 22)
        Me.tlp4_valX.TabIndex = 42
        Me.tlp4_valX.Text = "--  "
        Me.tlp4_valX.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tlp4_valY
        '
        Me.tlp4_valY.AutoSize = True
        Me.tlp4_valY.Dock = System.Windows.Forms.DockStyle.Right
        Me.tlp4_valY.ForeColor = System.Drawing.Color.Black
        Me.tlp4_valY.Location = New System.Drawing.Point(150, 110)
        Me.tlp4_valY.Name = "tlp4_valY"
        Me.tlp4_valY.Size = New System.Drawing.Size(19, 22)
        Me.tlp4_valY.TabIndex = 43
        Me.tlp4_valY.Text = "--  "
        Me.tlp4_valY.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'labtl4_3
        '
        Me.labtl4_3.AutoSize = True
        Me.labtl4_3.Dock = System.Windows.Forms.DockStyle.Left
        Me.labtl4_3.ForeColor = System.Drawing.Color.Black
        Me.labtl4_3.Location = New System.Drawing.Point(3, 132)
        Me.labtl4_3.Name = "labtl4_3"
        Me.labtl4_3.Size = New System.Drawing.Size(31, 22)
        Me.labtl4_3.TabIndex = 44
        Me.labtl4_3.Text = "Elev:"
        Me.labtl4_3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label48.ForeColor = System.Drawing.Color.Black
        Me.Label48.Location = New System.Drawing.Point(3, 0)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(20, 22)
        Me.Label48.TabIndex = 46
        Me.Label48.Text = "IP:"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tlp4_valElev
        '
        Me.tlp4_valElev.AutoSize = True
        Me.tlp4_valElev.Dock = System.Windows.Forms.DockStyle.Right
        Me.tlp4_valElev.ForeColor = System.Drawing.Color.Black
        Me.tlp4_valElev.Location = New System.Drawing.Point(150, 132)
        Me.tlp4_valElev.Name = "tlp4_valElev"
        Me.tlp4_valElev.Size = New System.Drawing.Size(19, 22)
        Me.tlp4_valElev.TabIndex = 47
        Me.tlp4_valElev.Text = "--  "
        Me.tlp4_valElev.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label37.ForeColor = System.Drawing.Color.Black
        Me.Label37.Location = New System.Drawing.Point(3, 22)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(29, 22)
        Me.Label37.TabIndex = 48
        Me.Label37.Text = "Con:"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tlp4_valConexion
        '
        Me.tlp4_valConexion.AutoSize = True
        Me.tlp4_valConexion.Dock = System.Windows.Forms.DockStyle.Right
        Me.tlp4_valConexion.ForeColor = System.Drawing.Color.Black
        Me.tlp4_valConexion.Location = New System.Drawing.Point(150, 22)
        Me.tlp4_valConexion.Name = "tlp4_valConexion"
        Me.tlp4_valConexion.Size = New System.Drawing.Size(19, 22)
        Me.tlp4_valConexion.TabIndex = 49
        Me.tlp4_valConexion.Text = "--  "
        Me.tlp4_valConexion.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tlp4valGPS2
        '
        Me.tlp4valGPS2.AutoSize = True
        Me.tlp4valGPS2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.tlp4valGPS2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlp4valGPS2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.tlp4valGPS2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tlp4valGPS2.ForeColor = System.Drawing.Color.Black
        Me.tlp4valGPS2.Location = New System.Drawing.Point(40, 202)
        Me.tlp4valGPS2.Margin = New System.Windows.Forms.Padding(0)
        Me.tlp4valGPS2.Name = "tlp4valGPS2"
        Me.tlp4valGPS2.Size = New System.Drawing.Size(132, 24)
        Me.tlp4valGPS2.TabIndex = 20
        Me.tlp4valGPS2.Text = "GPS 2"
        Me.tlp4valGPS2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tlp3valGPS1
        '
        Me.tlp3valGPS1.AutoSize = True
        Me.tlp3valGPS1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.tlp3valGPS1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlp3valGPS1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.tlp3valGPS1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tlp3valGPS1.ForeColor = System.Drawing.Color.Black
        Me.tlp3valGPS1.Location = New System.Drawing.Point(40, 24)
        Me.tlp3valGPS1.Margin = New System.Windows.Forms.Padding(0)
        Me.tlp3valGPS1.Name = "tlp3valGPS1"
        Me.tlp3valGPS1.Size = New System.Drawing.Size(132, 24)
        Me.tlp3valGPS1.TabIndex = 10
        Me.tlp3valGPS1.Text = "GPS 1"
        Me.tlp3valGPS1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tlp1Info
        '
        Me.tlp1Info.AutoSize = True
        Me.tlp1Info.BackColor = System.Drawing.Color.Silver
        Me.tlp1Info.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlp1Info.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tlp1Info.ForeColor = System.Drawing.Color.Black
        Me.tlp1Info.Location = New System.Drawing.Point(40, 0)
        Me.tlp1Info.Margin = New System.Windows.Forms.Padding(0)
        Me.tlp1Info.Name = "tlp1Info"
        Me.tlp1Info.Size = New System.Drawing.Size(132, 24)
        Me.tlp1Info.TabIndex = 2
        Me.tlp1Info.Text = "Información"
        Me.tlp1Info.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayout3
        '
        Me.TableLayout3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TableLayout3.ColumnCount = 2
        Me.TableLayout1.SetColumnSpan(Me.TableLayout3, 2)
        Me.TableLayout3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 45.0!))
        Me.TableLayout3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayout3.Controls.Add(Me.labtl3_3, 0, 6)
        Me.TableLayout3.Controls.Add(Me.Label77, 0, 3)
        Me.TableLayout3.Controls.Add(Me.labtl3_1, 0, 4)
        Me.TableLayout3.Controls.Add(Me.labtl3_2, 0, 5)
        Me.TableLayout3.Controls.Add(Me.tlp3_valEthSerie, 1, 0)
        Me.TableLayout3.Controls.Add(Me.tlp3_valSat, 1, 2)
        Me.TableLayout3.Controls.Add(Me.tlp3_valEstado, 1, 3)
        Me.TableLayout3.Controls.Add(Me.tlp3_valX, 1, 4)
        Me.TableLayout3.Controls.Add(Me.tlp3_valY, 1, 5)
        Me.TableLayout3.Controls.Add(Me.Button5, 0, 2)
        Me.TableLayout3.Controls.Add(Me.Label26, 0, 0)
        Me.TableLayout3.Controls.Add(Me.tlp3_valElev, 1, 6)
        Me.TableLayout3.Controls.Add(Me.Label10, 0, 1)
        Me.TableLayout3.Controls.Add(Me.tlp3_valConexion, 1, 1)
        Me.TableLayout3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayout3.ForeColor = System.Drawing.Color.Blue
        Me.TableLayout3.Location = New System.Drawing.Point(0, 48)
        Me.TableLayout3.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayout3.Name = "TableLayout3"
        Me.TableLayout3.RowCount = 7
        Me.TableLayout3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.TableLayout3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.TableLayout3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.TableLayout3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.TableLayout3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.TableLayout3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.TableLayout3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.TableLayout3.Size = New System.Drawing.Size(172, 154)
        Me.TableLayout3.TabIndex = 11
        '
        'labtl3_3
        '
        Me.labtl3_3.AutoSize = True
        Me.labtl3_3.Dock = System.Windows.Forms.DockStyle.Left
        Me.labtl3_3.ForeColor = System.Drawing.Color.Black
        Me.labtl3_3.Location = New System.Drawing.Point(3, 132)
        Me.labtl3_3.Name = "labtl3_3"
        Me.labtl3_3.Size = New System.Drawing.Size(31, 22)
        Me.labtl3_3.TabIndex = 26
        Me.labtl3_3.Text = "Elev:"
        Me.labtl3_3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label77.ForeColor = System.Drawing.Color.Black
        Me.Label77.Location = New System.Drawing.Point(3, 66)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(25, 22)
        Me.Label77.TabIndex = 18
        Me.Label77.Text = "Est:"
        Me.Label77.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'labtl3_1
        '
        Me.labtl3_1.AutoSize = True
        Me.labtl3_1.Dock = System.Windows.Forms.DockStyle.Left
        Me.labtl3_1.ForeColor = System.Drawing.Color.Black
        Me.labtl3_1.Location = New System.Drawing.Point(3, 88)
        Me.labtl3_1.Name = "labtl3_1"
        Me.labtl3_1.Size = New System.Drawing.Size(31, 22)
        Me.labtl3_1.TabIndex = 19
        Me.labtl3_1.Text = "Este:"
        Me.labtl3_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'labtl3_2
        '
        Me.labtl3_2.AutoSize = True
        Me.labtl3_2.Dock = System.Windows.Forms.DockStyle.Left
        Me.labtl3_2.ForeColor = System.Drawing.Color.Black
        Me.labtl3_2.Location = New System.Drawing.Point(3, 110)
        Me.labtl3_2.Name = "labtl3_2"
        Me.labtl3_2.Size = New System.Drawing.Size(36, 22)
        Me.labtl3_2.TabIndex = 20
        Me.labtl3_2.Text = "Norte:"
        Me.labtl3_2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tlp3_valEthSerie
        '
        Me.tlp3_valEthSerie.AutoSize = True
        Me.tlp3_valEthSerie.Dock = System.Windows.Forms.DockStyle.Right
        Me.tlp3_valEthSerie.ForeColor = System.Drawing.Color.Black
        Me.tlp3_valEthSerie.Location = New System.Drawing.Point(150, 0)
        Me.tlp3_valEthSerie.Name = "tlp3_valEthSerie"
        Me.tlp3_valEthSerie.Size = New System.Drawing.Size(19, 22)
        Me.tlp3_valEthSerie.TabIndex = 21
        Me.tlp3_valEthSerie.Text = "--  "
        Me.tlp3_valEthSerie.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tlp3_valSat
        '
        Me.tlp3_valSat.AutoSize = True
        Me.tlp3_valSat.Dock = System.Windows.Forms.DockStyle.Right
        Me.tlp3_valSat.ForeColor = System.Drawing.Color.Black
        Me.tlp3_valSat.Location = New System.Drawing.Point(150, 44)
        Me.tlp3_valSat.Name = "tlp3_valSat"
        Me.tlp3_valSat.Size = New System.Drawing.Size(19, 22)
        Me.tlp3_valSat.TabIndex = 22
        Me.tlp3_valSat.Text = "--  "
        Me.tlp3_valSat.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tlp3_valEstado
        '
        Me.tlp3_valEstado.AutoSize = True
        Me.tlp3_valEstado.Dock = System.Windows.Forms.DockStyle.Right
        Me.tlp3_valEstado.ForeColor = System.Drawing.Color.Black
        Me.tlp3_valEstado.Location = New System.Drawing.Point(150, 66)
        Me.tlp3_valEstado.Name = "tlp3_valEstado"
        Me.tlp3_valEstado.Size = New System.Drawing.Size(19, 22)
        Me.tlp3_valEstado.TabIndex = 23
        Me.tlp3_valEstado.Text = "--  "
        Me.tlp3_valEstado.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tlp3_valX
        '
        Me.tlp3_valX.AutoSize = True
        Me.tlp3_valX.Dock = System.Windows.Forms.DockStyle.Right
        Me.tlp3_valX.ForeColor = System.Drawing.Color.Black
        Me.tlp3_valX.Location = New System.Drawing.Point(150, 88)
        Me.tlp3_valX.Name = "tlp3_valX"
        Me.tlp3_valX.Size = New System.Drawing.Size(19, 22)
        Me.tlp3_valX.TabIndex = 24
        Me.tlp3_valX.Text = "--  "
        Me.tlp3_valX.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tlp3_valY
        '
        Me.tlp3_valY.AutoSize = True
        Me.tlp3_valY.Dock = System.Windows.Forms.DockStyle.Right
        Me.tlp3_valY.ForeColor = System.Drawing.Color.Black
        Me.tlp3_valY.Location = New System.Drawing.Point(150, 110)
        Me.tlp3_valY.Name = "tlp3_valY"
        Me.tlp3_valY.Size = New System.Drawing.Size(19, 22)
        Me.tlp3_valY.TabIndex = 25
        Me.tlp3_valY.Text = "--  "
        Me.tlp3_valY.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label26.ForeColor = System.Drawing.Color.Black
        Me.Label26.Location = New System.Drawing.Point(3, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(20, 22)
        Me.Label26.TabIndex = 28
        Me.Label26.Text = "IP:"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tlp3_valElev
        '
        Me.tlp3_valElev.AutoSize = True
        Me.tlp3_valElev.Dock = System.Windows.Forms.DockStyle.Right
        Me.tlp3_valElev.ForeColor = System.Drawing.Color.Black
        Me.tlp3_valElev.Location = New System.Drawing.Point(150, 132)
        Me.tlp3_valElev.Name = "tlp3_valElev"
        Me.tlp3_valElev.Size = New System.Drawing.Size(19, 22)
        Me.tlp3_valElev.TabIndex = 29
        Me.tlp3_valElev.Text = "--  "
        Me.tlp3_valElev.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(3, 22)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(29, 22)
        Me.Label10.TabIndex = 30
        Me.Label10.Text = "Con:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tlp3_valConexion
        '
        Me.tlp3_valConexion.AutoSize = True
        Me.tlp3_valConexion.Dock = System.Windows.Forms.DockStyle.Right
        Me.tlp3_valConexion.ForeColor = System.Drawing.Color.Black
        Me.tlp3_valConexion.Location = New System.Drawing.Point(150, 22)
        Me.tlp3_valConexion.Name = "tlp3_valConexion"
        Me.tlp3_valConexion.Size = New System.Drawing.Size(19, 22)
        Me.tlp3_valConexion.TabIndex = 31
        Me.tlp3_valConexion.Text = "--  "
        Me.tlp3_valConexion.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TableLayout5
        '
        Me.TableLayout5.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TableLayout5.ColumnCount = 2
        Me.TableLayout1.SetColumnSpan(Me.TableLayout5, 2)
        Me.TableLayout5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 17.22222!))
        Me.TableLayout5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 82.77778!))
        Me.TableLayout5.Controls.Add(Me.tlp5checkGrid, 1, 0)
        Me.TableLayout5.Controls.Add(Me.tlp5checkCuadricula, 1, 2)
        Me.TableLayout5.Controls.Add(Me.tlp5checkFondo1, 1, 3)
        Me.TableLayout5.Controls.Add(Me.tlp5checkFondo2, 1, 4)
        Me.TableLayout5.Controls.Add(Me.tlp5checkGPS, 1, 1)
        Me.TableLayout5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayout5.Location = New System.Drawing.Point(0, 404)
        Me.TableLayout5.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayout5.Name = "TableLayout5"
        Me.TableLayout5.RowCount = 5
        Me.TableLayout5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.TableLayout5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.TableLayout5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.TableLayout5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.TableLayout5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.TableLayout5.Size = New System.Drawing.Size(172, 110)
        Me.TableLayout5.TabIndex = 25
        '
        'tlp5checkGrid
        '
        Me.tlp5checkGrid.AutoSize = True
        Me.tlp5checkGrid.ForeColor = System.Drawing.Color.Black
        Me.tlp5checkGrid.Location = New System.Drawing.Point(32, 3)
        Me.tlp5checkGrid.Name = "tlp5checkGrid"
        Me.tlp5checkGrid.Size = New System.Drawing.Size(48, 16)
        Me.tlp5checkGrid.TabIndex = 0
        Me.tlp5checkGrid.Text = " Grid"
        Me.tlp5checkGrid.UseVisualStyleBackColor = True
        '
        'tlp5checkCuadricula
        '
        Me.tlp5checkCuadricula.AutoSize = True
        Me.tlp5checkCuadricula.ForeColor = System.Drawing.Color.Black
        Me.tlp5checkCuadricula.Location = New System.Drawing.Point(32, 47)
        Me.tlp5checkCuadricula.Name = "tlp5checkCuadricula"
        Me.tlp5checkCuadricula.Size = New System.Drawing.Size(79, 16)
        Me.tlp5checkCuadricula.TabIndex = 1
        Me.tlp5checkCuadricula.Text = " Cuadricula"
        Me.tlp5checkCuadricula.UseVisualStyleBackColor = True
        '
        'tlp5checkFondo1
        '
        Me.tlp5checkFondo1.AutoSize = True
        Me.tlp5checkFondo1.ForeColor = System.Drawing.Color.Black
        Me.tlp5checkFondo1.Location = New System.Drawing.Point(32, 69)
        Me.tlp5checkFondo1.Name = "tlp5checkFondo1"
        Me.tlp5checkFondo1.Size = New System.Drawing.Size(68, 16)
        Me.tlp5checkFondo1.TabIndex = 2
        Me.tlp5checkFondo1.Text = " Fondo 1"
        Me.tlp5checkFondo1.UseVisualStyleBackColor = True
        '
        'tlp5checkFondo2
        '
        Me.tlp5checkFondo2.AutoSize = True
        Me.tlp5checkFondo2.ForeColor = System.Drawing.Color.Black
        Me.tlp5checkFondo2.Location = New System.Drawing.Point(32, 91)
        Me.tlp5checkFondo2.Name = "tlp5checkFondo2"
        Me.tlp5checkFondo2.Size = New System.Drawing.Size(68, 16)
        Me.tlp5checkFondo2.TabIndex = 3
        Me.tlp5checkFondo2.Text = " Fondo 2"
        Me.tlp5checkFondo2.UseVisualStyleBackColor = True
        '
        'tlp5checkGPS
        '
        Me.tlp5checkGPS.AutoSize = True
        Me.tlp5checkGPS.ForeColor = System.Drawing.Color.Black
        Me.tlp5checkGPS.Location = New System.Drawing.Point(32, 25)
        Me.tlp5checkGPS.Name = "tlp5checkGPS"
        Me.tlp5checkGPS.Size = New System.Drawing.Size(51, 16)
        Me.tlp5checkGPS.TabIndex = 4
        Me.tlp5checkGPS.Text = " GPS"
        Me.tlp5checkGPS.UseVisualStyleBackColor = True
        '
        'TableLayout6
        '
        Me.TableLayout6.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TableLayout6.ColumnCount = 2
        Me.TableLayout1.SetColumnSpan(Me.TableLayout6, 2)
        Me.TableLayout6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 0.0!))
        Me.TableLayout6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayout6.Controls.Add(Me.tlp6_rumbo, 1, 0)
        Me.TableLayout6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayout6.Location = New System.Drawing.Point(0, 538)
        Me.TableLayout6.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayout6.Name = "TableLayout6"
        Me.TableLayout6.RowCount = 1
        Me.TableLayout6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 47.0!))
        Me.TableLayout6.Size = New System.Drawing.Size(172, 47)
        Me.TableLayout6.TabIndex = 28
        '
        'tlp6_rumbo
        '
        Me.tlp6_rumbo.AutoSize = True
        Me.tlp6_rumbo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlp6_rumbo.Font = New System.Drawing.Font("Microsoft Sans Serif", 28.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tlp6_rumbo.Location = New System.Drawing.Point(0, 0)
        Me.tlp6_rumbo.Margin = New System.Windows.Forms.Padding(0)
        Me.tlp6_rumbo.Name = "tlp6_rumbo"
        Me.tlp6_rumbo.Size = New System.Drawing.Size(172, 47)
        Me.tlp6_rumbo.TabIndex = 179
        Me.tlp6_rumbo.Text = "---"
        Me.tlp6_rumbo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tlp8Distancia
        '
        Me.tlp8Distancia.AutoSize = True
        Me.tlp8Distancia.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.tlp8Distancia.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlp8Distancia.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.tlp8Distancia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tlp8Distancia.ForeColor = System.Drawing.Color.Black
        Me.tlp8Distancia.Location = New System.Drawing.Point(40, 656)
        Me.tlp8Distancia.Margin = New System.Windows.Forms.Padding(0)
        Me.tlp8Distancia.Name = "tlp8Distancia"
        Me.tlp8Distancia.Size = New System.Drawing.Size(132, 24)
        Me.tlp8Distancia.TabIndex = 183
        Me.tlp8Distancia.Text = "Distancia Celda (m)"
        Me.tlp8Distancia.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tlp9DifRumbo
        '
        Me.tlp9DifRumbo.AutoSize = True
        Me.tlp9DifRumbo.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.tlp9DifRumbo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlp9DifRumbo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.tlp9DifRumbo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tlp9DifRumbo.ForeColor = System.Drawing.Color.Black
        Me.tlp9DifRumbo.Location = New System.Drawing.Point(40, 727)
        Me.tlp9DifRumbo.Margin = New System.Windows.Forms.Padding(0)
        Me.tlp9DifRumbo.Name = "tlp9DifRumbo"
        Me.tlp9DifRumbo.Size = New System.Drawing.Size(132, 24)
        Me.tlp9DifRumbo.TabIndex = 186
        Me.tlp9DifRumbo.Text = "Diferencial Rumbo (º)"
        Me.tlp9DifRumbo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'botonTLP1velocidad
        '
        Me.botonTLP1velocidad.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.botonTLP1velocidad.Dock = System.Windows.Forms.DockStyle.Fill
        Me.botonTLP1velocidad.FlatAppearance.BorderSize = 0
        Me.botonTLP1velocidad.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.botonTLP1velocidad.ImageIndex = 4
        Me.botonTLP1velocidad.ImageList = Me.ImageList1
        Me.botonTLP1velocidad.Location = New System.Drawing.Point(0, 585)
        Me.botonTLP1velocidad.Margin = New System.Windows.Forms.Padding(0)
        Me.botonTLP1velocidad.Name = "botonTLP1velocidad"
        Me.botonTLP1velocidad.Size = New System.Drawing.Size(40, 24)
        Me.botonTLP1velocidad.TabIndex = 182
        Me.botonTLP1velocidad.UseVisualStyleBackColor = False
        '
        'botonTLP1rumbo
        '
        Me.botonTLP1rumbo.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.botonTLP1rumbo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.botonTLP1rumbo.FlatAppearance.BorderSize = 0
        Me.botonTLP1rumbo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.botonTLP1rumbo.ImageIndex = 4
        Me.botonTLP1rumbo.ImageList = Me.ImageList1
        Me.botonTLP1rumbo.Location = New System.Drawing.Point(0, 514)
        Me.botonTLP1rumbo.Margin = New System.Windows.Forms.Padding(0)
        Me.botonTLP1rumbo.Name = "botonTLP1rumbo"
        Me.botonTLP1rumbo.Size = New System.Drawing.Size(40, 24)
        Me.botonTLP1rumbo.TabIndex = 29
        Me.botonTLP1rumbo.UseVisualStyleBackColor = False
        '
        'botonTLP1capas
        '
        Me.botonTLP1capas.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.botonTLP1capas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.botonTLP1capas.FlatAppearance.BorderSize = 0
        Me.botonTLP1capas.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.botonTLP1capas.ImageIndex = 4
        Me.botonTLP1capas.ImageList = Me.ImageList1
        Me.botonTLP1capas.Location = New System.Drawing.Point(0, 380)
        Me.botonTLP1capas.Margin = New System.Windows.Forms.Padding(0)
        Me.botonTLP1capas.Name = "botonTLP1capas"
        Me.botonTLP1capas.Size = New System.Drawing.Size(40, 24)
        Me.botonTLP1capas.TabIndex = 23
        Me.botonTLP1capas.UseVisualStyleBackColor = False
        '
        'Button6
        '
        Me.Button6.FlatAppearance.BorderSize = 0
        Me.Button6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button6.ImageIndex = 1
        Me.Button6.ImageList = Me.ImageList1
        Me.Button6.Location = New System.Drawing.Point(3, 47)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(28, 16)
        Me.Button6.TabIndex = 45
        Me.Button6.UseVisualStyleBackColor = True
        '
        'botonTLP1gps2
        '
        Me.botonTLP1gps2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.botonTLP1gps2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.botonTLP1gps2.FlatAppearance.BorderSize = 0
        Me.botonTLP1gps2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.botonTLP1gps2.ImageIndex = 4
        Me.botonTLP1gps2.ImageList = Me.ImageList1
        Me.botonTLP1gps2.Location = New System.Drawing.Point(0, 202)
        Me.botonTLP1gps2.Margin = New System.Windows.Forms.Padding(0)
        Me.botonTLP1gps2.Name = "botonTLP1gps2"
        Me.botonTLP1gps2.Size = New System.Drawing.Size(40, 24)
        Me.botonTLP1gps2.TabIndex = 19
        Me.botonTLP1gps2.UseVisualStyleBackColor = False
        '
        'botonTLP1gps1
        '
        Me.botonTLP1gps1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.botonTLP1gps1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.botonTLP1gps1.FlatAppearance.BorderSize = 0
        Me.botonTLP1gps1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.botonTLP1gps1.ImageIndex = 4
        Me.botonTLP1gps1.ImageList = Me.ImageList1
        Me.botonTLP1gps1.Location = New System.Drawing.Point(0, 24)
        Me.botonTLP1gps1.Margin = New System.Windows.Forms.Padding(0)
        Me.botonTLP1gps1.Name = "botonTLP1gps1"
        Me.botonTLP1gps1.Size = New System.Drawing.Size(40, 24)
        Me.botonTLP1gps1.TabIndex = 7
        Me.botonTLP1gps1.UseVisualStyleBackColor = False
        '
        'botonTLP1info
        '
        Me.botonTLP1info.BackColor = System.Drawing.Color.Silver
        Me.botonTLP1info.Dock = System.Windows.Forms.DockStyle.Fill
        Me.botonTLP1info.FlatAppearance.BorderSize = 0
        Me.botonTLP1info.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.botonTLP1info.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.botonTLP1info.ImageIndex = 2
        Me.botonTLP1info.ImageList = Me.ImageList1
        Me.botonTLP1info.Location = New System.Drawing.Point(0, 0)
        Me.botonTLP1info.Margin = New System.Windows.Forms.Padding(0)
        Me.botonTLP1info.Name = "botonTLP1info"
        Me.botonTLP1info.Size = New System.Drawing.Size(40, 24)
        Me.botonTLP1info.TabIndex = 1
        Me.botonTLP1info.UseVisualStyleBackColor = False
        '
        'Button5
        '
        Me.Button5.FlatAppearance.BorderSize = 0
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button5.ImageIndex = 1
        Me.Button5.ImageList = Me.ImageList1
        Me.Button5.Location = New System.Drawing.Point(3, 47)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(28, 16)
        Me.Button5.TabIndex = 27
        Me.Button5.UseVisualStyleBackColor = True
        '
        'botonTLP1distancia
        '
        Me.botonTLP1distancia.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.botonTLP1distancia.Dock = System.Windows.Forms.DockStyle.Fill
        Me.botonTLP1distancia.FlatAppearance.BorderSize = 0
        Me.botonTLP1distancia.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.botonTLP1distancia.ImageIndex = 4
        Me.botonTLP1distancia.ImageList = Me.ImageList1
        Me.botonTLP1distancia.Location = New System.Drawing.Point(0, 656)
        Me.botonTLP1distancia.Margin = New System.Windows.Forms.Padding(0)
        Me.botonTLP1distancia.Name = "botonTLP1distancia"
        Me.botonTLP1distancia.Size = New System.Drawing.Size(40, 24)
        Me.botonTLP1distancia.TabIndex = 184
        Me.botonTLP1distancia.UseVisualStyleBackColor = False
        '
        'botonTLP1difrumbo
        '
        Me.botonTLP1difrumbo.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.botonTLP1difrumbo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.botonTLP1difrumbo.FlatAppearance.BorderSize = 0
        Me.botonTLP1difrumbo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.botonTLP1difrumbo.ImageIndex = 4
        Me.botonTLP1difrumbo.ImageList = Me.ImageList1
        Me.botonTLP1difrumbo.Location = New System.Drawing.Point(0, 727)
        Me.botonTLP1difrumbo.Margin = New System.Windows.Forms.Padding(0)
        Me.botonTLP1difrumbo.Name = "botonTLP1difrumbo"
        Me.botonTLP1difrumbo.Size = New System.Drawing.Size(40, 24)
        Me.botonTLP1difrumbo.TabIndex = 185
        Me.botonTLP1difrumbo.UseVisualStyleBackColor = False
        '
        'Toolconectar
        '
        Me.Toolconectar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Toolconectar.Image = My.Resources.Resources.connectar_OEM
        Me.Toolconectar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Toolconectar.Name = "Toolconectar"
        Me.Toolconectar.Size = New System.Drawing.Size(44, 42)
        Me.Toolconectar.Text = "ToolStripButton2"
        Me.Toolconectar.ToolTipText = "conectar"
        '
        'ToolconfigComunicaciones
        '
        Me.ToolconfigComunicaciones.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolconfigComunicaciones.Image = My.Resources.Resources.hardware_OEM
        Me.ToolconfigComunicaciones.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolconfigComunicaciones.Name = "ToolconfigComunicaciones"
        Me.ToolconfigComunicaciones.Size = New System.Drawing.Size(44, 42)
        Me.ToolconfigComunicaciones.Text = "ToolStripButton1"
        Me.ToolconfigComunicaciones.ToolTipText = "Comunicaciones"
        '
        'ToolconfigArchivos
        '
        Me.ToolconfigArchivos.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolconfigArchivos.Image = My.Resources.Resources.fitxers_OEM
        Me.ToolconfigArchivos.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolconfigArchivos.Name = "ToolconfigArchivos"
        Me.ToolconfigArchivos.Size = New System.Drawing.Size(44, 42)
        Me.ToolconfigArchivos.Text = "ToolStripButton2"
        Me.ToolconfigArchivos.ToolTipText = "Ficheros"
        '
        'ToolconfigGraficos
        '
        Me.ToolconfigGraficos.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolconfigGraficos.Image = My.Resources.Resources.visualitzacio_OEM
        Me.ToolconfigGraficos.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolconfigGraficos.Name = "ToolconfigGraficos"
        Me.ToolconfigGraficos.Size = New System.Drawing.Size(44, 42)
        Me.ToolconfigGraficos.Text = "ToolStripButton1"
        Me.ToolconfigGraficos.ToolTipText = "Gráficos"
        '
        'ToolconfigGanguil
        '
        Me.ToolconfigGanguil.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolconfigGanguil.Image = My.Resources.Resources.ganguil_OEM
        Me.ToolconfigGanguil.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolconfigGanguil.Name = "ToolconfigGanguil"
        Me.ToolconfigGanguil.Size = New System.Drawing.Size(44, 42)
        Me.ToolconfigGanguil.Text = "ToolStripButton1"
        Me.ToolconfigGanguil.ToolTipText = "Gánguil"
        '
        'ToolconfigCuadricula
        '
        Me.ToolconfigCuadricula.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolconfigCuadricula.Image = My.Resources.Resources.vertidos_OEM
        Me.ToolconfigCuadricula.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolconfigCuadricula.Name = "ToolconfigCuadricula"
        Me.ToolconfigCuadricula.Size = New System.Drawing.Size(44, 42)
        Me.ToolconfigCuadricula.Text = "ToolStripButton2"
        Me.ToolconfigCuadricula.ToolTipText = "Cuadrícula"
        '
        'ToolconfigGeodesia
        '
        Me.ToolconfigGeodesia.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolconfigGeodesia.Image = My.Resources.Resources.geodesia_OEM
        Me.ToolconfigGeodesia.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolconfigGeodesia.Name = "ToolconfigGeodesia"
        Me.ToolconfigGeodesia.Size = New System.Drawing.Size(44, 42)
        Me.ToolconfigGeodesia.Text = "ToolStripButton3"
        Me.ToolconfigGeodesia.ToolTipText = "Geodésia"
        '
        'ToolcentradoGPS
        '
        Me.ToolcentradoGPS.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolcentradoGPS.Enabled = False
        Me.ToolcentradoGPS.Image = My.Resources.Resources.centrargps_OEM
        Me.ToolcentradoGPS.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolcentradoGPS.Name = "ToolcentradoGPS"
        Me.ToolcentradoGPS.Size = New System.Drawing.Size(44, 42)
        Me.ToolcentradoGPS.Text = "ToolStripButton2"
        Me.ToolcentradoGPS.ToolTipText = "GPS siempre visible"
        '
        'Tooldescargar
        '
        Me.Tooldescargar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Tooldescargar.Enabled = False
        Me.Tooldescargar.Image = My.Resources.Resources.posicio_OEM
        Me.Tooldescargar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tooldescargar.Name = "Tooldescargar"
        Me.Tooldescargar.Size = New System.Drawing.Size(44, 42)
        Me.Tooldescargar.Text = "ToolStripButton2"
        Me.Tooldescargar.ToolTipText = "realizar vertido"
        '
        'ToolMedir
        '
        Me.ToolMedir.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolMedir.Image = My.Resources.Resources.mesurar_OEM
        Me.ToolMedir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolMedir.Name = "ToolMedir"
        Me.ToolMedir.Size = New System.Drawing.Size(44, 42)
        Me.ToolMedir.Text = "ToolStripButton2"
        Me.ToolMedir.ToolTipText = "medir"
        '
        'ToolCaptura
        '
        Me.ToolCaptura.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolCaptura.Image = My.Resources.Resources.capturar_punt_OEM
        Me.ToolCaptura.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolCaptura.Name = "ToolCaptura"
        Me.ToolCaptura.Size = New System.Drawing.Size(44, 42)
        Me.ToolCaptura.Text = "ToolStripButton1"
        Me.ToolCaptura.ToolTipText = "capturar"
        '
        'Toolzoommenos
        '
        Me.Toolzoommenos.BackColor = System.Drawing.Color.LightGray
        Me.Toolzoommenos.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Toolzoommenos.Image = CType(resources.GetObject("Toolzoommenos.Image"), System.Drawing.Image)
        Me.Toolzoommenos.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Toolzoommenos.Name = "Toolzoommenos"
        Me.Toolzoommenos.Size = New System.Drawing.Size(44, 42)
        Me.Toolzoommenos.Text = "ToolStripButton2"
        Me.Toolzoommenos.ToolTipText = "zoom menos"
        '
        'Toolzoommas
        '
        Me.Toolzoommas.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Toolzoommas.Image = CType(resources.GetObject("Toolzoommas.Image"), System.Drawing.Image)
        Me.Toolzoommas.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Toolzoommas.Name = "Toolzoommas"
        Me.Toolzoommas.Size = New System.Drawing.Size(44, 42)
        Me.Toolzoommas.Text = "ToolStripButton3"
        Me.Toolzoommas.ToolTipText = "zoom más"
        '
        'Toolzoomtot
        '
        Me.Toolzoomtot.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Toolzoomtot.Image = CType(resources.GetObject("Toolzoomtot.Image"), System.Drawing.Image)
        Me.Toolzoomtot.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Toolzoomtot.Name = "Toolzoomtot"
        Me.Toolzoomtot.Size = New System.Drawing.Size(44, 42)
        Me.Toolzoomtot.Text = "ToolStripButton4"
        Me.Toolzoomtot.ToolTipText = "zoom total"
        '
        'Toolzoomventana
        '
        Me.Toolzoomventana.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Toolzoomventana.Image = CType(resources.GetObject("Toolzoomventana.Image"), System.Drawing.Image)
        Me.Toolzoomventana.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Toolzoomventana.Name = "Toolzoomventana"
        Me.Toolzoomventana.Size = New System.Drawing.Size(44, 42)
        Me.Toolzoomventana.Text = "ToolStripButton5"
        Me.Toolzoomventana.ToolTipText = "zoom ventana"
        '
        'ToolRumboCelda
        '
        Me.ToolRumboCelda.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolRumboCelda.Image = My.Resources.Resources.go_OEM
        Me.ToolRumboCelda.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolRumboCelda.Name = "ToolRumboCelda"
        Me.ToolRumboCelda.Size = New System.Drawing.Size(44, 42)
        Me.ToolRumboCelda.Text = "ToolStripButton1"
        Me.ToolRumboCelda.ToolTipText = "celda destino"
        '
        'ToolStripDropArchivo
        '
        Me.ToolStripDropArchivo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripDropArchivo.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ImportarConfiguraciónToolStripMenuItem, Me.ExportarConfiguraciónToolStripMenuItem, Me.ToolStripSeparator8, Me.SalirToolStripMenuItem})
        Me.ToolStripDropArchivo.Image = CType(resources.GetObject("ToolStripDropArchivo.Image"), System.Drawing.Image)
        Me.ToolStripDropArchivo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropArchivo.Name = "ToolStripDropArchivo"
        Me.ToolStripDropArchivo.ShowDropDownArrow = False
        Me.ToolStripDropArchivo.Size = New System.Drawing.Size(52, 20)
        Me.ToolStripDropArchivo.Text = "Archivo"
        '
        'ImportarConfiguraciónToolStripMenuItem
        '
        Me.ImportarConfiguraciónToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ImportarConfiguraciónToolStripMenuItem.Name = "ImportarConfiguraciónToolStripMenuItem"
        Me.ImportarConfiguraciónToolStripMenuItem.Size = New System.Drawing.Size(197, 22)
        Me.ImportarConfiguraciónToolStripMenuItem.Text = "Importar configuración"
        '
        'ExportarConfiguraciónToolStripMenuItem
        '
        Me.ExportarConfiguraciónToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ExportarConfiguraciónToolStripMenuItem.Name = "ExportarConfiguraciónToolStripMenuItem"
        Me.ExportarConfiguraciónToolStripMenuItem.Size = New System.Drawing.Size(197, 22)
        Me.ExportarConfiguraciónToolStripMenuItem.Text = "Exportar configuración"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(194, 6)
        '
        'SalirToolStripMenuItem
        '
        Me.SalirToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.SalirToolStripMenuItem.Name = "SalirToolStripMenuItem"
        Me.SalirToolStripMenuItem.Size = New System.Drawing.Size(197, 22)
        Me.SalirToolStripMenuItem.Text = "Salir"
        '
        'ToolStripDropConfiguracion
        '
        Me.ToolStripDropConfiguracion.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripDropConfiguracion.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripComunicacion, Me.ToolStripFicheros, Me.ToolStripVisualizacion, Me.ToolStripGanguil, Me.ToolStripCuadricula, Me.ToolStripGeodesia, Me.ToolStripIdioma})
        Me.ToolStripDropConfiguracion.Image = CType(resources.GetObject("ToolStripDropConfiguracion.Image"), System.Drawing.Image)
        Me.ToolStripDropConfiguracion.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropConfiguracion.Name = "ToolStripDropConfiguracion"
        Me.ToolStripDropConfiguracion.ShowDropDownArrow = False
        Me.ToolStripDropConfiguracion.Size = New System.Drawing.Size(87, 20)
        Me.ToolStripDropConfiguracion.Text = "Configuración"
        '
        'ToolStripComunicacion
        '
        Me.ToolStripComunicacion.Name = "ToolStripComunicacion"
        Me.ToolStripComunicacion.Size = New System.Drawing.Size(152, 22)
        Me.ToolStripComunicacion.Text = "Comunicación"
        '
        'ToolStripFicheros
        '
        Me.ToolStripFicheros.Name = "ToolStripFicheros"
        Me.ToolStripFicheros.Size = New System.Drawing.Size(152, 22)
        Me.ToolStripFicheros.Text = "Ficheros"
        '
        'ToolStripVisualizacion
        '
        Me.ToolStripVisualizacion.Name = "ToolStripVisualizacion"
        Me.ToolStripVisualizacion.Size = New System.Drawing.Size(152, 22)
        Me.ToolStripVisualizacion.Text = "Visualización"
        '
        'ToolStripGanguil
        '
        Me.ToolStripGanguil.Name = "ToolStripGanguil"
        Me.ToolStripGanguil.Size = New System.Drawing.Size(152, 22)
        Me.ToolStripGanguil.Text = "Ganguil"
        '
        'ToolStripCuadricula
        '
        Me.ToolStripCuadricula.Name = "ToolStripCuadricula"
        Me.ToolStripCuadricula.Size = New System.Drawing.Size(152, 22)
        Me.ToolStripCuadricula.Text = "Cuadricula"
        '
        'ToolStripGeodesia
        '
        Me.ToolStripGeodesia.Name = "ToolStripGeodesia"
        Me.ToolStripGeodesia.Size = New System.Drawing.Size(152, 22)
        Me.ToolStripGeodesia.Text = "Geodesia"
        '
        'ToolStripIdioma
        '
        Me.ToolStripIdioma.Name = "ToolStripIdioma"
        Me.ToolStripIdioma.Size = New System.Drawing.Size(152, 22)
        Me.ToolStripIdioma.Text = "Idioma"
        '
        'ToolStripDropVer
        '
        Me.ToolStripDropVer.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripDropVer.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripCentrarGPS, Me.ToolStripZoomMenos, Me.ToolStripZoomMas, Me.ToolStripZoomTotal, Me.ToolStripZoomVentana})
        Me.ToolStripDropVer.Image = CType(resources.GetObject("ToolStripDropVer.Image"), System.Drawing.Image)
        Me.ToolStripDropVer.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropVer.Name = "ToolStripDropVer"
        Me.ToolStripDropVer.ShowDropDownArrow = False
        Me.ToolStripDropVer.Size = New System.Drawing.Size(28, 20)
        Me.ToolStripDropVer.Text = "Ver"
        '
        'ToolStripCentrarGPS
        '
        Me.ToolStripCentrarGPS.Name = "ToolStripCentrarGPS"
        Me.ToolStripCentrarGPS.Size = New System.Drawing.Size(167, 22)
        Me.ToolStripCentrarGPS.Text = "Centrar GPS      F8"
        '
        'ToolStripZoomMenos
        '
        Me.ToolStripZoomMenos.Name = "ToolStripZoomMenos"
        Me.ToolStripZoomMenos.Size = New System.Drawing.Size(167, 22)
        Me.ToolStripZoomMenos.Text = "Zoom (-)           F5"
        '
        'ToolStripZoomMas
        '
        Me.ToolStripZoomMas.Name = "ToolStripZoomMas"
        Me.ToolStripZoomMas.Size = New System.Drawing.Size(167, 22)
        Me.ToolStripZoomMas.Text = "Zoom (+)          F6"
        '
        'ToolStripZoomTotal
        '
        Me.ToolStripZoomTotal.Name = "ToolStripZoomTotal"
        Me.ToolStripZoomTotal.Size = New System.Drawing.Size(167, 22)
        Me.ToolStripZoomTotal.Text = "Zoom Total      F7"
        '
        'ToolStripZoomVentana
        '
        Me.ToolStripZoomVentana.Name = "ToolStripZoomVentana"
        Me.ToolStripZoomVentana.Size = New System.Drawing.Size(167, 22)
        Me.ToolStripZoomVentana.Text = "Zoom Ventana"
        '
        'ToolStripDropHerramientas
        '
        Me.ToolStripDropHerramientas.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripDropHerramientas.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripConectarDesconectar, Me.ToolStripSeparator9, Me.ToolStripGuadarPosicion, Me.ToolStripGuardarFicheroLOG, Me.ToolStripSeparator10, Me.ToolStripMedirDistancia, Me.ToolStripCapturarPunto, Me.ToolStripSeparator7, Me.ToolStripInforme})
        Me.ToolStripDropHerramientas.Image = CType(resources.GetObject("ToolStripDropHerramientas.Image"), System.Drawing.Image)
        Me.ToolStripDropHerramientas.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropHerramientas.Name = "ToolStripDropHerramientas"
        Me.ToolStripDropHerramientas.ShowDropDownArrow = False
        Me.ToolStripDropHerramientas.Size = New System.Drawing.Size(82, 20)
        Me.ToolStripDropHerramientas.Text = "Herramientas"
        '
        'ToolStripConectarDesconectar
        '
        Me.ToolStripConectarDesconectar.Name = "ToolStripConectarDesconectar"
        Me.ToolStripConectarDesconectar.Size = New System.Drawing.Size(228, 22)
        Me.ToolStripConectarDesconectar.Text = "Conectar/Desconectar        F1"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(225, 6)
        '
        'ToolStripGuadarPosicion
        '
        Me.ToolStripGuadarPosicion.Name = "ToolStripGuadarPosicion"
        Me.ToolStripGuadarPosicion.Size = New System.Drawing.Size(228, 22)
        Me.ToolStripGuadarPosicion.Text = "Guardar Vertido                   F4"
        '
        'ToolStripGuardarFicheroLOG
        '
        Me.ToolStripGuardarFicheroLOG.Name = "ToolStripGuardarFicheroLOG"
        Me.ToolStripGuardarFicheroLOG.Size = New System.Drawing.Size(228, 22)
        Me.ToolStripGuardarFicheroLOG.Text = "Guardar fichero LOG"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(225, 6)
        '
        'ToolStripMedirDistancia
        '
        Me.ToolStripMedirDistancia.Name = "ToolStripMedirDistancia"
        Me.ToolStripMedirDistancia.Size = New System.Drawing.Size(228, 22)
        Me.ToolStripMedirDistancia.Text = "Medir distancia"
        '
        'ToolStripCapturarPunto
        '
        Me.ToolStripCapturarPunto.Name = "ToolStripCapturarPunto"
        Me.ToolStripCapturarPunto.Size = New System.Drawing.Size(228, 22)
        Me.ToolStripCapturarPunto.Text = "Capturar punto"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(225, 6)
        '
        'ToolStripInforme
        '
        Me.ToolStripInforme.Name = "ToolStripInforme"
        Me.ToolStripInforme.Size = New System.Drawing.Size(228, 22)
        Me.ToolStripInforme.Text = "Informe"
        '
        'ToolStripDropAyuda
        '
        Me.ToolStripDropAyuda.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripDropAyuda.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AcercaDeToolStripMenuItem, Me.InformaciónLicenciasToolStripMenuItem})
        Me.ToolStripDropAyuda.Image = CType(resources.GetObject("ToolStripDropAyuda.Image"), System.Drawing.Image)
        Me.ToolStripDropAyuda.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropAyuda.Name = "ToolStripDropAyuda"
        Me.ToolStripDropAyuda.ShowDropDownArrow = False
        Me.ToolStripDropAyuda.Size = New System.Drawing.Size(45, 20)
        Me.ToolStripDropAyuda.Text = "Ayuda"
        '
        'AcercaDeToolStripMenuItem
        '
        Me.AcercaDeToolStripMenuItem.Name = "AcercaDeToolStripMenuItem"
        Me.AcercaDeToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.AcercaDeToolStripMenuItem.Text = "Acerca de"
        '
        'InformaciónLicenciasToolStripMenuItem
        '
        Me.InformaciónLicenciasToolStripMenuItem.Name = "InformaciónLicenciasToolStripMenuItem"
        Me.InformaciónLicenciasToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.InformaciónLicenciasToolStripMenuItem.Text = "Información Licencias"
        '
        'PictureBox_HDT
        '
        Me.PictureBox_HDT.Location = New System.Drawing.Point(11, 90)
        Me.PictureBox_HDT.Name = "PictureBox_HDT"
        Me.PictureBox_HDT.Size = New System.Drawing.Size(15, 13)
        Me.PictureBox_HDT.TabIndex = 201
        Me.PictureBox_HDT.TabStop = False
        '
        'PictureBox_GST
        '
        Me.PictureBox_GST.Location = New System.Drawing.Point(11, 76)
        Me.PictureBox_GST.Name = "PictureBox_GST"
        Me.PictureBox_GST.Size = New System.Drawing.Size(15, 13)
        Me.PictureBox_GST.TabIndex = 192
        Me.PictureBox_GST.TabStop = False
        '
        'PictureBox_VTG
        '
        Me.PictureBox_VTG.Location = New System.Drawing.Point(11, 62)
        Me.PictureBox_VTG.Name = "PictureBox_VTG"
        Me.PictureBox_VTG.Size = New System.Drawing.Size(15, 13)
        Me.PictureBox_VTG.TabIndex = 191
        Me.PictureBox_VTG.TabStop = False
        '
        'PictureBox_GGA
        '
        Me.PictureBox_GGA.Location = New System.Drawing.Point(11, 48)
        Me.PictureBox_GGA.Name = "PictureBox_GGA"
        Me.PictureBox_GGA.Size = New System.Drawing.Size(15, 13)
        Me.PictureBox_GGA.TabIndex = 190
        Me.PictureBox_GGA.TabStop = False
        '
        'ToolIncrementGiro
        '
        Me.ToolIncrementGiro.AutoSize = False
        Me.ToolIncrementGiro.BackColor = System.Drawing.Color.DarkGray
        Me.ToolIncrementGiro.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.ToolIncrementGiro.BorderStyle = System.Windows.Forms.Border3DStyle.Adjust
        Me.ToolIncrementGiro.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolIncrementGiro.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolIncrementGiro.ForeColor = System.Drawing.Color.White
        Me.ToolIncrementGiro.Image = My.Resources.Resources.girar_1
        Me.ToolIncrementGiro.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolIncrementGiro.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.ToolIncrementGiro.Margin = New System.Windows.Forms.Padding(0)
        Me.ToolIncrementGiro.Name = "ToolIncrementGiro"
        Me.ToolIncrementGiro.Size = New System.Drawing.Size(30, 30)
        Me.ToolIncrementGiro.ToolTipText = "Girar Mapa 90º"
        '
        'ToolGrabacion
        '
        Me.ToolGrabacion.AutoSize = False
        Me.ToolGrabacion.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolGrabacion.Font = New System.Drawing.Font("Berlin Sans FB", 26.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolGrabacion.ForeColor = System.Drawing.Color.Red
        Me.ToolGrabacion.Image = My.Resources.Resources.RecordNormalRed
        Me.ToolGrabacion.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolGrabacion.Margin = New System.Windows.Forms.Padding(0, 0, 4, 0)
        Me.ToolGrabacion.Name = "ToolGrabacion"
        Me.ToolGrabacion.Size = New System.Drawing.Size(32, 30)
        Me.ToolGrabacion.Visible = False
        '
        'ventaplan
        '
        Me.ventaplan.BackColor = System.Drawing.Color.Black
        Me.ventaplan.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ventaplan.Cursor = System.Windows.Forms.Cursors.Cross
        Me.ventaplan.Location = New System.Drawing.Point(172, 68)
        Me.ventaplan.Margin = New System.Windows.Forms.Padding(4)
        Me.ventaplan.Name = "ventaplan"
        Me.ventaplan.Size = New System.Drawing.Size(715, 498)
        Me.ventaplan.TabIndex = 28
        Me.ventaplan.TabStop = False
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDark
        Me.ClientSize = New System.Drawing.Size(1407, 878)
        Me.Controls.Add(Me.CheckBox_RawData)
        Me.Controls.Add(Me.TableLayout1)
        Me.Controls.Add(Me.reduccionInforma)
        Me.Controls.Add(Me.dinamicDist)
        Me.Controls.Add(Me.ToolStrip2)
        Me.Controls.Add(Me.ToolStrip0)
        Me.Controls.Add(Me.Panel_RawData)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ventaplan)
        Me.Controls.Add(Me.Panel1)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(1050, 714)
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Norleto  Neptune  Boat  V.1.0.0.0"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.Panel_RawData.ResumeLayout(False)
        Me.Panel_RawData.PerformLayout()
        Me.ToolStrip0.ResumeLayout(False)
        Me.ToolStrip0.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.TableLayout1.ResumeLayout(False)
        Me.TableLayout1.PerformLayout()
        Me.TableLayout7.ResumeLayout(False)
        Me.TableLayout7.PerformLayout()
        Me.TableLayout4.ResumeLayout(False)
        Me.TableLayout4.PerformLayout()
        Me.TableLayout3.ResumeLayout(False)
        Me.TableLayout3.PerformLayout()
        Me.TableLayout5.ResumeLayout(False)
        Me.TableLayout5.PerformLayout()
        Me.TableLayout6.ResumeLayout(False)
        Me.TableLayout6.PerformLayout()
        CType(Me.PictureBox_HDT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_GST, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_VTG, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_GGA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ventaplan, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
