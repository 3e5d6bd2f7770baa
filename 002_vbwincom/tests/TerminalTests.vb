Imports System.IO
Imports System.Text
Imports System.Threading

' Drives Form1 as the program starts it: Form2 first, then the port at one end (A) of a socat
' pseudo-terminal pair, whose other end (B) the test reads and writes.
Public Class TerminalTests
    Implements IDisposable

    ''' <summary>
    ''' Each test instance gets its own random folder, so the A and B links of different tests never
    ''' collide.
    ''' </summary>
    Private ReadOnly folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Private ReadOnly A As String = Path.Combine(folder, "A")
    Private ReadOnly B As String = Path.Combine(folder, "B")
    Private ReadOnly socat As Process
    Private terminal As Form1

    Public Sub New()
        Directory.CreateDirectory(folder)
        ' socat links two pseudo-terminals raw and with echo off, so bytes pass unchanged; A and B
        ' are symlinks to its ends.
        socat = Process.Start("socat", "pty,raw,echo=0,link=" & A & " pty,raw,echo=0,link=" & B)
        ' socat creates the links only after it starts, so the constructor waits up to 5 s for
        ' both.
        WaitFor(Function() File.Exists(A) AndAlso File.Exists(B))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If terminal IsNot Nothing Then
            ' Closing sets the stub's fd to -1, which ends its watcher thread before socat is
            ' killed.
            terminal.SerialPort1.Close()
            terminal.Dispose()
        End If
        socat.Kill()
        socat.WaitForExit()
        Directory.Delete(folder, True)
    End Sub

    ' Shows Form1, choosing portName in the Form2 that it shows first; returns the text of a message
    ' shown meanwhile.
    Private Function Start(ByVal portName As String) As String
        terminal = New Form1
        ' Choosing must be active before Show, because Form1 shows Form2 first; MessageOf catches
        ' any message box, such as an open error.
        Using Choosing(portName)
            Return MessageOf(AddressOf terminal.Show)
        End Using
    End Function

    ' Until disposed, types portName into each Form2 shown and presses its OK.
    Private Function Choosing(ByVal portName As String) As IDisposable
        Return WhenShown(Function(shown) TypeOf shown Is Form2,
                         Sub(shown)
                             Dim settings = DirectCast(shown, Form2)
                             settings.IDC_PORTNAME.Text = portName
                             settings.IDOK.PerformClick()
                         End Sub)
    End Function

    Private Shared Sub WaitFor(ByVal done As Func(Of Boolean))
        Dim deadline As Date = Now.AddSeconds(5)
        ' Pumping messages lets the dialog timer tick and UI updates run on this thread; at the
        ' deadline it returns quietly and leaves the verdict to the caller's asserts.
        Do Until done() OrElse Now > deadline
            Application.DoEvents()
            Thread.Sleep(20)
        Loop
    End Sub

    Private Function OpenB() As FileStream
        ' A one-byte buffer keeps FileStream from buffering ahead, so bytes move as soon as they
        ' are read or written.
        Return New FileStream(B, FileMode.Open, FileAccess.ReadWrite, FileShare.ReadWrite, 1)
    End Function

    ' Reads count bytes at B, or what arrives within 5 s.
    Private Function ReadAtB(ByVal count As Integer) As String
        Dim buffer(count - 1) As Byte
        Dim got As Integer
        Using other = OpenB()
            ' A read on the pseudo-terminal can block for good, so the loop runs on a task with a
            ' 5 s wait, and whatever arrived by then (got bytes) is returned.
            Task.Run(Sub()
                         Do While got < count
                             got += other.Read(buffer, got, count - got)
                         Loop
                     End Sub).Wait(5000)
        End Using
        Return Encoding.ASCII.GetString(buffer, 0, got)
    End Function

    <Fact>
    Public Sub Start_OpensThePortChosenInForm2()
        ' Nothing means no message box was shown, so the open succeeded.
        Assert.Null(Start(A))
        Assert.Equal(A, terminal.SerialPort1.PortName)
        Assert.True(terminal.SerialPort1.IsOpen)
        ' Pic_Info turns blue while the port is open and gray while it is closed.
        Assert.Equal(Color.Blue, terminal.Pic_Info.BackColor)
    End Sub

    <Fact>
    Public Sub Start_WhenOpenFails_ShowsTheErrorAndStaysGray()
        Assert.NotNull(Start(Path.Combine(folder, "none")))
        Assert.Equal(Color.Gray, terminal.Pic_Info.BackColor)
    End Sub

    <Fact>
    Public Sub Connect_WhenOpen_SaysConnectionExist()
        Start(A)
        Assert.Equal("Connection exist.", MessageOf(AddressOf terminal.IDB_CONNECT.PerformClick))
        Assert.True(terminal.SerialPort1.IsOpen)
    End Sub

    <Fact>
    Public Sub Send_WritesTheLineWithCrLfAndShowsItsLength_AnEmptyLineNothing()
        Start(A)
        ' The first click sends the empty line, which writes nothing; so the 7 bytes read are
        ' "hello" (5) plus CR LF (2).
        terminal.IDB_TXDATA.PerformClick()
        terminal.IDE_TXDATA.Text = "hello"
        terminal.IDB_TXDATA.PerformClick()
        Assert.Equal("hello" & vbCrLf, ReadAtB(7))
        ' The size shown counts the text without the CR LF.
        Assert.Equal("5", terminal.IDS_TXSIZE.Text)
    End Sub

    <Fact>
    Public Sub Receive_AppendsEachLineAndShowsTheTotalSize()
        Start(A)
        Using other = OpenB()
            ' Each LF ends one line, so "ab" and "cde" arrive as two lines that are appended
            ' without a separator to give "abcde", with a total size of 2 + 3 = 5.
            other.Write(Encoding.ASCII.GetBytes("ab" & vbLf & "cde" & vbLf), 0, 7)
            other.Flush()
            ' B stays open until the text shows up, and WaitFor pumps the messages that carry the
            ' update.
            WaitFor(Function() terminal.IDS_RXDATA.Text = "abcde")
        End Using
        Assert.Equal("abcde", terminal.IDS_RXDATA.Text)
        Assert.Equal("5", terminal.IDS_RXSIZE.Text)
    End Sub

    <Fact>
    Public Sub Disconnect_ClosesThePort_ThenDisconnectAndSendSayNoConnection()
        Start(A)
        terminal.IDB_DISCONNECT.PerformClick()
        Assert.False(terminal.SerialPort1.IsOpen)
        Assert.Equal(Color.Gray, terminal.Pic_Info.BackColor)
        Assert.Equal("No Connection.", MessageOf(AddressOf terminal.IDB_DISCONNECT.PerformClick))
        Assert.Equal("No Connection.", MessageOf(AddressOf terminal.IDB_TXDATA.PerformClick))
    End Sub

    <Fact>
    Public Sub Setting_ClosesThePort_AndConnectOpensTheOneChosenThere()
        Start(A)
        ' The first port object is kept so that its state can still be checked if Setting replaces
        ' SerialPort1.
        Dim first = terminal.SerialPort1
        ' Choosing B answers the Form2 that the Setting button shows.
        Using Choosing(B)
            terminal.IDB_SETTING.PerformClick()
        End Using
        Assert.False(first.IsOpen)
        Assert.Equal(Color.Gray, terminal.Pic_Info.BackColor)
        terminal.IDB_CONNECT.PerformClick()
        Assert.Equal(B, terminal.SerialPort1.PortName)
        Assert.True(terminal.SerialPort1.IsOpen)
        Assert.Equal(Color.Blue, terminal.Pic_Info.BackColor)
    End Sub

    <Fact>
    Public Sub Cancel_ClosesThePortAndTheWindow()
        Start(A)
        Dim port = terminal.SerialPort1
        terminal.IDCANCEL.PerformClick()
        Assert.False(port.IsOpen)
        Assert.True(terminal.IsDisposed)
    End Sub

End Class
