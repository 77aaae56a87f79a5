<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_configGanguil
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.PictureGanguil = New System.Windows.Forms.PictureBox
        Me.grupGPS1 = New System.Windows.Forms.GroupBox
        Me.colGPS1 = New System.Windows.Forms.Button
        Me.lab12 = New System.Windows.Forms.Label
        Me.txtDistLateralGPS1 = New System.Windows.Forms.TextBox
        Me.lab11 = New System.Windows.Forms.Label
        Me.txtDistFrontalGPS1 = New System.Windows.Forms.TextBox
        Me.GroupBox13 = New System.Windows.Forms.GroupBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.lab10 = New System.Windows.Forms.Label
        Me.grupGPS2 = New System.Windows.Forms.GroupBox
        Me.colGPS2 = New System.Windows.Forms.Button
        Me.lab15 = New System.Windows.Forms.Label
        Me.txtDistLateralGPS2 = New System.Windows.Forms.TextBox
        Me.lab14 = New System.Windows.Forms.Label
        Me.txtDistFrontalGPS2 = New System.Windows.Forms.TextBox
        Me.GroupBox15 = New System.Windows.Forms.GroupBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.lab13 = New System.Windows.Forms.Label
        Me.grupCantara = New System.Windows.Forms.GroupBox
        Me.txtCarga = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtLargoCantara = New System.Windows.Forms.TextBox
        Me.lab8 = New System.Windows.Forms.Label
        Me.colCantara = New System.Windows.Forms.Button
        Me.lab9 = New System.Windows.Forms.Label
        Me.txtAnchoCantara = New System.Windows.Forms.TextBox
        Me.lab7 = New System.Windows.Forms.Label
        Me.txtDistProaCantara = New System.Windows.Forms.TextBox
        Me.GroupBox11 = New System.Windows.Forms.GroupBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.lab6 = New System.Windows.Forms.Label
        Me.grupDimensionesGanguil = New System.Windows.Forms.GroupBox
        Me.txtMangaGanguil = New System.Windows.Forms.TextBox
        Me.lab3 = New System.Windows.Forms.Label
        Me.txtSloraGanguil = New System.Windows.Forms.TextBox
        Me.lab2 = New System.Windows.Forms.Label
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.lab4 = New System.Windows.Forms.Label
        Me.numericGrosorLineaGanguil = New System.Windows.Forms.NumericUpDown
        Me.colGanguil = New System.Windows.Forms.Button
        Me.lab5 = New System.Windows.Forms.Label
        Me.grupModoTrabajo = New System.Windows.Forms.GroupBox
        Me.comboModalidad = New System.Windows.Forms.ComboBox
        Me.lab1 = New System.Windows.Forms.Label
        Me.Button_Cancelar = New System.Windows.Forms.Button
        Me.Button_Aceptar = New System.Windows.Forms.Button
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog
        Me.LabCoordenadas = New System.Windows.Forms.Label
        Me.Label70 = New System.Windows.Forms.Label
        Me.Label69 = New System.Windows.Forms.Label
        Me.grupRumbo = New System.Windows.Forms.GroupBox
        Me.txtCorreccionHeading = New System.Windows.Forms.TextBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.lab16 = New System.Windows.Forms.Label
        Me.labMensaje = New System.Windows.Forms.Label
        CType(Me.PictureGanguil, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grupGPS1.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.grupGPS2.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.grupCantara.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.grupDimensionesGanguil.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        CType(Me.numericGrosorLineaGanguil, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grupModoTrabajo.SuspendLayout()
        Me.grupRumbo.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'PictureGanguil
        '
        Me.PictureGanguil.BackColor = System.Drawing.Color.Black
        Me.PictureGanguil.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureGanguil.Cursor = System.Windows.Forms.Cursors.Cross
        Me.PictureGanguil.Location = New System.Drawing.Point(443, 19)
        Me.PictureGanguil.Name = "PictureGanguil"
        Me.PictureGanguil.Size = New System.Drawing.Size(262, 386)
        Me.PictureGanguil.TabIndex = 25
        Me.PictureGanguil.TabStop = False
        '
        'grupGPS1
        '
        Me.grupGPS1.Controls.Add(Me.colGPS1)
        Me.grupGPS1.Controls.Add(Me.lab12)
        Me.grupGPS1.Controls.Add(Me.txtDistLateralGPS1)
        Me.grupGPS1.Controls.Add(Me.lab11)
        Me.grupGPS1.Controls.Add(Me.txtDistFrontalGPS1)
        Me.grupGPS1.Controls.Add(Me.GroupBox13)
        Me.grupGPS1.Controls.Add(Me.lab10)
        Me.grupGPS1.ForeColor = System.Drawing.Color.Black
        Me.grupGPS1.Location = New System.Drawing.Point(12, 257)
        Me.grupGPS1.Name = "grupGPS1"
        Me.grupGPS1.Size = New System.Drawing.Size(410, 71)
        Me.grupGPS1.TabIndex = 3
        Me.grupGPS1.TabStop = False
        Me.grupGPS1.Text = "Ubicación GPS1 :"
        '
        'colGPS1
        '
        Me.colGPS1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.colGPS1.ForeColor = System.Drawing.Color.Black
        Me.colGPS1.Location = New System.Drawing.Point(304, 21)
        Me.colGPS1.Margin = New System.Windows.Forms.Padding(4)
        Me.colGPS1.Name = "colGPS1"
        Me.colGPS1.Size = New System.Drawing.Size(47, 12)
        Me.colGPS1.TabIndex = 5
        Me.colGPS1.UseVisualStyleBackColor = True
        '
        'lab12
        '
        Me.lab12.ForeColor = System.Drawing.Color.Black
        Me.lab12.Location = New System.Drawing.Point(239, 19)
        Me.lab12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lab12.Name = "lab12"
        Me.lab12.Size = New System.Drawing.Size(57, 14)
        Me.lab12.TabIndex = 4
        Me.lab12.Text = "Color :"
        Me.lab12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDistLateralGPS1
        '
        Me.txtDistLateralGPS1.Location = New System.Drawing.Point(167, 40)
        Me.txtDistLateralGPS1.MaxLength = 10
        Me.txtDistLateralGPS1.Name = "txtDistLateralGPS1"
        Me.txtDistLateralGPS1.Size = New System.Drawing.Size(56, 20)
        Me.txtDistLateralGPS1.TabIndex = 3
        Me.txtDistLateralGPS1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lab11
        '
        Me.lab11.ForeColor = System.Drawing.Color.Black
        Me.lab11.Location = New System.Drawing.Point(15, 43)
        Me.lab11.Name = "lab11"
        Me.lab11.Size = New System.Drawing.Size(146, 17)
        Me.lab11.TabIndex = 2
        Me.lab11.Text = "Desplazamiento lateral (m) :"
        Me.lab11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDistFrontalGPS1
        '
        Me.txtDistFrontalGPS1.Location = New System.Drawing.Point(167, 17)
        Me.txtDistFrontalGPS1.MaxLength = 10
        Me.txtDistFrontalGPS1.Name = "txtDistFrontalGPS1"
        Me.txtDistFrontalGPS1.Size = New System.Drawing.Size(56, 20)
        Me.txtDistFrontalGPS1.TabIndex = 1
        Me.txtDistFrontalGPS1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.Label21)
        Me.GroupBox13.Location = New System.Drawing.Point(-2, -156)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(410, 152)
        Me.GroupBox13.TabIndex = 2
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "Visualización Grua :"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(21, 26)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(90, 13)
        Me.Label21.TabIndex = 1
        Me.Label21.Text = "Modo de trabajo :"
        '
        'lab10
        '
        Me.lab10.ForeColor = System.Drawing.Color.Black
        Me.lab10.Location = New System.Drawing.Point(28, 20)
        Me.lab10.Name = "lab10"
        Me.lab10.Size = New System.Drawing.Size(133, 13)
        Me.lab10.TabIndex = 0
        Me.lab10.Text = "Distancia a proa (m) :"
        Me.lab10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grupGPS2
        '
        Me.grupGPS2.Controls.Add(Me.colGPS2)
        Me.grupGPS2.Controls.Add(Me.lab15)
        Me.grupGPS2.Controls.Add(Me.txtDistLateralGPS2)
        Me.grupGPS2.Controls.Add(Me.lab14)
        Me.grupGPS2.Controls.Add(Me.txtDistFrontalGPS2)
        Me.grupGPS2.Controls.Add(Me.GroupBox15)
        Me.grupGPS2.Controls.Add(Me.lab13)
        Me.grupGPS2.ForeColor = System.Drawing.Color.Black
        Me.grupGPS2.Location = New System.Drawing.Point(12, 334)
        Me.grupGPS2.Name = "grupGPS2"
        Me.grupGPS2.Size = New System.Drawing.Size(410, 71)
        Me.grupGPS2.TabIndex = 4
        Me.grupGPS2.TabStop = False
        Me.grupGPS2.Text = "Ubicación GPS2 :"
        '
        'colGPS2
        '
        Me.colGPS2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.colGPS2.ForeColor = System.Drawing.Color.Black
        Me.colGPS2.Location = New System.Drawing.Point(304, 21)
        Me.colGPS2.Margin = New System.Windows.Forms.Padding(4)
        Me.colGPS2.Name = "colGPS2"
        Me.colGPS2.Size = New System.Drawing.Size(47, 12)
        Me.colGPS2.TabIndex = 5
        Me.colGPS2.UseVisualStyleBackColor = True
        '
        'lab15
        '
        Me.lab15.ForeColor = System.Drawing.Color.Black
        Me.lab15.Location = New System.Drawing.Point(244, 19)
        Me.lab15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lab15.Name = "lab15"
        Me.lab15.Size = New System.Drawing.Size(52, 14)
        Me.lab15.TabIndex = 4
        Me.lab15.Text = "Color :"
        Me.lab15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDistLateralGPS2
        '
        Me.txtDistLateralGPS2.Location = New System.Drawing.Point(167, 40)
        Me.txtDistLateralGPS2.MaxLength = 10
        Me.txtDistLateralGPS2.Name = "txtDistLateralGPS2"
        Me.txtDistLateralGPS2.Size = New System.Drawing.Size(56, 20)
        Me.txtDistLateralGPS2.TabIndex = 3
        Me.txtDistLateralGPS2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lab14
        '
        Me.lab14.ForeColor = System.Drawing.Color.Black
        Me.lab14.Location = New System.Drawing.Point(12, 43)
        Me.lab14.Name = "lab14"
        Me.lab14.Size = New System.Drawing.Size(149, 17)
        Me.lab14.TabIndex = 2
        Me.lab14.Text = "Desplazamiento lateral (m) :"
        Me.lab14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDistFrontalGPS2
        '
        Me.txtDistFrontalGPS2.Location = New System.Drawing.Point(167, 17)
        Me.txtDistFrontalGPS2.MaxLength = 10
        Me.txtDistFrontalGPS2.Name = "txtDistFrontalGPS2"
        Me.txtDistFrontalGPS2.Size = New System.Drawing.Size(56, 20)
        Me.txtDistFrontalGPS2.TabIndex = 1
        Me.txtDistFrontalGPS2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.Label24)
        Me.GroupBox15.Location = New System.Drawing.Point(-2, -156)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(410, 152)
        Me.GroupBox15.TabIndex = 4
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "Visualización Grua :"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(21, 26)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(90, 13)
        Me.Label24.TabIndex = 1
        Me.Label24.Text = "Modo de trabajo :"
        '
        'lab13
        '
        Me.lab13.ForeColor = System.Drawing.Color.Black
        Me.lab13.Location = New System.Drawing.Point(22, 20)
        Me.lab13.Name = "lab13"
        Me.lab13.Size = New System.Drawing.Size(139, 17)
        Me.lab13.TabIndex = 0
        Me.lab13.Text = "Distancia a proa (m) :"
        Me.lab13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grupCantara
        '
        Me.grupCantara.Controls.Add(Me.txtCarga)
        Me.grupCantara.Controls.Add(Me.Label1)
        Me.grupCantara.Controls.Add(Me.txtLargoCantara)
        Me.grupCantara.Controls.Add(Me.lab8)
        Me.grupCantara.Controls.Add(Me.colCantara)
        Me.grupCantara.Controls.Add(Me.lab9)
        Me.grupCantara.Controls.Add(Me.txtAnchoCantara)
        Me.grupCantara.Controls.Add(Me.lab7)
        Me.grupCantara.Controls.Add(Me.txtDistProaCantara)
        Me.grupCantara.Controls.Add(Me.GroupBox11)
        Me.grupCantara.Controls.Add(Me.lab6)
        Me.grupCantara.ForeColor = System.Drawing.Color.Black
        Me.grupCantara.Location = New System.Drawing.Point(12, 158)
        Me.grupCantara.Name = "grupCantara"
        Me.grupCantara.Size = New System.Drawing.Size(410, 93)
        Me.grupCantara.TabIndex = 2
        Me.grupCantara.TabStop = False
        Me.grupCantara.Text = "Ubicación Cántara :"
        '
        'txtCarga
        '
        Me.txtCarga.Location = New System.Drawing.Point(274, 63)
        Me.txtCarga.Name = "txtCarga"
        Me.txtCarga.Size = New System.Drawing.Size(115, 20)
        Me.txtCarga.TabIndex = 9
        Me.txtCarga.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(204, 66)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 13)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Tipo carga :"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLargoCantara
        '
        Me.txtLargoCantara.Location = New System.Drawing.Point(136, 63)
        Me.txtLargoCantara.MaxLength = 10
        Me.txtLargoCantara.Name = "txtLargoCantara"
        Me.txtLargoCantara.Size = New System.Drawing.Size(56, 20)
        Me.txtLargoCantara.TabIndex = 5
        Me.txtLargoCantara.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lab8
        '
        Me.lab8.ForeColor = System.Drawing.Color.Black
        Me.lab8.Location = New System.Drawing.Point(12, 66)
        Me.lab8.Name = "lab8"
        Me.lab8.Size = New System.Drawing.Size(118, 17)
        Me.lab8.TabIndex = 4
        Me.lab8.Text = "Largo (m) :"
        Me.lab8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'colCantara
        '
        Me.colCantara.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.colCantara.ForeColor = System.Drawing.Color.Black
        Me.colCantara.Location = New System.Drawing.Point(304, 21)
        Me.colCantara.Margin = New System.Windows.Forms.Padding(4)
        Me.colCantara.Name = "colCantara"
        Me.colCantara.Size = New System.Drawing.Size(47, 12)
        Me.colCantara.TabIndex = 7
        Me.colCantara.UseVisualStyleBackColor = True
        '
        'lab9
        '
        Me.lab9.ForeColor = System.Drawing.Color.Black
        Me.lab9.Location = New System.Drawing.Point(234, 19)
        Me.lab9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lab9.Name = "lab9"
        Me.lab9.Size = New System.Drawing.Size(62, 14)
        Me.lab9.TabIndex = 6
        Me.lab9.Text = "Color :"
        Me.lab9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAnchoCantara
        '
        Me.txtAnchoCantara.Location = New System.Drawing.Point(136, 40)
        Me.txtAnchoCantara.MaxLength = 10
        Me.txtAnchoCantara.Name = "txtAnchoCantara"
        Me.txtAnchoCantara.Size = New System.Drawing.Size(56, 20)
        Me.txtAnchoCantara.TabIndex = 3
        Me.txtAnchoCantara.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lab7
        '
        Me.lab7.ForeColor = System.Drawing.Color.Black
        Me.lab7.Location = New System.Drawing.Point(6, 43)
        Me.lab7.Name = "lab7"
        Me.lab7.Size = New System.Drawing.Size(124, 16)
        Me.lab7.TabIndex = 2
        Me.lab7.Text = "Ancho (m) :"
        Me.lab7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDistProaCantara
        '
        Me.txtDistProaCantara.Location = New System.Drawing.Point(136, 17)
        Me.txtDistProaCantara.MaxLength = 10
        Me.txtDistProaCantara.Name = "txtDistProaCantara"
        Me.txtDistProaCantara.Size = New System.Drawing.Size(56, 20)
        Me.txtDistProaCantara.TabIndex = 1
        Me.txtDistProaCantara.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.Label17)
        Me.GroupBox11.Location = New System.Drawing.Point(-2, -156)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(410, 152)
        Me.GroupBox11.TabIndex = 10
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Visualización Grua :"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(21, 26)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(90, 13)
        Me.Label17.TabIndex = 1
        Me.Label17.Text = "Modo de trabajo :"
        '
        'lab6
        '
        Me.lab6.ForeColor = System.Drawing.Color.Black
        Me.lab6.Location = New System.Drawing.Point(9, 20)
        Me.lab6.Name = "lab6"
        Me.lab6.Size = New System.Drawing.Size(121, 13)
        Me.lab6.TabIndex = 0
        Me.lab6.Text = "Distancia a proa (m) :"
        Me.lab6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grupDimensionesGanguil
        '
        Me.grupDimensionesGanguil.Controls.Add(Me.txtMangaGanguil)
        Me.grupDimensionesGanguil.Controls.Add(Me.lab3)
        Me.grupDimensionesGanguil.Controls.Add(Me.txtSloraGanguil)
        Me.grupDimensionesGanguil.Controls.Add(Me.lab2)
        Me.grupDimensionesGanguil.Controls.Add(Me.GroupBox9)
        Me.grupDimensionesGanguil.Controls.Add(Me.lab4)
        Me.grupDimensionesGanguil.Controls.Add(Me.numericGrosorLineaGanguil)
        Me.grupDimensionesGanguil.Controls.Add(Me.colGanguil)
        Me.grupDimensionesGanguil.Controls.Add(Me.lab5)
        Me.grupDimensionesGanguil.ForeColor = System.Drawing.Color.Black
        Me.grupDimensionesGanguil.Location = New System.Drawing.Point(12, 81)
        Me.grupDimensionesGanguil.Name = "grupDimensionesGanguil"
        Me.grupDimensionesGanguil.Size = New System.Drawing.Size(410, 71)
        Me.grupDimensionesGanguil.TabIndex = 1
        Me.grupDimensionesGanguil.TabStop = False
        Me.grupDimensionesGanguil.Text = "Gánguil :"
        '
        'txtMangaGanguil
        '
        Me.txtMangaGanguil.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.txtMangaGanguil.Location = New System.Drawing.Point(110, 40)
        Me.txtMangaGanguil.MaxLength = 10
        Me.txtMangaGanguil.Name = "txtMangaGanguil"
        Me.txtMangaGanguil.Size = New System.Drawing.Size(56, 20)
        Me.txtMangaGanguil.TabIndex = 3
        Me.txtMangaGanguil.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lab3
        '
        Me.lab3.ForeColor = System.Drawing.Color.Black
        Me.lab3.Location = New System.Drawing.Point(12, 43)
        Me.lab3.Name = "lab3"
        Me.lab3.Size = New System.Drawing.Size(92, 13)
        Me.lab3.TabIndex = 2
        Me.lab3.Text = "Manga (m) :"
        Me.lab3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSloraGanguil
        '
        Me.txtSloraGanguil.Location = New System.Drawing.Point(110, 17)
        Me.txtSloraGanguil.MaxLength = 10
        Me.txtSloraGanguil.Name = "txtSloraGanguil"
        Me.txtSloraGanguil.Size = New System.Drawing.Size(56, 20)
        Me.txtSloraGanguil.TabIndex = 1
        Me.txtSloraGanguil.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lab2
        '
        Me.lab2.ForeColor = System.Drawing.Color.Black
        Me.lab2.Location = New System.Drawing.Point(12, 20)
        Me.lab2.Name = "lab2"
        Me.lab2.Size = New System.Drawing.Size(92, 17)
        Me.lab2.TabIndex = 0
        Me.lab2.Text = "Eslora (m) :"
        Me.lab2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.Label13)
        Me.GroupBox9.Location = New System.Drawing.Point(-2, -156)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(410, 152)
        Me.GroupBox9.TabIndex = 4
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Visualización Grua :"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(21, 26)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(90, 13)
        Me.Label13.TabIndex = 1
        Me.Label13.Text = "Modo de trabajo :"
        '
        'lab4
        '
        Me.lab4.ForeColor = System.Drawing.Color.Black
        Me.lab4.Location = New System.Drawing.Point(207, 20)
        Me.lab4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lab4.Name = "lab4"
        Me.lab4.Size = New System.Drawing.Size(89, 17)
        Me.lab4.TabIndex = 4
        Me.lab4.Text = "Color :"
        Me.lab4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'numericGrosorLineaGanguil
        '
        Me.numericGrosorLineaGanguil.BackColor = System.Drawing.Color.White
        Me.numericGrosorLineaGanguil.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.numericGrosorLineaGanguil.ForeColor = System.Drawing.Color.Black
        Me.numericGrosorLineaGanguil.Location = New System.Drawing.Point(304, 41)
        Me.numericGrosorLineaGanguil.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.numericGrosorLineaGanguil.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numericGrosorLineaGanguil.Name = "numericGrosorLineaGanguil"
        Me.numericGrosorLineaGanguil.ReadOnly = True
        Me.numericGrosorLineaGanguil.Size = New System.Drawing.Size(47, 20)
        Me.numericGrosorLineaGanguil.TabIndex = 7
        Me.numericGrosorLineaGanguil.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numericGrosorLineaGanguil.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'colGanguil
        '
        Me.colGanguil.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.colGanguil.ForeColor = System.Drawing.Color.Black
        Me.colGanguil.Location = New System.Drawing.Point(304, 20)
        Me.colGanguil.Margin = New System.Windows.Forms.Padding(4)
        Me.colGanguil.Name = "colGanguil"
        Me.colGanguil.Size = New System.Drawing.Size(47, 12)
        Me.colGanguil.TabIndex = 5
        Me.colGanguil.UseVisualStyleBackColor = True
        '
        'lab5
        '
        Me.lab5.ForeColor = System.Drawing.Color.Black
        Me.lab5.Location = New System.Drawing.Point(187, 43)
        Me.lab5.Name = "lab5"
        Me.lab5.Size = New System.Drawing.Size(109, 16)
        Me.lab5.TabIndex = 6
        Me.lab5.Text = "Anchura Línea :"
        Me.lab5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grupModoTrabajo
        '
        Me.grupModoTrabajo.Controls.Add(Me.comboModalidad)
        Me.grupModoTrabajo.Controls.Add(Me.lab1)
        Me.grupModoTrabajo.ForeColor = System.Drawing.Color.Black
        Me.grupModoTrabajo.Location = New System.Drawing.Point(12, 12)
        Me.grupModoTrabajo.Name = "grupModoTrabajo"
        Me.grupModoTrabajo.Size = New System.Drawing.Size(410, 63)
        Me.grupModoTrabajo.TabIndex = 0
        Me.grupModoTrabajo.TabStop = False
        Me.grupModoTrabajo.Text = "Modo de Trabajo :"
        '
        'comboModalidad
        '
        Me.comboModalidad.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboModalidad.FormattingEnabled = True
        Me.comboModalidad.ItemHeight = 13
        Me.comboModalidad.Items.AddRange(New Object() {"1 GPS", "1 GPS + Centro Grua", "2 GPS"})
        Me.comboModalidad.Location = New System.Drawing.Point(117, 26)
        Me.comboModalidad.Name = "comboModalidad"
        Me.comboModalidad.Size = New System.Drawing.Size(203, 21)
        Me.comboModalidad.TabIndex = 1
        '
        'lab1
        '
        Me.lab1.ForeColor = System.Drawing.Color.Black
        Me.lab1.Location = New System.Drawing.Point(9, 26)
        Me.lab1.Name = "lab1"
        Me.lab1.Size = New System.Drawing.Size(102, 21)
        Me.lab1.TabIndex = 0
        Me.lab1.Text = "Modo de trabajo :"
        Me.lab1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button_Cancelar
        '
        Me.Button_Cancelar.Location = New System.Drawing.Point(630, 411)
        Me.Button_Cancelar.Name = "Button_Cancelar"
        Me.Button_Cancelar.Size = New System.Drawing.Size(75, 23)
        Me.Button_Cancelar.TabIndex = 7
        Me.Button_Cancelar.Text = "Cancelar"
        Me.Button_Cancelar.UseVisualStyleBackColor = True
        '
        'Button_Aceptar
        '
        Me.Button_Aceptar.Location = New System.Drawing.Point(545, 412)
        Me.Button_Aceptar.Name = "Button_Aceptar"
        Me.Button_Aceptar.Size = New System.Drawing.Size(79, 22)
        Me.Button_Aceptar.TabIndex = 6
        Me.Button_Aceptar.Text = "Aceptar"
        Me.Button_Aceptar.UseVisualStyleBackColor = True
        '
        'LabCoordenadas
        '
        Me.LabCoordenadas.AutoSize = True
        Me.LabCoordenadas.BackColor = System.Drawing.Color.Black
        Me.LabCoordenadas.ForeColor = System.Drawing.Color.White
        Me.LabCoordenadas.Location = New System.Drawing.Point(453, 28)
        Me.LabCoordenadas.Name = "LabCoordenadas"
        Me.LabCoordenadas.Size = New System.Drawing.Size(22, 13)
        Me.LabCoordenadas.TabIndex = 67
        Me.LabCoordenadas.Text = "0,0"
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.BackColor = System.Drawing.Color.Black
        Me.Label70.ForeColor = System.Drawing.Color.White
        Me.Label70.Location = New System.Drawing.Point(473, 385)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(38, 13)
        Me.Label70.TabIndex = 73
        Me.Label70.Text = "GPS 2"
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.BackColor = System.Drawing.Color.Black
        Me.Label69.ForeColor = System.Drawing.Color.White
        Me.Label69.Location = New System.Drawing.Point(473, 362)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(38, 13)
        Me.Label69.TabIndex = 72
        Me.Label69.Text = "GPS 1"
        '
        'grupRumbo
        '
        Me.grupRumbo.Controls.Add(Me.txtCorreccionHeading)
        Me.grupRumbo.Controls.Add(Me.GroupBox2)
        Me.grupRumbo.Controls.Add(Me.lab16)
        Me.grupRumbo.ForeColor = System.Drawing.Color.Black
        Me.grupRumbo.Location = New System.Drawing.Point(122, 449)
        Me.grupRumbo.Name = "grupRumbo"
        Me.grupRumbo.Size = New System.Drawing.Size(410, 71)
        Me.grupRumbo.TabIndex = 5
        Me.grupRumbo.TabStop = False
        Me.grupRumbo.Text = "Rumbo :"
        '
        'txtCorreccionHeading
        '
        Me.txtCorreccionHeading.Location = New System.Drawing.Point(167, 28)
        Me.txtCorreccionHeading.MaxLength = 10
        Me.txtCorreccionHeading.Name = "txtCorreccionHeading"
        Me.txtCorreccionHeading.Size = New System.Drawing.Size(56, 20)
        Me.txtCorreccionHeading.TabIndex = 1
        Me.txtCorreccionHeading.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Location = New System.Drawing.Point(-2, -156)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(410, 152)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Visualización Grua :"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(21, 26)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(90, 13)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "Modo de trabajo :"
        '
        'lab16
        '
        Me.lab16.ForeColor = System.Drawing.Color.Black
        Me.lab16.Location = New System.Drawing.Point(7, 31)
        Me.lab16.Name = "lab16"
        Me.lab16.Size = New System.Drawing.Size(154, 17)
        Me.lab16.TabIndex = 0
        Me.lab16.Text = "Corrección de Rumbo (g) :"
        Me.lab16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'labMensaje
        '
        Me.labMensaje.BackColor = System.Drawing.Color.Transparent
        Me.labMensaje.ForeColor = System.Drawing.Color.Red
        Me.labMensaje.Location = New System.Drawing.Point(12, 413)
        Me.labMensaje.Name = "labMensaje"
        Me.labMensaje.Size = New System.Drawing.Size(410, 18)
        Me.labMensaje.TabIndex = 74
        Me.labMensaje.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Form_configGanguil
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(717, 507)
        Me.Controls.Add(Me.labMensaje)
        Me.Controls.Add(Me.grupRumbo)
        Me.Controls.Add(Me.Label70)
        Me.Controls.Add(Me.Label69)
        Me.Controls.Add(Me.LabCoordenadas)
        Me.Controls.Add(Me.Button_Cancelar)
        Me.Controls.Add(Me.Button_Aceptar)
        Me.Controls.Add(Me.PictureGanguil)
        Me.Controls.Add(Me.grupGPS1)
        Me.Controls.Add(Me.grupGPS2)
        Me.Controls.Add(Me.grupCantara)
        Me.Controls.Add(Me.grupDimensionesGanguil)
        Me.Controls.Add(Me.grupModoTrabajo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_configGanguil"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "    Gánguil"
        CType(Me.PictureGanguil, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grupGPS1.ResumeLayout(False)
        Me.grupGPS1.PerformLayout()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.grupGPS2.ResumeLayout(False)
        Me.grupGPS2.PerformLayout()
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        Me.grupCantara.ResumeLayout(False)
        Me.grupCantara.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.grupDimensionesGanguil.ResumeLayout(False)
        Me.grupDimensionesGanguil.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        CType(Me.numericGrosorLineaGanguil, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grupModoTrabajo.ResumeLayout(False)
        Me.grupRumbo.ResumeLayout(False)
        Me.grupRumbo.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureGanguil As System.Windows.Forms.PictureBox
    Friend WithEvents grupGPS1 As System.Windows.Forms.GroupBox
    Friend WithEvents colGPS1 As System.Windows.Forms.Button
    Friend WithEvents lab12 As System.Windows.Forms.Label
    Friend WithEvents txtDistLateralGPS1 As System.Windows.Forms.TextBox
    Friend WithEvents lab11 As System.Windows.Forms.Label
    Friend WithEvents txtDistFrontalGPS1 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents lab10 As System.Windows.Forms.Label
    Friend WithEvents grupGPS2 As System.Windows.Forms.GroupBox
    Friend WithEvents colGPS2 As System.Windows.Forms.Button
    Friend WithEvents lab15 As System.Windows.Forms.Label
    Friend WithEvents txtDistLateralGPS2 As System.Windows.Forms.TextBox
    Friend WithEvents lab14 As System.Windows.Forms.Label
    Friend WithEvents txtDistFrontalGPS2 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox15 As System.Windows.Forms.GroupBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents lab13 As System.Windows.Forms.Label
    Friend WithEvents grupCantara As System.Windows.Forms.GroupBox
    Friend WithEvents colCantara As System.Windows.Forms.Button
    Friend WithEvents lab9 As System.Windows.Forms.Label
    Friend WithEvents txtAnchoCantara As System.Windows.Forms.TextBox
    Friend WithEvents lab7 As System.Windows.Forms.Label
    Friend WithEvents txtDistProaCantara As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents lab6 As System.Windows.Forms.Label
    Friend WithEvents grupDimensionesGanguil As System.Windows.Forms.GroupBox
    Friend WithEvents lab3 As System.Windows.Forms.Label
    Friend WithEvents txtSloraGanguil As System.Windows.Forms.TextBox
    Friend WithEvents lab2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents colGanguil As System.Windows.Forms.Button
    Friend WithEvents lab4 As System.Windows.Forms.Label
    Friend WithEvents numericGrosorLineaGanguil As System.Windows.Forms.NumericUpDown
    Friend WithEvents lab5 As System.Windows.Forms.Label
    Friend WithEvents grupModoTrabajo As System.Windows.Forms.GroupBox
    Friend WithEvents comboModalidad As System.Windows.Forms.ComboBox
    Friend WithEvents lab1 As System.Windows.Forms.Label
    Friend WithEvents Button_Cancelar As System.Windows.Forms.Button
    Friend WithEvents Button_Aceptar As System.Windows.Forms.Button
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents LabCoordenadas As System.Windows.Forms.Label
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents Label69 As System.Windows.Forms.Label
    Friend WithEvents txtLargoCantara As System.Windows.Forms.TextBox
    Friend WithEvents lab8 As System.Windows.Forms.Label
    Friend WithEvents txtMangaGanguil As System.Windows.Forms.TextBox
    Friend WithEvents grupRumbo As System.Windows.Forms.GroupBox
    Friend WithEvents txtCorreccionHeading As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lab16 As System.Windows.Forms.Label
    Friend WithEvents txtCarga As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents labMensaje As System.Windows.Forms.Label
End Class
