' Declares a partial Windows Forms class, Form1, derived from Form; all Partial declarations of
' the same class merge into one type at compile time, and the DesignerGenerated attribute marks
' this part as designer-maintained. Menu items, toolbar buttons, labels, layout panels, a check
' box, a picture box and a tooltip are held as Friend WithEvents fields, so any method with a
' Handles clause on them binds to whichever instance the field holds. Private fields beside them
' keep per-form state such as cLog and cMoviles references, an index, phrase strings, a decimal
' separator and a Double, rumboanterior.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Assigning a different instance to a WithEvents field detaches Handles-clause handlers from
    ''' the old object and attaches them to the new one; each field is Nothing until assigned, so
    ''' touching it earlier throws NullReferenceException.
    ''' </summary>
    Friend WithEvents ToolStripGuardarFicheroLOG As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMedirDistancia As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripCapturarPunto As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolconfigCuadricula As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label_L_Heading_Value As System.Windows.Forms.Label
    Friend WithEvents Label_L_Heading As System.Windows.Forms.Label
    Friend WithEvents PictureBox_HDT As System.Windows.Forms.PictureBox
    Friend WithEvents Label_TS_HDT_DIF As System.Windows.Forms.Label
    Friend WithEvents Label_TS_HDT As System.Windows.Forms.Label
    Friend WithEvents Label_TimeStamp_HDT As System.Windows.Forms.Label
    Friend WithEvents tlp5checkGPS As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripInforme As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripIdioma As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents botonTLP1velocidad As System.Windows.Forms.Button
    Friend WithEvents TableLayout7 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlp7_velocidad As System.Windows.Forms.Label
    Friend WithEvents tlp7Velocidad As System.Windows.Forms.Label
    Friend WithEvents tlp6Rumbo As System.Windows.Forms.Label
    Friend WithEvents botonTLP1rumbo As System.Windows.Forms.Button
    Friend WithEvents TableLayout6 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlp6_rumbo As System.Windows.Forms.Label
    ''' <summary>
    ''' ToolStripTextBox.Text is a String, so a number typed here must be parsed before use, and
    ''' empty or non-numeric text fails a strict parse.
    ''' </summary>
    Friend WithEvents txtNumCelda As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolRumboCelda As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlp8Distancia As System.Windows.Forms.Label
    Friend WithEvents botonTLP1distancia As System.Windows.Forms.Button
    Friend WithEvents botonTLP1difrumbo As System.Windows.Forms.Button
    Friend WithEvents tlp9DifRumbo As System.Windows.Forms.Label
    Friend WithEvents tlp9_diferencialRumbo As System.Windows.Forms.Label
    Friend WithEvents tlp8_distanciaCelda As System.Windows.Forms.Label
    Friend WithEvents InformaciónLicenciasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripZoomVentana As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents tlp4_valConexion As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents tlp3_valConexion As System.Windows.Forms.Label
    ''' <summary>
    ''' ToolStripLabel and ToolStripStatusLabel items only display text and appear only when hosted
    ''' in a ToolStrip or StatusStrip.
    ''' </summary>
    Friend WithEvents Angrota As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolGrabacion As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolIncrementGiro As System.Windows.Forms.ToolStripStatusLabel

    ''' <summary>
    ''' Both references start as Nothing, so any member access before an instance is assigned throws
    ''' NullReferenceException.
    ''' </summary>
    Private oLog As cLog
    Private oMoviles As cMoviles
    ''' <summary>
    ''' Integer fields start at 0, which is also a valid first index, so the value alone cannot tell
    ''' an untouched field from index 0.
    ''' </summary>
    Private IndexPuntcapturado As Integer
    ''' <summary>
    ''' Each of frase0 through frase32 is Nothing until assigned, so reading members such as
    ''' Length before then throws NullReferenceException.
    ''' </summary>
    Private frase0 As String
    Private frase1 As String
    Private frase2 As String
    Private frase3 As String
    Private frase4 As String
    Private frase5 As String
    Private frase6 As String
    Private frase7 As String
    Private frase8 As String
    Private frase9 As String
    Private frase10 As String
    Private frase11 As String
    Private frase12 As String
    Private frase13 As String
    Private frase14 As String
    Private frase15 As String
    Private frase16 As String
    Private frase17 As String
    Private frase18 As String
    Private frase19 As String
    Private frase20 As String
    Private frase21 As String
    Private frase22 As String
    Private frase23 As String
    Private frase24 As String
    Private frase25 As String
    Private frase26 As String
    Private frase27 As String
    Private frase28 As String
    Private frase29 As String
    Private frase30 As String
    Private frase31 As String
    Private frase32 As String
    ''' <summary>
    ''' A Char field starts as ChrW(0), not "." or ",", so any formatting or parsing that uses it
    ''' before assignment gets that null character.
    ''' </summary>
    Private sep_decimal As Char
    ''' <summary>
    ''' A single As clause at the end of a list types every name in it, so both fields are String
    ''' and Nothing until assigned.
    ''' </summary>
    Private ssEstadoGPS1, ssEstadoGPS2 As String
    ''' <summary>
    ''' Starts at 0.0, so a difference taken against it before the first assignment measures from
    ''' zero: a new value of 90 gives a change of 90.
    ''' </summary>
    Private rumboanterior As Double
End Class
