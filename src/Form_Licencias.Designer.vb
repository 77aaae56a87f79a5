<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Licencias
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
        Me.grupFechas = New System.Windows.Forms.GroupBox()
        Me.lab3 = New System.Windows.Forms.Label()
        Me.txtFechaCase = New System.Windows.Forms.TextBox()
        Me.lab2 = New System.Windows.Forms.Label()
        Me.lab4 = New System.Windows.Forms.Label()
        Me.txtFechaCrane = New System.Windows.Forms.TextBox()
        Me.txtFechaBoat = New System.Windows.Forms.TextBox()
        Me.txtNdongle = New System.Windows.Forms.TextBox()
        Me.lab1 = New System.Windows.Forms.Label()
        Me.Button_Aceptar = New System.Windows.Forms.Button()
        Me.Button_Ampliar = New System.Windows.Forms.Button()
        Me.Button_Releer = New System.Windows.Forms.Button()
        Me.grupFechas.SuspendLayout()
        Me.SuspendLayout()
        '
        'grupFechas
        '
        Me.grupFechas.Controls.Add(Me.lab3)
        Me.grupFechas.Controls.Add(Me.txtFechaCase)
        Me.grupFechas.Controls.Add(Me.lab2)
        Me.grupFechas.Controls.Add(Me.lab4)
        Me.grupFechas.Controls.Add(Me.txtFechaCrane)
        Me.grupFechas.Controls.Add(Me.txtFechaBoat)
        Me.grupFechas.Location = New System.Drawing.Point(14, 54)
        Me.grupFechas.Name = "grupFechas"
        Me.grupFechas.Size = New System.Drawing.Size(279, 119)
        Me.grupFechas.TabIndex = 2
        Me.grupFechas.TabStop = False
        Me.grupFechas.Text = "Vencimiento Licencias"
        '
        'lab3
        '
        Me.lab3.AutoSize = True
        Me.lab3.ForeColor = System.Drawing.Color.Black
        Me.lab3.Location = New System.Drawing.Point(38, 60)
        Me.lab3.Name = "lab3"
        Me.lab3.Size = New System.Drawing.Size(79, 13)
        Me.lab3.TabIndex = 2
        Me.lab3.Text = "Neptune Boat :"
        Me.lab3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtFechaCase
        '
        Me.txtFechaCase.BackColor = System.Drawing.Color.White
        Me.txtFechaCase.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFechaCase.ForeColor = System.Drawing.Color.Black
        Me.txtFechaCase.Location = New System.Drawing.Point(123, 87)
        Me.txtFechaCase.Name = "txtFechaCase"
        Me.txtFechaCase.ReadOnly = True
        Me.txtFechaCase.Size = New System.Drawing.Size(137, 20)
        Me.txtFechaCase.TabIndex = 5
        Me.txtFechaCase.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lab2
        '
        Me.lab2.AutoSize = True
        Me.lab2.ForeColor = System.Drawing.Color.Black
        Me.lab2.Location = New System.Drawing.Point(32, 30)
        Me.lab2.Name = "lab2"
        Me.lab2.Size = New System.Drawing.Size(85, 13)
        Me.lab2.TabIndex = 0
        Me.lab2.Text = "Neptune Crane :"
        Me.lab2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lab4
        '
        Me.lab4.AutoSize = True
        Me.lab4.ForeColor = System.Drawing.Color.Black
        Me.lab4.Location = New System.Drawing.Point(36, 90)
        Me.lab4.Name = "lab4"
        Me.lab4.Size = New System.Drawing.Size(81, 13)
        Me.lab4.TabIndex = 4
        Me.lab4.Text = "Neptune Case :"
        Me.lab4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtFechaCrane
        '
        Me.txtFechaCrane.BackColor = System.Drawing.Color.White
        Me.txtFechaCrane.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFechaCrane.ForeColor = System.Drawing.Color.Black
        Me.txtFechaCrane.Location = New System.Drawing.Point(123, 27)
        Me.txtFechaCrane.Name = "txtFechaCrane"
        Me.txtFechaCrane.ReadOnly = True
        Me.txtFechaCrane.Size = New System.Drawing.Size(137, 20)
        Me.txtFechaCrane.TabIndex = 1
        Me.txtFechaCrane.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtFechaBoat
        '
        Me.txtFechaBoat.BackColor = System.Drawing.Color.White
        Me.txtFechaBoat.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFechaBoat.ForeColor = System.Drawing.Color.Black
        Me.txtFechaBoat.Location = New System.Drawing.Point(123, 57)
        Me.txtFechaBoat.Name = "txtFechaBoat"
        Me.txtFechaBoat.ReadOnly = True
        Me.txtFechaBoat.Size = New System.Drawing.Size(137, 20)
        Me.txtFechaBoat.TabIndex = 3
        Me.txtFechaBoat.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtNdongle
        '
        Me.txtNdongle.BackColor = System.Drawing.Color.White
        Me.txtNdongle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNdongle.ForeColor = System.Drawing.Color.Black
        Me.txtNdongle.Location = New System.Drawing.Point(137, 20)
        Me.txtNdongle.Name = "txtNdongle"
        Me.txtNdongle.ReadOnly = True
        Me.txtNdongle.Size = New System.Drawing.Size(100, 20)
        Me.txtNdongle.TabIndex = 1
        Me.txtNdongle.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lab1
        '
        Me.lab1.ForeColor = System.Drawing.Color.Black
        Me.lab1.Location = New System.Drawing.Point(25, 20)
        Me.lab1.Name = "lab1"
        Me.lab1.Size = New System.Drawing.Size(106, 17)
        Me.lab1.TabIndex = 0
        Me.lab1.Text = "Nº Dongle :"
        Me.lab1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button_Aceptar
        '
        Me.Button_Aceptar.Location = New System.Drawing.Point(214, 179)
        Me.Button_Aceptar.Name = "Button_Aceptar"
        Me.Button_Aceptar.Size = New System.Drawing.Size(79, 22)
        Me.Button_Aceptar.TabIndex = 4
        Me.Button_Aceptar.Text = "Aceptar"
        Me.Button_Aceptar.UseVisualStyleBackColor = True
        '
        'Button_Ampliar
        '
        Me.Button_Ampliar.Location = New System.Drawing.Point(89, 179)
        Me.Button_Ampliar.Name = "Button_Ampliar"
        Me.Button_Ampliar.Size = New System.Drawing.Size(106, 22)
        Me.Button_Ampliar.TabIndex = 3
        Me.Button_Ampliar.Text = "Ampliar licencias"
        Me.Button_Ampliar.UseVisualStyleBackColor = True
        '
        'Button_Releer
        '
        Me.Button_Releer.BackColor = System.Drawing.Color.White
        Me.Button_Releer.BackgroundImage = My.Resources.Resources.re_leer
        Me.Button_Releer.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button_Releer.Location = New System.Drawing.Point(249, 20)
        Me.Button_Releer.Name = "Button_Releer"
        Me.Button_Releer.Size = New System.Drawing.Size(25, 25)
        Me.Button_Releer.TabIndex = 6
        Me.Button_Releer.UseVisualStyleBackColor = False
        '
        'Form_Licencias
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(305, 212)
        Me.Controls.Add(Me.Button_Releer)
        Me.Controls.Add(Me.Button_Ampliar)
        Me.Controls.Add(Me.grupFechas)
        Me.Controls.Add(Me.txtNdongle)
        Me.Controls.Add(Me.lab1)
        Me.Controls.Add(Me.Button_Aceptar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_Licencias"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Información Licencias"
        Me.grupFechas.ResumeLayout(False)
        Me.grupFechas.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grupFechas As System.Windows.Forms.GroupBox
    Friend WithEvents lab3 As System.Windows.Forms.Label
    Friend WithEvents txtFechaCase As System.Windows.Forms.TextBox
    Friend WithEvents lab2 As System.Windows.Forms.Label
    Friend WithEvents lab4 As System.Windows.Forms.Label
    Friend WithEvents txtFechaCrane As System.Windows.Forms.TextBox
    Friend WithEvents txtFechaBoat As System.Windows.Forms.TextBox
    Friend WithEvents txtNdongle As System.Windows.Forms.TextBox
    Friend WithEvents lab1 As System.Windows.Forms.Label
    Friend WithEvents Button_Aceptar As System.Windows.Forms.Button
    Friend WithEvents Button_Ampliar As System.Windows.Forms.Button
    Friend WithEvents Button_Releer As System.Windows.Forms.Button

End Class
