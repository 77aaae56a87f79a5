<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_configArchivos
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
        Me.grup2 = New System.Windows.Forms.GroupBox()
        Me.eliminaFichCuadricula = New System.Windows.Forms.Button()
        Me.txtFicheroCuadricula = New System.Windows.Forms.TextBox()
        Me.lab3 = New System.Windows.Forms.Label()
        Me.eligeCuadricula = New System.Windows.Forms.Button()
        Me.grup1 = New System.Windows.Forms.GroupBox()
        Me.eliminaFichFondo2 = New System.Windows.Forms.Button()
        Me.eliminaFichFondo1 = New System.Windows.Forms.Button()
        Me.txtFondo2 = New System.Windows.Forms.TextBox()
        Me.txtFondo1 = New System.Windows.Forms.TextBox()
        Me.lab2 = New System.Windows.Forms.Label()
        Me.lab1 = New System.Windows.Forms.Label()
        Me.eligeFondo2 = New System.Windows.Forms.Button()
        Me.eligeFondo1 = New System.Windows.Forms.Button()
        Me.grup3 = New System.Windows.Forms.GroupBox()
        Me.txtFicheroLog = New System.Windows.Forms.TextBox()
        Me.lab4 = New System.Windows.Forms.Label()
        Me.eligeFicheroLog = New System.Windows.Forms.Button()
        Me.CheckReproducirLog = New System.Windows.Forms.CheckBox()
        Me.Button_Aceptar = New System.Windows.Forms.Button()
        Me.Labproceso = New System.Windows.Forms.Label()
        Me.dialogoDXF_1 = New System.Windows.Forms.OpenFileDialog()
        Me.dialogoDXF_2 = New System.Windows.Forms.OpenFileDialog()
        Me.dialogoascCuadricula = New System.Windows.Forms.OpenFileDialog()
        Me.dialogoReproductor = New System.Windows.Forms.OpenFileDialog()
        Me.grup2.SuspendLayout()
        Me.grup1.SuspendLayout()
        Me.grup3.SuspendLayout()
        Me.SuspendLayout()
        '
        'grup2
        '
        Me.grup2.Controls.Add(Me.eliminaFichCuadricula)
        Me.grup2.Controls.Add(Me.txtFicheroCuadricula)
        Me.grup2.Controls.Add(Me.lab3)
        Me.grup2.Controls.Add(Me.eligeCuadricula)
        Me.grup2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grup2.ForeColor = System.Drawing.Color.Black
        Me.grup2.Location = New System.Drawing.Point(12, 107)
        Me.grup2.Name = "grup2"
        Me.grup2.Size = New System.Drawing.Size(500, 59)
        Me.grup2.TabIndex = 1
        Me.grup2.TabStop = False
        Me.grup2.Text = " Cuadricula - Descargas: "
        '
        'eliminaFichCuadricula
        '
        Me.eliminaFichCuadricula.BackColor = System.Drawing.Color.Transparent
        Me.eliminaFichCuadricula.BackgroundImage = My.Resources.Resources.editor_creu_OEM
        Me.eliminaFichCuadricula.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.eliminaFichCuadricula.Cursor = System.Windows.Forms.Cursors.Hand
        Me.eliminaFichCuadricula.FlatAppearance.BorderSize = 0
        Me.eliminaFichCuadricula.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.eliminaFichCuadricula.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.eliminaFichCuadricula.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.eliminaFichCuadricula.Location = New System.Drawing.Point(464, 28)
        Me.eliminaFichCuadricula.Margin = New System.Windows.Forms.Padding(4)
        Me.eliminaFichCuadricula.Name = "eliminaFichCuadricula"
        Me.eliminaFichCuadricula.Size = New System.Drawing.Size(20, 20)
        Me.eliminaFichCuadricula.TabIndex = 3
        Me.eliminaFichCuadricula.TabStop = False
        Me.eliminaFichCuadricula.UseVisualStyleBackColor = False
        '
        'txtFicheroCuadricula
        '
        Me.txtFicheroCuadricula.BackColor = System.Drawing.Color.White
        Me.txtFicheroCuadricula.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFicheroCuadricula.ForeColor = System.Drawing.Color.Black
        Me.txtFicheroCuadricula.Location = New System.Drawing.Point(102, 28)
        Me.txtFicheroCuadricula.Name = "txtFicheroCuadricula"
        Me.txtFicheroCuadricula.ReadOnly = True
        Me.txtFicheroCuadricula.Size = New System.Drawing.Size(329, 20)
        Me.txtFicheroCuadricula.TabIndex = 1
        '
        'lab3
        '
        Me.lab3.ForeColor = System.Drawing.Color.Black
        Me.lab3.Location = New System.Drawing.Point(28, 31)
        Me.lab3.Name = "lab3"
        Me.lab3.Size = New System.Drawing.Size(68, 17)
        Me.lab3.TabIndex = 0
        Me.lab3.Text = "Nombre :"
        Me.lab3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'eligeCuadricula
        '
        Me.eligeCuadricula.BackColor = System.Drawing.Color.Transparent
        Me.eligeCuadricula.BackgroundImage = My.Resources.Resources.carpeta_OK_OEM
        Me.eligeCuadricula.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.eligeCuadricula.Cursor = System.Windows.Forms.Cursors.Hand
        Me.eligeCuadricula.FlatAppearance.BorderSize = 0
        Me.eligeCuadricula.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.eligeCuadricula.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.eligeCuadricula.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.eligeCuadricula.Location = New System.Drawing.Point(438, 28)
        Me.eligeCuadricula.Margin = New System.Windows.Forms.Padding(4)
        Me.eligeCuadricula.Name = "eligeCuadricula"
        Me.eligeCuadricula.Size = New System.Drawing.Size(20, 20)
        Me.eligeCuadricula.TabIndex = 2
        Me.eligeCuadricula.TabStop = False
        Me.eligeCuadricula.UseVisualStyleBackColor = False
        '
        'grup1
        '
        Me.grup1.Controls.Add(Me.eliminaFichFondo2)
        Me.grup1.Controls.Add(Me.eliminaFichFondo1)
        Me.grup1.Controls.Add(Me.txtFondo2)
        Me.grup1.Controls.Add(Me.txtFondo1)
        Me.grup1.Controls.Add(Me.lab2)
        Me.grup1.Controls.Add(Me.lab1)
        Me.grup1.Controls.Add(Me.eligeFondo2)
        Me.grup1.Controls.Add(Me.eligeFondo1)
        Me.grup1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grup1.ForeColor = System.Drawing.Color.Black
        Me.grup1.Location = New System.Drawing.Point(12, 12)
        Me.grup1.Name = "grup1"
        Me.grup1.Size = New System.Drawing.Size(500, 89)
        Me.grup1.TabIndex = 0
        Me.grup1.TabStop = False
        Me.grup1.Text = " Fondos DXF:  "
        '
        'eliminaFichFondo2
        '
        Me.eliminaFichFondo2.BackColor = System.Drawing.Color.Transparent
        Me.eliminaFichFondo2.BackgroundImage = My.Resources.Resources.editor_creu_OEM
        Me.eliminaFichFondo2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.eliminaFichFondo2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.eliminaFichFondo2.FlatAppearance.BorderSize = 0
        Me.eliminaFichFondo2.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.eliminaFichFondo2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.eliminaFichFondo2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.eliminaFichFondo2.Location = New System.Drawing.Point(464, 58)
        Me.eliminaFichFondo2.Margin = New System.Windows.Forms.Padding(4)
        Me.eliminaFichFondo2.Name = "eliminaFichFondo2"
        Me.eliminaFichFondo2.Size = New System.Drawing.Size(20, 20)
        Me.eliminaFichFondo2.TabIndex = 7
        Me.eliminaFichFondo2.TabStop = False
        Me.eliminaFichFondo2.UseVisualStyleBackColor = False
        '
        'eliminaFichFondo1
        '
        Me.eliminaFichFondo1.BackColor = System.Drawing.Color.Transparent
        Me.eliminaFichFondo1.BackgroundImage = My.Resources.Resources.editor_creu_OEM
        Me.eliminaFichFondo1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.eliminaFichFondo1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.eliminaFichFondo1.FlatAppearance.BorderSize = 0
        Me.eliminaFichFondo1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.eliminaFichFondo1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.eliminaFichFondo1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.eliminaFichFondo1.Location = New System.Drawing.Point(464, 30)
        Me.eliminaFichFondo1.Margin = New System.Windows.Forms.Padding(4)
        Me.eliminaFichFondo1.Name = "eliminaFichFondo1"
        Me.eliminaFichFondo1.Size = New System.Drawing.Size(20, 20)
        Me.eliminaFichFondo1.TabIndex = 3
        Me.eliminaFichFondo1.TabStop = False
        Me.eliminaFichFondo1.UseVisualStyleBackColor = False
        '
        'txtFondo2
        '
        Me.txtFondo2.BackColor = System.Drawing.Color.White
        Me.txtFondo2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFondo2.ForeColor = System.Drawing.Color.Black
        Me.txtFondo2.Location = New System.Drawing.Point(102, 59)
        Me.txtFondo2.Name = "txtFondo2"
        Me.txtFondo2.ReadOnly = True
        Me.txtFondo2.Size = New System.Drawing.Size(329, 20)
        Me.txtFondo2.TabIndex = 5
        '
        'txtFondo1
        '
        Me.txtFondo1.BackColor = System.Drawing.Color.White
        Me.txtFondo1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFondo1.ForeColor = System.Drawing.Color.Black
        Me.txtFondo1.Location = New System.Drawing.Point(102, 29)
        Me.txtFondo1.Name = "txtFondo1"
        Me.txtFondo1.ReadOnly = True
        Me.txtFondo1.Size = New System.Drawing.Size(329, 20)
        Me.txtFondo1.TabIndex = 1
        '
        'lab2
        '
        Me.lab2.ForeColor = System.Drawing.Color.Black
        Me.lab2.Location = New System.Drawing.Point(9, 59)
        Me.lab2.Name = "lab2"
        Me.lab2.Size = New System.Drawing.Size(87, 19)
        Me.lab2.TabIndex = 4
        Me.lab2.Text = "Fondo 2 :"
        Me.lab2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lab1
        '
        Me.lab1.ForeColor = System.Drawing.Color.Black
        Me.lab1.Location = New System.Drawing.Point(6, 30)
        Me.lab1.Name = "lab1"
        Me.lab1.Size = New System.Drawing.Size(90, 19)
        Me.lab1.TabIndex = 0
        Me.lab1.Text = "Fondo 1 :fggfgffgf"
        Me.lab1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'eligeFondo2
        '
        Me.eligeFondo2.BackColor = System.Drawing.Color.Transparent
        Me.eligeFondo2.BackgroundImage = My.Resources.Resources.carpeta_OK_OEM
        Me.eligeFondo2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.eligeFondo2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.eligeFondo2.FlatAppearance.BorderSize = 0
        Me.eligeFondo2.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.eligeFondo2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.eligeFondo2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.eligeFondo2.Location = New System.Drawing.Point(438, 58)
        Me.eligeFondo2.Margin = New System.Windows.Forms.Padding(4)
        Me.eligeFondo2.Name = "eligeFondo2"
        Me.eligeFondo2.Size = New System.Drawing.Size(20, 20)
        Me.eligeFondo2.TabIndex = 6
        Me.eligeFondo2.TabStop = False
        Me.eligeFondo2.UseVisualStyleBackColor = False
        '
        'eligeFondo1
        '
        Me.eligeFondo1.BackColor = System.Drawing.Color.Transparent
        Me.eligeFondo1.BackgroundImage = My.Resources.Resources.carpeta_OK_OEM
        Me.eligeFondo1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.eligeFondo1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.eligeFondo1.FlatAppearance.BorderSize = 0
        Me.eligeFondo1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.eligeFondo1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.eligeFondo1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.eligeFondo1.Location = New System.Drawing.Point(438, 30)
        Me.eligeFondo1.Margin = New System.Windows.Forms.Padding(4)
        Me.eligeFondo1.Name = "eligeFondo1"
        Me.eligeFondo1.Size = New System.Drawing.Size(20, 20)
        Me.eligeFondo1.TabIndex = 2
        Me.eligeFondo1.TabStop = False
        Me.eligeFondo1.UseVisualStyleBackColor = False
        '
        'grup3
        '
        Me.grup3.Controls.Add(Me.txtFicheroLog)
        Me.grup3.Controls.Add(Me.lab4)
        Me.grup3.Controls.Add(Me.eligeFicheroLog)
        Me.grup3.Controls.Add(Me.CheckReproducirLog)
        Me.grup3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grup3.ForeColor = System.Drawing.Color.Black
        Me.grup3.Location = New System.Drawing.Point(12, 172)
        Me.grup3.Name = "grup3"
        Me.grup3.Size = New System.Drawing.Size(500, 80)
        Me.grup3.TabIndex = 2
        Me.grup3.TabStop = False
        Me.grup3.Text = "Simulación: "
        '
        'txtFicheroLog
        '
        Me.txtFicheroLog.BackColor = System.Drawing.Color.White
        Me.txtFicheroLog.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFicheroLog.ForeColor = System.Drawing.Color.Black
        Me.txtFicheroLog.Location = New System.Drawing.Point(102, 49)
        Me.txtFicheroLog.Name = "txtFicheroLog"
        Me.txtFicheroLog.ReadOnly = True
        Me.txtFicheroLog.Size = New System.Drawing.Size(329, 20)
        Me.txtFicheroLog.TabIndex = 2
        '
        'lab4
        '
        Me.lab4.ForeColor = System.Drawing.Color.Black
        Me.lab4.Location = New System.Drawing.Point(17, 52)
        Me.lab4.Name = "lab4"
        Me.lab4.Size = New System.Drawing.Size(79, 17)
        Me.lab4.TabIndex = 1
        Me.lab4.Text = "Nombre :aaaaaa"
        Me.lab4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'eligeFicheroLog
        '
        Me.eligeFicheroLog.BackColor = System.Drawing.Color.Transparent
        Me.eligeFicheroLog.BackgroundImage = My.Resources.Resources.carpeta_OK_OEM
        Me.eligeFicheroLog.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.eligeFicheroLog.Cursor = System.Windows.Forms.Cursors.Hand
        Me.eligeFicheroLog.FlatAppearance.BorderSize = 0
        Me.eligeFicheroLog.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.eligeFicheroLog.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.eligeFicheroLog.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.eligeFicheroLog.Location = New System.Drawing.Point(438, 49)
        Me.eligeFicheroLog.Margin = New System.Windows.Forms.Padding(4)
        Me.eligeFicheroLog.Name = "eligeFicheroLog"
        Me.eligeFicheroLog.Size = New System.Drawing.Size(20, 20)
        Me.eligeFicheroLog.TabIndex = 3
        Me.eligeFicheroLog.TabStop = False
        Me.eligeFicheroLog.UseVisualStyleBackColor = False
        '
        'CheckReproducirLog
        '
        Me.CheckReproducirLog.AutoSize = True
        Me.CheckReproducirLog.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckReproducirLog.ForeColor = System.Drawing.Color.Black
        Me.CheckReproducirLog.Location = New System.Drawing.Point(29, 23)
        Me.CheckReproducirLog.Name = "CheckReproducirLog"
        Me.CheckReproducirLog.Size = New System.Drawing.Size(113, 17)
        Me.CheckReproducirLog.TabIndex = 0
        Me.CheckReproducirLog.Text = "Activar Simulación"
        Me.CheckReproducirLog.UseVisualStyleBackColor = True
        '
        'Button_Aceptar
        '
        Me.Button_Aceptar.Location = New System.Drawing.Point(433, 258)
        Me.Button_Aceptar.Name = "Button_Aceptar"
        Me.Button_Aceptar.Size = New System.Drawing.Size(79, 22)
        Me.Button_Aceptar.TabIndex = 3
        Me.Button_Aceptar.Text = "Aceptar"
        Me.Button_Aceptar.UseVisualStyleBackColor = True
        '
        'Labproceso
        '
        Me.Labproceso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Labproceso.ForeColor = System.Drawing.Color.Black
        Me.Labproceso.Location = New System.Drawing.Point(12, 260)
        Me.Labproceso.Name = "Labproceso"
        Me.Labproceso.Size = New System.Drawing.Size(320, 23)
        Me.Labproceso.TabIndex = 5
        '
        'dialogoascCuadricula
        '
        Me.dialogoascCuadricula.CheckFileExists = False
        Me.dialogoascCuadricula.CheckPathExists = False
        '
        'dialogoReproductor
        '
        Me.dialogoReproductor.CheckFileExists = False
        Me.dialogoReproductor.CheckPathExists = False
        '
        'Form_configArchivos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(522, 289)
        Me.ControlBox = False
        Me.Controls.Add(Me.Labproceso)
        Me.Controls.Add(Me.Button_Aceptar)
        Me.Controls.Add(Me.grup3)
        Me.Controls.Add(Me.grup2)
        Me.Controls.Add(Me.grup1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_configArchivos"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "    Ficheros"
        Me.grup2.ResumeLayout(False)
        Me.grup2.PerformLayout()
        Me.grup1.ResumeLayout(False)
        Me.grup1.PerformLayout()
        Me.grup3.ResumeLayout(False)
        Me.grup3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grup2 As System.Windows.Forms.GroupBox
    Friend WithEvents eliminaFichCuadricula As System.Windows.Forms.Button
    Friend WithEvents txtFicheroCuadricula As System.Windows.Forms.TextBox
    Friend WithEvents lab3 As System.Windows.Forms.Label
    Friend WithEvents eligeCuadricula As System.Windows.Forms.Button
    Friend WithEvents grup1 As System.Windows.Forms.GroupBox
    Friend WithEvents eliminaFichFondo2 As System.Windows.Forms.Button
    Friend WithEvents eliminaFichFondo1 As System.Windows.Forms.Button
    Friend WithEvents txtFondo2 As System.Windows.Forms.TextBox
    Friend WithEvents txtFondo1 As System.Windows.Forms.TextBox
    Friend WithEvents lab2 As System.Windows.Forms.Label
    Friend WithEvents lab1 As System.Windows.Forms.Label
    Friend WithEvents eligeFondo2 As System.Windows.Forms.Button
    Friend WithEvents eligeFondo1 As System.Windows.Forms.Button
    Friend WithEvents grup3 As System.Windows.Forms.GroupBox
    Friend WithEvents txtFicheroLog As System.Windows.Forms.TextBox
    Friend WithEvents lab4 As System.Windows.Forms.Label
    Friend WithEvents eligeFicheroLog As System.Windows.Forms.Button
    Friend WithEvents CheckReproducirLog As System.Windows.Forms.CheckBox
    Friend WithEvents Button_Aceptar As System.Windows.Forms.Button
    Friend WithEvents Labproceso As System.Windows.Forms.Label
    Friend WithEvents dialogoDXF_1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents dialogoDXF_2 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents dialogoascCuadricula As System.Windows.Forms.OpenFileDialog
    Friend WithEvents dialogoReproductor As System.Windows.Forms.OpenFileDialog
End Class
