''' <summary>
''' Splash form that on load shows the version as Major.Minor.Build.MinorRevision, runs
''' comprovar_clau, and shows the demo label only for status "NoBo" or "NoClau"; it then stays
''' topmost.
''' </summary>
Public Class Form_Splash

    Private Sub Form_Splash_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim estadolicencia As String = ""

        Label_SoftwareVersion.Text = My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & "." & My.Application.Info.Version.MinorRevision

        Call comprovar_clau(estadolicencia)
        If estadolicencia = "NoBo" Or estadolicencia = "NoClau" Then
            LabelDemo.Visible = True
        Else
            LabelDemo.Visible = False
        End If

        Me.TopMost = True

    End Sub

End Class
