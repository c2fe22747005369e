Option Strict Off
Imports System.IO
Imports System.Reflection

''' <summary>
''' Starts the program's main window as its Sub Main does, in a folder of its own, and drives its
''' dialogs, its private handlers and, through a pseudo-terminal, its serial port.
''' </summary>
Module Programa

    Public Carpeta As String
    Private socat As Process

    ' A new main window, loaded from the folder that holds english.lan, position.ini and
    ' speed_data.ini, with the test folder as its data folder and the given serial port. Unless
    ' told to keep them, the saved settings are cleared first.
    Public Function Arrancar(Optional ByVal puerto As Integer = 0, Optional ByVal conservar As Boolean = False) As frmMain
        If frmMain.DefInstance IsNot Nothing Then frmMain.DefInstance.Dispose()
        frmData.DefInstance.Dispose()
        frmMain.DefInstance = Nothing
        frmData.DefInstance = Nothing
        ensayos.Clear()
        running = False
        If Not conservar Then
            Try
                DeleteSetting("ShockAnalyzer")
            Catch
            End Try
            Carpeta = Path.Combine(Path.GetTempPath(), "shk_" & Guid.NewGuid().ToString("N"))
            Directory.CreateDirectory(Carpeta)
            SaveSetting("ShockAnalyzer", "main", "path", Carpeta)
            SaveSetting("ShockAnalyzer", "main", "commport", CStr(puerto))
        End If
        ChDir(TestContext.CurrentContext.TestDirectory)
        Dim f As frmMain = Global.ShockAnalyzer.My.MyProject.Forms.frmMain
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ' A test file in the layout that GuardarEnsayo writes: the header lines, "#", then all of
    ' channel 0, all of channel 1 and all of channel 2 as Singles. The samples are three turns of
    ' a 120-tooth gear whose first tooth is missing, at 200 rpm, on a linear (type 1) drive, with
    ' a force of fuerza Kg at the highest piston speed and proportional to it, and 30 degrees. The
    ' program takes each turn to start at the long tooth, and the file at the tooth after it, and
    ' each speed between two teeth.
    Public Function EscribirEnsayo(ByVal nombre As String, Optional ByVal cabecera As String = "", Optional ByVal fuerza As Single = 100) As String
        Dim t As New List(Of Single), f As New List(Of Single), c As New List(Of Single)
        For vuelta = 0 To 2
            For diente = If(vuelta = 0, 2, 1) To 119
                t.Add(If(diente = 1, 0.005F, 0.0025F))
                f.Add(CSng(fuerza * Math.Cos(2 * Math.PI * (diente - 1.5) / 120)))
                c.Add(30)
            Next
        Next
        Dim archivo = Path.Combine(Carpeta, nombre & ".shk")
        Using w As New BinaryWriter(File.Create(archivo))
            w.Write(Text.Encoding.ASCII.GetBytes("stroke=50" & vbCrLf & "angle=0" & vbCrLf & "teeth=120" & vbCrLf & "conrod=150" & vbCrLf & _
                "type=1" & vbCrLf & "direction=1" & vbCrLf & "length=" & t.Count & vbCrLf & cabecera & "#"))
            For Each datos In {t, f, c}
                For Each v In datos
                    w.Write(v)
                Next
            Next
        End Using
        Return archivo
    End Function

    ' Opens new test files as Abrir does, the force of each a part of the one before, so that
    ' their curves don't cover each other.
    Public Function Abrir(ByVal f As frmMain, ByVal ParamArray nombres() As String) As String()
        Dim archivos = nombres.Select(Function(n, i) EscribirEnsayo(n, fuerza:=100 / (i + 1))).ToArray()
        Llamar(f, "CargarGrupo", New Object() {archivos})
        Return archivos
    End Function

    ' The text header of a test file, up to its "#".
    Public Function Cabecera(ByVal archivo As String) As String
        Dim texto = Text.Encoding.ASCII.GetString(File.ReadAllBytes(archivo))
        Return texto.Substring(0, texto.IndexOf("#"))
    End Function

    ' The first row's cells as text; ReabrirIgual clears the table, opens archivo as Abrir does
    ' and checks that its row shows the same, but for the file's date.
    Public Function Fila(ByVal f As frmMain) As String()
        Return Enumerable.Range(0, f.grd.ColumnCount).Select(Function(c) CStr("" & f.grd(c, 0).Value)).ToArray()
    End Function

    Public Sub ReabrirIgual(ByVal f As frmMain, ByVal archivo As String, ByVal antes() As String)
        f.mnNuevo_Click(Nothing, EventArgs.Empty)
        Llamar(f, "CargarGrupo", New Object() {New String() {archivo}})
        For c = 0 To f.grd.ColumnCount - 1
            If f.grd.Columns(c).Name <> "date" Then Assert.AreEqual(antes(c), "" & f.grd(c, 0).Value, f.grd.Columns(c).Name)
        Next
    End Sub

    ' Whether the plot shows a pixel of the colour that test number n draws its force in.
    Public Function Dibujado(ByVal f As frmMain, ByVal n As Short) As Boolean
        Dim color = ColorTranslator.FromOle(ColorCanal(n, 0)).ToArgb()
        Dim im As Bitmap = f.curva.Image
        For x = 0 To im.Width - 1 Step 2
            For y = 0 To im.Height - 1
                If im.GetPixel(x, y).ToArgb() = color Then Return True
            Next
        Next
        Return False
    End Function

    Public Function Llamar(ByVal objeto As Object, ByVal nombre As String, ByVal ParamArray args() As Object) As Object
        Dim m = objeto.GetType().GetMethod(nombre, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public)
        Try
            Return m.Invoke(objeto, args)
        Catch ex As TargetInvocationException
            Throw ex.InnerException
        End Try
    End Function

    Public Function Campo(ByVal objeto As Object, ByVal nombre As String) As Object
        Return objeto.GetType().GetField(nombre, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(objeto)
    End Function

    ' Runs accion once condicion holds, checked on the window's own thread, so that code under
    ' test that waits in a modal dialog or message box can be answered.
    Public Sub Cuando(ByVal condicion As Func(Of Boolean), ByVal accion As Action)
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               If Not condicion() Then Exit Sub
                               t.Dispose()
                               accion()
                           End Sub
        t.Start()
    End Sub

    Public Function Abierto(ByVal nombre As String) As Form
        For Each f As Form In Application.OpenForms
            If f.GetType().Name = nombre AndAlso f.Visible Then Return f
        Next
        Return Nothing
    End Function

    Public Sub AlAbrirse(ByVal nombre As String, ByVal accion As Action(Of Form))
        Cuando(Function() Abierto(nombre) IsNot Nothing, Sub() accion(Abierto(nombre)))
    End Sub

    ' Answers the next message box, keeping its text in Mensaje.
    Public Mensaje As String
    Public Sub Responder(ByVal respuesta As DialogResult)
        AlAbrirse("MessageBoxForm", Sub(m)
                                        Mensaje = ""
                                        For Each fi In m.GetType().GetFields(BindingFlags.Instance Or BindingFlags.NonPublic)
                                            If fi.FieldType Is GetType(String) Then Mensaje &= fi.GetValue(m)
                                        Next
                                        m.DialogResult = respuesta
                                    End Sub)
    End Sub

    Public Sub Esperar(ByVal segundos As Double)
        Dim fin = DateTime.Now.AddSeconds(segundos)
        Do While DateTime.Now < fin
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    ' A pseudo-terminal pair made with socat: the program opens one end as serial port n
    ' (/dev/ttyS<n-1>), and the test writes the bench's bytes into the other.
    Public Function AbrirBanco(ByVal puerto As Integer) As FileStream
        Cerrar()
        Dim enlace = Path.Combine(Path.GetTempPath(), "banco" & puerto)
        Dim dispositivo = "/dev/ttyS" & (puerto - 1)
        For Each f In {enlace, dispositivo}
            If File.Exists(f) Then File.Delete(f)
        Next
        Dim inicio As New ProcessStartInfo("socat", "pty,link=" & dispositivo & ",raw,echo=0 pty,link=" & enlace & ",raw,echo=0")
        inicio.UseShellExecute = False
        inicio.RedirectStandardError = True
        socat = Process.Start(inicio)
        Do Until File.Exists(enlace) And File.Exists(dispositivo)
            Threading.Thread.Sleep(20)
        Loop
        Return New FileStream(enlace, FileMode.Open, FileAccess.ReadWrite, FileShare.ReadWrite, 1)
    End Function

    Public Sub Enviar(ByVal banco As FileStream, ByVal ParamArray datos() As Byte)
        banco.Write(datos, 0, datos.Length)
        banco.Flush()
    End Sub

    ' A sample of channel ch, as the bench sends it.
    Public Function Muestra(ByVal ch As Integer, ByVal valor As Integer) As Byte()
        Return {CByte(Asc("0") + ch), CByte(valor And 255), CByte((valor >> 8) And 255)}
    End Function

    Public Sub Cerrar()
        If socat IsNot Nothing AndAlso Not socat.HasExited Then socat.Kill()
        socat = Nothing
    End Sub

End Module

<SetUpFixture>
Public Class AlTerminar
    <OneTimeTearDown>
    Public Sub Fin()
        Cerrar()
    End Sub
End Class
