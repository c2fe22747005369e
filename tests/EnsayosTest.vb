Option Strict Off
Imports System.IO
Imports System.Reflection

<TestFixture>
Public Class EnsayosTest

    Private Function Columna(ByVal f As frmMain, ByVal nombre As String) As Integer
        Return f.grd.Columns(nombre).Index
    End Function

    ' Several files at once: one row each with its header values, and their curves.
    <Test>
    Public Sub Abrir_UnaFilaPorArchivoConSusCurvas()
        Dim f = Arrancar()
        Abrir(f, "A1", "B2")
        Assert.AreEqual(2, f.grd.Rows.Count)
        Assert.AreEqual("B2", f.grd("name", 1).Value)
        Assert.AreEqual("50", f.grd("stroke", 0).Value)
        Assert.AreEqual("1", f.grd("type", 1).Value)
        Assert.AreEqual(356, f.grd("length", 0).Value)
        Assert.IsTrue(Dibujado(f, 0))
        Assert.IsTrue(Dibujado(f, 1))
        Assert.AreEqual("2 tests", f.estado.Panels(0).Text)
    End Sub

    ' The peaks come from the samples: 100 Kg at the highest speed is 980 N each way, and a
    ' 50 mm stroke at 200 rpm moves the piston at up to 0.524 m/s.
    <Test>
    Public Sub Curvas_PicosDeLasMuestras()
        Dim f = Arrancar()
        Abrir(f, "A1")
        Assert.That(Val(f.grd("Ften", 0).Value), [Is].InRange(975, 980))
        Assert.That(Val(f.grd("Fcom", 0).Value), [Is].InRange(975, 980))
        Dim vmax = Val(f.grd("Vmax", 0).Value)
        Assert.That(vmax, [Is].InRange(0.52, 0.524))
        ' The lowest speed is the top speed the other way.
        Dim maximos = Split(f.grd("maximos", 0).Value, ";")
        Assert.AreEqual(-Val(maximos(0)), Val(maximos(1)), Val(maximos(0)) / 100)
        Assert.AreEqual("30.0", f.grd("Tmax", 0).Value)
        Assert.AreEqual(358 * 0.0025, Val(f.grd("Time", 0).Value), 0.01)
    End Sub

    ' Each of the five plots, and the average, width, thermocouple, spring and direction
    ' buttons, zoom, pan and the cursor read-out draw the test.
    <Test>
    Public Sub Curvas_CadaModoDibujaElEnsayo()
        Dim f = Arrancar()
        Abrir(f, "A1")
        For Each boton In {f.optX_FVP, f.optX_FV, f.optX_FPT, f.optX_FVT, f.optX_FP}
            boton.Checked = True
            Llamar(f, boton.Name & "_Click", boton, EventArgs.Empty)
            Assert.IsTrue(Dibujado(f, 0), boton.Name)
        Next
        Assert.AreEqual(0, modo)
        f.optComp.Checked = False
        Llamar(f, "optComp_Click", f, EventArgs.Empty)
        Assert.IsTrue(Dibujado(f, 0), "extension")
        f.optExt.Checked = False
        Llamar(f, "optExt_Click", f, EventArgs.Empty)
        Assert.IsTrue(f.optComp.Checked)
        f.chkAverage.Checked = True
        f.chkSpring.Checked = True
        f.chkThermocouple.Checked = True
        Llamar(f, "chkThermocouple_Click", f, EventArgs.Empty)
        Assert.IsTrue(Dibujado(f, 0), "average")
        Llamar(f, "frmMain_KeyDown", f, New KeyEventArgs(Keys.Next))
        Assert.AreEqual(1.4F, Campo(f, "zoom"))
        Llamar(f, "frmMain_KeyDown", f, New KeyEventArgs(Keys.Subtract))
        Assert.AreEqual(1.0F, Campo(f, "zoom"))
        Llamar(f, "curva_MouseDown", f, New MouseEventArgs(MouseButtons.Left, 1, 100, 100, 0))
        Llamar(f, "curva_MouseUp", f, New MouseEventArgs(MouseButtons.Left, 1, 150, 100, 0))
        Assert.Greater(CSng(Campo(f, "offsetx")), 0)
        Assert.IsTrue(Dibujado(f, 0), "pan")
        Llamar(f, "curva_MouseMove", f, New MouseEventArgs(MouseButtons.None, 0, 200, 50, 0))
        StringAssert.StartsWith("X=", f.lblCursor.Text)
    End Sub

    ' A click on a header leaves the rows in the order the tests were opened in; unticking "see"
    ' hides the curve; a stroke edit redraws, marks and autosaves its own row; the comment dialog
    ' fills the cell; the column chooser hides a column and its width is kept.
    <Test>
    Public Sub Tabla_VerComentarioCeldasYColumnas()
        Dim f = Arrancar()
        Abrir(f, "A1", "B2")
        Dim encabezado = f.grd.GetCellDisplayRectangle(Columna(f, "Ften"), -1, False)
        Llamar(f.grd, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, encabezado.X + 5, encabezado.Y + 5, 0))
        Assert.AreEqual("A1", f.grd("name", 0).Value)
        Dim vmax = f.grd("Vmax", 0).Value

        f.grd.CurrentCell = f.grd("stroke", 0)
        f.grd.BeginEdit(True)
        f.grd.EditingControl.Text = "40"
        f.grd.EndEdit()
        Assert.AreNotEqual(vmax, f.grd("Vmax", 0).Value)
        StringAssert.Contains("stroke=40" & vbCrLf, Cabecera(Path.Combine(Carpeta, "A1.shk")))
        StringAssert.Contains("stroke=50" & vbCrLf, Cabecera(Path.Combine(Carpeta, "B2.shk")))

        autosave = 0
        AlAbrirse("frmComments", Sub(c)
                                     Dim fc As frmComments = c
                                     fc.txtComments.Text = "uno" & vbLf & "dos"
                                     fc.cmdAceptar.PerformClick()
                                 End Sub)
        Llamar(f, "grd_CellClick", f.grd, New DataGridViewCellEventArgs(Columna(f, "coment"), 1))
        Assert.AreEqual("uno|dos", f.grd("coment", 1).Value)
        Assert.AreEqual("*", f.grd("changed", 1).Value)

        f.grd("see", 0).Value = False
        Llamar(f, "grd_CellMouseUp", f.grd, New DataGridViewCellMouseEventArgs(0, 0, 0, 0, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)))
        Assert.IsFalse(Dibujado(f, 0))
        Assert.IsTrue(Dibujado(f, 1))

        Dim elegir = Sub() Llamar(f, "popup2_ItemClicked", f.popup2, New ToolStripItemClickedEventArgs(New ToolStripMenuItem With {.Name = "date"}))
        elegir()
        Assert.IsFalse(f.grd.Columns("date").Visible)
        f.GuardarINI()
        Assert.AreEqual("0", GetSetting("ShockAnalyzer", "columns", "date"))
        elegir()
        Assert.IsTrue(f.grd.Columns("date").Visible)
    End Sub

    ' Save as writes <name>.shk in the data folder, and nothing when cancelled; it opens again with
    ' the same values and samples, its time as its time and its temperature as its temperature.
    <Test>
    Public Sub GuardarComo_SeAbreConLosMismosValores()
        Dim f = Arrancar()
        Abrir(f, "A1")
        AlAbrirse("DialogForm", Sub(d) d.CancelButton.PerformClick())
        f.mnGuardarComo_Click(Nothing, EventArgs.Empty)
        StringAssert.DoesNotContain("version=", Cabecera(Path.Combine(Carpeta, "A1.shk")))
        AlAbrirse("DialogForm", Sub(d)
                                    Dim dialogo = GetType(CommonDialog).Assembly.GetType("System.Windows.Forms.CommonDialog+DialogForm").GetField("owner", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(d)
                                    Dim nombre As ComboBox = GetType(FileDialog).GetField("fileNameComboBox", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(dialogo)
                                    nombre.Text = "COPIA"
                                    d.AcceptButton.PerformClick()
                                End Sub)
        f.mnGuardarComo_Click(Nothing, EventArgs.Empty)
        Assert.AreEqual("COPIA", f.grd("name", 0).Value)
        Dim antes = Fila(f)
        Dim muestras = CType(ensayos(1), Single(,)).Clone()
        Dim cabeza = Cabecera(Path.Combine(Carpeta, "COPIA.shk"))
        StringAssert.Contains("max_time=" & f.grd("Time", 0).Value & vbCrLf, cabeza)
        StringAssert.Contains("max_temp=30.0" & vbCrLf, cabeza)

        ReabrirIgual(f, Path.Combine(Carpeta, "COPIA.shk"), antes)
        Dim despues As Single(,) = ensayos(1)
        For i = 0 To 355
            For ch = 0 To 2
                Assert.AreEqual(muestras(i, ch), despues(i, ch))
            Next
        Next
    End Sub

    ' Quitar todos asks about a changed row; Quitar removes the selected row with its data;
    ' Borrar deletes the selected test's file after its question.
    <Test>
    Public Sub QuitarYBorrar_ActuanSobreLaFilaElegida()
        Dim f = Arrancar()
        Dim archivos = Abrir(f, "A1", "B2", "C3")
        f.grd.CurrentCell = f.grd("name", 0)
        f.mnQuitar_Click(Nothing, EventArgs.Empty)
        Assert.AreEqual(2, f.grd.Rows.Count)
        Assert.AreEqual(2, ensayos.Count)
        Assert.AreEqual("B2", f.grd("name", 0).Value)
        Assert.IsTrue(Dibujado(f, 1))

        f.grd.CurrentCell = f.grd("name", 0)
        Responder(DialogResult.Yes)
        f.mnBorrar_Click(Nothing, EventArgs.Empty)
        StringAssert.Contains("Delete the test file", Mensaje)
        Assert.IsFalse(File.Exists(archivos(1)))
        Assert.IsTrue(File.Exists(archivos(2)))
        Assert.AreEqual("C3", f.grd("name", 0).Value)

        f.grd("changed", 0).Value = "*"
        Responder(DialogResult.No)
        f.mnNuevo_Click(Nothing, EventArgs.Empty)
        StringAssert.Contains("Test C3 has changed", Mensaje)
        Assert.AreEqual(0, f.grd.Rows.Count)
        Assert.AreEqual(0, ensayos.Count)
    End Sub

    ' The tenth test takes the colour of the second again; the first keeps its own.
    <Test>
    Public Sub Abrir_DiezEnsayos()
        Dim f = Arrancar()
        Abrir(f, "T0", "T1", "T2", "T3", "T4", "T5", "T6", "T7", "T8", "T9")
        Assert.AreEqual(10, f.grd.Rows.Count)
        Assert.IsFalse(cargando)
        Assert.AreEqual(f.grd("name", 1).Style.BackColor, f.grd("name", 9).Style.BackColor)
        Assert.AreNotEqual(f.grd("name", 0).Style.BackColor, f.grd("name", 9).Style.BackColor)
    End Sub

    ' A header length longer than the data is cut to the samples the file holds.
    <Test>
    Public Sub Abrir_ArchivoCortadoLeeSoloSusMuestras()
        Dim f = Arrancar()
        Dim archivo = EscribirEnsayo("CORTO")
        Dim datos = File.ReadAllBytes(archivo)
        File.WriteAllBytes(archivo, datos.Take(datos.Length - 12 * 100).ToArray())
        Llamar(f, "CargarGrupo", New Object() {New String() {archivo}})
        Assert.AreEqual(256, f.grd("length", 0).Value)
    End Sub

    ' Cambiar directorio: tests are saved in the chosen folder, shown in the title and kept.
    <Test>
    Public Sub CambiarDirectorio_GuardaAlliYSeRecuerda()
        Dim f = Arrancar()
        Abrir(f, "A1")
        Dim otra = Directory.CreateDirectory(Path.Combine(Carpeta, "otra")).FullName
        AlAbrirse("DialogForm", Sub(d)
                                    Dim dialogo As FolderBrowserDialog = GetType(CommonDialog).Assembly.GetType("System.Windows.Forms.CommonDialog+DialogForm").GetField("owner", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(d)
                                    dialogo.SelectedPath = otra
                                    d.DialogResult = DialogResult.OK
                                End Sub)
        f.mnDir_Click(Nothing, EventArgs.Empty)
        StringAssert.EndsWith(otra, f.Text)
        Llamar(f, "GuardarEnsayo")
        Assert.IsTrue(File.Exists(Path.Combine(otra, "A1.shk")))
        f.GuardarINI()
        Assert.AreEqual(otra, GetSetting("ShockAnalyzer", "main", "path"))
    End Sub

    ' Export Data writes the force at each speed of speed_data.ini, both ways, for the selected
    ' test, whatever the plot: the force is proportional to the speed, 100 Kg at the top speed.
    <Test>
    Public Sub Exportar_FuerzaEnCadaVelocidad()
        Dim f = Arrancar()
        Abrir(f, "A1", "B2")
        f.optX_FPT.Checked = True
        Llamar(f, "optX_FPT_Click", f, EventArgs.Empty)
        f.grd.CurrentCell = f.grd("name", 0)
        Responder(DialogResult.OK)
        Llamar(f, "mnExport_Click", f, EventArgs.Empty)
        Assert.AreEqual("OK", Mensaje)
        Assert.AreEqual(3, modo)
        Dim lineas = File.ReadAllLines(Path.Combine(Carpeta, "A1.txt"))
        Assert.IsFalse(File.Exists(Path.Combine(Carpeta, "B2.txt")))
        Assert.AreEqual("SPEED" & vbTab & "FORCE (Extension)", lineas(0))
        Dim vmax = Val(f.grd("Vmax", 0).Value) * 1000
        Assert.AreEqual("SPEED" & vbTab & "FORCE (Compression)", lineas(8))
        For i = 1 To 6
            For Each linea In {lineas(i), lineas(i + 8)}
                Dim campos = linea.Split(vbTab)
                Assert.AreEqual(50 * i, Val(campos(0)))
                Assert.AreEqual(980 * 50 * i / vmax, Math.Abs(Val(campos(1))), 3, linea)
            Next
        Next
        Assert.AreEqual(16, lineas.Length)

        ' A test with no samples exports no values, and its file is closed.
        Dim vacio = EscribirEnsayo("VACIO")
        File.WriteAllBytes(vacio, File.ReadAllBytes(vacio).Take(Cabecera(vacio).Length + 1).ToArray())
        Llamar(f, "CargarGrupo", New Object() {New String() {vacio}})
        f.grd.CurrentCell = f.grd("name", 2)
        Responder(DialogResult.OK)
        Llamar(f, "mnExport_Click", f, EventArgs.Empty)
        Assert.AreEqual("OK", Mensaje)
        Assert.AreEqual(4, File.ReadAllLines(Path.Combine(Carpeta, "VACIO.txt")).Length)
    End Sub

    ' The preview has one page a test in the detailed report and one page in the screenshot
    ' report, each with the table and the graphs on it.
    <Test>
    Public Sub VistaPrevia_PaginasDeCadaInforme()
        Dim f = Arrancar()
        Abrir(f, "A1", "B2")
        logo = 0
        Dim paginas As New List(Of Integer)
        For Each tipo In {1, 0}
            AlAbrirse("frmImpresora", Sub(p)
                                          Dim doc = CType(p, frmImpresora).doc
                                          Dim vista As New Printing.PreviewPrintController
                                          doc.PrintController = vista
                                          doc.Print()
                                          Dim hojas = vista.GetPreviewPageInfo()
                                          paginas.Add(hojas.Length)
                                          Dim hoja As Bitmap = hojas(0).Image
                                          Dim tinta = 0
                                          For x = 0 To hoja.Width - 1 Step 4
                                              For y = 0 To hoja.Height - 1 Step 4
                                                  If hoja.GetPixel(x, y).ToArgb() <> Color.White.ToArgb() Then tinta += 1
                                              Next
                                          Next
                                          Assert.Greater(tinta, 300)
                                          p.Close()
                                      End Sub)
            report_type = tipo
            f.mnPreview_Click(Nothing, EventArgs.Empty)
        Next
        CollectionAssert.AreEqual({2, 1}, paginas)
    End Sub

    ' Printing sends the pages to the printer: a new job completes on CUPS's default queue, and
    ' the PDF printer's newest file shows the test's stroke and, as its position, its angle.
    <Test>
    Public Sub Imprimir_EnviaLaImpresora()
        Dim f = Arrancar()
        Abrir(f, "A1")
        f.grd("angle", 0).Value = 30
        logo = 0
        Dim salida = Function(orden As String) As String
                         Dim inicio As New ProcessStartInfo("sh", "-c '" & orden & "'") With {.UseShellExecute = False, .RedirectStandardOutput = True}
                         Using lp = Process.Start(inicio)
                             Dim texto = lp.StandardOutput.ReadToEnd()
                             lp.WaitForExit()
                             Return texto
                         End Using
                     End Function
        Dim trabajos = Function() salida("lpstat -W completed -o").Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).Length
        Dim antes = trabajos()
        f.mnImprimir_Click(Nothing, EventArgs.Empty)
        Dim fin = DateTime.Now.AddSeconds(20)
        Do While trabajos() = antes And DateTime.Now < fin
            Threading.Thread.Sleep(200)
        Loop
        Assert.AreEqual(antes + 1, trabajos())
        Dim pagina = salida("pdftotext -layout $(ls -t $(getent passwd $(id -u) | cut -d: -f6)/PDF/*.pdf | head -1) -")
        StringAssert.IsMatch("Stroke +50\n", pagina)
        StringAssert.IsMatch("Position +30\n", pagina)
    End Sub

End Class
