''' <summary>
''' Settings dialog for the links to the receivers. The Load handler fills both groups from
''' oProyecto; Button_Aceptar_Click checks them, writes oProyecto and saves. GPS2 is used only in
''' barge mode 2, so its group is checked only then; it is stored always.
''' </summary>
Public Class Form_configComunicaciones

    ''' <summary>
    ''' Filled by rut_cargarIdioma: frase0 is the title of the warnings, frase1 to frase3 the checks.
    ''' </summary>
    Dim frase0, frase1, frase2, frase3 As String

    Private Sub Form_configComunicaciones_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        rut_cargarIdioma()

        rut_mostrarGPS(oProyecto.GPS1_tipoConexion, oProyecto.GPS1_IP, oProyecto.GPS1_PuertoTCP, oProyecto.GPS1_PuertoSerie, oProyecto.GPS1_Baudios, oProyecto.GPS1_modo, _
                       optTCP1, optSerie1, txtIP1, txtPuertoTCP1, comboPuertoSerie1, comboBaudios1, comboModo1)
        rut_mostrarGPS(oProyecto.GPS2_tipoConexion, oProyecto.GPS2_IP, oProyecto.GPS2_PuertoTCP, oProyecto.GPS2_PuertoSerie, oProyecto.GPS2_Baudios, oProyecto.GPS2_modo, _
                       optTCP2, optSerie2, txtIP2, txtPuertoTCP2, comboPuertoSerie2, comboBaudios2, comboModo2)
    End Sub

    ''' <summary>
    ''' Fills one receiver's group. The serial ports are the ones SerialPort.GetPortNames gives; a
    ''' stored port or baud rate missing from its list is added, so it still shows. The mode items
    ''' are the literal values that Form1 compares GPS1_modo and GPS2_modo with, so they are not
    ''' translated.
    ''' </summary>
    Private Sub rut_mostrarGPS(ByVal tipo As String, ByVal ip As String, ByVal puertoTCP As String, ByVal puertoSerie As String, ByVal baudios As String, ByVal modo As String, _
                               ByVal optTCP As RadioButton, ByVal optSerie As RadioButton, ByVal txtIP As TextBox, ByVal txtPuerto As TextBox, _
                               ByVal comboPuerto As ComboBox, ByVal comboBaudios As ComboBox, ByVal comboModo As ComboBox)
        ' "1" is the serial link; any other stored type is shown as TCP/IP, as Form1 shows it.
        optSerie.Checked = (tipo = "1")
        optTCP.Checked = Not optSerie.Checked
        txtIP.Text = ip
        txtPuerto.Text = puertoTCP

        comboPuerto.Items.Clear()
        comboPuerto.Items.AddRange(System.IO.Ports.SerialPort.GetPortNames())
        If Trim(puertoSerie) <> "" And Not comboPuerto.Items.Contains(puertoSerie) Then comboPuerto.Items.Add(puertoSerie)
        comboPuerto.SelectedItem = puertoSerie

        comboBaudios.Items.Clear()
        comboBaudios.Items.AddRange(New Object() {"4800", "9600", "19200", "38400", "57600", "115200"})
        If Trim(baudios) <> "" And Not comboBaudios.Items.Contains(baudios) Then comboBaudios.Items.Add(baudios)
        comboBaudios.SelectedItem = baudios

        comboModo.Items.Clear()
        comboModo.Items.AddRange(New Object() {"Autónomo", "DGPS", "RTK fijo"})
        comboModo.SelectedItem = modo
        If comboModo.SelectedIndex = -1 Then comboModo.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Every check runs before any value is written, so a refusal leaves the project and the file
    ''' as they were, and the dialog stays open on the field to mend.
    ''' </summary>
    Private Sub Button_Aceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Aceptar.Click
        If Not rut_comprobarGPS("GPS1: ", optTCP1, txtIP1, txtPuertoTCP1, comboPuertoSerie1) Then Exit Sub
        If oProyecto.ganguil_Modalidad = 2 Then
            If Not rut_comprobarGPS("GPS2: ", optTCP2, txtIP2, txtPuertoTCP2, comboPuertoSerie2) Then Exit Sub
        End If

        rut_guardarGPS(oProyecto.GPS1_tipoConexion, oProyecto.GPS1_IP, oProyecto.GPS1_PuertoTCP, oProyecto.GPS1_PuertoSerie, oProyecto.GPS1_Baudios, oProyecto.GPS1_modo, _
                       optSerie1, txtIP1, txtPuertoTCP1, comboPuertoSerie1, comboBaudios1, comboModo1)
        rut_guardarGPS(oProyecto.GPS2_tipoConexion, oProyecto.GPS2_IP, oProyecto.GPS2_PuertoTCP, oProyecto.GPS2_PuertoSerie, oProyecto.GPS2_Baudios, oProyecto.GPS2_modo, _
                       optSerie2, txtIP2, txtPuertoTCP2, comboPuertoSerie2, comboBaudios2, comboModo2)

        oProyecto.GuardarConfiguracion(oProyecto.archivoini)

        Me.Hide()
        Close()
    End Sub

    ''' <summary>
    ''' Conectar converts the TCP port to an Integer whatever the link type, so the port must be a
    ''' whole number from 1 to 65535 in both cases. A TCP link needs an IP; a serial link needs a
    ''' port name, which the left panel cuts after its third character.
    ''' </summary>
    Private Function rut_comprobarGPS(ByVal nombre As String, ByVal optTCP As RadioButton, ByVal txtIP As TextBox, ByVal txtPuerto As TextBox, ByVal comboPuerto As ComboBox) As Boolean
        Dim puerto As Integer
        If Not Integer.TryParse(Trim(txtPuerto.Text), puerto) OrElse puerto < 1 OrElse puerto > 65535 Then
            MsgBox(nombre & frase1, MsgBoxStyle.Exclamation, frase0)
            txtPuerto.Focus()
            Return False
        End If
        If optTCP.Checked And Trim(txtIP.Text) = "" Then
            MsgBox(nombre & frase2, MsgBoxStyle.Exclamation, frase0)
            txtIP.Focus()
            Return False
        End If
        If Not optTCP.Checked And Len(comboPuerto.Text) < 3 Then
            MsgBox(nombre & frase3, MsgBoxStyle.Exclamation, frase0)
            comboPuerto.Focus()
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Writes one receiver's settings in the text forms cProyecto keeps: the type "0" (TCP/IP) or
    ''' "1" (serial), and the port and baud rate as text.
    ''' </summary>
    Private Sub rut_guardarGPS(ByRef tipo As String, ByRef ip As String, ByRef puertoTCP As String, ByRef puertoSerie As String, ByRef baudios As String, ByRef modo As String, _
                               ByVal optSerie As RadioButton, ByVal txtIP As TextBox, ByVal txtPuerto As TextBox, _
                               ByVal comboPuerto As ComboBox, ByVal comboBaudios As ComboBox, ByVal comboModo As ComboBox)
        If optSerie.Checked Then tipo = "1" Else tipo = "0"
        ip = Trim(txtIP.Text)
        puertoTCP = Trim(txtPuerto.Text)
        puertoSerie = comboPuerto.Text
        baudios = comboBaudios.Text
        modo = comboModo.Text
    End Sub

    Private Sub Button_Cancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Cancelar.Click
        Me.Hide()
        Close()
    End Sub

    ''' <summary>
    ''' Only digits and control keys reach the TCP port fields.
    ''' </summary>
    Private Sub txtPuertoTCP_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPuertoTCP1.KeyPress, txtPuertoTCP2.KeyPress
        If Not Char.IsNumber(e.KeyChar) And Not Char.IsControl(e.KeyChar) Then e.Handled = True
    End Sub

    Private Sub rut_cargarIdioma()
        Me.Text = leeretiqueta("cfgComunicaciones", "me")

        grupGPS1.Text = leeretiqueta("cfgComunicaciones", "grupGPS1")
        grupGPS2.Text = leeretiqueta("cfgComunicaciones", "grupGPS2")
        ' Both groups share the same keys for their options and labels.
        optTCP1.Text = leeretiqueta("cfgComunicaciones", "optTCP") : optTCP2.Text = optTCP1.Text
        optSerie1.Text = leeretiqueta("cfgComunicaciones", "optSerie") : optSerie2.Text = optSerie1.Text
        lab1.Text = leeretiqueta("cfgComunicaciones", "ip") : lab6.Text = lab1.Text
        lab2.Text = leeretiqueta("cfgComunicaciones", "puertoTCP") : lab7.Text = lab2.Text
        lab3.Text = leeretiqueta("cfgComunicaciones", "puertoSerie") : lab8.Text = lab3.Text
        lab4.Text = leeretiqueta("cfgComunicaciones", "baudios") : lab9.Text = lab4.Text
        lab5.Text = leeretiqueta("cfgComunicaciones", "modo") : lab10.Text = lab5.Text

        Button_Aceptar.Text = leeretiqueta("cfgComunicaciones", "Aceptar")
        Button_Cancelar.Text = leeretiqueta("cfgComunicaciones", "Cancelar")

        frase0 = leeretiqueta("cfgComunicaciones", "frase0")
        frase1 = leeretiqueta("cfgComunicaciones", "frase1")
        frase2 = leeretiqueta("cfgComunicaciones", "frase2")
        frase3 = leeretiqueta("cfgComunicaciones", "frase3")
    End Sub

End Class
