<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_configComunicaciones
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
        Me.grupGPS1 = New System.Windows.Forms.GroupBox()
        Me.optTCP1 = New System.Windows.Forms.RadioButton()
        Me.optSerie1 = New System.Windows.Forms.RadioButton()
        Me.lab5 = New System.Windows.Forms.Label()
        Me.comboModo1 = New System.Windows.Forms.ComboBox()
        Me.lab1 = New System.Windows.Forms.Label()
        Me.txtIP1 = New System.Windows.Forms.TextBox()
        Me.lab2 = New System.Windows.Forms.Label()
        Me.txtPuertoTCP1 = New System.Windows.Forms.TextBox()
        Me.lab3 = New System.Windows.Forms.Label()
        Me.comboPuertoSerie1 = New System.Windows.Forms.ComboBox()
        Me.lab4 = New System.Windows.Forms.Label()
        Me.comboBaudios1 = New System.Windows.Forms.ComboBox()
        Me.grupGPS2 = New System.Windows.Forms.GroupBox()
        Me.optTCP2 = New System.Windows.Forms.RadioButton()
        Me.optSerie2 = New System.Windows.Forms.RadioButton()
        Me.lab10 = New System.Windows.Forms.Label()
        Me.comboModo2 = New System.Windows.Forms.ComboBox()
        Me.lab6 = New System.Windows.Forms.Label()
        Me.txtIP2 = New System.Windows.Forms.TextBox()
        Me.lab7 = New System.Windows.Forms.Label()
        Me.txtPuertoTCP2 = New System.Windows.Forms.TextBox()
        Me.lab8 = New System.Windows.Forms.Label()
        Me.comboPuertoSerie2 = New System.Windows.Forms.ComboBox()
        Me.lab9 = New System.Windows.Forms.Label()
        Me.comboBaudios2 = New System.Windows.Forms.ComboBox()
        Me.Button_Aceptar = New System.Windows.Forms.Button()
        Me.Button_Cancelar = New System.Windows.Forms.Button()
        Me.grupGPS1.SuspendLayout()
        Me.grupGPS2.SuspendLayout()
        Me.SuspendLayout()
        'grupGPS1
        Me.grupGPS1.Controls.Add(Me.optTCP1)
        Me.grupGPS1.Controls.Add(Me.optSerie1)
        Me.grupGPS1.Controls.Add(Me.lab5)
        Me.grupGPS1.Controls.Add(Me.comboModo1)
        Me.grupGPS1.Controls.Add(Me.lab1)
        Me.grupGPS1.Controls.Add(Me.txtIP1)
        Me.grupGPS1.Controls.Add(Me.lab2)
        Me.grupGPS1.Controls.Add(Me.txtPuertoTCP1)
        Me.grupGPS1.Controls.Add(Me.lab3)
        Me.grupGPS1.Controls.Add(Me.comboPuertoSerie1)
        Me.grupGPS1.Controls.Add(Me.lab4)
        Me.grupGPS1.Controls.Add(Me.comboBaudios1)
        Me.grupGPS1.Location = New System.Drawing.Point(12, 12)
        Me.grupGPS1.Name = "grupGPS1"
        Me.grupGPS1.Size = New System.Drawing.Size(476, 114)
        Me.grupGPS1.TabIndex = 0
        Me.grupGPS1.TabStop = False
        Me.grupGPS1.Text = "GPS 1"
        'optTCP1
        Me.optTCP1.Location = New System.Drawing.Point(15, 20)
        Me.optTCP1.Name = "optTCP1"
        Me.optTCP1.Size = New System.Drawing.Size(90, 20)
        Me.optTCP1.TabIndex = 0
        Me.optTCP1.AutoSize = True
        Me.optTCP1.Text = "TCP/IP"
        'optSerie1
        Me.optSerie1.Location = New System.Drawing.Point(110, 20)
        Me.optSerie1.Name = "optSerie1"
        Me.optSerie1.Size = New System.Drawing.Size(100, 20)
        Me.optSerie1.TabIndex = 1
        Me.optSerie1.AutoSize = True
        Me.optSerie1.Text = "Puerto serie"
        'lab5
        Me.lab5.Location = New System.Drawing.Point(215, 20)
        Me.lab5.Name = "lab5"
        Me.lab5.Size = New System.Drawing.Size(110, 21)
        Me.lab5.TabIndex = 2
        Me.lab5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lab5.Text = "Modo mínimo:"
        'comboModo1
        Me.comboModo1.Location = New System.Drawing.Point(330, 20)
        Me.comboModo1.Name = "comboModo1"
        Me.comboModo1.Size = New System.Drawing.Size(130, 21)
        Me.comboModo1.TabIndex = 3
        Me.comboModo1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        'lab1
        Me.lab1.Location = New System.Drawing.Point(6, 50)
        Me.lab1.Name = "lab1"
        Me.lab1.Size = New System.Drawing.Size(80, 21)
        Me.lab1.TabIndex = 4
        Me.lab1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lab1.Text = "IP:"
        'txtIP1
        Me.txtIP1.Location = New System.Drawing.Point(90, 50)
        Me.txtIP1.Name = "txtIP1"
        Me.txtIP1.Size = New System.Drawing.Size(120, 20)
        Me.txtIP1.TabIndex = 5
        'lab2
        Me.lab2.Location = New System.Drawing.Point(215, 50)
        Me.lab2.Name = "lab2"
        Me.lab2.Size = New System.Drawing.Size(110, 21)
        Me.lab2.TabIndex = 6
        Me.lab2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lab2.Text = "Puerto TCP:"
        'txtPuertoTCP1
        Me.txtPuertoTCP1.Location = New System.Drawing.Point(330, 50)
        Me.txtPuertoTCP1.Name = "txtPuertoTCP1"
        Me.txtPuertoTCP1.Size = New System.Drawing.Size(70, 20)
        Me.txtPuertoTCP1.TabIndex = 7
        'lab3
        Me.lab3.Location = New System.Drawing.Point(6, 80)
        Me.lab3.Name = "lab3"
        Me.lab3.Size = New System.Drawing.Size(80, 21)
        Me.lab3.TabIndex = 8
        Me.lab3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lab3.Text = "Puerto serie:"
        'comboPuertoSerie1
        Me.comboPuertoSerie1.Location = New System.Drawing.Point(90, 80)
        Me.comboPuertoSerie1.Name = "comboPuertoSerie1"
        Me.comboPuertoSerie1.Size = New System.Drawing.Size(120, 21)
        Me.comboPuertoSerie1.TabIndex = 9
        Me.comboPuertoSerie1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        'lab4
        Me.lab4.Location = New System.Drawing.Point(215, 80)
        Me.lab4.Name = "lab4"
        Me.lab4.Size = New System.Drawing.Size(110, 21)
        Me.lab4.TabIndex = 10
        Me.lab4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lab4.Text = "Baudios:"
        'comboBaudios1
        Me.comboBaudios1.Location = New System.Drawing.Point(330, 80)
        Me.comboBaudios1.Name = "comboBaudios1"
        Me.comboBaudios1.Size = New System.Drawing.Size(90, 21)
        Me.comboBaudios1.TabIndex = 11
        Me.comboBaudios1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        'grupGPS2
        Me.grupGPS2.Controls.Add(Me.optTCP2)
        Me.grupGPS2.Controls.Add(Me.optSerie2)
        Me.grupGPS2.Controls.Add(Me.lab10)
        Me.grupGPS2.Controls.Add(Me.comboModo2)
        Me.grupGPS2.Controls.Add(Me.lab6)
        Me.grupGPS2.Controls.Add(Me.txtIP2)
        Me.grupGPS2.Controls.Add(Me.lab7)
        Me.grupGPS2.Controls.Add(Me.txtPuertoTCP2)
        Me.grupGPS2.Controls.Add(Me.lab8)
        Me.grupGPS2.Controls.Add(Me.comboPuertoSerie2)
        Me.grupGPS2.Controls.Add(Me.lab9)
        Me.grupGPS2.Controls.Add(Me.comboBaudios2)
        Me.grupGPS2.Location = New System.Drawing.Point(12, 132)
        Me.grupGPS2.Name = "grupGPS2"
        Me.grupGPS2.Size = New System.Drawing.Size(476, 114)
        Me.grupGPS2.TabIndex = 1
        Me.grupGPS2.TabStop = False
        Me.grupGPS2.Text = "GPS 2"
        'optTCP2
        Me.optTCP2.Location = New System.Drawing.Point(15, 20)
        Me.optTCP2.Name = "optTCP2"
        Me.optTCP2.Size = New System.Drawing.Size(90, 20)
        Me.optTCP2.TabIndex = 0
        Me.optTCP2.AutoSize = True
        Me.optTCP2.Text = "TCP/IP"
        'optSerie2
        Me.optSerie2.Location = New System.Drawing.Point(110, 20)
        Me.optSerie2.Name = "optSerie2"
        Me.optSerie2.Size = New System.Drawing.Size(100, 20)
        Me.optSerie2.TabIndex = 1
        Me.optSerie2.AutoSize = True
        Me.optSerie2.Text = "Puerto serie"
        'lab10
        Me.lab10.Location = New System.Drawing.Point(215, 20)
        Me.lab10.Name = "lab10"
        Me.lab10.Size = New System.Drawing.Size(110, 21)
        Me.lab10.TabIndex = 2
        Me.lab10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lab10.Text = "Modo mínimo:"
        'comboModo2
        Me.comboModo2.Location = New System.Drawing.Point(330, 20)
        Me.comboModo2.Name = "comboModo2"
        Me.comboModo2.Size = New System.Drawing.Size(130, 21)
        Me.comboModo2.TabIndex = 3
        Me.comboModo2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        'lab6
        Me.lab6.Location = New System.Drawing.Point(6, 50)
        Me.lab6.Name = "lab6"
        Me.lab6.Size = New System.Drawing.Size(80, 21)
        Me.lab6.TabIndex = 4
        Me.lab6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lab6.Text = "IP:"
        'txtIP2
        Me.txtIP2.Location = New System.Drawing.Point(90, 50)
        Me.txtIP2.Name = "txtIP2"
        Me.txtIP2.Size = New System.Drawing.Size(120, 20)
        Me.txtIP2.TabIndex = 5
        'lab7
        Me.lab7.Location = New System.Drawing.Point(215, 50)
        Me.lab7.Name = "lab7"
        Me.lab7.Size = New System.Drawing.Size(110, 21)
        Me.lab7.TabIndex = 6
        Me.lab7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lab7.Text = "Puerto TCP:"
        'txtPuertoTCP2
        Me.txtPuertoTCP2.Location = New System.Drawing.Point(330, 50)
        Me.txtPuertoTCP2.Name = "txtPuertoTCP2"
        Me.txtPuertoTCP2.Size = New System.Drawing.Size(70, 20)
        Me.txtPuertoTCP2.TabIndex = 7
        'lab8
        Me.lab8.Location = New System.Drawing.Point(6, 80)
        Me.lab8.Name = "lab8"
        Me.lab8.Size = New System.Drawing.Size(80, 21)
        Me.lab8.TabIndex = 8
        Me.lab8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lab8.Text = "Puerto serie:"
        'comboPuertoSerie2
        Me.comboPuertoSerie2.Location = New System.Drawing.Point(90, 80)
        Me.comboPuertoSerie2.Name = "comboPuertoSerie2"
        Me.comboPuertoSerie2.Size = New System.Drawing.Size(120, 21)
        Me.comboPuertoSerie2.TabIndex = 9
        Me.comboPuertoSerie2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        'lab9
        Me.lab9.Location = New System.Drawing.Point(215, 80)
        Me.lab9.Name = "lab9"
        Me.lab9.Size = New System.Drawing.Size(110, 21)
        Me.lab9.TabIndex = 10
        Me.lab9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lab9.Text = "Baudios:"
        'comboBaudios2
        Me.comboBaudios2.Location = New System.Drawing.Point(330, 80)
        Me.comboBaudios2.Name = "comboBaudios2"
        Me.comboBaudios2.Size = New System.Drawing.Size(90, 21)
        Me.comboBaudios2.TabIndex = 11
        Me.comboBaudios2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        'Button_Aceptar
        Me.Button_Aceptar.Location = New System.Drawing.Point(328, 254)
        Me.Button_Aceptar.Name = "Button_Aceptar"
        Me.Button_Aceptar.Size = New System.Drawing.Size(79, 22)
        Me.Button_Aceptar.TabIndex = 2
        Me.Button_Aceptar.Text = "Aceptar"
        'Button_Cancelar
        Me.Button_Cancelar.Location = New System.Drawing.Point(413, 254)
        Me.Button_Cancelar.Name = "Button_Cancelar"
        Me.Button_Cancelar.Size = New System.Drawing.Size(75, 22)
        Me.Button_Cancelar.TabIndex = 3
        Me.Button_Cancelar.Text = "Cancelar"
        'Form_configComunicaciones
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(500, 306)
        Me.ControlBox = False
        Me.Controls.Add(Me.grupGPS1)
        Me.Controls.Add(Me.grupGPS2)
        Me.Controls.Add(Me.Button_Aceptar)
        Me.Controls.Add(Me.Button_Cancelar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_configComunicaciones"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "    Comunicaciones"
        Me.grupGPS2.ResumeLayout(False)
        Me.grupGPS2.PerformLayout()
        Me.grupGPS1.ResumeLayout(False)
        Me.grupGPS1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grupGPS1 As System.Windows.Forms.GroupBox
    Friend WithEvents optTCP1 As System.Windows.Forms.RadioButton
    Friend WithEvents optSerie1 As System.Windows.Forms.RadioButton
    Friend WithEvents lab5 As System.Windows.Forms.Label
    Friend WithEvents comboModo1 As System.Windows.Forms.ComboBox
    Friend WithEvents lab1 As System.Windows.Forms.Label
    Friend WithEvents txtIP1 As System.Windows.Forms.TextBox
    Friend WithEvents lab2 As System.Windows.Forms.Label
    Friend WithEvents txtPuertoTCP1 As System.Windows.Forms.TextBox
    Friend WithEvents lab3 As System.Windows.Forms.Label
    Friend WithEvents comboPuertoSerie1 As System.Windows.Forms.ComboBox
    Friend WithEvents lab4 As System.Windows.Forms.Label
    Friend WithEvents comboBaudios1 As System.Windows.Forms.ComboBox
    Friend WithEvents grupGPS2 As System.Windows.Forms.GroupBox
    Friend WithEvents optTCP2 As System.Windows.Forms.RadioButton
    Friend WithEvents optSerie2 As System.Windows.Forms.RadioButton
    Friend WithEvents lab10 As System.Windows.Forms.Label
    Friend WithEvents comboModo2 As System.Windows.Forms.ComboBox
    Friend WithEvents lab6 As System.Windows.Forms.Label
    Friend WithEvents txtIP2 As System.Windows.Forms.TextBox
    Friend WithEvents lab7 As System.Windows.Forms.Label
    Friend WithEvents txtPuertoTCP2 As System.Windows.Forms.TextBox
    Friend WithEvents lab8 As System.Windows.Forms.Label
    Friend WithEvents comboPuertoSerie2 As System.Windows.Forms.ComboBox
    Friend WithEvents lab9 As System.Windows.Forms.Label
    Friend WithEvents comboBaudios2 As System.Windows.Forms.ComboBox
    Friend WithEvents Button_Aceptar As System.Windows.Forms.Button
    Friend WithEvents Button_Cancelar As System.Windows.Forms.Button
End Class
