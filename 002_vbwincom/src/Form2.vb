''' <summary>
''' On load, lists the machine's serial port names and preselects SerialPort1's current name and
''' baud rate; OK writes the typed name and selected rate back to it and closes.
''' </summary>
Public Class Form2 'ポート設定ダイアログ

    Private Sub Form2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        IDC_PORTNAME.Items.AddRange(My.Computer.Ports.SerialPortNames.ToArray())
        IDC_PORTNAME.Text = SerialPort1.PortName
        IDC_BAUDRATE.SelectedItem = CStr(SerialPort1.BaudRate)
    End Sub
    Private Sub IDOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IDOK.Click
        SerialPort1.PortName = IDC_PORTNAME.Text 'ポート名 (デバイスのパスも可)
        SerialPort1.BaudRate = CInt(IDC_BAUDRATE.SelectedItem)
        Me.Close()
    End Sub

End Class
