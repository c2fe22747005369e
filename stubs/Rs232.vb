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

    Public Sub Open(ByVal numero As Integer, ByVal baudios As Integer, ByVal bits As Integer, ByVal paridad As DataParity, ByVal parada As DataStopBit, ByVal buffer As Integer)
        Dim nombre As String = "COM" & numero
        If Environment.OSVersion.Platform = PlatformID.Unix Then nombre = "/dev/ttyS" & (numero - 1)
        port = New IO.Ports.SerialPort(nombre, baudios, paridad, bits, parada)
        port.ReadBufferSize = buffer
        port.Open()
    End Sub

    Public ReadOnly Property IsOpen() As Boolean
        Get
            Return port IsNot Nothing AndAlso port.IsOpen
        End Get
    End Property

    Public Sub Close()
        port.Close()
    End Sub

    ' Each character goes out as one byte, so Chr(200) is sent as 200.
    Public Sub Write(ByVal texto As String)
        Write(Array.ConvertAll(texto.ToCharArray(), Function(c) CByte(AscW(c) And 255)))
    End Sub

    Public Sub Write(ByVal datos() As Byte)
        port.Write(datos, 0, datos.Length)
    End Sub

    ' Reads up to n bytes, returning how many came within Timeout, or -1 when none did.
    Public Function Read(ByVal n As Integer) As Integer
        Dim datos(n - 1) As Byte
        port.ReadTimeout = Timeout
        Try
            n = port.Read(datos, 0, n)
        Catch ex As TimeoutException
            Return -1
        End Try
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
