' Stand-in for the framework's System.IO.Ports.SerialPort, for vbwincom off Windows: Mono's own
' one throws on DiscardNull, can't open a pseudo-terminal and never raises DataReceived. It opens
' the port's device path (such as one end of a socat pseudo-terminal pair) through libc, sets no
' line settings, and holds only the members that vbwincom calls. The compiler takes this class
' before the framework's.
Imports System.ComponentModel
Imports System.Runtime.InteropServices
Imports System.Text
Imports System.Threading

Namespace Global.System.IO.Ports

    Public Class SerialPort
        Inherits Component

        Private Const O_RDWR As Integer = 2
        Private Const O_NOCTTY As Integer = &H100
        Private Const POLLIN As Short = 1

        <StructLayout(LayoutKind.Sequential)> _
        Private Structure PollFd
            Public Fd As Integer
            Public Events As Short
            Public REvents As Short
        End Structure

        Private Declare Ansi Function sys_open Lib "libc" Alias "open" (ByVal path As String, ByVal flags As Integer) As Integer
        Private Declare Function sys_read Lib "libc" Alias "read" (ByVal fd As Integer, ByVal buf As Byte(), ByVal count As IntPtr) As IntPtr
        Private Declare Function sys_write Lib "libc" Alias "write" (ByVal fd As Integer, ByVal buf As Byte(), ByVal count As IntPtr) As IntPtr
        Private Declare Function sys_close Lib "libc" Alias "close" (ByVal fd As Integer) As Integer
        Private Declare Function sys_poll Lib "libc" Alias "poll" (ByRef fds As PollFd, ByVal nfds As UInteger, ByVal timeout As Integer) As Integer

        ' Raised from a background thread while received bytes wait to be read.
        Public Event DataReceived As SerialDataReceivedEventHandler

        Private fd As Integer = -1

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        Public Property PortName As String = "COM1"
        Public Property BaudRate As Integer = 9600
        Public Property DiscardNull As Boolean

        Public ReadOnly Property IsOpen As Boolean
            Get
                Return fd >= 0
            End Get
        End Property

        Public Sub Open()
            If IsOpen Then Throw New InvalidOperationException("The port is already open.")
            Dim handle As Integer = sys_open(PortName, O_RDWR Or O_NOCTTY)
            If handle < 0 Then Throw New IOException("The port '" & PortName & "' can't be opened (errno " & Marshal.GetLastWin32Error() & ").")
            fd = handle
            Dim watcher As New Thread(Sub() Watch(handle))
            watcher.IsBackground = True
            watcher.Start()
        End Sub

        Public Sub Close()
            Dim handle As Integer = fd
            fd = -1
            If handle >= 0 Then sys_close(handle)
        End Sub

        Public Sub Write(ByVal text As String)
            If Not IsOpen Then Throw New InvalidOperationException("The port is closed.")
            Dim bytes As Byte() = Encoding.ASCII.GetBytes(text)
            If sys_write(fd, bytes, New IntPtr(bytes.Length)).ToInt64() <> bytes.Length Then Throw New IOException("Writing to '" & PortName & "' failed.")
        End Sub

        ' Reads up to the next "\n" and returns the text before it.
        Public Function ReadLine() As String
            Dim handle As Integer = fd
            Dim line As New List(Of Byte)
            Dim one(0) As Byte
            Do
                If handle < 0 OrElse fd <> handle Then Throw New InvalidOperationException("The port is closed.")
                If DataWaits(handle) Then
                    If sys_read(handle, one, New IntPtr(1)).ToInt64() <> 1 Then Throw New IOException("Reading from '" & PortName & "' failed.")
                    If one(0) = 10 Then Return Encoding.ASCII.GetString(line.ToArray())
                    If one(0) <> 0 OrElse Not DiscardNull Then line.Add(one(0))
                End If
            Loop
        End Function

        Private Sub Watch(ByVal handle As Integer)
            Do While fd = handle
                If DataWaits(handle) Then RaiseEvent DataReceived(Me, Nothing)
            Loop
        End Sub

        ' Waits up to 100 ms for a byte to read, so that a closed port ends its waits.
        Private Function DataWaits(ByVal handle As Integer) As Boolean
            Dim p As PollFd
            p.Fd = handle
            p.Events = POLLIN
            If sys_poll(p, 1, 100) <= 0 Then Return False
            If (p.REvents And POLLIN) <> 0 Then Return True
            Thread.Sleep(100) ' hung up: nothing comes until it is closed
            Return False
        End Function

    End Class

End Namespace
