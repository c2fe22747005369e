' Stand-in for the third-party Rs232 serial-port class that the program was written against,
' which no package registry serves. Only the members the program calls, doing real serial I/O
' through System.IO.Ports.SerialPort. Port n is COMn on Windows and /dev/ttyS<n-1> elsewhere
' (COM1 is /dev/ttyS0, COM2 is /dev/ttyS1).
Public Class Rs232

    Public Enum DataParity
        Parity_None
        Parity_Odd
        Parity_Even
        Parity_Mark
        Parity_Space
    End Enum

    Public Enum DataStopBit
        StopBit_1 = 1
        StopBit_2 = 2
    End Enum

    Private port As IO.Ports.SerialPort
    Private leido() As Byte = New Byte() {}

    ' Read waits this many milliseconds for the first byte.
    Public Timeout As Integer = 70

    ' Mono's SerialPort cannot open a pseudo-terminal, such as the one that the bench stand-in
    ' sits on, since it sets modem lines that a pseudo-terminal lacks; such a device is read and
    ' written through the C library instead.
    Private Structure PollFd
        Public fd As Integer
        Public events As Short
        Public revents As Short
    End Structure
    Private Declare Function c_open Lib "libc" Alias "open" (ByVal ruta As String, ByVal modo As Integer) As Integer
    Private Declare Function c_poll Lib "libc" Alias "poll" (ByRef fds As PollFd, ByVal n As Integer, ByVal espera As Integer) As Integer
    Private Declare Function c_read Lib "libc" Alias "read" (ByVal fd As Integer, ByVal datos() As Byte, ByVal n As IntPtr) As IntPtr
    Private Declare Function c_write Lib "libc" Alias "write" (ByVal fd As Integer, ByVal datos() As Byte, ByVal n As IntPtr) As IntPtr
    Private Declare Function c_close Lib "libc" Alias "close" (ByVal fd As Integer) As Integer
    Private fd As Integer = -1

    Public Sub Open(ByVal numero As Integer, ByVal baudios As Integer, ByVal bits As Integer, ByVal paridad As DataParity, ByVal parada As DataStopBit, ByVal buffer As Integer)
        Dim nombre As String = "COM" & numero
        If Environment.OSVersion.Platform = PlatformID.Unix Then nombre = "/dev/ttyS" & (numero - 1)
        port = New IO.Ports.SerialPort(nombre, baudios, paridad, bits, parada)
        port.ReadBufferSize = buffer
        Try
            port.Open()
        Catch ex As IO.IOException When IO.File.Exists(nombre)
            port = Nothing
            ' Read and write, and not as the controlling terminal.
            fd = c_open(nombre, &H102)
            If fd < 0 Then Throw
        End Try
    End Sub

    Public ReadOnly Property IsOpen() As Boolean
        Get
            Return (port IsNot Nothing AndAlso port.IsOpen) OrElse fd >= 0
        End Get
    End Property

    Public Sub Close()
        If port IsNot Nothing Then port.Close()
        If fd >= 0 Then c_close(fd)
        fd = -1
    End Sub

    ' Each character goes out as one byte, so Chr(200) is sent as 200.
    Public Sub Write(ByVal texto As String)
        Write(Array.ConvertAll(texto.ToCharArray(), Function(c) CByte(AscW(c) And 255)))
    End Sub

    Public Sub Write(ByVal datos() As Byte)
        If fd >= 0 Then
            c_write(fd, datos, New IntPtr(datos.Length))
        Else
            port.Write(datos, 0, datos.Length)
        End If
    End Sub

    ' Reads up to n bytes, returning how many came within Timeout, or -1 when none did.
    Public Function Read(ByVal n As Integer) As Integer
        Dim datos(n - 1) As Byte
        If fd >= 0 Then
            Dim espera As New PollFd With {.fd = fd, .events = 1}
            If c_poll(espera, 1, Timeout) <= 0 Then Return -1
            n = c_read(fd, datos, New IntPtr(n)).ToInt32()
            If n <= 0 Then Return -1
        Else
            port.ReadTimeout = Timeout
            Try
                n = port.Read(datos, 0, n)
            Catch ex As TimeoutException
                Return -1
            End Try
        End If
        ReDim Preserve datos(n - 1)
        leido = datos
        Return n
    End Function

    ' The bytes that the last Read got.
    Public ReadOnly Property InputStream() As Byte()
        Get
            Return leido
        End Get
    End Property

End Class
