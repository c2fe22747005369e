Option Strict Off
Imports System.IO

' The bench's side of the serial port is written by the tests through a pseudo-terminal.
<TestFixture>
Public Class BancoTest

    Private Const Puerto As Integer = 9
    Private ReadOnly Identificacion As Byte() = Text.Encoding.ASCII.GetBytes("#SHK 2.0" & vbCr)

    Private Sub Leer(ByVal f As frmMain)
        Esperar(0.3)
        Llamar(f, "tmrReadCommPort_Tick", f, EventArgs.Empty)
    End Sub

    ' "#SHK" says connected at once; a timer period with nothing from the bench says
    ' disconnected; a command cut short does not hang the program. Leaving the program tells the
    ' bench to stop.
    <Test>
    Public Sub Conexion_ConectadoYDesconectado()
        Dim banco = AbrirBanco(Puerto)
        Dim f = Arrancar(Puerto)
        Assert.IsTrue(serie)
        Enviar(banco, Identificacion)
        Leer(f)
        Assert.AreEqual(2, version)
        Assert.AreEqual("Connected", f.estado.Panels(3).Text)
        Llamar(f, "tmrRun_Tick", f, EventArgs.Empty)
        Assert.AreEqual("Connected", f.estado.Panels(3).Text)
        Llamar(f, "tmrRun_Tick", f, EventArgs.Empty)
        Assert.AreEqual("Disconnected", f.estado.Panels(3).Text)
        ' A command that the bench leaves unfinished for three seconds is given up after one.
        Enviar(banco, Text.Encoding.ASCII.GetBytes("#SH"))
        Dim resto As New Threading.Timer(Sub(o) Enviar(banco, 13), Nothing, 3000, -1)
        Dim inicio = DateTime.Now
        Leer(f)
        Assert.Less((DateTime.Now - inicio).TotalSeconds, 2.5)
        Esperar(3)
        resto.Dispose()
        f.Close()
        Assert.AreEqual(Asc("S"), banco.ReadByte())
    End Sub

    ' A sample gives the raw and the scaled value of its channel, also when its bytes come in
    ' two timer ticks.
    <Test>
    Public Sub Muestras_CanalYValorAunqueLleguenPartidas()
        Dim banco = AbrirBanco(Puerto)
        Dim f = Arrancar(Puerto)
        ch_raw(0) = 0
        Enviar(banco, Muestra(1, 1501).Take(2).ToArray())
        Leer(f)
        Enviar(banco, Muestra(1, 1501).Skip(2).ToArray())
        Leer(f)
        Assert.AreEqual(1501, ch_raw(1))
        Assert.AreEqual(15, ch_value(1), 0.0001)
        Assert.AreEqual(0, ch_raw(0))
        ' A reading under the zero is negative, in two's complement.
        Enviar(banco, Muestra(1, &HFFFF))
        Leer(f)
        Assert.AreEqual(-0.02, ch_value(1), 0.0001)
        ' A pickup reading of 0 keeps the last speed.
        Enviar(banco, Muestra(0, 288))
        Leer(f)
        Enviar(banco, Muestra(0, 0))
        Leer(f)
        Assert.AreEqual(200, ch_value(0), 0.01)
    End Sub

    ' Configuración asks the bench for its settings with "&", shows what it reports, and sends
    ' a new Kp as a packet.
    <Test>
    Public Sub Configuracion_MuestraLosAjustesDelBanco()
        Dim banco = AbrirBanco(Puerto)
        Dim f = Arrancar(Puerto)
        Dim kp, ki, offset As Object
        Dim paquete(3) As Byte
        AlAbrirse("frmConfiguracion", Sub(c)
                                          Dim cf As frmConfiguracion = c
                                          Assert.AreEqual(Asc("&"), banco.ReadByte())
                                          Enviar(banco, Asc("P") + 128, 3, 0, Asc("I") + 128, 2, 0, Asc("T") + 128, 253, 0, Asc("X") + 128, 60, 0)
                                          Cuando(Function() cf.txtDientes.Text = "60", Sub()
                                                                                           kp = cf.cmbKp.SelectedIndex
                                                                                           ki = cf.cmbKi.SelectedIndex
                                                                                           offset = cf.cmbOffset.SelectedItem
                                                                                           cf.cmbKp.SelectedIndex = 4
                                                                                           banco.Read(paquete, 0, 4)
                                                                                           cf.Close()
                                                                                       End Sub)
                                      End Sub)
        f.mnConfiguracion_Click(Nothing, EventArgs.Empty)
        Assert.AreEqual(3, kp)
        Assert.AreEqual(2, ki)
        Assert.AreEqual(-3, offset)
        CollectionAssert.AreEqual({Asc("P") + 128, 4, 0, (Asc("P") + 128) Xor 4}, paquete)
    End Sub

    ' COM Auto opens the ports in turn and keeps the one where the bench answers.
    <Test>
    Public Sub ComAuto_EncuentraElPuertoDelBanco()
        Dim banco = AbrirBanco(Puerto)
        Dim f = Arrancar()
        Dim hablar As New Threading.Timer(Sub(o) Enviar(banco, Identificacion), Nothing, 0, 300)
        Dim texto As String = ""
        AlAbrirse("frmAuto", Sub(a)
                                 Cuando(Function() a.Controls("lblEstado").Text.Contains("found"), Sub()
                                                                                                       texto = a.Controls("lblEstado").Text
                                                                                                       a.Close()
                                                                                                   End Sub)
                             End Sub)
        Llamar(f, "mnAuto_Click", f, EventArgs.Empty)
        hablar.Dispose()
        Assert.AreEqual("Bench found on COM9", texto)
        Assert.AreEqual(9, puerto)
        Assert.IsTrue(serie)
    End Sub

    ' A test run: the setup window's gauge follows the bench in the table's units, Empezar starts
    ' recording, the samples come in while the running window is shown, Stop ends it and the
    ' main window is enabled again; the new row holds the results, the test is saved as
    ' TEST_001.shk, opens again with the same values, and the next name is TEST_002.
    <Test>
    Public Sub Ensayo_GrabaLasMuestrasDelBanco()
        Dim banco = AbrirBanco(Puerto)
        Dim f = Arrancar(Puerto)
        Enviar(banco, Identificacion)
        Leer(f)
        Esperar(1.5)
        Dim aguja, fuerza As Single
        Dim mostradas As Integer
        AlAbrirse("frmData", Sub(d)
                                 Dim fd As frmData = d
                                 Enviar(banco, Muestra(1, 1001).Concat(Muestra(0, 288)).ToArray())
                                 Cuando(Function() fd.relRPM.Value > 0, Sub()
                                                                            aguja = fd.relRPM.Value
                                                                            fuerza = Val(fd.relRPM.Value1)
                                                                            fd.cmdEmpezar.PerformClick()
                                                                        End Sub)
                             End Sub)
        AlAbrirse("frmRunning", Sub(r)
                                    Dim fr As frmRunning = r
                                    ' Three turns at 200 rpm of a gear of 120 teeth, one missing;
                                    ' 50 Kg at the highest speed.
                                    Dim bytes As New List(Of Byte)
                                    For vuelta = 0 To 2
                                        For diente = If(vuelta = 0, 2, 1) To 119
                                            bytes.AddRange(Muestra(1, 1 + CInt(5000 * Math.Cos(2 * Math.PI * (diente - 1.5) / 120))))
                                            bytes.AddRange(Muestra(0, If(diente = 1, 576, 288)))
                                        Next
                                    Next
                                    bytes.AddRange(Muestra(2, 30))
                                    Enviar(banco, bytes.ToArray())
                                    Cuando(Function() contador >= 356, Sub()
                                                                           mostradas = fr.prgMuestras.Value
                                                                           fr.cmdStop.PerformClick()
                                                                       End Sub)
                                End Sub)
        f.mnRun_Click(Nothing, EventArgs.Empty)

        ' The main window takes input again once both dialogs are gone.
        Assert.IsTrue(f.Enabled)
        Assert.AreEqual(200, aguja, 1)
        ' 10 Kg on the gauge in newtons, as in the table.
        Assert.AreEqual(98, fuerza, 0.5)
        Assert.AreEqual(356, mostradas)
        Assert.AreEqual(1, f.grd.Rows.Count)
        Assert.AreEqual("TEST_001", f.grd("name", 0).Value)
        Assert.AreEqual(356, f.grd("length", 0).Value)
        Assert.Greater(Val(f.grd("Vmax", 0).Value), 0.4)
        Assert.That(Val(f.grd("Ften", 0).Value), [Is].InRange(480, 495))
        Assert.That(Val(f.grd("Fcom", 0).Value), [Is].InRange(480, 495))
        Assert.AreEqual(358 * 0.0025, Val(f.grd("Time", 0).Value), 0.01)
        Assert.AreEqual("TEST_002", test_Name)
        Dim antes = Fila(f)

        Dim archivo = Path.Combine(Carpeta, "TEST_001.shk")
        StringAssert.Contains("max_temp=" & f.grd("Tmax", 0).Value & vbCrLf, Cabecera(archivo))
        ReabrirIgual(f, archivo, antes)

        ' A bench of version 1.5 has no closed loop, so the setup window turns it off.
        version = 1.5
        closed_loop = True
        Llamar(frmData.DefInstance, "frmData_Load", Nothing, EventArgs.Empty)
        Assert.IsFalse(closed_loop)
    End Sub

    ' The wizard takes the zero from the mean of the last readings with no load, and the scale
    ' from a known load; ProcesarDato then gives that load's force.
    <Test>
    Public Sub CelulaDeCarga_CeroYEscala()
        Dim f = Arrancar()
        Dim leer = Sub(valor As Integer) Llamar(f, "ProcesarDato", CShort(1), valor)
        AlAbrirse("frmLoadCell", Sub(w)
                                     Dim fl As frmLoadCell = w
                                     For v = 990 To 1010 Step 2
                                         leer(v)
                                     Next
                                     fl.cmdZero.PerformClick()
                                     For i = 0 To 10
                                         leer(3000)
                                     Next
                                     fl.txtCarga.Text = "98"
                                     fl.cmdCalibrar.PerformClick()
                                     fl.Close()
                                 End Sub)
        Llamar(f, "mnLoadCell_Click", f, EventArgs.Empty)
        Assert.AreEqual(1000, loadcell_zero)
        Assert.AreEqual(0.005, ch_scale(1), 0.000001)
        Assert.AreEqual("1000", GetSetting("ShockAnalyzer", "channels", "ch01_zero").Trim())
        Assert.AreEqual(0.005, Val(GetSetting("ShockAnalyzer", "channels", "ch01_scale")), 0.000001)
        leer(2000)
        Assert.AreEqual(49, ch_value(1) / coef_force, 0.001)
    End Sub

End Class
