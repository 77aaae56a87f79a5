<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormAyuda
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.labPrograma = New System.Windows.Forms.Label()
        Me.labVersion = New System.Windows.Forms.Label()
        Me.Button_Aceptar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'labPrograma
        '
        Me.labPrograma.AutoSize = True
        Me.labPrograma.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.labPrograma.Location = New System.Drawing.Point(20, 20)
        Me.labPrograma.Name = "labPrograma"
        '
        'labVersion
        '
        Me.labVersion.AutoSize = True
        Me.labVersion.Location = New System.Drawing.Point(20, 55)
        Me.labVersion.Name = "labVersion"
        '
        'Button_Aceptar
        '
        Me.Button_Aceptar.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Button_Aceptar.Location = New System.Drawing.Point(205, 90)
        Me.Button_Aceptar.Name = "Button_Aceptar"
        Me.Button_Aceptar.Size = New System.Drawing.Size(75, 23)
        Me.Button_Aceptar.TabIndex = 0
        Me.Button_Aceptar.Text = "Aceptar"
        '
        'FormAyuda
        '
        Me.AcceptButton = Me.Button_Aceptar
        Me.ClientSize = New System.Drawing.Size(300, 128)
        Me.Controls.Add(Me.labPrograma)
        Me.Controls.Add(Me.labVersion)
        Me.Controls.Add(Me.Button_Aceptar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormAyuda"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents labPrograma As System.Windows.Forms.Label
    Friend WithEvents labVersion As System.Windows.Forms.Label
    Friend WithEvents Button_Aceptar As System.Windows.Forms.Button
End Class
