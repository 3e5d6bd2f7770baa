' Runs a serial terminal window: at load a Form2 dialog supplies the configured SerialPort1, which
' PortOpenProc then opens. The color of Pic_Info is the shared connection flag, blue when the port
' opened and gray otherwise, and the connect, disconnect, settings, send and exit buttons check it
' before acting. Sent text goes out with CRLF appended. Received lines arrive on a worker thread
' and reach IDS_RXDATA through AddData on the UI thread.
Imports System.IO.Ports
Public Class Form1 'メインモニター
    Delegate Sub AddDataDelegate(ByVal str As String) '表示データ 更新デリゲート


    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ComDlg As Form2
        ComDlg = New Form2
        ComDlg.ShowDialog()
        ComDlg.Top = 2000
        ComDlg.Left = 2000
        ' Because SerialPort1 is bound with Handles, assigning Form2's port here also moves the
        ' DataReceived handler onto that port object.
        Me.SerialPort1 = ComDlg.SerialPort1  'ポート設定のセット
        PortOpenProc()

    End Sub
    Private Sub IDB_CONNECT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IDB_CONNECT.Click
        IDS_STATUS.Text = ""
        ' A blue flag means PortOpenProc already opened the port, so connecting again is refused
        ' here.
        If Pic_Info.BackColor = Color.Blue Then
            MsgBox("Connection exist.", vbCritical + vbOKOnly, "msg")
        Else
            PortOpenProc()
        End If
    End Sub
    Private Sub IDB_DISCONNECT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IDB_DISCONNECT.Click
        If Pic_Info.BackColor <> Color.Blue Then
            MsgBox("No Connection.", vbCritical + vbOKOnly, "msg")
        Else
            If SerialPort1.IsOpen Then
                SerialPort1.Close()
            End If
            Pic_Info.BackColor = Color.Gray
        End If

    End Sub


    Private Sub IDB_SETTING_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IDB_SETTING.Click
        Dim ComDlg As Form2
        ComDlg = New Form2
        If Pic_Info.BackColor = Color.Blue Then
            SerialPort1.Close()
            Pic_Info.BackColor = Color.Gray
        End If
        ComDlg.ShowDialog()
        ' The new port is not opened here; the flag stays gray until the connect button runs
        ' PortOpenProc.
        Me.SerialPort1 = ComDlg.SerialPort1  'ポート設定のセット
    End Sub
    Private Sub IDB_TXDATA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IDB_TXDATA.Click
        Dim txdata As String = Me.IDE_TXDATA.Text
        If Pic_Info.BackColor <> Color.Blue Then
            MsgBox("No Connection.", vbCritical + vbOKOnly, "msg")
        Else ' 正常なら送信を実行する
            ' The size shown is the length before CRLF is added: "ABC" shows 3 but writes five
            ' characters. Empty text shows 0 and sends nothing, not even CRLF.
            IDS_TXSIZE.Text = Len(txdata)
            If txdata.Length = 0 Then Exit Sub
            Try 'データ送信
                SerialPort1.Write(txdata & vbCrLf)
            Catch ex As Exception
                System.Windows.Forms.MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If

    End Sub
    Private Sub IDCANCEL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IDCANCEL.Click
        If Pic_Info.BackColor = Color.Blue Then
            SerialPort1.Close()
        End If
        Me.DialogResult() = System.Windows.Forms.DialogResult.Cancel
        Me.Close() 'アプリケーションの終了
    End Sub
    Private Sub AddData(ByVal [str] As String)
        ' ReadLine strips the line ending, so successive lines run together: "AB" then "CD" give
        ' "ABCD", and IDS_RXSIZE shows the running total of 4, not the last line's length.
        Me.IDS_RXDATA.Text = Me.IDS_RXDATA.Text & [str]
        IDS_RXSIZE.Text = Len(IDS_RXDATA.Text)

    End Sub 'AddData
    Private Sub SerialPort1_DataReceived(ByVal sender As System.Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles SerialPort1.DataReceived
        Dim my As AddDataDelegate = New AddDataDelegate(AddressOf AddData)
        Dim str As String
        Try
            ' ReadLine waits for the port's NewLine sequence; a timeout or a closed port lands in
            ' the Catch.
            str = SerialPort1.ReadLine()

        Catch ex As Exception
            str = ex.Message
        End Try
        ' DataReceived is raised on a worker thread, so the label update is posted to the UI
        ' thread through BeginInvoke, which does not wait for it: a Close on the UI thread can't
        ' deadlock with it. A read error message is shown as if it were received text.
        Me.IDS_RXDATA.BeginInvoke(my, New [Object]() {[str]})
    End Sub

    '------------------------------------------------------------
    'シリアルポートオープン処理
    '------------------------------------------------------------
    Public Sub PortOpenProc()

        SerialPort1.DiscardNull = False 'ヌル文字を削除しない
        Try
            If SerialPort1.IsOpen Then _
            MessageBox.Show("すでに" & SerialPort1.PortName & "は接続されています。", _
            "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            SerialPort1.Open() 'ポートオープン
        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ' The flag is set from the port's real state after the attempt, so a failed Open leaves it
        ' gray.
        If SerialPort1.IsOpen Then
            Pic_Info.BackColor = Color.Blue
        Else
            Pic_Info.BackColor = Color.Gray

        End If

    End Sub

End Class
