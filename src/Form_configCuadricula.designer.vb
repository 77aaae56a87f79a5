<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_configCuadricula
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
        Me.grupDimensiones = New System.Windows.Forms.GroupBox
        Me.lab18 = New System.Windows.Forms.Label
        Me.NumericGrosorCelReplan = New System.Windows.Forms.NumericUpDown
        Me.NumericGrosorCelActual = New System.Windows.Forms.NumericUpDown
        Me.colRemarqueCeldaReplanteo = New System.Windows.Forms.Button
        Me.checkRemarqueCeldaReplanteo = New System.Windows.Forms.CheckBox
        Me.colRemarqueCeldaActual = New System.Windows.Forms.Button
        Me.checkRemarqueCeldaActual = New System.Windows.Forms.CheckBox
        Me.NumericGrosorlineaMalla = New System.Windows.Forms.NumericUpDown
        Me.Label2 = New System.Windows.Forms.Label
        Me.lab5 = New System.Windows.Forms.Label
        Me.colMalla = New System.Windows.Forms.Button
        Me.NumericColumnas = New System.Windows.Forms.NumericUpDown
        Me.lab4 = New System.Windows.Forms.Label
        Me.txtAnchocelda = New System.Windows.Forms.TextBox
        Me.lab2 = New System.Windows.Forms.Label
        Me.txtLargocelda = New System.Windows.Forms.TextBox
        Me.NumericFilas = New System.Windows.Forms.NumericUpDown
        Me.lab3 = New System.Windows.Forms.Label
        Me.lab1 = New System.Windows.Forms.Label
        Me.grupDescargas = New System.Windows.Forms.GroupBox
        Me.colDescarga10 = New System.Windows.Forms.Button
        Me.Label16 = New System.Windows.Forms.Label
        Me.colDescarga9 = New System.Windows.Forms.Button
        Me.Label17 = New System.Windows.Forms.Label
        Me.colDescarga8 = New System.Windows.Forms.Button
        Me.Label18 = New System.Windows.Forms.Label
        Me.colDescarga7 = New System.Windows.Forms.Button
        Me.Label19 = New System.Windows.Forms.Label
        Me.colDescarga6 = New System.Windows.Forms.Button
        Me.Label20 = New System.Windows.Forms.Label
        Me.colDescarga5 = New System.Windows.Forms.Button
        Me.Label15 = New System.Windows.Forms.Label
        Me.colDescarga4 = New System.Windows.Forms.Button
        Me.Label14 = New System.Windows.Forms.Label
        Me.colDescarga3 = New System.Windows.Forms.Button
        Me.Label13 = New System.Windows.Forms.Label
        Me.colDescarga2 = New System.Windows.Forms.Button
        Me.Label11 = New System.Windows.Forms.Label
        Me.lab10 = New System.Windows.Forms.Label
        Me.colDescarga1 = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.grupPosicionOrientacion = New System.Windows.Forms.GroupBox
        Me.Button_selecGrafica = New System.Windows.Forms.Button
        Me.txtOrigenAcimut = New System.Windows.Forms.TextBox
        Me.lab9 = New System.Windows.Forms.Label
        Me.txtOrigenX = New System.Windows.Forms.TextBox
        Me.lab7 = New System.Windows.Forms.Label
        Me.txtOrigenY = New System.Windows.Forms.TextBox
        Me.lab8 = New System.Windows.Forms.Label
        Me.Button_Cancelar = New System.Windows.Forms.Button
        Me.Button_Aceptar = New System.Windows.Forms.Button
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog
        Me.grupDimensiones.SuspendLayout()
        CType(Me.NumericGrosorCelReplan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericGrosorCelActual, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericGrosorlineaMalla, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericColumnas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericFilas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grupDescargas.SuspendLayout()
        Me.grupPosicionOrientacion.SuspendLayout()
        Me.SuspendLayout()
        '
        'grupDimensiones
        '
        Me.grupDimensiones.Controls.Add(Me.lab18)
        Me.grupDimensiones.Controls.Add(Me.NumericGrosorCelReplan)
        Me.grupDimensiones.Controls.Add(Me.NumericGrosorCelActual)
        Me.grupDimensiones.Controls.Add(Me.colRemarqueCeldaReplanteo)
        Me.grupDimensiones.Controls.Add(Me.checkRemarqueCeldaReplanteo)
        Me.grupDimensiones.Controls.Add(Me.colRemarqueCeldaActual)
        Me.grupDimensiones.Controls.Add(Me.checkRemarqueCeldaActual)
        Me.grupDimensiones.Controls.Add(Me.NumericGrosorlineaMalla)
        Me.grupDimensiones.Controls.Add(Me.Label2)
        Me.grupDimensiones.Controls.Add(Me.lab5)
        Me.grupDimensiones.Controls.Add(Me.colMalla)
        Me.grupDimensiones.Controls.Add(Me.NumericColumnas)
        Me.grupDimensiones.Controls.Add(Me.lab4)
        Me.grupDimensiones.Controls.Add(Me.txtAnchocelda)
        Me.grupDimensiones.Controls.Add(Me.lab2)
        Me.grupDimensiones.Controls.Add(Me.txtLargocelda)
        Me.grupDimensiones.Controls.Add(Me.NumericFilas)
        Me.grupDimensiones.Controls.Add(Me.lab3)
        Me.grupDimensiones.Controls.Add(Me.lab1)
        Me.grupDimensiones.Location = New System.Drawing.Point(12, 12)
        Me.grupDimensiones.Name = "grupDimensiones"
        Me.grupDimensiones.Size = New System.Drawing.Size(362, 205)
        Me.grupDimensiones.TabIndex = 0
        Me.grupDimensiones.TabStop = False
        Me.grupDimensiones.Text = "Dimensiones: "
        '
        'lab18
        '
        Me.lab18.AutoSize = True
        Me.lab18.Location = New System.Drawing.Point(35, 116)
        Me.lab18.Name = "lab18"
        Me.lab18.Size = New System.Drawing.Size(65, 13)
        Me.lab18.TabIndex = 20
        Me.lab18.Text = "Cuadrícula :"
        '
        'NumericGrosorCelReplan
        '
        Me.NumericGrosorCelReplan.BackColor = System.Drawing.Color.White
        Me.NumericGrosorCelReplan.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericGrosorCelReplan.ForeColor = System.Drawing.Color.Black
        Me.NumericGrosorCelReplan.Location = New System.Drawing.Point(191, 171)
        Me.NumericGrosorCelReplan.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.NumericGrosorCelReplan.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericGrosorCelReplan.Name = "NumericGrosorCelReplan"
        Me.NumericGrosorCelReplan.ReadOnly = True
        Me.NumericGrosorCelReplan.Size = New System.Drawing.Size(47, 20)
        Me.NumericGrosorCelReplan.TabIndex = 19
        Me.NumericGrosorCelReplan.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericGrosorCelReplan.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NumericGrosorCelActual
        '
        Me.NumericGrosorCelActual.BackColor = System.Drawing.Color.White
        Me.NumericGrosorCelActual.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericGrosorCelActual.ForeColor = System.Drawing.Color.Black
        Me.NumericGrosorCelActual.Location = New System.Drawing.Point(191, 143)
        Me.NumericGrosorCelActual.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.NumericGrosorCelActual.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericGrosorCelActual.Name = "NumericGrosorCelActual"
        Me.NumericGrosorCelActual.ReadOnly = True
        Me.NumericGrosorCelActual.Size = New System.Drawing.Size(47, 20)
        Me.NumericGrosorCelActual.TabIndex = 18
        Me.NumericGrosorCelActual.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericGrosorCelActual.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'colRemarqueCeldaReplanteo
        '
        Me.colRemarqueCeldaReplanteo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.colRemarqueCeldaReplanteo.Location = New System.Drawing.Point(289, 173)
        Me.colRemarqueCeldaReplanteo.Margin = New System.Windows.Forms.Padding(4)
        Me.colRemarqueCeldaReplanteo.Name = "colRemarqueCeldaReplanteo"
        Me.colRemarqueCeldaReplanteo.Size = New System.Drawing.Size(47, 12)
        Me.colRemarqueCeldaReplanteo.TabIndex = 17
        Me.colRemarqueCeldaReplanteo.UseVisualStyleBackColor = True
        '
        'checkRemarqueCeldaReplanteo
        '
        Me.checkRemarqueCeldaReplanteo.AutoSize = True
        Me.checkRemarqueCeldaReplanteo.Location = New System.Drawing.Point(38, 172)
        Me.checkRemarqueCeldaReplanteo.Name = "checkRemarqueCeldaReplanteo"
        Me.checkRemarqueCeldaReplanteo.Size = New System.Drawing.Size(141, 17)
        Me.checkRemarqueCeldaReplanteo.TabIndex = 15
        Me.checkRemarqueCeldaReplanteo.Text = "Marcar Celda Replanteo"
        Me.checkRemarqueCeldaReplanteo.UseVisualStyleBackColor = True
        '
        'colRemarqueCeldaActual
        '
        Me.colRemarqueCeldaActual.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.colRemarqueCeldaActual.Location = New System.Drawing.Point(289, 145)
        Me.colRemarqueCeldaActual.Margin = New System.Windows.Forms.Padding(4)
        Me.colRemarqueCeldaActual.Name = "colRemarqueCeldaActual"
        Me.colRemarqueCeldaActual.Size = New System.Drawing.Size(47, 12)
        Me.colRemarqueCeldaActual.TabIndex = 14
        Me.colRemarqueCeldaActual.UseVisualStyleBackColor = True
        '
        'checkRemarqueCeldaActual
        '
        Me.checkRemarqueCeldaActual.AutoSize = True
        Me.checkRemarqueCeldaActual.Location = New System.Drawing.Point(37, 144)
        Me.checkRemarqueCeldaActual.Name = "checkRemarqueCeldaActual"
        Me.checkRemarqueCeldaActual.Size = New System.Drawing.Size(122, 17)
        Me.checkRemarqueCeldaActual.TabIndex = 12
        Me.checkRemarqueCeldaActual.Text = "Marcar Celda Actual"
        Me.checkRemarqueCeldaActual.UseVisualStyleBackColor = True
        '
        'NumericGrosorlineaMalla
        '
        Me.NumericGrosorlineaMalla.BackColor = System.Drawing.Color.White
        Me.NumericGrosorlineaMalla.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericGrosorlineaMalla.ForeColor = System.Drawing.Color.Black
        Me.NumericGrosorlineaMalla.Location = New System.Drawing.Point(191, 116)
        Me.NumericGrosorlineaMalla.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.NumericGrosorlineaMalla.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericGrosorlineaMalla.Name = "NumericGrosorlineaMalla"
        Me.NumericGrosorlineaMalla.ReadOnly = True
        Me.NumericGrosorlineaMalla.Size = New System.Drawing.Size(47, 20)
        Me.NumericGrosorlineaMalla.TabIndex = 9
        Me.NumericGrosorlineaMalla.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericGrosorlineaMalla.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(267, 59)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(12, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "x"
        '
        'lab5
        '
        Me.lab5.AutoSize = True
        Me.lab5.Location = New System.Drawing.Point(178, 95)
        Me.lab5.Name = "lab5"
        Me.lab5.Size = New System.Drawing.Size(84, 13)
        Me.lab5.TabIndex = 8
        Me.lab5.Text = "Anchura Línea :"
        '
        'colMalla
        '
        Me.colMalla.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.colMalla.Location = New System.Drawing.Point(289, 117)
        Me.colMalla.Margin = New System.Windows.Forms.Padding(4)
        Me.colMalla.Name = "colMalla"
        Me.colMalla.Size = New System.Drawing.Size(47, 12)
        Me.colMalla.TabIndex = 11
        Me.colMalla.UseVisualStyleBackColor = True
        '
        'NumericColumnas
        '
        Me.NumericColumnas.BackColor = System.Drawing.Color.White
        Me.NumericColumnas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericColumnas.ForeColor = System.Drawing.Color.Black
        Me.NumericColumnas.Location = New System.Drawing.Point(206, 27)
        Me.NumericColumnas.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.NumericColumnas.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericColumnas.Name = "NumericColumnas"
        Me.NumericColumnas.Size = New System.Drawing.Size(47, 20)
        Me.NumericColumnas.TabIndex = 3
        Me.NumericColumnas.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericColumnas.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lab4
        '
        Me.lab4.AutoSize = True
        Me.lab4.Location = New System.Drawing.Point(292, 95)
        Me.lab4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lab4.Name = "lab4"
        Me.lab4.Size = New System.Drawing.Size(37, 13)
        Me.lab4.TabIndex = 10
        Me.lab4.Text = "Color :"
        '
        'txtAnchocelda
        '
        Me.txtAnchocelda.Location = New System.Drawing.Point(283, 56)
        Me.txtAnchocelda.MaxLength = 10
        Me.txtAnchocelda.Name = "txtAnchocelda"
        Me.txtAnchocelda.Size = New System.Drawing.Size(56, 20)
        Me.txtAnchocelda.TabIndex = 7
        Me.txtAnchocelda.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lab2
        '
        Me.lab2.Location = New System.Drawing.Point(127, 29)
        Me.lab2.Name = "lab2"
        Me.lab2.Size = New System.Drawing.Size(73, 13)
        Me.lab2.TabIndex = 2
        Me.lab2.Text = "Columnas :"
        Me.lab2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLargocelda
        '
        Me.txtLargocelda.Location = New System.Drawing.Point(206, 56)
        Me.txtLargocelda.MaxLength = 10
        Me.txtLargocelda.Name = "txtLargocelda"
        Me.txtLargocelda.Size = New System.Drawing.Size(56, 20)
        Me.txtLargocelda.TabIndex = 5
        Me.txtLargocelda.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NumericFilas
        '
        Me.NumericFilas.BackColor = System.Drawing.Color.White
        Me.NumericFilas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericFilas.ForeColor = System.Drawing.Color.Black
        Me.NumericFilas.Location = New System.Drawing.Point(64, 27)
        Me.NumericFilas.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.NumericFilas.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericFilas.Name = "NumericFilas"
        Me.NumericFilas.Size = New System.Drawing.Size(47, 20)
        Me.NumericFilas.TabIndex = 1
        Me.NumericFilas.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericFilas.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lab3
        '
        Me.lab3.Location = New System.Drawing.Point(16, 59)
        Me.lab3.Name = "lab3"
        Me.lab3.Size = New System.Drawing.Size(184, 13)
        Me.lab3.TabIndex = 4
        Me.lab3.Text = "Largo celda (m) x Ancho celda (m) :"
        Me.lab3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lab1
        '
        Me.lab1.Location = New System.Drawing.Point(10, 29)
        Me.lab1.Name = "lab1"
        Me.lab1.Size = New System.Drawing.Size(48, 13)
        Me.lab1.TabIndex = 0
        Me.lab1.Text = "Filas :"
        Me.lab1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grupDescargas
        '
        Me.grupDescargas.Controls.Add(Me.colDescarga10)
        Me.grupDescargas.Controls.Add(Me.Label16)
        Me.grupDescargas.Controls.Add(Me.colDescarga9)
        Me.grupDescargas.Controls.Add(Me.Label17)
        Me.grupDescargas.Controls.Add(Me.colDescarga8)
        Me.grupDescargas.Controls.Add(Me.Label18)
        Me.grupDescargas.Controls.Add(Me.colDescarga7)
        Me.grupDescargas.Controls.Add(Me.Label19)
        Me.grupDescargas.Controls.Add(Me.colDescarga6)
        Me.grupDescargas.Controls.Add(Me.Label20)
        Me.grupDescargas.Controls.Add(Me.colDescarga5)
        Me.grupDescargas.Controls.Add(Me.Label15)
        Me.grupDescargas.Controls.Add(Me.colDescarga4)
        Me.grupDescargas.Controls.Add(Me.Label14)
        Me.grupDescargas.Controls.Add(Me.colDescarga3)
        Me.grupDescargas.Controls.Add(Me.Label13)
        Me.grupDescargas.Controls.Add(Me.colDescarga2)
        Me.grupDescargas.Controls.Add(Me.Label11)
        Me.grupDescargas.Controls.Add(Me.lab10)
        Me.grupDescargas.Controls.Add(Me.colDescarga1)
        Me.grupDescargas.Controls.Add(Me.Label4)
        Me.grupDescargas.Location = New System.Drawing.Point(13, 338)
        Me.grupDescargas.Name = "grupDescargas"
        Me.grupDescargas.Size = New System.Drawing.Size(363, 153)
        Me.grupDescargas.TabIndex = 2
        Me.grupDescargas.TabStop = False
        Me.grupDescargas.Text = "Color Vertidos: "
        '
        'colDescarga10
        '
        Me.colDescarga10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.colDescarga10.Location = New System.Drawing.Point(204, 129)
        Me.colDescarga10.Margin = New System.Windows.Forms.Padding(4)
        Me.colDescarga10.Name = "colDescarga10"
        Me.colDescarga10.Size = New System.Drawing.Size(47, 12)
        Me.colDescarga10.TabIndex = 21
        Me.colDescarga10.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(172, 129)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(25, 13)
        Me.Label16.TabIndex = 20
        Me.Label16.Text = "10 :"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'colDescarga9
        '
        Me.colDescarga9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.colDescarga9.Location = New System.Drawing.Point(204, 109)
        Me.colDescarga9.Margin = New System.Windows.Forms.Padding(4)
        Me.colDescarga9.Name = "colDescarga9"
        Me.colDescarga9.Size = New System.Drawing.Size(47, 12)
        Me.colDescarga9.TabIndex = 19
        Me.colDescarga9.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(178, 109)
        Me.Label17.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(19, 13)
        Me.Label17.TabIndex = 18
        Me.Label17.Text = "9 :"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'colDescarga8
        '
        Me.colDescarga8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.colDescarga8.Location = New System.Drawing.Point(204, 89)
        Me.colDescarga8.Margin = New System.Windows.Forms.Padding(4)
        Me.colDescarga8.Name = "colDescarga8"
        Me.colDescarga8.Size = New System.Drawing.Size(47, 12)
        Me.colDescarga8.TabIndex = 17
        Me.colDescarga8.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(178, 89)
        Me.Label18.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(19, 13)
        Me.Label18.TabIndex = 16
        Me.Label18.Text = "8 :"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'colDescarga7
        '
        Me.colDescarga7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.colDescarga7.Location = New System.Drawing.Point(204, 69)
        Me.colDescarga7.Margin = New System.Windows.Forms.Padding(4)
        Me.colDescarga7.Name = "colDescarga7"
        Me.colDescarga7.Size = New System.Drawing.Size(47, 12)
        Me.colDescarga7.TabIndex = 15
        Me.colDescarga7.UseVisualStyleBackColor = True
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(178, 69)
        Me.Label19.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(19, 13)
        Me.Label19.TabIndex = 14
        Me.Label19.Text = "7 :"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'colDescarga6
        '
        Me.colDescarga6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.colDescarga6.Location = New System.Drawing.Point(204, 47)
        Me.colDescarga6.Margin = New System.Windows.Forms.Padding(4)
        Me.colDescarga6.Name = "colDescarga6"
        Me.colDescarga6.Size = New System.Drawing.Size(47, 12)
        Me.colDescarga6.TabIndex = 13
        Me.colDescarga6.UseVisualStyleBackColor = True
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(178, 47)
        Me.Label20.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(19, 13)
        Me.Label20.TabIndex = 12
        Me.Label20.Text = "6 :"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'colDescarga5
        '
        Me.colDescarga5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.colDescarga5.Location = New System.Drawing.Point(65, 130)
        Me.colDescarga5.Margin = New System.Windows.Forms.Padding(4)
        Me.colDescarga5.Name = "colDescarga5"
        Me.colDescarga5.Size = New System.Drawing.Size(47, 12)
        Me.colDescarga5.TabIndex = 11
        Me.colDescarga5.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(38, 130)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(19, 13)
        Me.Label15.TabIndex = 10
        Me.Label15.Text = "5 :"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'colDescarga4
        '
        Me.colDescarga4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.colDescarga4.Location = New System.Drawing.Point(65, 110)
        Me.colDescarga4.Margin = New System.Windows.Forms.Padding(4)
        Me.colDescarga4.Name = "colDescarga4"
        Me.colDescarga4.Size = New System.Drawing.Size(47, 12)
        Me.colDescarga4.TabIndex = 9
        Me.colDescarga4.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(38, 110)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(19, 13)
        Me.Label14.TabIndex = 8
        Me.Label14.Text = "4 :"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'colDescarga3
        '
        Me.colDescarga3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.colDescarga3.Location = New System.Drawing.Point(65, 90)
        Me.colDescarga3.Margin = New System.Windows.Forms.Padding(4)
        Me.colDescarga3.Name = "colDescarga3"
        Me.colDescarga3.Size = New System.Drawing.Size(47, 12)
        Me.colDescarga3.TabIndex = 7
        Me.colDescarga3.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(38, 90)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(19, 13)
        Me.Label13.TabIndex = 6
        Me.Label13.Text = "3 :"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'colDescarga2
        '
        Me.colDescarga2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.colDescarga2.Location = New System.Drawing.Point(65, 70)
        Me.colDescarga2.Margin = New System.Windows.Forms.Padding(4)
        Me.colDescarga2.Name = "colDescarga2"
        Me.colDescarga2.Size = New System.Drawing.Size(47, 12)
        Me.colDescarga2.TabIndex = 5
        Me.colDescarga2.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(38, 70)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(19, 13)
        Me.Label11.TabIndex = 4
        Me.Label11.Text = "2 :"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lab10
        '
        Me.lab10.AutoSize = True
        Me.lab10.Location = New System.Drawing.Point(20, 26)
        Me.lab10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lab10.Name = "lab10"
        Me.lab10.Size = New System.Drawing.Size(58, 13)
        Me.lab10.TabIndex = 0
        Me.lab10.Text = "Nº Vertido:"
        '
        'colDescarga1
        '
        Me.colDescarga1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.colDescarga1.Location = New System.Drawing.Point(65, 48)
        Me.colDescarga1.Margin = New System.Windows.Forms.Padding(4)
        Me.colDescarga1.Name = "colDescarga1"
        Me.colDescarga1.Size = New System.Drawing.Size(47, 12)
        Me.colDescarga1.TabIndex = 3
        Me.colDescarga1.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(38, 48)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(19, 13)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "1 :"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grupPosicionOrientacion
        '
        Me.grupPosicionOrientacion.Controls.Add(Me.Button_selecGrafica)
        Me.grupPosicionOrientacion.Controls.Add(Me.txtOrigenAcimut)
        Me.grupPosicionOrientacion.Controls.Add(Me.lab9)
        Me.grupPosicionOrientacion.Controls.Add(Me.txtOrigenX)
        Me.grupPosicionOrientacion.Controls.Add(Me.lab7)
        Me.grupPosicionOrientacion.Controls.Add(Me.txtOrigenY)
        Me.grupPosicionOrientacion.Controls.Add(Me.lab8)
        Me.grupPosicionOrientacion.Location = New System.Drawing.Point(13, 223)
        Me.grupPosicionOrientacion.Name = "grupPosicionOrientacion"
        Me.grupPosicionOrientacion.Size = New System.Drawing.Size(363, 108)
        Me.grupPosicionOrientacion.TabIndex = 1
        Me.grupPosicionOrientacion.TabStop = False
        Me.grupPosicionOrientacion.Text = "Posición y Orientación: "
        '
        'Button_selecGrafica
        '
        Me.Button_selecGrafica.Location = New System.Drawing.Point(221, 24)
        Me.Button_selecGrafica.Name = "Button_selecGrafica"
        Me.Button_selecGrafica.Size = New System.Drawing.Size(123, 22)
        Me.Button_selecGrafica.TabIndex = 6
        Me.Button_selecGrafica.Text = "Selección gráfica"
        Me.Button_selecGrafica.UseVisualStyleBackColor = True
        '
        'txtOrigenAcimut
        '
        Me.txtOrigenAcimut.Location = New System.Drawing.Point(93, 76)
        Me.txtOrigenAcimut.MaxLength = 14
        Me.txtOrigenAcimut.Name = "txtOrigenAcimut"
        Me.txtOrigenAcimut.Size = New System.Drawing.Size(85, 20)
        Me.txtOrigenAcimut.TabIndex = 5
        Me.txtOrigenAcimut.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lab9
        '
        Me.lab9.Location = New System.Drawing.Point(12, 76)
        Me.lab9.Name = "lab9"
        Me.lab9.Size = New System.Drawing.Size(79, 16)
        Me.lab9.TabIndex = 4
        Me.lab9.Text = "Acimut (º) :"
        Me.lab9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtOrigenX
        '
        Me.txtOrigenX.Location = New System.Drawing.Point(93, 24)
        Me.txtOrigenX.MaxLength = 16
        Me.txtOrigenX.Name = "txtOrigenX"
        Me.txtOrigenX.Size = New System.Drawing.Size(86, 20)
        Me.txtOrigenX.TabIndex = 1
        Me.txtOrigenX.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lab7
        '
        Me.lab7.Location = New System.Drawing.Point(6, 24)
        Me.lab7.Name = "lab7"
        Me.lab7.Size = New System.Drawing.Size(85, 16)
        Me.lab7.TabIndex = 0
        Me.lab7.Text = "Origen X (m) :"
        Me.lab7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtOrigenY
        '
        Me.txtOrigenY.Location = New System.Drawing.Point(93, 50)
        Me.txtOrigenY.MaxLength = 16
        Me.txtOrigenY.Name = "txtOrigenY"
        Me.txtOrigenY.Size = New System.Drawing.Size(85, 20)
        Me.txtOrigenY.TabIndex = 3
        Me.txtOrigenY.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lab8
        '
        Me.lab8.Location = New System.Drawing.Point(9, 50)
        Me.lab8.Name = "lab8"
        Me.lab8.Size = New System.Drawing.Size(82, 16)
        Me.lab8.TabIndex = 2
        Me.lab8.Text = "Origen Y (m) :"
        Me.lab8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button_Cancelar
        '
        Me.Button_Cancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button_Cancelar.Location = New System.Drawing.Point(303, 497)
        Me.Button_Cancelar.Name = "Button_Cancelar"
        Me.Button_Cancelar.Size = New System.Drawing.Size(75, 23)
        Me.Button_Cancelar.TabIndex = 4
        Me.Button_Cancelar.Text = "Cancelar"
        Me.Button_Cancelar.UseVisualStyleBackColor = True
        '
        'Button_Aceptar
        '
        Me.Button_Aceptar.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Button_Aceptar.Location = New System.Drawing.Point(218, 498)
        Me.Button_Aceptar.Name = "Button_Aceptar"
        Me.Button_Aceptar.Size = New System.Drawing.Size(79, 22)
        Me.Button_Aceptar.TabIndex = 3
        Me.Button_Aceptar.Text = "Aceptar"
        Me.Button_Aceptar.UseVisualStyleBackColor = True
        '
        'Form_configCuadricula
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(386, 532)
        Me.Controls.Add(Me.Button_Cancelar)
        Me.Controls.Add(Me.Button_Aceptar)
        Me.Controls.Add(Me.grupDimensiones)
        Me.Controls.Add(Me.grupDescargas)
        Me.Controls.Add(Me.grupPosicionOrientacion)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_configCuadricula"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "    Cuadrícula de Vertidos"
        Me.grupDimensiones.ResumeLayout(False)
        Me.grupDimensiones.PerformLayout()
        CType(Me.NumericGrosorCelReplan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericGrosorCelActual, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericGrosorlineaMalla, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericColumnas, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericFilas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grupDescargas.ResumeLayout(False)
        Me.grupDescargas.PerformLayout()
        Me.grupPosicionOrientacion.ResumeLayout(False)
        Me.grupPosicionOrientacion.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grupDimensiones As System.Windows.Forms.GroupBox
    Friend WithEvents grupDescargas As System.Windows.Forms.GroupBox
    Friend WithEvents NumericGrosorlineaMalla As System.Windows.Forms.NumericUpDown
    Friend WithEvents lab5 As System.Windows.Forms.Label
    Friend WithEvents colMalla As System.Windows.Forms.Button
    Friend WithEvents lab4 As System.Windows.Forms.Label
    Friend WithEvents grupPosicionOrientacion As System.Windows.Forms.GroupBox
    Friend WithEvents txtOrigenY As System.Windows.Forms.TextBox
    Friend WithEvents lab8 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtAnchocelda As System.Windows.Forms.TextBox
    Friend WithEvents txtLargocelda As System.Windows.Forms.TextBox
    Friend WithEvents lab3 As System.Windows.Forms.Label
    Friend WithEvents Button_Cancelar As System.Windows.Forms.Button
    Friend WithEvents Button_Aceptar As System.Windows.Forms.Button
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents NumericColumnas As System.Windows.Forms.NumericUpDown
    Friend WithEvents lab2 As System.Windows.Forms.Label
    Friend WithEvents NumericFilas As System.Windows.Forms.NumericUpDown
    Friend WithEvents lab1 As System.Windows.Forms.Label
    Friend WithEvents Button_selecGrafica As System.Windows.Forms.Button
    Friend WithEvents txtOrigenAcimut As System.Windows.Forms.TextBox
    Friend WithEvents lab9 As System.Windows.Forms.Label
    Friend WithEvents txtOrigenX As System.Windows.Forms.TextBox
    Friend WithEvents lab7 As System.Windows.Forms.Label
    Friend WithEvents colDescarga10 As System.Windows.Forms.Button
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents colDescarga9 As System.Windows.Forms.Button
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents colDescarga8 As System.Windows.Forms.Button
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents colDescarga7 As System.Windows.Forms.Button
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents colDescarga6 As System.Windows.Forms.Button
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents colDescarga5 As System.Windows.Forms.Button
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents colDescarga4 As System.Windows.Forms.Button
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents colDescarga3 As System.Windows.Forms.Button
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents colDescarga2 As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents lab10 As System.Windows.Forms.Label
    Friend WithEvents colDescarga1 As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents colRemarqueCeldaActual As System.Windows.Forms.Button
    Friend WithEvents checkRemarqueCeldaActual As System.Windows.Forms.CheckBox
    Friend WithEvents colRemarqueCeldaReplanteo As System.Windows.Forms.Button
    Friend WithEvents checkRemarqueCeldaReplanteo As System.Windows.Forms.CheckBox
    Friend WithEvents lab18 As System.Windows.Forms.Label
    Friend WithEvents NumericGrosorCelReplan As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericGrosorCelActual As System.Windows.Forms.NumericUpDown
End Class
