' STAND-IN for Microsoft Word (a host program that this machine doesn't have), reached through
' CreateObject("Word.Application") as the real one is. It holds the members that the DOC report
' uses: a document is a list of paragraphs with their font and spacing, and SaveAs writes the
' paragraphs' text to the file as plain text, one line each, so that the report can be read.
Namespace Global.Microsoft.Office.Interop.Word

    ''' <summary>
    ''' The program that opens documents; Quit drops them.
    ''' </summary>
    <System.Runtime.InteropServices.ProgId("Word.Application")>
    Public Class Application
        Public ReadOnly Documents As New Documents

        Public Sub Quit()
            Documents.Lista.Clear()
        End Sub
    End Class

    ''' <summary>
    ''' The open documents.
    ''' </summary>
    Public Class Documents
        Friend ReadOnly Lista As New List(Of Document)

        Public Function Add() As Document
            Dim oDoc As New Document
            Lista.Add(oDoc)
            Return oDoc
        End Function
    End Class

    ''' <summary>
    ''' A document: its paragraphs in order.
    ''' </summary>
    Public Class Document
        Public ReadOnly Paragraphs As New Paragraphs

        ''' <summary>
        ''' Writes each paragraph's text as one line of FileName, in UTF-8.
        ''' </summary>
        Public Sub SaveAs(ByVal FileName As String)
            Using escritor As New System.IO.StreamWriter(FileName, False, System.Text.Encoding.UTF8)
                For Each oPara As Paragraph In Paragraphs.Lista
                    escritor.WriteLine(oPara.Range.Text)
                Next
            End Using
        End Sub

        Public Sub Close()
            Paragraphs.Lista.Clear()
        End Sub
    End Class

    ''' <summary>
    ''' The paragraphs of a document; Add appends an empty one at the end.
    ''' </summary>
    Public Class Paragraphs
        Friend ReadOnly Lista As New List(Of Paragraph)

        Public Function Add() As Paragraph
            Dim oPara As New Paragraph
            Lista.Add(oPara)
            Return oPara
        End Function
    End Class

    Public Class Paragraph
        Public ReadOnly Range As New Range
        Public ReadOnly Format As New ParagraphFormat
    End Class

    ''' <summary>
    ''' The text of a paragraph and its font.
    ''' </summary>
    Public Class Range
        Public Text As String = ""
        Public ReadOnly Font As New Font
    End Class

    Public Class Font
        Public Name As String
        Public Size As Single
        Public Italic As Boolean
        Public Bold As Boolean
        Public Underline As Boolean
        Public ColorIndex As WdColorIndex
    End Class

    ''' <summary>
    ''' Space after the paragraph, in points.
    ''' </summary>
    Public Class ParagraphFormat
        Public SpaceAfter As Single
    End Class

    Public Enum WdColorIndex
        wdBlack = 1
        wdBlue = 2
        wdPink = 5
        wdRed = 6
        wdYellow = 7
        wdGreen = 11
        wdGray25 = 16
    End Enum

End Namespace
