' Draws the force chart grid and curves onto an image, reads samples from a serial link on a
' timer, turns raw channel readings into rpm, speed and force values, and loads saved test files
' into the grid. DibujaCuadricula sets the origin and scales, draws reference lines and axis
' labels, then hands the same Graphics to RedibujarGraficas, which replays every grid row marked
' "see" through proceso in one or more passes. tmrReadCommPort_Tick assembles three-byte frames
' and passes each sample to ProcesarDato, which tracks per-stroke peaks and, while running, stores
' values in canal at row contador. CargarEnsayo fills canal and test_length from a file and holds
' cargando set, which makes DibujaCuadricula return early. contador is shared by all of these as
' the current sample row.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class frmMain

    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Counts down on each sample of any channel; zero means the pickup countdown is idle.
    ''' </summary>
    Private contador_pickup As Integer
    ''' <summary>
    ''' The *_carrera fields hold the peaks of the current stroke; they are cleared whenever a
    ''' change of direction is detected, after being copied into the peak values.
    ''' </summary>
    Private angulo_pickup As Single, max_rpm_carrera As Single
    Private max_speed_carrera As Single, max_force_carrera As Single, min_force_carrera As Single, rpm_ant As Single
    ''' <summary>
    ''' Position within the three-byte frame. It is a field, so a frame split across two timer ticks
    ''' carries on where it stopped.
    ''' </summary>
    Private num_byte As Short

    ''' <summary>
    ''' If im is Nothing, a new bitmap the size of curva becomes curva.Image and is passed back
    ''' through im. With dibujar False the grid and scales are left alone, but RedibujarGraficas
    ''' still runs so it can rebuild the per-row value strings. A solo_ensayo_numero_ of 0 or more
    ''' limits the replay to that one row.
    ''' </summary>
    Public Sub DibujaCuadricula(Optional ByRef im As Image = Nothing, Optional ByVal dibujar As Boolean = True, Optional ByVal solo_ensayo_numero_ As Integer = -1)
        Dim unidad As String

        Dim sf As New System.Drawing.StringFormat
        sf.Alignment = StringAlignment.Far

        ' A Bitmap cannot be created with a zero width or height, so a collapsed control ends the
        ' call before any allocation.
        If curva.Width = 0 Or curva.Height = 0 Then Exit Sub

        If im Is Nothing Then
            curva.Image = New Bitmap(curva.Width, curva.Height)
            im = curva.Image
        End If

        If im.Width = 0 Or im.Height = 0 Then Exit Sub

        Dim fnt As New System.Drawing.Font("Times", 8.25!, FontStyle.Regular)

        ' By this point a new bitmap may already have been put on curva; only the drawing is
        ' skipped while a file is loading.
        If cargando Then Exit Sub
        Dim g As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(im)
        Cursor = Cursors.WaitCursor

        If hacer_media() Then
            grosor = thickness
        Else
            grosor = 1
        End If

        ' FP and FV have negative values on both sides, so the origin is centred and the vertical
        ' grid is mirrored to the left. For a 800 pixel image, ox is 400 and ax is 800 - 400 - ml.
        If modo = mode.FP Or modo = mode.FV Then
            ox = CInt(im.Width / 2)
        Else
            ox = ml
        End If
        ax = im.Width - ox - ml

        ' Time modes shift the origin sideways by offsetx, converted to pixels by escalaX.
        If modo = mode.FPT Or modo = mode.FVT Then
            ox += offsetx * escalaX
        End If
        ' The force zero sits at mid-height, moved by offsety in force units times escala_celula;
        ' ay is the half-height used as the range of the horizontal grid.
        oy = im.Height / 2 + (offsety * escala_celula)
        ay = im.Height / 2

        ' White background when printing, black on screen.
        If imprimiendo Then
            g.Clear(Color.White)
        Else
            g.Clear(Color.Black)
        End If

        ' The current row's Vmax string is read before CalcularEscalas, and only when the grid has
        ' rows and num_ensayo is a valid index.
        If dibujar Then
            If grd.Rows.Count > 0 And num_ensayo >= 0 Then
                cadena_maxspeed = grd.Item("Vmax", num_ensayo).Value ' maxSpeed
            End If
            CalcularEscalas()
        End If
        ' With escalaX at 0 the vertical grid loop would have a step of 0 and never advance, so
        ' the Graphics and cursor are released and nothing is drawn.
        If escalaX = 0 Then g.Dispose() : Cursor = Cursors.Default : Exit Sub

        'dibuja lineas de referencia con trazo fino

        pv.DashStyle = System.Drawing.Drawing2D.DashStyle.Dot

        'eje X
        Dim ix As Single, conta As Double, pos_ini As Integer, pos_fin As Integer
        ' When ajustar is on in FV or FVP, the X grid and unit label are skipped here because
        ' RedibujarGraficas recomputes the scales on every pass.
        If Not ajustar Or (modo <> mode.FV And modo <> mode.FVP) Then

            conta = 0
            If dibujar Then
                pos_ini = 0
                pos_fin = ax
                If modo = mode.FVT Or modo = mode.FVP Then
                    pos_ini = 0 - ox
                    pos_fin = ax - ox
                End If
                ' Lines are spaced escalaX * saltoX pixels apart while labels rise by saltoX
                ' units. With escalaX 20 and saltoX 0.5, a line falls every 10 pixels, labelled 0,
                ' 0.5, 1 and so on.
                For ix = pos_ini To pos_fin Step escalaX * saltoX
                    g.DrawLine(pv, ix + ox, 0, ix + ox, im.Height) 'línea vertical de trazo fino

                    g.DrawString(redondeo(conta, dec_speed), fnt, Brushes.Green, ix + ox, oy)
                    If modo = mode.FP Or modo = mode.FV Then
                        g.DrawLine(pv, ox - ix, 0, ox - ix, im.Height)
                        g.DrawString(redondeo(-conta, dec_speed), fnt, Brushes.Green, ox - ix, oy)
                    End If
                    conta += saltoX
                Next ix
            End If

            Select Case modo
                Case mode.FP
                    unidad = str_pos
                Case mode.FVP, mode.FV
                    unidad = str_speed
                Case mode.FPT, mode.FVT
                    unidad = "s"
            End Select
            g.DrawString(unidad, fnt, Brushes.Green, ox, oy + 10)

        End If

        If dibujar Then

            conta = 0
            ' Horizontal lines go up and down from oy together; each is drawn only if it lands
            ' inside the image, and labels are right-aligned against the left margin by sf.
            For ix = 0 To ay * zoom Step escala_celula * salto_celula

                If oy - ix > 0 Then
                    g.DrawLine(pv, ml, oy - ix, im.Width - ml, oy - ix)
                End If
                If oy + ix < im.Height Then
                    g.DrawLine(pv, ml, oy + ix, im.Width - ml, oy + ix)
                End If

                ' The origin gets no numeric label, since the force unit is written there instead.
                If ix > 0 Then
                    g.DrawString(redondeo(conta, 0), fnt, Brushes.Red, ml, oy - ix - 7, sf)
                    g.DrawString(redondeo(-conta, 0), fnt, Brushes.Red, ml, oy + ix - 7, sf)
                End If
                conta += salto_celula


            Next ix

            g.DrawString(str_force, fnt, Brushes.Red, ml, oy - 7, sf)

            Dim br As Brush

            ' Time modes add a second scale on the right edge for speed or position, in orange on
            ' the white print background and light blue on the black screen.
            If modo = mode.FPT Or modo = mode.FVT Then

                If imprimiendo Then
                    br = Brushes.DarkOrange
                Else
                    br = Brushes.LightBlue
                End If
                conta = 0
                ' The right-hand scales stop at 90 percent of the half-height.
                For ix = 0 To ay * 0.9 Step escala_pos * salto_pos
                    If ix > 0 Then
                        g.DrawString(redondeo(conta, dec_speed), fnt, br, im.Width - 10, oy - ix - 7, sf)
                        g.DrawString(redondeo(-conta, dec_speed), fnt, br, im.Width - 10, oy + ix - 7, sf)
                    End If
                    conta += salto_pos
                Next ix
                g.DrawString(IIf(modo = mode.FVT, str_speed, str_pos), fnt, br, im.Width - 10, oy - 7, sf)

                If chkThermocouple.Checked Then
                    br = Brushes.Yellow
                    ' Temperature labels start at 0, or at 30 when offset_temp is non-zero, and
                    ' are drawn upward only.
                    If offset_temp = 0 Then conta = 0 Else conta = 30
                    For ix = 0 To ay * 0.9 Step escala_temp * salto_temp
                        If ix > 0 Then
                            g.DrawString(redondeo(conta, 1), fnt, br, im.Width - 40, oy - ix - 7, sf)
                        End If
                        conta += salto_temp
                    Next ix

                    g.DrawString(str_temp, fnt, br, im.Width - 40, oy - 7, sf)
                End If

            End If

            ' The two main axes are drawn solid through the origin after the dotted grid.
            pv.DashStyle = System.Drawing.Drawing2D.DashStyle.Solid

            g.DrawLine(pv, ox, 0, ox, im.Height)
            g.DrawLine(pv, ml, oy, im.Width - ml, oy)

        End If

        ' The curves are drawn on the same Graphics before it is disposed, whether or not the grid
        ' was drawn.
        RedibujarGraficas(im, g, dibujar, solo_ensayo_numero_)
        g.Dispose()

        Cursor = Cursors.Default

    End Sub

    Private Sub tmrReadCommPort_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrReadCommPort.Tick
        ' The interval is set to 400 ms on every tick, whatever it started at.
        tmrReadCommPort.Interval = 400

        ' Static, so the channel and low byte of a frame that spans two ticks are kept.
        Static ch As Short, byt As Byte
        Dim dato As Integer, arr() As Byte
        Dim comando As String

        ' Any error ends this tick without a message. The next tick continues with whatever num_byte,
        ' ch and byt hold.
        Try
            com.Timeout = 1
            ' With a timeout of 1, bytes are taken one at a time until Read reports nothing
            ' waiting.
            While com.Read(1) <> -1
                ' The status panel shows the sample count on every 20th sample while running.
                If running And (contador Mod 20 = 0) Then
                    estado.Panels.Item(2).Text = msg(32) + "... " & contador
                End If
                arr = com.InputStream
                If UBound(arr) < 0 Then
                    Exit Sub
                End If
                conectado = True
                ' Each sample arrives as three bytes: a channel byte, then the low byte, then the
                ' high byte. num_byte counts which of the three comes next and wraps to 0 after the
                ' third.
                Select Case num_byte
                    Case 0
                        ' Channel bytes under 128 are the characters '0' to '2', mapped to 0 to 2,
                        ' so '1' gives channel 1. A byte of 128 or more is kept whole and later
                        ' sent to the configuration form.
                        If arr(0) < 128 Then
                            Select Case arr(0)
                                Case Asc("0"), Asc("1"), Asc("2")
                                    ch = arr(0) - Asc("0")
                                Case Asc("#") ' comando
                                    ' Setting num_byte to -1 makes the increment below leave it at 0.
                                    ' After a text command or an unknown byte, the next byte is
                                    ' read as a channel byte again, which keeps the framing in
                                    ' step.
                                    num_byte = -1
                                    comando = Chr(arr(0))
                                    ' A command that the bench leaves unfinished is dropped after a
                                    ' second, and the next byte is read as a channel byte.
                                    Dim fin As Double = DateAndTime.Timer + 1
                                    Do
                                        While com.Read(1) = -1
                                            If DateAndTime.Timer > fin Then num_byte = 0 : Exit Sub
                                        End While
                                        If UBound(arr) < 0 Then
                                            Exit Sub
                                        End If
                                        arr = com.InputStream
                                        comando = comando & Chr(arr(0))
                                    Loop Until arr(0) = Asc(vbCr)
                                    ' The command text passed on includes its leading '#' and
                                    ' trailing carriage return.
                                    ProcesaCadenas(comando)
                                Case Else
                                    num_byte = -1
                            End Select
                        Else
                            ch = arr(0)
                        End If
                    Case 1
                        byt = arr(0)
                    Case 2
                        ' The value is high byte * 256 + low byte; a low byte of 16 and a high
                        ' byte of 2 give 528.
                        dato = arr(0)
                        If ch < 128 Then
                            ProcesarDato(ch, dato * 256 + byt)
                        Else
                            If Not frmConfiguracion_ Is Nothing Then
                                ' The top bit is cleared to give the character key, so a channel
                                ' byte of 193 becomes 65, "A".
                                frmConfiguracion_.Actualizar(Chr(ch And 127), dato * 256 + byt)
                            End If
                        End If
                End Select
                num_byte = num_byte + 1
                If num_byte > 2 Then num_byte = 0
            End While
        Catch ex As Exception
        End Try

    End Sub

    Private Sub ProcesarDato(ByRef ch As Short, ByRef dato As Integer)
        Dim bw As Single
        eco = True
        ' bw weights the previous value in the channel 2 smoothing further down.
        bw = 5
        ' contador_pickup is reloaded to 10 by every pickup sample. After ten samples from other
        ' channels with no pickup sample, the rpm value and the reference rpm_ant drop to 0.
        If contador_pickup > 0 Then
            contador_pickup -= 1
            If contador_pickup = 0 Then
                ch_value(0) = 0
                rpm_ant = 0
            End If
        End If
        ' ch_raw keeps the unscaled reading for every channel.
        ch_raw(ch) = dato
        ' Only load cell samples enter the history; index 0 always holds the newest.
        If ch = 1 Then
            ' The older readings move up one place before the newest goes in at 0.
            For i As Integer = UBound(load_cell_raw_filtered) To 1 Step -1
                load_cell_raw_filtered(i) = load_cell_raw_filtered(i - 1)
            Next i
            load_cell_raw_filtered(0) = dato
        End If
        Dim valor As Double
        Select Case ch
            Case 0 ' pickup
                ' dato is the pulse period in counts of pic_clk. With pic_clk 1000000 and dato
                ' 5000, valor is 0.005 s per tooth, and with gear_teeth 20 that is 60 / 0.005 / 20
                ' = 600 rpm.
                If dato > 0 Then
                    valor = dato / pic_clk
                    ' A reading of 0 has no period, so the last rpm stands.
                    rpm_value = 60 / valor / gear_teeth
                End If

                If rpm_value > max_rpm_carrera Then
                    max_rpm_carrera = rpm_value
                End If
                ' Each pickup pulse advances the crank angle by one tooth step.
                angulo_pickup = angulo_pickup + inc_ang

                ' detecto el cambio de sentido para actualizar el angulo y las vueltas
                ' A reading below two thirds of the last accepted rpm is taken as a change of
                ' direction. For example, with rpm_ant at 300, any value under 200 resets the angle
                ' and closes the peak record for that stroke. rpm_ant is only updated by readings
                ' above this threshold.
                If rpm_value < rpm_ant / 1.5 Then
                    angulo_pickup = AnguloInicial()
                    ' The finished stroke becomes the reported peak when none is recorded yet or
                    ' when its speed beats the stored peak speed.
                    If peak_max = 0 Or max_peak_speed < max_speed_carrera Then
                        peak_detected = True
                        max_peak_rpm = max_rpm_carrera
                        max_peak_speed = max_speed_carrera
                        max_peak_force = max_force_carrera
                        min_peak_force = min_force_carrera
                    End If
                    max_rpm_carrera = 0
                    max_speed_carrera = 0
                    max_force_carrera = 0
                    min_force_carrera = 0
                Else
                    rpm_ant = rpm_value
                    ch_value(ch) = rpm_value
                End If
                ' Speed is taken from rpm and the current angle, so it is recomputed even after an
                ' angle reset.
                speed_value = CalculaVelocidad(rpm_value, angulo_pickup)
                If speed_value > max_speed_carrera Then
                    max_speed_carrera = speed_value
                End If

                contador_pickup = 10
            Case 1, 2
                If ch = 1 Then
                    ' The zero offset is removed first and the sign flipped when invert_cell is
                    ' set.
                    dato = (dato - loadcell_zero) * IIf(invert_cell <> 0, -1, 1)
                End If
                ' A scale of 0 is replaced by 1, so a missing setting leaves the raw count rather
                ' than zeroing every reading.
                If ch_scale(ch) = 0 Then ch_scale(ch) = 1
                ' The 16-bit reading is taken as two's complement: 65535 becomes -1 and 40000
                ' becomes -25536.
                If dato > 32767 Then dato -= 65536
                valor = (dato * ch_scale(ch))
                If ch = 1 Then
                    If valor > max_force_carrera Then
                        max_force_carrera = valor
                    End If
                    If valor < min_force_carrera Then
                        min_force_carrera = valor
                    End If
                Else
                    ' Channel 2 is smoothed as (old * 5 + new) / 6; an old value of 100 and a new
                    ' reading of 160 give 110.
                    valor = (ch_value(ch) * bw + valor) / (bw + 1)
                End If
                ch_value(ch) = valor
        End Select

        ' Samples are stored only while running. Once contador passes the last row of canal,
        ' BotonPulsado is called and the sample is dropped.
        If Not running Then
            Exit Sub
        ElseIf running And contador > UBound(canal, 1) Then
            BotonPulsado()
            Exit Sub
        End If

        If running Then

            ' For channel 0 the stored value is valor, the pulse period, or 0 when dato is 0. Only
            ' a pickup sample closes a row: it copies the smoothed channel 2 value in and moves
            ' contador on.
            canal(contador, ch) = valor
            If ch = 0 Then
                canal(contador, 2) = ch_value(2)
                contador = contador + 1
                frmRunning_.dibujar(dato)
            End If

        End If

    End Sub

    Private Sub ProcesaCadenas(ByRef texto As String)
        ' The version is read with Val from the three characters after "#SHK" and one more
        ' character, so "#SHK 123" gives 123; other commands are ignored.
        If VB.Left(texto, 4) = "#SHK" Then
            eco = True
            conectado = True
            ActualizaImgConexion(True)
            version = Val(Mid(texto, 6, 3))
        End If
    End Sub

    ''' <summary>
    ''' Replays stored data through proceso for each visible row, drawing on gr when dibujar is
    ''' True. When False, it appends each pass's maximum speed, Ften and Fcom to semicolon-separated
    ''' strings and calls FinProceso per row.
    ''' </summary>
    Public Sub RedibujarGraficas(ByVal im As Image, ByVal gr As System.Drawing.Graphics, Optional ByVal dibujar As Boolean = True, Optional ByVal solo_ensayo_numero_ As Integer = -1)
        Dim primer_conteo As Boolean
        Inicializar(dibujar)
        total_ensayos = grd.RowCount
        ' With no rows the cursor is hidden, and the loop below does nothing.
        If total_ensayos = 0 Then OcultaCursor()

        If solo_ensayo_numero_ >= 0 Then
            num_ensayo = solo_ensayo_numero_
        Else
            num_ensayo = 0
        End If
        While num_ensayo < total_ensayos
            If grd.Item("see", num_ensayo).Value Then
                InicioProceso(dibujar)

                primer_conteo = True
                ' A row may be split into several passes of MY_MULTI turns each; the outer loop
                ' continues until contador reaches test_length.
                While contador < test_length

                    ' primero, segundo, maxSpeed and the averages are reset at the start of every
                    ' pass, so each pass is measured on its own.
                    primero = True
                    segundo = True

                    ' indico que aun no se ha procesado ningun valor, vuelve a empezar
                    maxSpeed = 0

                    init_medias()

                    ' Matches the skipped X grid in DibujaCuadricula: with ajustar on in FV or
                    ' FVP, scales are fitted again for each pass.
                    If dibujar And ajustar Then
                        If modo = mode.FV Or modo = mode.FVP Then
                            CalcularEscalas()
                        End If
                    End If

                    Dim MY_MULTI As Integer, MAX_TEST_TURNS As Integer
                    MY_MULTI = CInt(Val(parse(multi_test, ";")))
                    ' A positive MY_MULTI limits the pass to that many more turns; with vueltas at
                    ' 5 and MY_MULTI 3, the pass stops when vueltas reaches 8. Otherwise the limit
                    ' is never reached.
                    If MY_MULTI > 0 Then
                        MAX_TEST_TURNS = vueltas + MY_MULTI
                    Else
                        MAX_TEST_TURNS = 999999999
                    End If
                    While contador < test_length And vueltas < MAX_TEST_TURNS

                        proceso(im, gr, dibujar)

                    End While


                    If hacer_media() Then

                        ' posiciones multiples
                        Dim angulo As Double, comp As Boolean, numpos As Integer
                        angulo = AnguloInicial()
                        If vueltas > 0 Then
                            ' Each tooth position is a half-turn of compression when its angle mod
                            ' 2π exceeds π. Only the half chosen by optComp or optExt is used, and
                            ' the last position reuses slot 0 so the averaged curve closes.
                            For pos = 0 To test_teeth - 1

                                comp = (angulo Mod (2 * pi) > pi)
                                If (comp And optComp.Checked) Or (Not comp And optExt.Checked) Then

                                    If pos < test_teeth - 1 Then
                                        numpos = pos
                                    Else
                                        numpos = 0
                                    End If

                                    position = mPos(numpos)
                                    speed = mSpeed(numpos)
                                    force = mForce(numpos)

                                    ' Sums are divided by the turns seen at that position; a
                                    ' position never reached keeps its raw sums and is not drawn.
                                    If vueltas_pos(numpos) > 0 Then
                                        position /= vueltas_pos(numpos)
                                        speed /= vueltas_pos(numpos)
                                        force /= vueltas_pos(numpos)
                                    End If

                                    elejir_valor_X()
                                    comprobar_limites(False)

                                    If dibujar Then
                                        If vueltas_pos(numpos) > 0 Then
                                            dibuja_linea(gr, pos = 0)
                                        End If
                                    End If


                                End If

                                angulo += inc_ang
                            Next pos
                        End If

                    End If

                    ' Only on the first pass of a row, a line is fitted over all tooth positions.
                    ' In FP with chkSpring checked, it is drawn from +maxPos to -maxPos,
                    ' converting force to pixels through escala_celula / coef_force.
                    If primer_conteo Then
                        Regresion(0, test_teeth - 1, test_spring_slope, test_spring_offset)
                        Dim ox1 As Integer, oy1 As Integer, oy2 As Integer
                        ox1 = maxPos * escalaX
                        oy1 = (test_spring_offset + test_spring_slope * maxPos) * escala_celula / coef_force
                        oy2 = (test_spring_offset - test_spring_slope * maxPos) * escala_celula / coef_force
                        If dibujar And modo = mode.FP And chkSpring.Checked Then gr.DrawLine(pa, ox + ox1, oy - oy1, ox - ox1, oy - oy2)
                    End If
                    primer_conteo = False

                    ' When drawing, one field is taken from cadena_maxspeed per pass; otherwise
                    ' the strings are built up.
                    If dibujar Then
                        parse(cadena_maxspeed, ";")
                    Else
                        If cadena_maxspeed <> "" Then cadena_maxspeed += "; "
                        cadena_maxspeed += redondeo(maxSpeed, dec_speed)

                        If cadena_maxforce <> "" Then cadena_maxforce += "; "
                        cadena_maxforce += redondeo(Ften, 0)

                        If cadena_minforce <> "" Then cadena_minforce += "; "
                        cadena_minforce += redondeo(Fcom, 0)

                    End If

                End While

                If Not dibujar Then
                    FinProceso()
                End If


            End If

            ' A single-row request stops after that row.
            If solo_ensayo_numero_ >= 0 Then Exit While

            num_ensayo += 1
        End While

        ' num_ensayo is left on the last row, not on the last row drawn.
        num_ensayo = total_ensayos - 1

        estado.Panels.Item(0).Text = total_ensayos & " " & msg(58) 'ensayos


    End Sub

    Private Sub CargarGrupo(ByRef cadena() As String)
        Dim j As Short
        ' An empty list loads nothing and skips the redraw; otherwise all files load before a
        ' single redraw.
        If UBound(cadena) = -1 Then Exit Sub
        ' The file dialog gives slashes on Linux; the folder and name are split at backslashes.
        For j = 0 To UBound(cadena)
            CargarEnsayo(Replace(cadena(j), "/", "\"))
        Next j
        redibujar()
    End Sub

    Private Sub CargarEnsayo(ByRef filename As String)
        Dim p As Integer, dir1 As String, nombre As String = filename, linea As String, valor As String, a As Byte

        Dim r As System.Windows.Forms.DataGridViewRow


        ' The loop keeps the split at the last backslash: "C:\data\run1.shk" gives dir1 "C:\data"
        ' and nombre "run1.shk".
        Do
            p = InStr(p + 1, filename, "\")
            If p > 0 Then
                dir1 = VB.Left(filename, p - 1)
                nombre = Mid(filename, p + 1)
            End If
        Loop Until p = 0
        If dir1 <> "" Then
            Cambiar_dir(dir1)
        End If

        ' Only .shk files are read; any other name only changes the folder.
        If LCase(VB.Right(filename, 4)) = ".shk" Then
            ' The new row goes at index total_ensayos, after all existing rows.
            num_ensayo = total_ensayos

            FileOpen(1, filename, OpenMode.Binary)

            If LCase(VB.Right(nombre, 4)) = ".shk" Then
                nombre = VB.Left(nombre, Len(nombre) - 4)
            End If
            r = añadirEnsayo(UCase(nombre))

            cargando = True
            ' The file timestamp is a default that a datetime header line replaces; offset and
            ' direction likewise start from the current settings.
            r.Cells.Item("date").Value = CStr(FileDateTime(filename))

            contador = 0

            a = 0
            r.Cells("offset").Value = gear_offset
            r.Cells("direction").Value = Int(direction)

            ' The header is text read byte by byte up to a '#' byte, which is consumed, so the
            ' data starts at the next byte. Lines end at CR or LF, so CRLF yields an empty line,
            ' which is skipped. Each line is key=value with a case-blind key, and unknown keys are
            ' ignored.
            While Not EOF(1) And a <> Asc("#")
                FileGet(1, a)

                If a <> 10 And a <> 13 Then
                    linea = linea + Chr(a)
                Else
                    parse(linea, valor, "=")
                    linea = LCase(linea)
                    If linea <> "" Then

                        Select Case linea
                            Case "max_time"
                                r.Cells("Time").Value = valor
                            Case "max_speed"
                                r.Cells("Vmax").Value = valor
                            Case "max_force", "ften"
                                r.Cells("Ften").Value = valor
                            Case "fcom"
                                r.Cells("Fcom").Value = valor
                            Case "max_temp"
                                r.Cells("Tmax").Value = valor

                            Case "diameter", "stroke"
                                r.Cells("stroke").Value = valor
                            Case "angle"
                                r.Cells("angle").Value = valor
                            Case "lever", "conrod"
                                r.Cells("conrod").Value = valor

                            Case "k"
                                r.Cells("k").Value = valor
                            Case "type"
                                r.Cells("type").Value = valor
                            Case "offset"
                                r.Cells("offset").Value = valor
                            Case "teeth"
                                r.Cells("teeth").Value = valor

                            Case "comments"
                                r.Cells("coment").Value = valor

                            Case "datetime"
                                r.Cells("date").Value = valor

                            Case "multi"
                                r.Cells("multi").Value = valor

                            Case "direction"
                                r.Cells("direction").Value = valor

                            Case "length", "lenght"
                                r.Cells("length").Value = valor
                                test_length = Val(valor)

                        End Select

                    End If
                    linea = ""
                End If
            End While

            ' LOF - Seek + 1 is the number of bytes left after the header, since Seek is 1-based.
            ' Dividing by the 3 channels of 4-byte Singles caps test_length, so a header length
            ' longer than the data cannot read past the end.
            Dim max_length As Long = (LOF(1) - Seek(1) + 1) \ 12
            If max_length < 0 Then max_length = 0
            If test_length < 0 Then test_length = 0
            If test_length > max_length Then test_length = max_length

            ' canal gets test_length + 1 rows and four columns, indexed 0 to 3.
            ReDim canal(test_length, 3)
            Dim z As Short


            z = 0
            ' Data is stored channel by channel: all test_length Singles of channel 0, then
            ' channel 1, up to maxCanales.
            Do
                For contador = 0 To test_length - 1
                    FileGet(1, canal(contador, z))
                Next contador
                z += 1
            Loop While z <= maxCanales

            ' The grid shows the capped length, not the header value.
            r.Cells("length").Value = test_length

            FileClose(1)

            cargando = False

            ActualizaEnsayo()

            CargarValores()
            Reset_Zoom()
        End If
    End Sub

End Class
