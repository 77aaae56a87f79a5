' SKELETON for the build only; issue 6 writes the stand-in.
Namespace Global.Microsoft.Office.Interop.Word
    Public Class Paragraph
        Public Range As Object
        Public Format As Object
    End Class
    Public Class Document
    End Class
    Public Enum WdColorIndex
        wdBlack = 1
        wdBlue = 2
        wdGreen = 11
        wdPink = 5
        wdRed = 6
        wdYellow = 7
        wdGray25 = 16
    End Enum
End Namespace
