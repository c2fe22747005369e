Option Strict Off
Option Explicit On

Imports System.Math
Imports System.IO.Stream
Imports System.IO
Imports System.Drawing
Imports System.Drawing.Printing

Partial Friend Class frmMain
	Inherits System.Windows.Forms.Form
	
	'|GUARDAR INI |______________________________________________________________________________
	'|                                                                                            |
	'|  - Descripcion: Funcion encargada de guardar la configuración del programa.               |
	'|  - Entradas   : -                                                                          |
	'|  - Salidas    : -                                                                          |
	'|____________________________________________________________________________________________|
	Public Sub GuardarINI()
		
		Dim c As String
		Dim columna As System.Windows.Forms.DataGridViewColumn
		Dim i As Short
		
		' While data is loading the settings are not saved, so half-filled state is never stored.
		If cargando Then Exit Sub
		SaveSetting("ShockAnalyzer", "main", "path", Me.ruta)
		SaveSetting("ShockAnalyzer", "main", "test_name", test_Name)
		SaveSetting("ShockAnalyzer", "main", "vsd_maxrpm", Str(vsd_maxrpm))
		SaveSetting("ShockAnalyzer", "main", "closed_loop", IIf(closed_loop, "1", "0"))
		SaveSetting("ShockAnalyzer", "main", "direction", Str(direction))
		SaveSetting("ShockAnalyzer", "main", "peak_max", Str(peak_max))
		SaveSetting("ShockAnalyzer", "main", "comment", test_comment)
		SaveSetting("ShockAnalyzer", "main", "commport", Str(puerto))
		SaveSetting("ShockAnalyzer", "main", "language", idioma)
		SaveSetting("ShockAnalyzer", "main", "units", Str(units))
		SaveSetting("ShockAnalyzer", "main", "single_test", Str(single_test))
		SaveSetting("ShockAnalyzer", "main", "invert_cell", Str(invert_cell))
		SaveSetting("ShockAnalyzer", "main", "autosave", Str(autosave))
		SaveSetting("ShockAnalyzer", "main", "maxlength", Str(maxLength))
		SaveSetting("ShockAnalyzer", "main", "thickness", Str(thickness))
		SaveSetting("ShockAnalyzer", "main", "landscape", Str(apaisado))
		SaveSetting("ShockAnalyzer", "main", "table", Str(tabla))
		SaveSetting("ShockAnalyzer", "main", "color_print", Str(color_print))
		SaveSetting("ShockAnalyzer", "main", "report_type", Str(report_type))
		If Me.optX_FP.Checked Then c = "FP"
		If Me.optX_FVP.Checked Then c = "FVP"
		If Me.optX_FV.Checked Then c = "FV"
		If Me.optX_FPT.Checked Then c = "FPT"
		If Me.optX_FVT.Checked Then c = "FVT"
		SaveSetting("ShockAnalyzer", "main", "optionx", c)
		SaveSetting("ShockAnalyzer", "main", "average", IIf(average, 1, 0))
		SaveSetting("ShockAnalyzer", "main", "adjust", IIf(ajustar, 1, 0))
		SaveSetting("ShockAnalyzer", "main", "optcomp", Me.optComp.Checked)
		SaveSetting("ShockAnalyzer", "main", "optext", Me.optExt.Checked)
		
		SaveSetting("ShockAnalyzer", "dyno", "dyno_name", dyno_name)
		SaveSetting("ShockAnalyzer", "dyno", "conrod", Str(gear_conrod))
		SaveSetting("ShockAnalyzer", "dyno", "teeth", Str(gear_teeth))
		SaveSetting("ShockAnalyzer", "dyno", "offset", Str(gear_offset))
		SaveSetting("ShockAnalyzer", "dyno", "type", Str(gear_type))
		SaveSetting("ShockAnalyzer", "dyno", "position", Str(frmData.DefInstance.cmbPosition.SelectedIndex))
		
		SaveSetting("ShockAnalyzer", "scale", "max_sec", Str(Me.MAX_SEC))
		SaveSetting("ShockAnalyzer", "scale", "max_speed", Str(Me.MAX_SPEED))
		SaveSetting("ShockAnalyzer", "scale", "max_force", Str(Me.MAX_FORCE))
		
		For i = 0 To maxCanales
			' Keys are "ch00_max" to "ch02_max" for channels 0 to 2, and likewise for _scale and
			' _decs.
			SaveSetting("ShockAnalyzer", "channels", "ch0" & i & "_max", Str(ch_max(i)))
			SaveSetting("ShockAnalyzer", "channels", "ch0" & i & "_scale", Str(ch_scale(i)))
			SaveSetting("ShockAnalyzer", "channels", "ch0" & i & "_decs", Str(ch_decs(i)))
		Next 
		
		For	Each columna In Me.grd.Columns
			' A hidden column is stored as width 0 whatever its real width.
			SaveSetting("ShockAnalyzer", "columns", columna.Name, IIf(columna.Visible, columna.Width, 0))
		Next 
		
	End Sub
	
	
	'|INICIALIZAR |______________________________________________________________________________
	'|                                                                                            |
	'|  - Descripcion: Inicializar las variables usadas para almacenar los máximos y mínimos     |
	'|				de las curvas.
	'|  - Entradas   : Vuelvo a dibujar las gráficas o sólo actualizo la tabla.                   |
	'|  - Salidas    : -                                                                          |
	'|____________________________________________________________________________________________|
	Public Sub Inicializar(ByVal dibujar As Boolean)
		
		' initialize max speed and force variables for the scale graph
		MAX_SEC = 0 ' max time seconds
		MAX_SPEED = 0 ' max peak speed
		MAX_POS = 0 ' max piston position
		
		' When redrawing, force and temperature scales are kept; only time, speed and position
		' start from 0.
		If Not dibujar Then
			MAX_FORCE = 0
			MAX_TEMP = 0
		End If
	End Sub
	
	
	'|INICIO PROCESO |_____________________________________________________________________________
	'|                                                                                            |
	'|  - Descripcion: Inicializa variables ante el comienzo de un ensayo                         |
	'|                                                                                            |
	'|  - Entradas   : Se hace un ensayo o se dibuja?                                             |
	'|____________________________________________________________________________________________|
	
	Public Sub InicioProceso(ByVal dibujar As Boolean)
		
		contador = 0
		contador_ant = 0
		tiempo = 0

		maxPos = 0
		maxSec = 0
		
		minSpeed = 0
		maxSpeed = 0
		Fcom = 0
		Ften = 0
		maxtemp = 0

		primero = True
		segundo = True
		vueltas = 0

		If dibujar Then
			' When redrawing, the grid's stored peak string is kept; a new run starts with empty
			' strings.
			cadena_maxspeed = Me.grd.Item("Vmax", num_ensayo).Value
		Else
			cadena_maxspeed = ""
			cadena_maxforce = ""
			cadena_minforce = ""
		End If
		
		'Leemos los datos del ensayo
		ReDim canal(0, 0)
		' Grid rows are 0-based while ensayos is 1-based, so row num_ensayo is item num_ensayo +
		' 1.
		canal = ensayos.Item(num_ensayo + 1)
		
		' get all test parameters from the grid table
		With Me.grd.Rows(num_ensayo)
			test_length = Val(.Cells("length").Value)
			test_gear_type = Val(.Cells("type").Value)
			test_stroke = Val(.Cells("stroke").Value)
			test_angle = Val(.Cells("angle").Value)
			test_conrod = Val(.Cells("conrod").Value)
			test_gear_type = Val(.Cells("type").Value)
			test_teeth = Val(.Cells("teeth").Value)
			test_offset = Val(.Cells("offset").Value)
			test_direction = Val(.Cells("direction").Value)
			test_spring_slope = 0
			test_spring_offset = 0
			If Not dibujar Then
				.Cells.Item("maximos").Value = ""
				
			End If
			
			' A test with teeth = 0 would divide by zero below. It takes the bench setting, which
			' is also written back to the grid.
			If test_teeth = 0 Then
				.Cells.Item("teeth").Value = gear_teeth
				test_teeth = gear_teeth
			End If
			' Angle per tooth in radians. Example: 60 teeth gives 2π/60 ≈ 0.1047 (6°).
			inc_ang = 2 * pi / test_teeth
			multi_test = .Cells("multi").Value
		End With
		
		' Must run after test_teeth is final, because the averaging arrays are sized by it.
		init_medias()
		
		' Each test has two colours: index 0 for the force line (pr) and index 1 for
		' position/speed (pa).
		pr.Dispose()
		pa.Dispose()
		pr = New Pen(ColorTranslator.FromOle(ColorCanal(num_ensayo, 0)), grosor)
		pa = New Pen(ColorTranslator.FromOle(ColorCanal(num_ensayo, 1)), grosor)
		
		
	End Sub
	
	'|INIT MEDIAS |_____________________________________________________________________________
	'|                                                                                            |
	'|  - Descripcion: Inicializa los parámetros usados para hacer la media en carrera           |
	'|____________________________________________________________________________________________|
	Private Sub init_medias()
		' ReDim without Preserve clears the sums; indices run 0..test_teeth, so tooth numbers
		' 1..test_teeth fit.
		ReDim mSpeed(test_teeth)
		ReDim mPos(test_teeth)
		ReDim mForce(test_teeth)
		ReDim vueltas_pos(test_teeth)
		ReDim tmp_pos(test_teeth)
	End Sub
	
	'|FINPROCESO |________________________________________________________________
	'|                                                                           |
	'|  - Descripcion: Finaliza la carga de un ensayo                           |
	'|___________________________________________________________________________|
	Private Sub FinProceso()
		
		If Me.grd.RowCount = 0 Then Exit Sub
		
		'almaceno los máximos del ensayo para hacer la gráfica de los ensayos
		If tiempo > MAX_SEC Then MAX_SEC = tiempo
		If Me.minSpeed < MIN_SPEED Then MIN_SPEED = Me.minSpeed
		If Me.maxSpeed > MAX_SPEED Then MAX_SPEED = Me.maxSpeed
		If Me.maxPos > MAX_POS Then MAX_POS = Me.maxPos
		' MAX_FORCE covers both directions, so one scale fits compression and tension.
		If Me.Fcom > MAX_FORCE Then MAX_FORCE = Me.Fcom
		If Me.Ften > MAX_FORCE Then MAX_FORCE = Me.Ften
		If Me.maxtemp > MAX_TEMP Then MAX_TEMP = Me.maxtemp
	
		If num_ensayo < 0 Then Exit Sub
		
		' cargando makes GuardarINI and mnCom_Click return at once while grid cells are being
		' written.
		cargando = True
		
		' save test values in results table
		
		With Me.grd.Rows(num_ensayo)
			.Cells.Item("Time").Value = redondeo(tiempo, 2)
			.Cells.Item("Vmax").Value = cadena_maxspeed
			' Values separated by ";" become one line each with the unit appended. Example:
			' "0.52;0.61" gives " 0.52 str_speed", a new line, then "0.61 str_speed".
			.Cells.Item("Vmax").ToolTipText = " " & Replace(cadena_maxspeed & ";", ";", " " & str_speed & vbNewLine)
			.Cells.Item("Ften").Value = cadena_maxforce
			.Cells.Item("Ften").ToolTipText = " " & Replace(cadena_maxforce & ";", ";", " " & str_force & vbNewLine)
			.Cells.Item("Fcom").Value = cadena_minforce
			.Cells.Item("Fcom").ToolTipText = " " & Replace(cadena_minforce & ";", ";", " " & str_force & vbNewLine)
			' maxtemp is in the chosen units already, less the 30 that proceso takes off in ºF.
			.Cells.Item("Tmax").Value = redondeo(maxtemp + If(offset_temp > 0, 30, 0), 1)
			.Cells.Item("length").Value = test_length
			' Raw peak speeds as "max;min"; this is cleared at the start of a new run.
			.Cells.Item("maximos").Value = maxSpeed & ";" & minSpeed
		End With
		
		cargando = False
	End Sub
	
	
	' ABRIR PUERTO SERIE |_____________________________________________________________
	'                                                                           |
	' Opens serial port                                                         |
	'___________________________________________________________________________|
	
	Public Function AbrirPuerto(ByRef p As Short, Optional ByVal nomsg As Boolean = False) As Boolean
		
		puerto = p
		serie = False
		
		' Port 0 means no port: serie stays False and the function returns False.
		If p = 0 Then
			puerto = 0
			Exit Function
		End If
		
		' The port is closed first so it can be reopened with new settings.
		If com.IsOpen Then com.Close()
		
		On Error GoTo comm_err
		com.Open(p, 115200, 8, Rs232.DataParity.Parity_None, Rs232.DataStopBit.StopBit_1, 32000)
		
		' Polling starts only once Open has not raised an error.
		tmrReadCommPort.Enabled = True
		
		puerto = p
		serie = com.IsOpen
		AbrirPuerto = True
		Exit Function
		
' On failure the result stays False and serie stays False; nomsg suppresses the message box.
comm_err: 
		If Not nomsg Then MsgBox(Err.Description, MsgBoxStyle.Information, "COM" & puerto)
		
		On Error GoTo 0
	End Function
	
	'|CAMBIAR DIR |______________________________________________________________________________
	'|                                                                                            |
	'|  - Descripcion:  Actualiza el directorio de trabajo actual y el nombre del archivo del     |
	'|                  ensayo.                                                                   |
	'|  - Entradas   : Nueva ruta.                                                                |
	'|  - Salidas    : -                                                                          |
	'|  - Modificado : -                                                                          |
	'|____________________________________________________________________________________________|
	Private Sub Cambiar_dir(ByRef directorio As String)
		
		Dim cont As Short
		
		' At most two tries: the given folder, then the C:\TMP\ fallback once the first ChDir
		' fails. If both fail, ruta ends up empty.
		For cont = 1 To 2
			If directorio = "" Then
				directorio = "C:\TMP\" 'directorio en el que guardamos los archivos
				On Error Resume Next
				' Errors are ignored, for example when the folder already exists.
				MkDir(directorio)
				On Error GoTo 0
			End If
			
			On Error Resume Next
			ChDir(directorio)
			If Err.Number <> 0 Then
				MsgBox(Err.Description, vbInformation)
				' Clearing the path makes the next pass use the fallback. ByRef passes it back to
				' the caller.
				directorio = ""
			Else
				Exit For
			End If
			On Error GoTo 0
		Next cont
		
		'guardamos la ruta y el nombre de la prueba
		ruta = directorio
		Me.Text = "ShockAnalyzer. V1.5  " & directorio
	End Sub
	
	'|CURVA DBLCLICK |_____________________________________________________________________________
	'|                                                                                            |
	'|  - Descripcion:  Maneja el click repetido sobre el área de la curva                        |
	'|  - Entradas   : -                                                                          |
	'|  - Salidas    : -                                                                          |
	'|  - Modificado : -                                                                          |
	'|____________________________________________________________________________________________|
	Private Sub curva_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles curva.DoubleClick
		redibujar()
	End Sub
	
	'|CMDMENU Click |______________________________________________________________________________
	Private Sub cmdMenu_0_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdMenu_0.Click
		mnNuevo_Click(mnNuevo, New System.EventArgs())
	End Sub
	
	Private Sub cmdMenu_1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdMenu_1.Click
		mnAbrir_Click(mnAbrir, New System.EventArgs())
	End Sub
	
	Private Sub cmdMenu_2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdMenu_2.Click
		mnGuardarComo_Click(mnGuardarComo, New System.EventArgs())
	End Sub
	
	Private Sub cmdMenu_3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdMenu_3.Click
		mnDir_Click(mnDir, New System.EventArgs())
	End Sub
	
	Private Sub cmdMenu_4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdMenu_4.Click
		mnRun_Click(mnRun, New System.EventArgs())
	End Sub
	
	
	Private Sub cmdMenu_5_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdMenu_5.Click
		mnPreview_Click(mnPreview, New System.EventArgs())
	End Sub
	
	Private Sub cmdMenu_6_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdMenu_6.Click
		mnImprimir_Click(mnImprimir, New System.EventArgs())
	End Sub
	
	Private Sub cmdMenu_7_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdMenu_7.Click
		mnConfiguracion_Click(mnConfiguracion, New System.EventArgs())
	End Sub
	
	Private Sub cmdMenu_8_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdMenu_8.Click
		Dim lc As New frmLoadCell
		lc.ShowDialog()
		lc.Dispose()
	End Sub
	
	Private Sub cmdMenu_9_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdMenu_9.Click
		mnAcerca_Click(mnAcerca, New System.EventArgs())
	End Sub
	
	'|ActualizaEnsayo |_____________________________________________________________________________
	'|                                                                                            |
	'|  - Descripcion:  Actualiza el ensayo grabado en la misma posición                          |
	'|  - Entradas   : -                                                                          |
	'|  - Salidas    : -                                                                          |
	'|  - Modificado : -                                                                          |
	'|____________________________________________________________________________________________|
	
	Private Sub ActualizaEnsayo()
		' ensayos has no keys, so the test is removed and put back before its old 1-based
		' position. When it was the last one, that position no longer exists and it is appended
		' instead.
		ensayos.Remove(num_ensayo + 1)
		If num_ensayo < total_ensayos - 1 Then
			ensayos.Add(canal, , num_ensayo + 1)
		Else
			ensayos.Add(canal, )
		End If
	End Sub
	
	'|Privates Sub   EnsayoVacio |_____________________________________________________________________________
	'|                                                                                            |
	'|  - Descripcion:  Detecta si el ensayo guardado en memoria está vacío.
	'|                                                                                            |
	'|  - Entradas   : -                                                                          |
	'|  - Salidas    : -                                                                          |
	'|  - Modificado : -                                                                          |
	'|____________________________________________________________________________________________|
	
	Private Function EnsayoVacio() As Boolean
		Dim n As Integer
		Dim suma, maximo As Single
		
		EnsayoVacio = False
		
		For n = 1 To test_length
			suma += canal.GetValue(n, 0)
			If canal.GetValue(n, 0) > maximo Then maximo = canal.GetValue(n, 0)
		Next n
		
		' A test counts as empty when its mean channel-0 value is under 20% of its peak. Example:
		' 100 samples with a peak of 10 need a sum under 200. Sample 0 is not counted.
		If suma < maximo * test_length * 0.2 Then EnsayoVacio = True
	End Function
	
	
	' convierte los datos del canal de cada ensayo en valores utiles para dibujar las curvas
	Public Sub proceso(Optional ByVal im As Image = Nothing, Optional ByVal gr As Graphics = Nothing, Optional ByVal dibujar As Boolean = True)
		Dim repetido As Boolean
		Dim angulo_incremento As Double
		Dim pos_calculada As Double
		
		If primero Then
			incremento_ant = 0
			ang_leido = AnguloInicial()
			pos = 1
		End If
		' se calcula con una variación estimada, a no ser que
		' sea la primera muestra donde se usan datos reales
		angulo_incremento = canal.GetValue(contador, 0)
		' On the tooth after a turn start, the measured increment is replaced by (previous + the
		' one before) / 3. Example: 0.003 and 0.003 give 0.002.
		If Not primero And pos = 1 Then
			angulo_incremento = (canal.GetValue(contador - 1, 0) + canal.GetValue(contador - 2, 0)) / 3
		End If
		
		force = canal.GetValue(contador, 1)
		
		'si el valor de la célula es idéntico al valor anterior, no hacemos la media en carrera
		If contador > 0 And average = False Then
			If canal.GetValue(contador, 1) = canal.GetValue(contador - 1, 1) Then
				dibujar = False
				repetido = True
			End If
		End If
		
		
		temp = canal.GetValue(contador, 2) * coef_temp + offset_temp
		If offset_temp > 0 Then temp = temp - 30
		
		' search if new engine turn is beginning
		If angulo_incremento > incremento_ant * 1.5 And incremento_ant > 0 And pos > 5 Then
			vueltas = vueltas + 1
			
			ang_leido = AnguloInicial()
			pos = 1
			' Outside modo 4, pos restarts at 0 and reaches 1 on the next sample. In modo 4 this
			' sample is already tooth 1.
			If modo <> mode.FVT Then
				pos = 0
			End If
		Else
			' No turn start, so advance one tooth. incremento_ant only changes here and at the first
			' sample, so it always holds the last increment that was not a turn start.
			ang_leido = ang_leido + inc_ang
			incremento_ant = angulo_incremento
		End If
		
		' test_delay is turned into an angle. Delay divided by the time per tooth gives a number
		' of teeth, which is multiplied by the angle per tooth. Example: 0.001 / 0.002 * 0.1047 =
		' 0.0524 rad subtracted.
		angulo_compensado = ang_leido - test_delay * inc_ang / incremento_ant
		
		' compensate angle if necessary
		
		' calculo delay
		
		' get the block position in % of the piston stroke from the angle
		'  the variable position tells the % of compression
		'  (if 0 then full strecht, if 1 then full compression)
		
		pos_calculada = CalcularPosicion(angulo_compensado, position)
		
		position = position / coef_speed
		
		' initialize force variable and compensate spring deformation
		force = force - (test_spring_offset + test_spring_slope * position) ' compensate force spring deformation
		
		' calculate speed
		force = force / coef_force
		' Speed is the change in position over this sample's time increment. The first sample and
		' a zero increment give 0, so there is no division by zero and no jump from
		' posicion_ant = 0.
		If angulo_incremento > 0 And Not primero Then
			speed = -(pos_calculada - posicion_ant) / angulo_incremento / coef_speed
			
			' comprobar_limites may run again below for the same sample; it only raises maxima,
			' so a repeat changes nothing.
			If Not hacer_media Then comprobar_limites(primero)
			
		Else
			
			speed = 0
		End If
		
		
		' posicion_ant keeps this position so the next sample can compute its speed.
		posicion_ant = pos_calculada
		
		'determinamos el valor de X
		elejir_valor_X()
		
		'comprobamos si es necesario hacer la media durante un ensayo
		If Not hacer_media Then comprobar_limites(primero)
		
		' tmp_pos and the sums below are indexed 1..test_teeth; the bound keeps a turn with extra
		' teeth inside the arrays sized in init_medias.
		If pos <= test_teeth And Not primero Then
			tmp_pos(pos) = position
		End If
		
		
		
		' In averaging mode each tooth collects a running sum and a count in vueltas_pos instead
		' of being drawn.
		If hacer_media Then
			
			If pos <= test_teeth And Not primero And Not repetido Then
				mSpeed(pos) = mSpeed(pos) + speed
				mForce(pos) = mForce(pos) + force
				mPos(pos) = mPos(pos) + position
				
				vueltas_pos(pos) = vueltas_pos(pos) + 1
				
			End If
		Else
			If dibujar Then dibuja_linea(gr, segundo)
			
		End If
		
		pos = pos + 1
		contador = contador + 1
		' Channel 0 holds the time per tooth, so summing it gives elapsed test time.
		tiempo = tiempo + angulo_incremento ' tiempo transcurrido
		
		primero = False
		
		' segundo is passed to dibuja_linea as primero, so the first two samples only set the
		' starting point of the lines.
		If pos = 3 Then segundo = False
	End Sub
	
	Private Sub elejir_valor_X()
		' modo=0 --> valorX = position
		' modo=1 --> valorX = |speed|
		' modo=2 --> valorX = speed
		' modo=3 y 4 valorX = es el instante de tiempo
		Select Case modo
			Case mode.FPT, mode.FVT
				valorX = tiempo
			Case mode.FP
				valorX = position
			Case mode.FV
				valorX = speed
			Case mode.FVP
				valorX = Math.Abs(speed)
		End Select
	End Sub
	
	
	Private Sub comprobar_limites(ByVal primero As Boolean)
		
		' Speed is skipped on the first sample, where it is always 0.
		If Not primero Then
			If speed > maxSpeed Then maxSpeed = speed
			If speed < minSpeed Then minSpeed = speed
		End If
		If position > Me.maxPos Then Me.maxPos = position
		' Fcom holds compression as a positive magnitude.
		If -force > Me.Fcom Then Me.Fcom = -force
		If force > Me.Ften Then Me.Ften = force
		If temp > Me.maxtemp Then Me.maxtemp = temp
		
	End Sub
	
	Private Sub dibuja_linea(ByVal gr As Graphics, ByVal primero As Boolean)
		Dim comp As Boolean
		Dim ppx As Integer
		Dim ppy_temp As Integer
		Dim ppy, ppy_pos As Integer
		
		comp = angulo_compensado Mod (2 * pi) > pi
		comp = comp And optComp.Checked Or Not comp And optExt.Checked
		
		ppx = valorX * escalaX + ox
		' Screen y grows downward, so values are subtracted from the origin oy.
		ppy = oy - force * escala_celula
		ppy_pos = oy - IIf(modo = mode.FPT, position, speed) * escala_pos
		
		ppy_temp = oy - temp * escala_temp
		
		If Not primero Then
			' The position/speed trace is drawn only in the time modes 3 and 4.
			If modo = mode.FPT Or modo = mode.FVT Then
				
				If comp Then gr.DrawLine(pa, ppx_ant, ppy_pos_ant, ppx, ppy_pos)
				If ver_puntos <> 0 Then
					gr.DrawEllipse(pa, ppx - 3, ppy_pos - 3, 6, 6)
					gr.DrawString(Format(canal.GetValue(contador, 0) * 1000, "0.0"), Me.Font, Brushes.LightBlue, ppx, ppy_pos)
				End If
			End If
			If comp And Me.chkThermocouple.Checked Then
				' Trace of Temperature
				gr.DrawLine(py, ppx_ant, ppy_temp_ant, ppx, ppy_temp)
			End If
			If comp Then gr.DrawLine(pr, ppx_ant, ppy_ant, ppx, ppy)
			
			If ver_puntos <> 0 Then
				gr.DrawEllipse(pr, ppx_ant - 3, ppy_ant - 3, 6, 6)
				gr.DrawString(pos, Me.Font, Brushes.LightBlue, ppx_ant, ppy_ant)
			End If
		End If
		
		' The previous point is stored even when nothing was drawn, so the next segment always
		' starts at this sample.
		ppy_pos_ant = ppy_pos
		ppx_ant = ppx
		ppy_ant = ppy
		ppy_temp_ant = ppy_temp
	End Sub
	
	
	' ************************** TEST RUN  ***************************
	Private Sub tmrRun_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tmrRun.Tick
		If Not serie Then Exit Sub
		' eco must be set again between ticks; otherwise the bench counts as disconnected and the
		' readings are zeroed.
		If eco Then
			conectado = True
		Else
			Dim x As Integer
			
			For x = 0 To 3
				ch_value(x) = 0
			Next x
			
			conectado = False
		End If
		
		Call ActualizaImgConexion(conectado)
		
		If running Then
			Try
				' While running, each tick requests data with "R"; write errors are ignored so the
				' timer keeps running.
				com.Write("R")
			Catch ex As Exception
				
			End Try
			
		End If
		
		eco = False
	End Sub
	
	'|OPT COMP Click |_____________________________________________________________________________
	'|                                                                                            |
	'|  - Descripcion:  Activa/desactiva la representación del cable en compresión de la curva.  |
	'|____________________________________________________________________________________________|
	Private Sub optComp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optComp.Click
		' Clicks before the form is shown do not redraw.
		If Not Me.Visible Then Exit Sub
		' At least one of compression or extension always stays ticked.
		If Me.optComp.Checked = False And Me.optExt.Checked = False Then Me.optExt.Checked = True
		redibujar()
	End Sub
	
	'|optExt Click |_____________________________________________________________________________
	'|                                                                                            |
	'|  - Descripcion:  Activa/desactiva la representación del cable en extensión de la curva.   |
	'|____________________________________________________________________________________________|
	Private Sub optExt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optExt.Click
		If Not Me.Visible Then Exit Sub
		If Me.optComp.Checked = False And Me.optExt.Checked = False Then Me.optComp.Checked = True
		redibujar()
	End Sub
	
	
	Private Sub CargarValores()
		FinProceso()
	End Sub
	
	
	Private Sub optX_Click()
		If Not Me.Visible Then Exit Sub
		' modo holds the type of X axe
		If Me.optX_FP.Checked = True Then modo = mode.FP
		If Me.optX_FPT.Checked = True Then modo = mode.FPT
		If Me.optX_FV.Checked = True Then modo = mode.FV
		If Me.optX_FVP.Checked = True Then modo = mode.FVP
		If Me.optX_FVT.Checked = True Then modo = mode.FVT
		' This only enables the two options; it never disables them.
		If modo <> mode.FP And modo <> mode.FPT Then
			Me.optComp.Enabled = True
			Me.optExt.Enabled = True
		End If
		redibujar()
	End Sub
	
	Private Sub optX_FP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optX_FP.Click
		optX_Click()
	End Sub
	
	Private Sub optX_FVA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
		optX_Click()
	End Sub
	
	Private Sub optX_FVP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optX_FVP.Click
		optX_Click()
	End Sub
	
	Private Sub optX_FVT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optX_FVT.Click
		optX_Click()
	End Sub
	
	Private Sub optX_FPT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optX_FPT.Click
		optX_Click()
	End Sub
	
	Private Sub optX_FV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optX_FV.Click
		optX_Click()
	End Sub
	
	'|MN COM Click |_______________________________________________________________________________
	'|                                                                                            |
	'|  - Descripcion:  Maneja el click de un menú asociado a un selector de puerto serie       |
	'|  - Entradas   : El menu y su posición en la lista de puertos serie disponibles.           |
	'|____________________________________________________________________________________________|
	Public Sub mnCom_Click(ByVal m As System.Windows.Forms.MenuItem, ByVal index As Integer)
		Dim p As Short
		
		If cargando Then Exit Sub
		
		' The menu toggles: ticked opens the port at index, unticked passes 0, meaning no port.
		m.Checked = Not m.Checked
		
		If m.Checked Then
			p = index
			AbrirPuerto(p)
		Else
			AbrirPuerto(0)
		End If
		
	End Sub
	'|GRD KEYDOWN |______________________________________________________________________________
	'|                                                                                            |
	'|  - Descripcion:  Borra el ensayo seleccionado al pulsar la tecla Supr.                    |
	'|____________________________________________________________________________________________|
	Private Sub grd_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)
		Select Case e.KeyCode
			Case System.Windows.Forms.Keys.Delete
				mnBorrar_Click(mnBorrar, New System.EventArgs())
		End Select
	End Sub
	
	
	Private Sub pmRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pmRemove.Click
		mnQuitar_Click(mnQuitar, New System.EventArgs())
	End Sub
	
	
	Private Sub pmDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pmDelete.Click
		mnBorrar_Click(mnBorrar, New System.EventArgs())
	End Sub
	
	
	
	Private Sub grd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
		
		
	End Sub
	
	
	Private Sub mnAuto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnAuto.Click
		fauto = New frmAuto
		fauto.ShowDialog()
		fauto = Nothing
	End Sub
	
	'|Curva Mouse Down |______________________________________________________________________________
	'|                                                                                            |
	'|  - Descripcion:   ACtiva el modo de movimiento de la curva relativo a la posición del      |
	'|						ratón sobre el control curva.                                        |
	'|  - Entradas   :  Manejador de evento.                                                      |
	'|  - Salidas    :   -                                                                        |
	'|____________________________________________________________________________________________|
	Private Sub curva_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles curva.MouseDown
		originX = e.X
		originY = e.Y
		moviendo = True
		Me.curva.Cursor = Cursors.NoMoveVert
	End Sub
	
	Private Sub curva_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles curva.MouseMove
		If total_ensayos = 0 Then Exit Sub
		actualiza_cursor(e.X)
		
	End Sub
	'|curva MouseUp |______________________________________________________________________________
	'|                                                                                            |
	'|  - Descripcion:  Maneja el desplazamiento de la curva cuando se mueve con el ratón        |
	'|  - Entradas   :  Manejador de evento.                                                      |
	'|  - Salidas    :   -                                                                        |
	'|____________________________________________________________________________________________|
	Private Sub curva_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles curva.MouseUp
		Dim difx, dify As Integer
		
		difx = e.X - originX
		dify = e.Y - originY
		
		Me.curva.Cursor = Cursors.Default
		
		If moviendo Then
			' A pixel drag is turned into data units. Example: 50 px with escalaX = 10 moves 5
			' units.
			offsetx += difx / escalaX
			offsety += dify / escala_celula
			redibujar()
		End If
	End Sub
	
	'|ACTUALIZA CURSOR |___________________________________________________________________________
	'|                                                                                            |
	'|  - Descripcion:  Dibuja panel y caja de texto para seguir la evolución de la curva.       |
	'|____________________________________________________________________________________________|
	Private Sub actualiza_cursor(ByVal x As Integer)
		Dim posy As Integer
		Dim valor_x As Single
		Dim value As Single
		
		If Not Me.panel.Visible Then
			Me.panel.Top = Me.curva.Top
			Me.panel.Height = Me.curva.Height
		End If
		
		Me.panel.Left = x
		' Inverse of ppx = valorX * escalaX + ox. Example: x = 250, ox = 50, escalaX = 2 gives
		' 100.
		valor_x = (x - ox) / escalaX
		
		Me.lblCursor.Text = "X=" & Format(valor_x, "0.0") & " deg" & vbNewLine & _
		"y=" & Format(value, "0.0")
		
		Me.lblCursor.Top = posy + Me.curva.Top
		Me.lblCursor.Left = x
	End Sub
	
	'|OCULTA CURSOR |______________________________________________________________________________
	'|                                                                                            |
	'|  - Descripcion:  Oculta el panel y el cuadro de texto donde aparecen los valores del ensa |
	'|                  yo que corresponden a la posic. del cursor                                |
	'|  - Entradas   : -                                                                          |
	'|  - Salidas    : -                                                                          |
	'|  - Modificado : -                                                                          |
	'|____________________________________________________________________________________________|
	Private Sub OcultaCursor()
		panel.Visible = False
		lblCursor.Visible = False
	End Sub
	
	Private Sub mnLoadCell_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnLoadCell.Click
		Dim lc As New frmLoadCell
		lc.ShowDialog()
		lc.Dispose()
	End Sub
	
End Class
