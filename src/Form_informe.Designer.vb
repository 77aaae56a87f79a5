<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Informe
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle36 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle39 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle40 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle41 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle46 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle42 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle43 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle44 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle45 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle47 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle48 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle49 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle50 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle51 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle52 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.grupDimensiones = New System.Windows.Forms.GroupBox()
        Me.txtTotalCeldas = New System.Windows.Forms.TextBox()
        Me.lab4 = New System.Windows.Forms.Label()
        Me.txtNfilas = New System.Windows.Forms.TextBox()
        Me.txtNcolumnas = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtAnchocelda = New System.Windows.Forms.TextBox()
        Me.lab6 = New System.Windows.Forms.Label()
        Me.txtLargocelda = New System.Windows.Forms.TextBox()
        Me.lab7 = New System.Windows.Forms.Label()
        Me.lab5 = New System.Windows.Forms.Label()
        Me.grupPosicionOrientacion = New System.Windows.Forms.GroupBox()
        Me.txtOrigenAcimut = New System.Windows.Forms.TextBox()
        Me.lab10 = New System.Windows.Forms.Label()
        Me.txtOrigenX = New System.Windows.Forms.TextBox()
        Me.lab8 = New System.Windows.Forms.Label()
        Me.txtOrigenY = New System.Windows.Forms.TextBox()
        Me.lab9 = New System.Windows.Forms.Label()
        Me.grupVertidos = New System.Windows.Forms.GroupBox()
        Me.txtCeldasconvertido = New System.Windows.Forms.TextBox()
        Me.lab44 = New System.Windows.Forms.Label()
        Me.gridVertidos = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Button_Salir = New System.Windows.Forms.Button()
        Me.Button_generarInforme = New System.Windows.Forms.Button()
        Me.dialogoInforme = New System.Windows.Forms.SaveFileDialog()
        Me.labInforme = New System.Windows.Forms.Label()
        Me.grupGeodesia = New System.Windows.Forms.GroupBox()
        Me.txtDatum = New System.Windows.Forms.TextBox()
        Me.txtProyeccion = New System.Windows.Forms.TextBox()
        Me.txtPais = New System.Windows.Forms.TextBox()
        Me.lab3 = New System.Windows.Forms.Label()
        Me.lab2 = New System.Windows.Forms.Label()
        Me.lab1 = New System.Windows.Forms.Label()
        Me.grupDimensiones.SuspendLayout()
        Me.grupPosicionOrientacion.SuspendLayout()
        Me.grupVertidos.SuspendLayout()
        CType(Me.gridVertidos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grupGeodesia.SuspendLayout()
        Me.SuspendLayout()
        '
        'grupDimensiones
        '
        Me.grupDimensiones.Controls.Add(Me.txtTotalCeldas)
        Me.grupDimensiones.Controls.Add(Me.lab4)
        Me.grupDimensiones.Controls.Add(Me.txtNfilas)
        Me.grupDimensiones.Controls.Add(Me.txtNcolumnas)
        Me.grupDimensiones.Controls.Add(Me.Label2)
        Me.grupDimensiones.Controls.Add(Me.txtAnchocelda)
        Me.grupDimensiones.Controls.Add(Me.lab6)
        Me.grupDimensiones.Controls.Add(Me.txtLargocelda)
        Me.grupDimensiones.Controls.Add(Me.lab7)
        Me.grupDimensiones.Controls.Add(Me.lab5)
        Me.grupDimensiones.Location = New System.Drawing.Point(445, 12)
        Me.grupDimensiones.Name = "grupDimensiones"
        Me.grupDimensiones.Size = New System.Drawing.Size(362, 108)
        Me.grupDimensiones.TabIndex = 1
        Me.grupDimensiones.TabStop = False
        Me.grupDimensiones.Text = "Dimensiones: "
        '
        'txtTotalCeldas
        '
        Me.txtTotalCeldas.Location = New System.Drawing.Point(98, 24)
        Me.txtTotalCeldas.Name = "txtTotalCeldas"
        Me.txtTotalCeldas.ReadOnly = True
        Me.txtTotalCeldas.Size = New System.Drawing.Size(38, 20)
        Me.txtTotalCeldas.TabIndex = 1
        Me.txtTotalCeldas.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lab4
        '
        Me.lab4.Location = New System.Drawing.Point(6, 27)
        Me.lab4.Name = "lab4"
        Me.lab4.Size = New System.Drawing.Size(86, 13)
        Me.lab4.TabIndex = 0
        Me.lab4.Text = "Total Celdas :"
        Me.lab4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtNfilas
        '
        Me.txtNfilas.Location = New System.Drawing.Point(189, 24)
        Me.txtNfilas.Name = "txtNfilas"
        Me.txtNfilas.ReadOnly = True
        Me.txtNfilas.Size = New System.Drawing.Size(38, 20)
        Me.txtNfilas.TabIndex = 3
        Me.txtNfilas.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtNcolumnas
        '
        Me.txtNcolumnas.Location = New System.Drawing.Point(300, 24)
        Me.txtNcolumnas.Name = "txtNcolumnas"
        Me.txtNcolumnas.ReadOnly = True
        Me.txtNcolumnas.Size = New System.Drawing.Size(38, 20)
        Me.txtNcolumnas.TabIndex = 5
        Me.txtNcolumnas.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(267, 59)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(12, 13)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "x"
        '
        'txtAnchocelda
        '
        Me.txtAnchocelda.Location = New System.Drawing.Point(283, 56)
        Me.txtAnchocelda.Name = "txtAnchocelda"
        Me.txtAnchocelda.ReadOnly = True
        Me.txtAnchocelda.Size = New System.Drawing.Size(56, 20)
        Me.txtAnchocelda.TabIndex = 9
        Me.txtAnchocelda.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lab6
        '
        Me.lab6.Location = New System.Drawing.Point(235, 27)
        Me.lab6.Name = "lab6"
        Me.lab6.Size = New System.Drawing.Size(59, 13)
        Me.lab6.TabIndex = 4
        Me.lab6.Text = "Columnas :"
        Me.lab6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLargocelda
        '
        Me.txtLargocelda.Location = New System.Drawing.Point(206, 56)
        Me.txtLargocelda.Name = "txtLargocelda"
        Me.txtLargocelda.ReadOnly = True
        Me.txtLargocelda.Size = New System.Drawing.Size(56, 20)
        Me.txtLargocelda.TabIndex = 7
        Me.txtLargocelda.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lab7
        '
        Me.lab7.Location = New System.Drawing.Point(9, 59)
        Me.lab7.Name = "lab7"
        Me.lab7.Size = New System.Drawing.Size(191, 13)
        Me.lab7.TabIndex = 6
        Me.lab7.Text = "Largo celda (m) x Ancho celda (m) :"
        Me.lab7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lab5
        '
        Me.lab5.Location = New System.Drawing.Point(142, 27)
        Me.lab5.Name = "lab5"
        Me.lab5.Size = New System.Drawing.Size(41, 17)
        Me.lab5.TabIndex = 2
        Me.lab5.Text = "Filas :"
        Me.lab5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grupPosicionOrientacion
        '
        Me.grupPosicionOrientacion.Controls.Add(Me.txtOrigenAcimut)
        Me.grupPosicionOrientacion.Controls.Add(Me.lab10)
        Me.grupPosicionOrientacion.Controls.Add(Me.txtOrigenX)
        Me.grupPosicionOrientacion.Controls.Add(Me.lab8)
        Me.grupPosicionOrientacion.Controls.Add(Me.txtOrigenY)
        Me.grupPosicionOrientacion.Controls.Add(Me.lab9)
        Me.grupPosicionOrientacion.Location = New System.Drawing.Point(828, 12)
        Me.grupPosicionOrientacion.Name = "grupPosicionOrientacion"
        Me.grupPosicionOrientacion.Size = New System.Drawing.Size(219, 108)
        Me.grupPosicionOrientacion.TabIndex = 2
        Me.grupPosicionOrientacion.TabStop = False
        Me.grupPosicionOrientacion.Text = "Posición y Orientación: "
        '
        'txtOrigenAcimut
        '
        Me.txtOrigenAcimut.Location = New System.Drawing.Point(93, 76)
        Me.txtOrigenAcimut.Name = "txtOrigenAcimut"
        Me.txtOrigenAcimut.ReadOnly = True
        Me.txtOrigenAcimut.Size = New System.Drawing.Size(85, 20)
        Me.txtOrigenAcimut.TabIndex = 5
        Me.txtOrigenAcimut.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lab10
        '
        Me.lab10.Location = New System.Drawing.Point(12, 79)
        Me.lab10.Name = "lab10"
        Me.lab10.Size = New System.Drawing.Size(75, 17)
        Me.lab10.TabIndex = 4
        Me.lab10.Text = "Acimut (g) :"
        Me.lab10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtOrigenX
        '
        Me.txtOrigenX.Location = New System.Drawing.Point(93, 24)
        Me.txtOrigenX.Name = "txtOrigenX"
        Me.txtOrigenX.ReadOnly = True
        Me.txtOrigenX.Size = New System.Drawing.Size(86, 20)
        Me.txtOrigenX.TabIndex = 1
        Me.txtOrigenX.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lab8
        '
        Me.lab8.Location = New System.Drawing.Point(6, 27)
        Me.lab8.Name = "lab8"
        Me.lab8.Size = New System.Drawing.Size(81, 13)
        Me.lab8.TabIndex = 0
        Me.lab8.Text = "Origen X :"
        Me.lab8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtOrigenY
        '
        Me.txtOrigenY.Location = New System.Drawing.Point(93, 50)
        Me.txtOrigenY.Name = "txtOrigenY"
        Me.txtOrigenY.ReadOnly = True
        Me.txtOrigenY.Size = New System.Drawing.Size(85, 20)
        Me.txtOrigenY.TabIndex = 3
        Me.txtOrigenY.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lab9
        '
        Me.lab9.Location = New System.Drawing.Point(9, 53)
        Me.lab9.Name = "lab9"
        Me.lab9.Size = New System.Drawing.Size(78, 17)
        Me.lab9.TabIndex = 2
        Me.lab9.Text = "Origen Y :"
        Me.lab9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grupVertidos
        '
        Me.grupVertidos.Controls.Add(Me.txtCeldasconvertido)
        Me.grupVertidos.Controls.Add(Me.lab44)
        Me.grupVertidos.Controls.Add(Me.gridVertidos)
        Me.grupVertidos.Location = New System.Drawing.Point(12, 135)
        Me.grupVertidos.Name = "grupVertidos"
        Me.grupVertidos.Size = New System.Drawing.Size(1035, 290)
        Me.grupVertidos.TabIndex = 3
        Me.grupVertidos.TabStop = False
        Me.grupVertidos.Text = "Vertidos :"
        '
        'txtCeldasconvertido
        '
        Me.txtCeldasconvertido.Location = New System.Drawing.Point(220, 19)
        Me.txtCeldasconvertido.Name = "txtCeldasconvertido"
        Me.txtCeldasconvertido.ReadOnly = True
        Me.txtCeldasconvertido.Size = New System.Drawing.Size(54, 20)
        Me.txtCeldasconvertido.TabIndex = 1
        Me.txtCeldasconvertido.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lab44
        '
        Me.lab44.Location = New System.Drawing.Point(45, 22)
        Me.lab44.Name = "lab44"
        Me.lab44.Size = New System.Drawing.Size(169, 17)
        Me.lab44.TabIndex = 0
        Me.lab44.Text = "Nº de celdas con vertido:"
        Me.lab44.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'gridVertidos
        '
        Me.gridVertidos.AllowUserToAddRows = False
        Me.gridVertidos.AllowUserToDeleteRows = False
        Me.gridVertidos.AllowUserToResizeColumns = False
        Me.gridVertidos.AllowUserToResizeRows = False
        Me.gridVertidos.BackgroundColor = System.Drawing.Color.White
        Me.gridVertidos.CausesValidation = False
        Me.gridVertidos.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.Gray
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.Yellow
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.gridVertidos.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.gridVertidos.ColumnHeadersHeight = 26
        Me.gridVertidos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.gridVertidos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.Column1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn5, Me.Column2, Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn6, Me.DataGridViewTextBoxColumn7, Me.Column11, Me.Column12, Me.Column3, Me.Column4})
        DataGridViewCellStyle36.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle36.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle36.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle36.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle36.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle36.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.gridVertidos.DefaultCellStyle = DataGridViewCellStyle36
        Me.gridVertidos.Location = New System.Drawing.Point(18, 52)
        Me.gridVertidos.Margin = New System.Windows.Forms.Padding(4)
        Me.gridVertidos.MultiSelect = False
        Me.gridVertidos.Name = "gridVertidos"
        Me.gridVertidos.ReadOnly = True
        DataGridViewCellStyle39.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle39.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle39.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle39.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle39.SelectionBackColor = System.Drawing.Color.Blue
        DataGridViewCellStyle39.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle39.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.gridVertidos.RowHeadersDefaultCellStyle = DataGridViewCellStyle39
        Me.gridVertidos.RowHeadersVisible = False
        Me.gridVertidos.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.gridVertidos.RowTemplate.Height = 18
        Me.gridVertidos.RowTemplate.ReadOnly = True
        Me.gridVertidos.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.gridVertidos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gridVertidos.ShowCellToolTips = False
        Me.gridVertidos.Size = New System.Drawing.Size(998, 222)
        Me.gridVertidos.TabIndex = 2
        '
        'DataGridViewTextBoxColumn1
        '
        DataGridViewCellStyle40.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle40.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle40.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle40.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle40.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle40.SelectionForeColor = System.Drawing.Color.Black
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle40
        Me.DataGridViewTextBoxColumn1.Frozen = True
        Me.DataGridViewTextBoxColumn1.HeaderText = "Nº celda"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn1.Width = 60
        '
        'Column1
        '
        DataGridViewCellStyle41.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle41.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle41.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle41.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle41.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle41.SelectionForeColor = System.Drawing.Color.Black
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle41
        Me.Column1.HeaderText = "nº Vertido"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column1.Width = 60
        '
        'DataGridViewTextBoxColumn2
        '
        DataGridViewCellStyle46.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle46.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle46.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle46.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle46.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle46.SelectionForeColor = System.Drawing.Color.Black
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle46
        Me.DataGridViewTextBoxColumn2.HeaderText = "Fecha"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn2.Width = 80
        '
        'DataGridViewTextBoxColumn3
        '
        DataGridViewCellStyle42.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle42.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle42.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle42.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle42.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle42.SelectionForeColor = System.Drawing.Color.Black
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle42
        Me.DataGridViewTextBoxColumn3.HeaderText = "Hora"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn3.Width = 50
        '
        'DataGridViewTextBoxColumn5
        '
        DataGridViewCellStyle43.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle43.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle43.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle43.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle43.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle43.SelectionForeColor = System.Drawing.Color.Black
        Me.DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle43
        Me.DataGridViewTextBoxColumn5.HeaderText = "Rumbo"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn5.Width = 60
        '
        'Column2
        '
        DataGridViewCellStyle44.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle44.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle44.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle44.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle44.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle44.SelectionForeColor = System.Drawing.Color.Black
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle44
        Me.Column2.HeaderText = "Dif.Rumbo"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column2.Width = 60
        '
        'DataGridViewTextBoxColumn4
        '
        DataGridViewCellStyle45.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle45.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle45.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle45.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle45.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle45.SelectionForeColor = System.Drawing.Color.Black
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle45
        Me.DataGridViewTextBoxColumn4.HeaderText = "Distancia"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn4.Width = 50
        '
        'DataGridViewTextBoxColumn6
        '
        DataGridViewCellStyle47.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle47.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle47.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle47.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle47.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle47.SelectionForeColor = System.Drawing.Color.Black
        Me.DataGridViewTextBoxColumn6.DefaultCellStyle = DataGridViewCellStyle47
        Me.DataGridViewTextBoxColumn6.HeaderText = "Dif. X"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        Me.DataGridViewTextBoxColumn6.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn6.Width = 80
        '
        'DataGridViewTextBoxColumn7
        '
        DataGridViewCellStyle50.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle50.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle50.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle50.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle50.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle50.SelectionForeColor = System.Drawing.Color.Black
        Me.DataGridViewTextBoxColumn7.DefaultCellStyle = DataGridViewCellStyle50
        Me.DataGridViewTextBoxColumn7.HeaderText = "Dif. Y"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        Me.DataGridViewTextBoxColumn7.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn7.Width = 80
        '
        'Column11
        '
        DataGridViewCellStyle48.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle48.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle48.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle48.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle48.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle48.SelectionForeColor = System.Drawing.Color.Black
        Me.Column11.DefaultCellStyle = DataGridViewCellStyle48
        Me.Column11.HeaderText = "Estado"
        Me.Column11.Name = "Column11"
        Me.Column11.ReadOnly = True
        Me.Column11.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column11.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column11.Width = 80
        '
        'Column12
        '
        DataGridViewCellStyle49.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle49.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle49.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle49.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle49.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle49.SelectionForeColor = System.Drawing.Color.Black
        Me.Column12.DefaultCellStyle = DataGridViewCellStyle49
        Me.Column12.HeaderText = "Satélites"
        Me.Column12.Name = "Column12"
        Me.Column12.ReadOnly = True
        Me.Column12.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column12.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column12.Width = 50
        '
        'Column3
        '
        DataGridViewCellStyle51.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle51.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle51.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle51.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle51.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle51.SelectionForeColor = System.Drawing.Color.Black
        Me.Column3.DefaultCellStyle = DataGridViewCellStyle51
        Me.Column3.HeaderText = "Sup. vertido (%)"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column3.Width = 95
        '
        'Column4
        '
        DataGridViewCellStyle52.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle52.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle52.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle52.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle52.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle52.SelectionForeColor = System.Drawing.Color.Black
        Me.Column4.DefaultCellStyle = DataGridViewCellStyle52
        Me.Column4.HeaderText = "Carga Vertido"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column4.Width = 170
        '
        'Button_Salir
        '
        Me.Button_Salir.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Button_Salir.Location = New System.Drawing.Point(968, 443)
        Me.Button_Salir.Name = "Button_Salir"
        Me.Button_Salir.Size = New System.Drawing.Size(79, 22)
        Me.Button_Salir.TabIndex = 6
        Me.Button_Salir.Text = "Salir"
        Me.Button_Salir.UseVisualStyleBackColor = True
        '
        'Button_generarInforme
        '
        Me.Button_generarInforme.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Button_generarInforme.Location = New System.Drawing.Point(751, 443)
        Me.Button_generarInforme.Name = "Button_generarInforme"
        Me.Button_generarInforme.Size = New System.Drawing.Size(170, 22)
        Me.Button_generarInforme.TabIndex = 5
        Me.Button_generarInforme.Text = "Generar Informe"
        Me.Button_generarInforme.UseVisualStyleBackColor = True
        '
        'labInforme
        '
        Me.labInforme.BackColor = System.Drawing.Color.WhiteSmoke
        Me.labInforme.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.labInforme.Location = New System.Drawing.Point(312, 443)
        Me.labInforme.Name = "labInforme"
        Me.labInforme.Size = New System.Drawing.Size(395, 22)
        Me.labInforme.TabIndex = 4
        Me.labInforme.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'grupGeodesia
        '
        Me.grupGeodesia.Controls.Add(Me.txtDatum)
        Me.grupGeodesia.Controls.Add(Me.txtProyeccion)
        Me.grupGeodesia.Controls.Add(Me.txtPais)
        Me.grupGeodesia.Controls.Add(Me.lab3)
        Me.grupGeodesia.Controls.Add(Me.lab2)
        Me.grupGeodesia.Controls.Add(Me.lab1)
        Me.grupGeodesia.Location = New System.Drawing.Point(12, 12)
        Me.grupGeodesia.Name = "grupGeodesia"
        Me.grupGeodesia.Size = New System.Drawing.Size(411, 108)
        Me.grupGeodesia.TabIndex = 0
        Me.grupGeodesia.TabStop = False
        Me.grupGeodesia.Text = "Geodesia: "
        '
        'txtDatum
        '
        Me.txtDatum.Location = New System.Drawing.Point(132, 76)
        Me.txtDatum.Name = "txtDatum"
        Me.txtDatum.ReadOnly = True
        Me.txtDatum.Size = New System.Drawing.Size(248, 20)
        Me.txtDatum.TabIndex = 5
        Me.txtDatum.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtProyeccion
        '
        Me.txtProyeccion.Location = New System.Drawing.Point(132, 50)
        Me.txtProyeccion.Name = "txtProyeccion"
        Me.txtProyeccion.ReadOnly = True
        Me.txtProyeccion.Size = New System.Drawing.Size(248, 20)
        Me.txtProyeccion.TabIndex = 3
        Me.txtProyeccion.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtPais
        '
        Me.txtPais.Location = New System.Drawing.Point(132, 24)
        Me.txtPais.Name = "txtPais"
        Me.txtPais.ReadOnly = True
        Me.txtPais.Size = New System.Drawing.Size(248, 20)
        Me.txtPais.TabIndex = 1
        Me.txtPais.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lab3
        '
        Me.lab3.ForeColor = System.Drawing.Color.Black
        Me.lab3.Location = New System.Drawing.Point(18, 79)
        Me.lab3.Name = "lab3"
        Me.lab3.Size = New System.Drawing.Size(108, 13)
        Me.lab3.TabIndex = 4
        Me.lab3.Text = "Zona/Datum :"
        Me.lab3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lab2
        '
        Me.lab2.ForeColor = System.Drawing.Color.Black
        Me.lab2.Location = New System.Drawing.Point(18, 53)
        Me.lab2.Name = "lab2"
        Me.lab2.Size = New System.Drawing.Size(108, 17)
        Me.lab2.TabIndex = 2
        Me.lab2.Text = "Proyección :"
        Me.lab2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lab1
        '
        Me.lab1.ForeColor = System.Drawing.Color.Black
        Me.lab1.Location = New System.Drawing.Point(18, 27)
        Me.lab1.Name = "lab1"
        Me.lab1.Size = New System.Drawing.Size(108, 13)
        Me.lab1.TabIndex = 0
        Me.lab1.Text = "Región/País :"
        Me.lab1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Form_Informe
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1059, 477)
        Me.Controls.Add(Me.labInforme)
        Me.Controls.Add(Me.grupGeodesia)
        Me.Controls.Add(Me.Button_generarInforme)
        Me.Controls.Add(Me.Button_Salir)
        Me.Controls.Add(Me.grupVertidos)
        Me.Controls.Add(Me.grupDimensiones)
        Me.Controls.Add(Me.grupPosicionOrientacion)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_Informe"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "    Informe"
        Me.grupDimensiones.ResumeLayout(False)
        Me.grupDimensiones.PerformLayout()
        Me.grupPosicionOrientacion.ResumeLayout(False)
        Me.grupPosicionOrientacion.PerformLayout()
        Me.grupVertidos.ResumeLayout(False)
        Me.grupVertidos.PerformLayout()
        CType(Me.gridVertidos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grupGeodesia.ResumeLayout(False)
        Me.grupGeodesia.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grupDimensiones As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtAnchocelda As System.Windows.Forms.TextBox
    Friend WithEvents lab6 As System.Windows.Forms.Label
    Friend WithEvents txtLargocelda As System.Windows.Forms.TextBox
    Friend WithEvents lab7 As System.Windows.Forms.Label
    Friend WithEvents lab5 As System.Windows.Forms.Label
    Friend WithEvents grupPosicionOrientacion As System.Windows.Forms.GroupBox
    Friend WithEvents txtOrigenAcimut As System.Windows.Forms.TextBox
    Friend WithEvents lab10 As System.Windows.Forms.Label
    Friend WithEvents txtOrigenX As System.Windows.Forms.TextBox
    Friend WithEvents lab8 As System.Windows.Forms.Label
    Friend WithEvents txtOrigenY As System.Windows.Forms.TextBox
    Friend WithEvents lab9 As System.Windows.Forms.Label
    Friend WithEvents grupVertidos As System.Windows.Forms.GroupBox
    Friend WithEvents Button_Salir As System.Windows.Forms.Button
    Friend WithEvents txtNfilas As System.Windows.Forms.TextBox
    Friend WithEvents txtNcolumnas As System.Windows.Forms.TextBox
    Friend WithEvents gridVertidos As System.Windows.Forms.DataGridView
    Friend WithEvents Button_generarInforme As System.Windows.Forms.Button
    Friend WithEvents dialogoInforme As System.Windows.Forms.SaveFileDialog
    Friend WithEvents labInforme As System.Windows.Forms.Label
    Friend WithEvents grupGeodesia As System.Windows.Forms.GroupBox
    Friend WithEvents lab3 As System.Windows.Forms.Label
    Friend WithEvents lab2 As System.Windows.Forms.Label
    Friend WithEvents lab1 As System.Windows.Forms.Label
    Friend WithEvents txtPais As System.Windows.Forms.TextBox
    Friend WithEvents txtDatum As System.Windows.Forms.TextBox
    Friend WithEvents txtProyeccion As System.Windows.Forms.TextBox
    Friend WithEvents txtTotalCeldas As System.Windows.Forms.TextBox
    Friend WithEvents lab4 As System.Windows.Forms.Label
    Friend WithEvents txtCeldasconvertido As System.Windows.Forms.TextBox
    Friend WithEvents lab44 As System.Windows.Forms.Label
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
