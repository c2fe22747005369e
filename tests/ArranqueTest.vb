Option Strict Off
Imports System.IO

''' <summary>
''' Each test starts the program in this process through Arrancar and drives its forms by calling
''' their handlers and pressing buttons directly; the texts checked are the English ones.
''' </summary>
<TestFixture>
Public Class ArranqueTest

    <Test>
    Public Sub Arranque_MenusColumnasYRejillaEnIngles()
        Dim f = Arrancar()
        Assert.AreEqual("&File", f.mnArchivo.Text)
        Assert.AreEqual("&Help", f.mnAyuda.Text)
        ' The grid is built with 22 columns at start, and each one is found by its name, such as
        ' "name" or "Ften", not by its position.
        Assert.AreEqual(22, f.grd.Columns.Count)
        Assert.AreEqual("Name", f.grd.Columns("name").HeaderText)
        Assert.AreEqual("Fext (N)", f.grd.Columns("Ften").HeaderText)
        Assert.AreEqual("Open", f.ToolTip1.GetToolTip(f.cmdMenu_1))
        Assert.AreEqual("0 tests", f.estado.Panels(0).Text)
        ' Start also loads frmData's position list and speed_data, whose first speed is expected
        ' to be 50.
        Assert.AreEqual(2, frmData.DefInstance.cmbPosition.Items.Count)
        Assert.AreEqual(50, speed_data(0))
        Assert.IsNotNull(f.curva.Image)
    End Sub

    ' A "caption~tooltip" text sets the caption and the form's ToolTip1.
    <Test>
    Public Sub CambiarIdioma_PoneTextoYAyuda()
        Arrancar()
        Dim d = frmData.DefInstance
        ' CambiarIdioma is applied to frmData on its own, after start, and the tooltip is then
        ' read from that form's ToolTip1.
        CambiarIdioma(d)
        Assert.AreEqual("Run", d.cmdRun.Text)
        Assert.AreEqual("Turn the bench at the test speed", d.ToolTip1.GetToolTip(d.cmdRun))
    End Sub

    <Test>
    Public Sub LineaDeComandos_AbreElEnsayo()
        Dim f = Arrancar()
        f.Dispose()
        EscribirEnsayo("LINEA")
        ' The program runs as a separate mono process in the test folder, with the test file
        ' passed as its only argument.
        Dim inicio As New ProcessStartInfo("mono", "ShockAnalyzer.exe LINEA.shk")
        inicio.UseShellExecute = False
        inicio.WorkingDirectory = TestContext.CurrentContext.TestDirectory
        Using p = Process.Start(inicio)
            Try
                ' The name cell and the force curve of the first test take its colour.
                Dim color = ColorTranslator.FromOle(colores(0, 0)).ToArgb()
                Dim visto = False
                ' Polls at most 40 times, 500 ms apart (about 20 s), reading every third pixel in
                ' both directions, so one pixel in nine is checked on each pass.
                For intento = 1 To 40
                    Threading.Thread.Sleep(500)
                    Using pantalla As New Bitmap(Screen.PrimaryScreen.Bounds.Width, Screen.PrimaryScreen.Bounds.Height)
                        Using g = Graphics.FromImage(pantalla)
                            g.CopyFromScreen(0, 0, 0, 0, pantalla.Size)
                        End Using
                        For x = 0 To pantalla.Width - 1 Step 3
                            For y = 0 To pantalla.Height - 1 Step 3
                                If pantalla.GetPixel(x, y).ToArgb() = color Then visto = True
                            Next
                        Next
                    End Using
                    If visto Then Exit For
                Next
                Assert.IsTrue(visto)
            Finally
                ' Killing the process in Finally ends it even when the assertion fails.
                p.Kill()
            End Try
        End Using
    End Sub

    <Test>
    Public Sub AcercaDe_MuestraVersionYFecha()
        Dim f = Arrancar()
        Dim texto As String = ""
        ' The handler reads lblVersion while frmAcerca is open and then closes it, so
        ' mnAcerca_Click can return and the text can be checked after it.
        AlAbrirse("frmAcerca", Sub(a)
                                   texto = a.Controls("lblVersion").Text
                                   a.Close()
                               End Sub)
        f.mnAcerca_Click(Nothing, EventArgs.Empty)
        StringAssert.Contains("1.5", texto)
        StringAssert.Contains("DEC-22-2010", texto)
    End Sub

    ' Escape asks, then the window and the settings are saved and the next start restores them.
    <Test>
    Public Sub Salir_GuardaAjustesYVentana()
        Dim f = Arrancar()
        ' Only the width and height are checked after the restart.
        f.SetBounds(40, 30, 700, 500)
        f.MAX_SEC = 7
        direction = 1
        ' Responder gives the answer to the exit question, and Mensaje holds the text that was
        ' asked.
        Responder(DialogResult.Yes)
        Llamar(f, "frmMain_KeyDown", f, New KeyEventArgs(Keys.Escape))
        StringAssert.Contains("Exit the program?", Mensaje)
        Assert.IsTrue(f.IsDisposed)
        Assert.AreEqual("7", GetSetting("ShockAnalyzer", "scale", "max_sec").Trim())
        ' direction is changed before the restart so the check below can only pass if the saved 1
        ' is read back.
        direction = -1
        f = Arrancar(conservar:=True)
        Assert.AreEqual(700, f.Width)
        Assert.AreEqual(500, f.Height)
        Assert.AreEqual(1, direction)
    End Sub

    ' Every field that Aceptar stores is saved and used after a new start; an open test's values
    ' are computed again in the new units.
    <Test>
    Public Sub Configuracion_GuardaYUsaCadaCampo()
        Dim f = Arrancar()
        Abrir(f, "A1")
        ' Vmax is taken in the first units so it can be compared with the converted value once the
        ' units change.
        Dim vmax = f.grd("Vmax", 0).Value
        Dim idiomas As Object = Nothing
        AlAbrirse("frmConfiguracion", Sub(c)
                                          Dim cf As frmConfiguracion = c
                                          idiomas = cf.cmbIdioma.Items.Cast(Of Object).ToArray()
                                          ' Unit option 1 turns force into Kg and speed into mm/s,
                                          ' as the header and tooltip checks show.
                                          cf._optUnidades_1.Checked = True
                                          cf.txtDientes.Text = "60"
                                          cf.txtConRod.Text = "120"
                                          cf._optType_1.Checked = True
                                          cf.txtMaxLength.Text = "20"
                                          cf.cmbDirection.SelectedIndex = 1
                                          cf.txtThickness.Text = "3"
                                          ' The screenshot report is stored as report_type 0, and
                                          ' "every" as peak_max 0.
                                          cf.optScreenshot.Checked = True
                                          cf.optEvery.Checked = True
                                          cf.txtMaxRPM.Text = "300"
                                          cf.txtOffset.Text = "2"
                                          cf.chkInvert.Checked = True
                                          cf.chkAutoSave.Checked = False
                                          cf.chkApaisado.Checked = False
                                          cf.txtThermo.Text = "0.5"
                                          cf.txtDyno.Text = "Banco 2"
                                          cf.cmdAceptar.PerformClick()
                                      End Sub)
        f.mnConfiguracion_Click(Nothing, EventArgs.Empty)
        ' idiomas is copied inside the handler because the form's list is no longer read once
        ' Aceptar has closed it.
        CollectionAssert.Contains(idiomas, "english")
        Assert.AreEqual("Fext (Kg)", f.grd.Columns("Ften").HeaderText)
        ' The same peak in mm/s is 1000 times the m/s value, e.g. 0.522 becomes 522, with a
        ' tolerance of 1 for rounding.
        Assert.AreEqual(Val(vmax) * 1000, Val(f.grd("Vmax", 0).Value), 1)
        StringAssert.EndsWith(" mm/s" & vbNewLine, f.grd("Vmax", 0).ToolTipText)
        f.Close()
        f = Arrancar(conservar:=True)
        Assert.AreEqual(1, units)
        Assert.AreEqual("Kg", str_force)
        Assert.AreEqual(60, gear_teeth)
        Assert.AreEqual(120, gear_conrod)
        Assert.AreEqual(1, gear_type)
        Assert.AreEqual(20, maxLength)
        Assert.AreEqual(1, direction)
        Assert.AreEqual(3, thickness)
        Assert.AreEqual(0, report_type)
        Assert.AreEqual(0, peak_max)
        Assert.AreEqual(300, vsd_maxrpm)
        Assert.AreEqual(2, gear_offset)
        Assert.AreEqual(1, invert_cell)
        Assert.AreEqual(0, autosave)
        Assert.AreEqual(0, apaisado)
        ' txtThermo's 0.5 is stored as the scale of channel 2, the thermocouple.
        Assert.AreEqual(0.5, ch_scale(2))
        Assert.AreEqual("Banco 2", dyno_name)
        Assert.AreEqual("english", idioma)
        ' In ºF a test's Tmax is its highest reading converted once: 30 ºC is 86 ºF.
        Abrir(f, "F1")
        AlAbrirse("frmConfiguracion", Sub(c)
                                          Dim cf As frmConfiguracion = c
                                          ' Unit option 2 is the ºF setting used by the Tmax check
                                          ' below.
                                          cf._optUnidades_2.Checked = True
                                          cf.cmdAceptar.PerformClick()
                                      End Sub)
        f.mnConfiguracion_Click(Nothing, EventArgs.Empty)
        Assert.AreEqual(86, Val(f.grd("Tmax", 0).Value), 0.05)
    End Sub

    ' A colour edited in the colour grid is saved and read back.
    <Test>
    Public Sub Configuracion_GuardaLosColores()
        Dim f = Arrancar()
        AlAbrirse("frmConfiguracion", Sub(c)
                                          Dim cf As frmConfiguracion = c
                                          ' Tab 2 holds the colour grid; the button is enabled by
                                          ' hand here, as it would be after a colour is edited.
                                          cf.pestaña.SelectedIndex = 2
                                          cf.grd.Rows(0).Cells(1).Style.BackColor = Color.FromArgb(10, 20, 30)
                                          cf.cmdGrabarColor.Enabled = True
                                          cf.cmdAceptar.PerformClick()
                                      End Sub)
        f.mnConfiguracion_Click(Nothing, EventArgs.Empty)
        ' Clearing the colour first means the check can only pass if CargarColor reads the saved
        ' value.
        colores(0, 0) = 0
        CargarColor()
        ' RGB puts red in the low byte: 10 + 20 * 256 + 30 * 65536 = 1971210.
        Assert.AreEqual(RGB(10, 20, 30), colores(0, 0))
    End Sub

End Class
