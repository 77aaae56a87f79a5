<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_configGeodesia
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
        Me.grup1 = New System.Windows.Forms.GroupBox()
        Me.lab1 = New System.Windows.Forms.Label()
        Me.comboPais = New System.Windows.Forms.ComboBox()
        Me.lab2 = New System.Windows.Forms.Label()
        Me.comboProyeccion = New System.Windows.Forms.ComboBox()
        Me.lab3 = New System.Windows.Forms.Label()
        Me.comboDatum = New System.Windows.Forms.ComboBox()
        Me.grup2 = New System.Windows.Forms.GroupBox()
        Me.lab4 = New System.Windows.Forms.Label()
        Me.comboGeoide = New System.Windows.Forms.ComboBox()
        Me.CheckDifConstante = New System.Windows.Forms.CheckBox()
        Me.txtDifConstante = New System.Windows.Forms.TextBox()
        Me.Button_Aceptar = New System.Windows.Forms.Button()
        Me.Button_Cancelar = New System.Windows.Forms.Button()
        Me.grup1.SuspendLayout()
        Me.grup2.SuspendLayout()
        Me.SuspendLayout()
        '
        'grup1
        '
        Me.grup1.Controls.Add(Me.comboDatum)
        Me.grup1.Controls.Add(Me.lab3)
        Me.grup1.Controls.Add(Me.comboProyeccion)
        Me.grup1.Controls.Add(Me.lab2)
        Me.grup1.Controls.Add(Me.comboPais)
        Me.grup1.Controls.Add(Me.lab1)
        Me.grup1.Location = New System.Drawing.Point(12, 12)
        Me.grup1.Name = "grup1"
        Me.grup1.Size = New System.Drawing.Size(350, 110)
        Me.grup1.TabIndex = 0
        Me.grup1.TabStop = False
        Me.grup1.Text = " Sistema de proyección: "
        '
        'lab1
        '
        Me.lab1.AutoSize = True
        Me.lab1.Location = New System.Drawing.Point(15, 24)
        Me.lab1.Name = "lab1"
        Me.lab1.Size = New System.Drawing.Size(90, 13)
        Me.lab1.Text = "País:"
        '
        'comboPais
        '
        Me.comboPais.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboPais.FormattingEnabled = True
        Me.comboPais.Location = New System.Drawing.Point(115, 21)
        Me.comboPais.Name = "comboPais"
        Me.comboPais.Size = New System.Drawing.Size(220, 21)
        Me.comboPais.TabIndex = 0
        '
        'lab2
        '
        Me.lab2.AutoSize = True
        Me.lab2.Location = New System.Drawing.Point(15, 51)
        Me.lab2.Name = "lab2"
        Me.lab2.Size = New System.Drawing.Size(90, 13)
        Me.lab2.Text = "Proyección:"
        '
        'comboProyeccion
        '
        Me.comboProyeccion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboProyeccion.FormattingEnabled = True
        Me.comboProyeccion.Location = New System.Drawing.Point(115, 48)
        Me.comboProyeccion.Name = "comboProyeccion"
        Me.comboProyeccion.Size = New System.Drawing.Size(220, 21)
        Me.comboProyeccion.TabIndex = 1
        '
        'lab3
        '
        Me.lab3.AutoSize = True
        Me.lab3.Location = New System.Drawing.Point(15, 78)
        Me.lab3.Name = "lab3"
        Me.lab3.Size = New System.Drawing.Size(90, 13)
        Me.lab3.Text = "Datum:"
        '
        'comboDatum
        '
        Me.comboDatum.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboDatum.FormattingEnabled = True
        Me.comboDatum.Location = New System.Drawing.Point(115, 75)
        Me.comboDatum.Name = "comboDatum"
        Me.comboDatum.Size = New System.Drawing.Size(220, 21)
        Me.comboDatum.TabIndex = 2
        '
        'grup2
        '
        Me.grup2.Controls.Add(Me.txtDifConstante)
        Me.grup2.Controls.Add(Me.CheckDifConstante)
        Me.grup2.Controls.Add(Me.comboGeoide)
        Me.grup2.Controls.Add(Me.lab4)
        Me.grup2.Location = New System.Drawing.Point(12, 130)
        Me.grup2.Name = "grup2"
        Me.grup2.Size = New System.Drawing.Size(350, 80)
        Me.grup2.TabIndex = 1
        Me.grup2.TabStop = False
        Me.grup2.Text = " Altitudes: "
        '
        'lab4
        '
        Me.lab4.AutoSize = True
        Me.lab4.Location = New System.Drawing.Point(15, 24)
        Me.lab4.Name = "lab4"
        Me.lab4.Size = New System.Drawing.Size(90, 13)
        Me.lab4.Text = "Geoide:"
        '
        'comboGeoide
        '
        Me.comboGeoide.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboGeoide.FormattingEnabled = True
        Me.comboGeoide.Location = New System.Drawing.Point(115, 21)
        Me.comboGeoide.Name = "comboGeoide"
        Me.comboGeoide.Size = New System.Drawing.Size(220, 21)
        Me.comboGeoide.TabIndex = 0
        '
        'CheckDifConstante
        '
        Me.CheckDifConstante.AutoSize = True
        Me.CheckDifConstante.Location = New System.Drawing.Point(18, 51)
        Me.CheckDifConstante.Name = "CheckDifConstante"
        Me.CheckDifConstante.Size = New System.Drawing.Size(150, 17)
        Me.CheckDifConstante.TabIndex = 1
        Me.CheckDifConstante.Text = "Diferencia constante (m):"
        Me.CheckDifConstante.UseVisualStyleBackColor = True
        '
        'txtDifConstante
        '
        Me.txtDifConstante.Location = New System.Drawing.Point(235, 49)
        Me.txtDifConstante.Name = "txtDifConstante"
        Me.txtDifConstante.Size = New System.Drawing.Size(100, 20)
        Me.txtDifConstante.TabIndex = 2
        Me.txtDifConstante.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Button_Aceptar
        '
        Me.Button_Aceptar.Location = New System.Drawing.Point(198, 222)
        Me.Button_Aceptar.Name = "Button_Aceptar"
        Me.Button_Aceptar.Size = New System.Drawing.Size(79, 22)
        Me.Button_Aceptar.TabIndex = 2
        Me.Button_Aceptar.Text = "Aceptar"
        Me.Button_Aceptar.UseVisualStyleBackColor = True
        '
        'Button_Cancelar
        '
        Me.Button_Cancelar.Location = New System.Drawing.Point(283, 222)
        Me.Button_Cancelar.Name = "Button_Cancelar"
        Me.Button_Cancelar.Size = New System.Drawing.Size(79, 22)
        Me.Button_Cancelar.TabIndex = 3
        Me.Button_Cancelar.Text = "Cancelar"
        Me.Button_Cancelar.UseVisualStyleBackColor = True
        '
        'Form_configGeodesia
        '
        Me.AcceptButton = Me.Button_Aceptar
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.Button_Cancelar
        Me.ClientSize = New System.Drawing.Size(374, 266)
        Me.ControlBox = False
        Me.Controls.Add(Me.Button_Cancelar)
        Me.Controls.Add(Me.Button_Aceptar)
        Me.Controls.Add(Me.grup2)
        Me.Controls.Add(Me.grup1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_configGeodesia"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "    Geodesia"
        Me.grup1.ResumeLayout(False)
        Me.grup1.PerformLayout()
        Me.grup2.ResumeLayout(False)
        Me.grup2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grup1 As System.Windows.Forms.GroupBox
    Friend WithEvents lab1 As System.Windows.Forms.Label
    Friend WithEvents comboPais As System.Windows.Forms.ComboBox
    Friend WithEvents lab2 As System.Windows.Forms.Label
    Friend WithEvents comboProyeccion As System.Windows.Forms.ComboBox
    Friend WithEvents lab3 As System.Windows.Forms.Label
    Friend WithEvents comboDatum As System.Windows.Forms.ComboBox
    Friend WithEvents grup2 As System.Windows.Forms.GroupBox
    Friend WithEvents lab4 As System.Windows.Forms.Label
    Friend WithEvents comboGeoide As System.Windows.Forms.ComboBox
    Friend WithEvents CheckDifConstante As System.Windows.Forms.CheckBox
    Friend WithEvents txtDifConstante As System.Windows.Forms.TextBox
    Friend WithEvents Button_Aceptar As System.Windows.Forms.Button
    Friend WithEvents Button_Cancelar As System.Windows.Forms.Button
End Class
