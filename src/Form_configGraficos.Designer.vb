<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_configGraficos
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
        Me.grupOrientacion = New System.Windows.Forms.GroupBox()
        Me.optFija = New System.Windows.Forms.RadioButton()
        Me.txtValorFijo = New System.Windows.Forms.TextBox()
        Me.optAuto = New System.Windows.Forms.RadioButton()
        Me.panelModalidad = New System.Windows.Forms.Panel()
        Me.optMalla = New System.Windows.Forms.RadioButton()
        Me.optRumbo = New System.Windows.Forms.RadioButton()
        Me.lab1 = New System.Windows.Forms.Label()
        Me.numericMargen = New System.Windows.Forms.NumericUpDown()
        Me.grupColores = New System.Windows.Forms.GroupBox()
        Me.lab2 = New System.Windows.Forms.Label()
        Me.colFondo = New System.Windows.Forms.Button()
        Me.lab3 = New System.Windows.Forms.Label()
        Me.colRejilla = New System.Windows.Forms.Button()
        Me.grupRejilla = New System.Windows.Forms.GroupBox()
        Me.checkGrid = New System.Windows.Forms.CheckBox()
        Me.optLineas = New System.Windows.Forms.RadioButton()
        Me.numericLineas = New System.Windows.Forms.NumericUpDown()
        Me.optIntervalo = New System.Windows.Forms.RadioButton()
        Me.numericIntervalo = New System.Windows.Forms.NumericUpDown()
        Me.grupFondo1 = New System.Windows.Forms.GroupBox()
        Me.lab4 = New System.Windows.Forms.Label()
        Me.txtVisibilidad1 = New System.Windows.Forms.TextBox()
        Me.checkTexto1 = New System.Windows.Forms.CheckBox()
        Me.checkColor1 = New System.Windows.Forms.CheckBox()
        Me.colTrazo1 = New System.Windows.Forms.Button()
        Me.grupFondo2 = New System.Windows.Forms.GroupBox()
        Me.lab5 = New System.Windows.Forms.Label()
        Me.txtVisibilidad2 = New System.Windows.Forms.TextBox()
        Me.checkTexto2 = New System.Windows.Forms.CheckBox()
        Me.checkColor2 = New System.Windows.Forms.CheckBox()
        Me.colTrazo2 = New System.Windows.Forms.Button()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.Button_Aceptar = New System.Windows.Forms.Button()
        Me.Button_Cancelar = New System.Windows.Forms.Button()
        CType(Me.numericMargen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numericLineas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numericIntervalo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grupOrientacion.SuspendLayout()
        Me.panelModalidad.SuspendLayout()
        Me.grupColores.SuspendLayout()
        Me.grupRejilla.SuspendLayout()
        Me.grupFondo1.SuspendLayout()
        Me.grupFondo2.SuspendLayout()
        Me.SuspendLayout()
        'grupOrientacion
        Me.grupOrientacion.Controls.Add(Me.optFija)
        Me.grupOrientacion.Controls.Add(Me.txtValorFijo)
        Me.grupOrientacion.Controls.Add(Me.optAuto)
        Me.grupOrientacion.Controls.Add(Me.panelModalidad)
        Me.grupOrientacion.Controls.Add(Me.lab1)
        Me.grupOrientacion.Controls.Add(Me.numericMargen)
        Me.grupOrientacion.Location = New System.Drawing.Point(12, 12)
        Me.grupOrientacion.Name = "grupOrientacion"
        Me.grupOrientacion.Size = New System.Drawing.Size(260, 160)
        Me.grupOrientacion.TabIndex = 0
        Me.grupOrientacion.TabStop = False
        Me.grupOrientacion.Text = "Orientación"
        'optFija
        Me.optFija.Location = New System.Drawing.Point(15, 22)
        Me.optFija.Name = "optFija"
        Me.optFija.Size = New System.Drawing.Size(130, 17)
        Me.optFija.TabIndex = 0
        Me.optFija.AutoSize = True
        Me.optFija.Text = "Ángulo fijo (º):"
        'txtValorFijo
        Me.txtValorFijo.Location = New System.Drawing.Point(170, 20)
        Me.txtValorFijo.Name = "txtValorFijo"
        Me.txtValorFijo.Size = New System.Drawing.Size(70, 20)
        Me.txtValorFijo.TabIndex = 1
        'optAuto
        Me.optAuto.Location = New System.Drawing.Point(15, 48)
        Me.optAuto.Name = "optAuto"
        Me.optAuto.Size = New System.Drawing.Size(130, 17)
        Me.optAuto.TabIndex = 2
        Me.optAuto.AutoSize = True
        Me.optAuto.Text = "Automática"
        'panelModalidad
        Me.panelModalidad.Controls.Add(Me.optMalla)
        Me.panelModalidad.Controls.Add(Me.optRumbo)
        Me.panelModalidad.Location = New System.Drawing.Point(30, 68)
        Me.panelModalidad.Name = "panelModalidad"
        Me.panelModalidad.Size = New System.Drawing.Size(220, 52)
        Me.panelModalidad.TabIndex = 3
        'optMalla
        Me.optMalla.Location = New System.Drawing.Point(3, 4)
        Me.optMalla.Name = "optMalla"
        Me.optMalla.Size = New System.Drawing.Size(180, 17)
        Me.optMalla.TabIndex = 0
        Me.optMalla.AutoSize = True
        Me.optMalla.Text = "Según la cuadrícula"
        'optRumbo
        Me.optRumbo.Location = New System.Drawing.Point(3, 28)
        Me.optRumbo.Name = "optRumbo"
        Me.optRumbo.Size = New System.Drawing.Size(180, 17)
        Me.optRumbo.TabIndex = 1
        Me.optRumbo.AutoSize = True
        Me.optRumbo.Text = "Según el rumbo"
        'lab1
        Me.lab1.Location = New System.Drawing.Point(6, 126)
        Me.lab1.Name = "lab1"
        Me.lab1.Size = New System.Drawing.Size(158, 21)
        Me.lab1.TabIndex = 4
        Me.lab1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lab1.Text = "Margen (º):"
        'numericMargen
        Me.numericMargen.Location = New System.Drawing.Point(170, 126)
        Me.numericMargen.Name = "numericMargen"
        Me.numericMargen.Size = New System.Drawing.Size(70, 20)
        Me.numericMargen.TabIndex = 5
        Me.numericMargen.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        'grupColores
        Me.grupColores.Controls.Add(Me.lab2)
        Me.grupColores.Controls.Add(Me.colFondo)
        Me.grupColores.Controls.Add(Me.lab3)
        Me.grupColores.Controls.Add(Me.colRejilla)
        Me.grupColores.Location = New System.Drawing.Point(12, 178)
        Me.grupColores.Name = "grupColores"
        Me.grupColores.Size = New System.Drawing.Size(260, 80)
        Me.grupColores.TabIndex = 1
        Me.grupColores.TabStop = False
        Me.grupColores.Text = "Colores"
        'lab2
        Me.lab2.Location = New System.Drawing.Point(6, 22)
        Me.lab2.Name = "lab2"
        Me.lab2.Size = New System.Drawing.Size(158, 21)
        Me.lab2.TabIndex = 0
        Me.lab2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lab2.Text = "Fondo:"
        'colFondo
        Me.colFondo.Location = New System.Drawing.Point(170, 26)
        Me.colFondo.Name = "colFondo"
        Me.colFondo.Size = New System.Drawing.Size(47, 12)
        Me.colFondo.TabIndex = 1
        Me.colFondo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        'lab3
        Me.lab3.Location = New System.Drawing.Point(6, 48)
        Me.lab3.Name = "lab3"
        Me.lab3.Size = New System.Drawing.Size(158, 21)
        Me.lab3.TabIndex = 2
        Me.lab3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lab3.Text = "Rejilla:"
        'colRejilla
        Me.colRejilla.Location = New System.Drawing.Point(170, 52)
        Me.colRejilla.Name = "colRejilla"
        Me.colRejilla.Size = New System.Drawing.Size(47, 12)
        Me.colRejilla.TabIndex = 3
        Me.colRejilla.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        'grupRejilla
        Me.grupRejilla.Controls.Add(Me.checkGrid)
        Me.grupRejilla.Controls.Add(Me.optLineas)
        Me.grupRejilla.Controls.Add(Me.numericLineas)
        Me.grupRejilla.Controls.Add(Me.optIntervalo)
        Me.grupRejilla.Controls.Add(Me.numericIntervalo)
        Me.grupRejilla.Location = New System.Drawing.Point(12, 264)
        Me.grupRejilla.Name = "grupRejilla"
        Me.grupRejilla.Size = New System.Drawing.Size(260, 100)
        Me.grupRejilla.TabIndex = 2
        Me.grupRejilla.TabStop = False
        Me.grupRejilla.Text = "Rejilla de referencia"
        'checkGrid
        Me.checkGrid.Location = New System.Drawing.Point(15, 20)
        Me.checkGrid.Name = "checkGrid"
        Me.checkGrid.Size = New System.Drawing.Size(180, 17)
        Me.checkGrid.TabIndex = 0
        Me.checkGrid.AutoSize = True
        Me.checkGrid.Text = "Mostrar rejilla"
        'optLineas
        Me.optLineas.Location = New System.Drawing.Point(15, 45)
        Me.optLineas.Name = "optLineas"
        Me.optLineas.Size = New System.Drawing.Size(150, 17)
        Me.optLineas.TabIndex = 1
        Me.optLineas.AutoSize = True
        Me.optLineas.Text = "Número de líneas:"
        'numericLineas
        Me.numericLineas.Location = New System.Drawing.Point(170, 43)
        Me.numericLineas.Name = "numericLineas"
        Me.numericLineas.Size = New System.Drawing.Size(70, 20)
        Me.numericLineas.TabIndex = 2
        Me.numericLineas.Maximum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.numericLineas.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        'optIntervalo
        Me.optIntervalo.Location = New System.Drawing.Point(15, 71)
        Me.optIntervalo.Name = "optIntervalo"
        Me.optIntervalo.Size = New System.Drawing.Size(150, 17)
        Me.optIntervalo.TabIndex = 3
        Me.optIntervalo.AutoSize = True
        Me.optIntervalo.Text = "Intervalo (m):"
        'numericIntervalo
        Me.numericIntervalo.Location = New System.Drawing.Point(170, 69)
        Me.numericIntervalo.Name = "numericIntervalo"
        Me.numericIntervalo.Size = New System.Drawing.Size(70, 20)
        Me.numericIntervalo.TabIndex = 4
        Me.numericIntervalo.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.numericIntervalo.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        'grupFondo1
        Me.grupFondo1.Controls.Add(Me.lab4)
        Me.grupFondo1.Controls.Add(Me.txtVisibilidad1)
        Me.grupFondo1.Controls.Add(Me.checkTexto1)
        Me.grupFondo1.Controls.Add(Me.checkColor1)
        Me.grupFondo1.Controls.Add(Me.colTrazo1)
        Me.grupFondo1.Location = New System.Drawing.Point(284, 12)
        Me.grupFondo1.Name = "grupFondo1"
        Me.grupFondo1.Size = New System.Drawing.Size(260, 110)
        Me.grupFondo1.TabIndex = 3
        Me.grupFondo1.TabStop = False
        Me.grupFondo1.Text = "Fondo 1"
        'lab4
        Me.lab4.Location = New System.Drawing.Point(6, 20)
        Me.lab4.Name = "lab4"
        Me.lab4.Size = New System.Drawing.Size(158, 21)
        Me.lab4.TabIndex = 0
        Me.lab4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lab4.Text = "Visibilidad (0-255):"
        'txtVisibilidad1
        Me.txtVisibilidad1.Location = New System.Drawing.Point(170, 20)
        Me.txtVisibilidad1.Name = "txtVisibilidad1"
        Me.txtVisibilidad1.Size = New System.Drawing.Size(70, 20)
        Me.txtVisibilidad1.TabIndex = 1
        'checkTexto1
        Me.checkTexto1.Location = New System.Drawing.Point(15, 48)
        Me.checkTexto1.Name = "checkTexto1"
        Me.checkTexto1.Size = New System.Drawing.Size(180, 17)
        Me.checkTexto1.TabIndex = 2
        Me.checkTexto1.AutoSize = True
        Me.checkTexto1.Text = "Ver textos"
        'checkColor1
        Me.checkColor1.Location = New System.Drawing.Point(15, 74)
        Me.checkColor1.Name = "checkColor1"
        Me.checkColor1.Size = New System.Drawing.Size(150, 17)
        Me.checkColor1.TabIndex = 3
        Me.checkColor1.AutoSize = True
        Me.checkColor1.Text = "Un color para todas las capas"
        'colTrazo1
        Me.colTrazo1.Location = New System.Drawing.Point(193, 77)
        Me.colTrazo1.Name = "colTrazo1"
        Me.colTrazo1.Size = New System.Drawing.Size(47, 12)
        Me.colTrazo1.TabIndex = 4
        Me.colTrazo1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        'grupFondo2
        Me.grupFondo2.Controls.Add(Me.lab5)
        Me.grupFondo2.Controls.Add(Me.txtVisibilidad2)
        Me.grupFondo2.Controls.Add(Me.checkTexto2)
        Me.grupFondo2.Controls.Add(Me.checkColor2)
        Me.grupFondo2.Controls.Add(Me.colTrazo2)
        Me.grupFondo2.Location = New System.Drawing.Point(284, 128)
        Me.grupFondo2.Name = "grupFondo2"
        Me.grupFondo2.Size = New System.Drawing.Size(260, 110)
        Me.grupFondo2.TabIndex = 4
        Me.grupFondo2.TabStop = False
        Me.grupFondo2.Text = "Fondo 2"
        'lab5
        Me.lab5.Location = New System.Drawing.Point(6, 20)
        Me.lab5.Name = "lab5"
        Me.lab5.Size = New System.Drawing.Size(158, 21)
        Me.lab5.TabIndex = 0
        Me.lab5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lab5.Text = "Visibilidad (0-255):"
        'txtVisibilidad2
        Me.txtVisibilidad2.Location = New System.Drawing.Point(170, 20)
        Me.txtVisibilidad2.Name = "txtVisibilidad2"
        Me.txtVisibilidad2.Size = New System.Drawing.Size(70, 20)
        Me.txtVisibilidad2.TabIndex = 1
        'checkTexto2
        Me.checkTexto2.Location = New System.Drawing.Point(15, 48)
        Me.checkTexto2.Name = "checkTexto2"
        Me.checkTexto2.Size = New System.Drawing.Size(180, 17)
        Me.checkTexto2.TabIndex = 2
        Me.checkTexto2.AutoSize = True
        Me.checkTexto2.Text = "Ver textos"
        'checkColor2
        Me.checkColor2.Location = New System.Drawing.Point(15, 74)
        Me.checkColor2.Name = "checkColor2"
        Me.checkColor2.Size = New System.Drawing.Size(150, 17)
        Me.checkColor2.TabIndex = 3
        Me.checkColor2.AutoSize = True
        Me.checkColor2.Text = "Un color para todas las capas"
        'colTrazo2
        Me.colTrazo2.Location = New System.Drawing.Point(193, 77)
        Me.colTrazo2.Name = "colTrazo2"
        Me.colTrazo2.Size = New System.Drawing.Size(47, 12)
        Me.colTrazo2.TabIndex = 4
        Me.colTrazo2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        'ColorDialog1
        'Button_Aceptar
        Me.Button_Aceptar.Location = New System.Drawing.Point(384, 342)
        Me.Button_Aceptar.Name = "Button_Aceptar"
        Me.Button_Aceptar.Size = New System.Drawing.Size(79, 22)
        Me.Button_Aceptar.TabIndex = 5
        Me.Button_Aceptar.Text = "Aceptar"
        'Button_Cancelar
        Me.Button_Cancelar.Location = New System.Drawing.Point(469, 342)
        Me.Button_Cancelar.Name = "Button_Cancelar"
        Me.Button_Cancelar.Size = New System.Drawing.Size(75, 22)
        Me.Button_Cancelar.TabIndex = 6
        Me.Button_Cancelar.Text = "Cancelar"
        'Form_configGraficos
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(556, 400)
        Me.ControlBox = False
        Me.Controls.Add(Me.grupOrientacion)
        Me.Controls.Add(Me.grupColores)
        Me.Controls.Add(Me.grupRejilla)
        Me.Controls.Add(Me.grupFondo1)
        Me.Controls.Add(Me.grupFondo2)
        Me.Controls.Add(Me.Button_Aceptar)
        Me.Controls.Add(Me.Button_Cancelar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_configGraficos"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "    Gráficos"
        CType(Me.numericMargen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numericLineas, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numericIntervalo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grupFondo2.ResumeLayout(False)
        Me.grupFondo2.PerformLayout()
        Me.grupFondo1.ResumeLayout(False)
        Me.grupFondo1.PerformLayout()
        Me.grupRejilla.ResumeLayout(False)
        Me.grupRejilla.PerformLayout()
        Me.grupColores.ResumeLayout(False)
        Me.grupColores.PerformLayout()
        Me.panelModalidad.ResumeLayout(False)
        Me.panelModalidad.PerformLayout()
        Me.grupOrientacion.ResumeLayout(False)
        Me.grupOrientacion.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grupOrientacion As System.Windows.Forms.GroupBox
    Friend WithEvents optFija As System.Windows.Forms.RadioButton
    Friend WithEvents txtValorFijo As System.Windows.Forms.TextBox
    Friend WithEvents optAuto As System.Windows.Forms.RadioButton
    Friend WithEvents panelModalidad As System.Windows.Forms.Panel
    Friend WithEvents optMalla As System.Windows.Forms.RadioButton
    Friend WithEvents optRumbo As System.Windows.Forms.RadioButton
    Friend WithEvents lab1 As System.Windows.Forms.Label
    Friend WithEvents numericMargen As System.Windows.Forms.NumericUpDown
    Friend WithEvents grupColores As System.Windows.Forms.GroupBox
    Friend WithEvents lab2 As System.Windows.Forms.Label
    Friend WithEvents colFondo As System.Windows.Forms.Button
    Friend WithEvents lab3 As System.Windows.Forms.Label
    Friend WithEvents colRejilla As System.Windows.Forms.Button
    Friend WithEvents grupRejilla As System.Windows.Forms.GroupBox
    Friend WithEvents checkGrid As System.Windows.Forms.CheckBox
    Friend WithEvents optLineas As System.Windows.Forms.RadioButton
    Friend WithEvents numericLineas As System.Windows.Forms.NumericUpDown
    Friend WithEvents optIntervalo As System.Windows.Forms.RadioButton
    Friend WithEvents numericIntervalo As System.Windows.Forms.NumericUpDown
    Friend WithEvents grupFondo1 As System.Windows.Forms.GroupBox
    Friend WithEvents lab4 As System.Windows.Forms.Label
    Friend WithEvents txtVisibilidad1 As System.Windows.Forms.TextBox
    Friend WithEvents checkTexto1 As System.Windows.Forms.CheckBox
    Friend WithEvents checkColor1 As System.Windows.Forms.CheckBox
    Friend WithEvents colTrazo1 As System.Windows.Forms.Button
    Friend WithEvents grupFondo2 As System.Windows.Forms.GroupBox
    Friend WithEvents lab5 As System.Windows.Forms.Label
    Friend WithEvents txtVisibilidad2 As System.Windows.Forms.TextBox
    Friend WithEvents checkTexto2 As System.Windows.Forms.CheckBox
    Friend WithEvents checkColor2 As System.Windows.Forms.CheckBox
    Friend WithEvents colTrazo2 As System.Windows.Forms.Button
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents Button_Aceptar As System.Windows.Forms.Button
    Friend WithEvents Button_Cancelar As System.Windows.Forms.Button
End Class
