' Stands in for System.IO.Ports.SerialPort: opens the named device (COMn is /dev/ttyS(n-1)) raw through libc and raises DataReceived as bytes arrive.
Imports System.Text.RegularExpressions
Imports System.Threading

Namespace Global.System.IO.Ports

    Public Class SerialDataReceivedEventArgs
        Inherits EventArgs
    End Class

    Public Class SerialPort
        Inherits ComponentModel.Component

        Private Declare Function c_open Lib "libc" Alias "open" (path As String, flags As Integer) As Integer
        Private Declare Function c_close Lib "libc" Alias "close" (fd As Integer) As Integer
        Private Declare Function c_read Lib "libc" Alias "read" (fd As Integer, buf As Byte(), count As IntPtr) As IntPtr
        Private Declare Function c_write Lib "libc" Alias "write" (fd As Integer, buf As Byte(), count As IntPtr) As IntPtr
        Private Declare Function tcgetattr Lib "libc" (fd As Integer, termios As Byte()) As Integer
        Private Declare Sub cfmakeraw Lib "libc" (termios As Byte())
        Private Declare Function cfsetspeed Lib "libc" (termios As Byte(), speed As Integer) As Integer
        Private Declare Function tcsetattr Lib "libc" (fd As Integer, actions As Integer, termios As Byte()) As Integer
        Private Const O_RDWR_NOCTTY_NONBLOCK As Integer = &H902

        Private fd As Integer = -1
        Private reader As Thread
        Private ReadOnly received As New List(Of Byte)
        Private mEncoding As Text.Encoding = Text.Encoding.ASCII

        Public Event DataReceived(sender As Object, e As SerialDataReceivedEventArgs)
        Public Property PortName As String = "COM1"
        ''' <summary>
        ''' BaudRate is applied only inside Open. Changing it on an open port does nothing here,
        ''' while the framework's class sets the new speed on the port at once.
        ''' </summary>
        Public Property BaudRate As Integer = 9600
        ''' <summary>
        ''' DtrEnable, BreakState and ReadBufferSize are only stored: no DTR line, break or buffer
        ''' size ever reaches the device, unlike in the framework's class.
        ''' </summary>
        Public Property DtrEnable As Boolean
        Public Property BreakState As Boolean
        Public Property ReadBufferSize As Integer = 4096

        Public Sub New()
        End Sub

        Public Sub New(container As ComponentModel.IContainer)
            container.Add(Me)
        End Sub

        ' Windows' Encoding.Default is the ANSI code page, which Mono's (UTF-8) is not.
        Public Property Encoding As Text.Encoding
            Get
                Return mEncoding
            End Get
            Set(value As Text.Encoding)
                mEncoding = If(value Is Text.Encoding.Default, Text.Encoding.GetEncoding(1252), value)
            End Set
        End Property

        Public ReadOnly Property IsOpen As Boolean
            Get
                Return fd >= 0
            End Get
        End Property

        Public Sub Open()
            If IsOpen Then Throw New InvalidOperationException("The port is already open.")
            Dim com = Regex.Match(PortName, "^COM(\d+)$", RegexOptions.IgnoreCase)
            Dim handle = c_open(If(com.Success, "/dev/ttyS" & (CInt(com.Groups(1).Value) - 1), PortName), O_RDWR_NOCTTY_NONBLOCK)
            ' Every failure of open gives this IOException, including a port that is busy or
            ' denied, for which the framework raises UnauthorizedAccessException.
            If handle < 0 Then Throw New IOException("The port '" & PortName & "' does not exist.")
            Dim termios(255) As Byte
            If tcgetattr(handle, termios) = 0 Then
                cfmakeraw(termios)
                cfsetspeed(termios, BaudRate)
                tcsetattr(handle, 0, termios)
            End If
            fd = handle
            reader = New Thread(AddressOf ReadLoop) With {.IsBackground = True}
            reader.Start(handle)
        End Sub

        Public Sub Close()
            If Not IsOpen Then Return
            Dim handle = fd
            fd = -1
            reader.Join()
            c_close(handle)
            SyncLock received
                Monitor.PulseAll(received)
            End SyncLock
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            Close()
            MyBase.Dispose(disposing)
        End Sub

        ' Each chunk read is announced on a pool thread, as the framework does, so a handler may wait for more bytes.
        Private Sub ReadLoop(handle As Object)
            Dim buf(4095) As Byte
            While fd = CInt(handle)
                Dim n = c_read(CInt(handle), buf, New IntPtr(buf.Length)).ToInt32()
                If n > 0 Then
                    SyncLock received
                        received.AddRange(buf.Take(n))
                        Monitor.PulseAll(received)
                    End SyncLock
                    ThreadPool.QueueUserWorkItem(Sub() RaiseEvent DataReceived(Me, New SerialDataReceivedEventArgs()))
                Else
                    Thread.Sleep(10)
                End If
            End While
        End Sub

        ' Waits until at least one byte has arrived and takes up to count of them.
        Private Function Take(count As Integer) As Byte()
            SyncLock received
                While received.Count = 0
                    If Not IsOpen Then Throw New InvalidOperationException("The port is closed.")
                    Monitor.Wait(received, 100)
                End While
                Dim bytes = received.Take(count).ToArray()
                received.RemoveRange(0, bytes.Length)
                Return bytes
            End SyncLock
        End Function

        Public Function ReadExisting() As String
            SyncLock received
                Return mEncoding.GetString(If(received.Count = 0, New Byte() {}, Take(received.Count)))
            End SyncLock
        End Function

        Public Function ReadByte() As Integer
            Return Take(1)(0)
        End Function

        Public Function Read(buffer As Byte(), offset As Integer, count As Integer) As Integer
            Dim bytes = Take(count)
            Array.Copy(bytes, 0, buffer, offset, bytes.Length)
            Return bytes.Length
        End Function

        Public Sub Write(text As String)
            Dim bytes = mEncoding.GetBytes(text)
            Write(bytes, 0, bytes.Length)
        End Sub

        Public Sub Write(buffer As Byte(), offset As Integer, count As Integer)
            Dim rest = buffer.Skip(offset).Take(count).ToArray()
            While rest.Length > 0
                If Not IsOpen Then Throw New InvalidOperationException("The port is closed.")
                Dim n = c_write(fd, rest, New IntPtr(rest.Length)).ToInt32()
                If n > 0 Then rest = rest.Skip(n).ToArray() Else Thread.Sleep(10)
            End While
        End Sub
    End Class

End Namespace
