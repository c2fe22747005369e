' Saves test runs to .shk files, registers new runs in the grid and loads stored settings at
' startup. Cabecera turns the current grid row into a text header. GuardarEnsayo and
' GuardarEnsayo_MULTI each write that header, a "#" separator and then the channel samples in
' binary. añadirEnsayo appends a grid row and a new sample array to ensayos, keeping row i paired
' with ensayos(i + 1) and num_ensayo on the newest run. CargarINI reads every setting through
' GetSetting under the "ShockAnalyzer" key, holding cargando True while it does.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class frmMain
	Inherits System.Windows.Forms.Form

    Private ppx_ant As Integer
    Private ppy_temp_ant As Integer
    Private ppy_pos_ant As Integer
    Private ppy_ant As Integer

    ''' <summary>
    ''' Reads row num_ensayo and builds one "key=value" line per column, each ended by CRLF, after a
    ''' fixed identifier line and a version line, so a reader can split the header on line breaks
    ''' and "=".
    ''' </summary>
    Private Function Cabecera() As String
        Dim r As DataGridViewRow = grd.Rows(num_ensayo)
        Dim nc = "ShockAnalyzer VDEC-22-2010" + vbCrLf
        nc = nc & "version=1.5" + vbCrLf
        nc = nc & "max_time=" & r.Cells("Time").Value & vbCrLf
        nc = nc & "max_speed=" & r.Cells("Vmax").Value & vbCrLf
        nc = nc & "Ften=" & r.Cells("Ften").Value & vbCrLf
        nc = nc & "Fcom=" & r.Cells("Fcom").Value & vbCrLf
        nc = nc & "max_temp=" & r.Cells("Tmax").Value & vbCrLf
        nc = nc & "comments=" & r.Cells("coment").Value & vbCrLf
        nc = nc & "datetime=" & r.Cells("date").Value & vbCrLf
        nc = nc & "stroke=" & r.Cells("stroke").Value & vbCrLf
        nc = nc & "angle=" & r.Cells("angle").Value & vbCrLf
        nc = nc & "offset=" & r.Cells("offset").Value & vbCrLf
        nc = nc & "teeth=" & r.Cells("teeth").Value & vbCrLf
        nc = nc & "conrod=" & r.Cells("conrod").Value & vbCrLf
        nc = nc & "k=" & r.Cells("k").Value & vbCrLf
        nc = nc & "type=" & r.Cells("type").Value & vbCrLf
        nc = nc & "chcount=" & r.Cells("channels").Value & vbCrLf
        nc = nc & "multi=" & r.Cells("multi").Value & vbCrLf
        nc = nc & "direction=" & r.Cells("direction").Value & vbCrLf
        nc = nc & "length=" & r.Cells("length").Value & vbCrLf
        Cabecera = nc
    End Function
    ''' <summary>
    ''' Writes every grid row into one file named after the current row plus "_MULTI", but the
    ''' header describes only the current row.
    ''' </summary>
    Sub GuardarEnsayo_MULTI()

        Dim i As Short, r As System.Windows.Forms.DataGridViewRow, x, t As Short, ruta As String
        If total_ensayos = 0 Then Exit Sub
        canal = ensayos(num_ensayo + 1)
        ruta = CurDir()
        If VB.Right(ruta, 1) <> "\" Then ruta = ruta & "\"
        r = grd.Rows(num_ensayo)
        ' If a file from the previous name exists, a read-only one is unlocked only after the user
        ' agrees; declining leaves the file untouched and writes nothing.
        If Dir(ruta & nombre_antiguo & "_MULTI.shk") <> "" Then
            Dim f As Short
            f = GetAttr(ruta & nombre_antiguo & "_MULTI.shk")
            If (f And FileAttribute.ReadOnly) <> 0 Then
                If MsgBox(msg(65), MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
                ' The error trap covers only the attribute change; a failure jumps to L0, which
                ' shows msg(66) before any file is opened.
                On Error GoTo L0
                SetAttr(ruta & nombre_antiguo & "_MULTI.shk", f And (Not FileAttribute.ReadOnly))
                On Error GoTo 0
            End If
            Kill(ruta & nombre_antiguo & "_MULTI.shk")
        End If
        FileOpen(1, ruta & r.Cells("name").Value & "_MULTI.shk", OpenMode.Binary, OpenAccess.Write)
        FilePut(1, Cabecera)
        FilePut(1, "#")
        ' For each row the samples are stored channel by channel: all test_length values of
        ' channel 0, then channel 1, up to maxCanales. With length 100 and maxCanales 2 that is
        ' 300 Single values, or 1200 bytes per row.
        For i = 0 To grd.RowCount - 1
            r = grd.Rows(i)
            canal = ensayos(i + 1)
            x = 0
            ' Do...Loop While runs its body before testing, so channel 0 is always written.
            Do
                test_length = r.Cells("length").Value
                For t = 0 To test_length - 1
                    FilePut(1, canal(t, x))
                Next
                x = x + 1
            Loop While x <= maxCanales
        Next
        estado.Panels(2).Text = msg(80)
        FileClose(1)
        Exit Sub
' Reached only through the error trap set around SetAttr, so no file number is open here.
L0: MsgBox(msg(66), MsgBoxStyle.Exclamation)
    End Sub
    ''' <summary>
    ''' Saves only the current run, using the same header and channel-major sample layout as the
    ''' multi-run save, and then marks its row as saved.
    ''' </summary>
    Sub GuardarEnsayo()

        Dim r As System.Windows.Forms.DataGridViewRow, x, t As Short, ruta As String
        If total_ensayos = 0 Then Exit Sub
        canal = ensayos(num_ensayo + 1)
        ruta = CurDir()
        If VB.Right(ruta, 1) <> "\" Then ruta = ruta & "\"
        r = grd.Rows(num_ensayo)
        If Dir(ruta & nombre_antiguo & ".shk") <> "" Then
            Dim f As Short
            f = GetAttr(ruta & nombre_antiguo & ".shk")
            If (f And FileAttribute.ReadOnly) <> 0 Then
                If MsgBox(msg(65), MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
                On Error GoTo L0
                SetAttr(ruta & nombre_antiguo & ".shk", f And (Not FileAttribute.ReadOnly))
                On Error GoTo 0
            End If
            Kill(ruta & nombre_antiguo & ".shk")
        End If
        FileOpen(1, ruta & r.Cells("name").Value & ".shk", OpenMode.Binary, OpenAccess.Write)
        FilePut(1, Cabecera)
        FilePut(1, "#")
        x = 0
        Do
            ' The row's "length" cell limits how many samples of each channel are written, not the
            ' full array size.
            test_length = r.Cells("length").Value
            For t = 0 To test_length - 1
                FilePut(1, canal(t, x))
            Next
            x = x + 1
        Loop While x <= maxCanales
        ' Clearing "changed" records that the row now matches what is on disk.
        r.Cells("changed").Value = ""
        estado.Panels(2).Text = msg(80)
        FileClose(1)
        Exit Sub
L0: MsgBox(msg(66), MsgBoxStyle.Exclamation)
    End Sub

    ''' <summary>
    ''' Increments the run count and points num_ensayo at the new zero-based row, so the first run
    ''' gives total_ensayos 1 and num_ensayo 0. The caller receives the filled row.
    ''' </summary>
    Private Function añadirEnsayo(ByRef nombre As String) As System.Windows.Forms.DataGridViewRow

        total_ensayos = total_ensayos + 1 'contador
        num_ensayo = total_ensayos - 1
        Dim r As DataGridViewRow
        Try
            ' If adding the row fails, the message is shown but the code still goes on with the
            ' last existing row.
            grd.Rows.Add()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try

        r = grd.Rows(grd.Rows.Count - 1)
        ' VB upper bounds are inclusive, so with maxLength 50 and gear_teeth 120 each channel
        ' holds 6002 samples (0 to 6001), and there are maxCanales + 1 channels. The first index
        ' is the sample and the second is the channel.
        canal = New Single(maxLength * gear_teeth + 1, maxCanales) {}
        ensayos.Add(canal)
        cargando = True
        r.Cells("see").Value = True
        r.Cells("name").Value = nombre
        color_ensayo(r)
        r.Cells("date").Value = Now
        r.Cells("coment").Value = test_comment
        r.Cells("conrod").Value = test_conrod
        r.Cells("angle").Value = test_angle
        r.Cells("teeth").Value = test_teeth
        r.Cells("stroke").Value = test_stroke
        r.Cells("offset").Value = test_offset
        r.Cells("type").Value = test_gear_type
        r.Cells("channels").Value = CShort(3)
        r.Cells("multi").Value = multi_test
        ' Int rounds toward negative infinity, so only whole direction values reach the cell.
        r.Cells("direction").Value = Int(direction)
        cargando = False
        estado.Panels(0).Text = CStr(total_ensayos) + " ensayos"
        añadirEnsayo = r
    End Function

    Private Sub CambiarColores()
        Exit Sub
    End Sub

    ''' <summary>
    ''' Each setting falls back to the given default when the key is missing.
    ''' </summary>
    Private Sub CargarINI()
        'cargamos parametros y configuraciones
        cargando = True
        'cargamos parametros de ShockAnalyzer

        ruta = GetSetting("ShockAnalyzer", "main", "path", "")

        test_Name = GetSetting("ShockAnalyzer", "main", "test_name", "TEST_001")
        ' A stored empty name is also replaced by the default.
        If test_Name = "" Then test_Name = "TEST_001"

        ' Val reads only the leading number and gives 0 for text that is not numeric, so "400rpm"
        ' becomes 400.
        vsd_maxrpm = Val(GetSetting("ShockAnalyzer", "main", "vsd_maxrpm", "400"))
        closed_loop = Val(GetSetting("ShockAnalyzer", "main", "closed_loop", "1"))
        direction = GetSetting("ShockAnalyzer", "main", "direction", "1")
        peak_max = GetSetting("ShockAnalyzer", "main", "peak_max", 1)
        test_comment = GetSetting("ShockAnalyzer", "main", "comment", "")
        puerto = Val(GetSetting("ShockAnalyzer", "main", "commport", "2"))
        idioma = GetSetting("ShockAnalyzer", "main", "language", "english")
        units = Val(GetSetting("ShockAnalyzer", "main", "units", "0"))
        single_test = Val(GetSetting("ShockAnalyzer", "main", "single_test", 1))
        invert_cell = Val(GetSetting("ShockAnalyzer", "main", "invert_cell", "0"))
        autosave = Val(GetSetting("ShockAnalyzer", "main", "autosave", "1"))
        maxLength = Val(GetSetting("ShockAnalyzer", "main", "maxlength", "50"))
        thickness = Val(GetSetting("ShockAnalyzer", "main", "thickness", "2"))
        logo = Val(GetSetting("ShockAnalyzer", "main", "logo", 1))
        apaisado = Val(GetSetting("ShockAnalyzer", "main", "landscape", "1"))
        tabla = Val(GetSetting("ShockAnalyzer", "main", "table", "0"))
        color_print = Val(GetSetting("ShockAnalyzer", "main", "color_print", 1))
        report_type = Val(GetSetting("ShockAnalyzer", "main", "report_type", 1))
        Dim tx As String = GetSetting("ShockAnalyzer", "main", "optionx", "FP")
        ' Only these five codes are recognised. Any other stored value leaves the option buttons
        ' and modo as they were.
        If tx = "FP" Then optX_FP.Checked = True : modo = mode.FP
        If tx = "FVP" Then optX_FVP.Checked = True : modo = mode.FVP
        If tx = "FV" Then optX_FV.Checked = True : modo = mode.FV
        If tx = "FPT" Then optX_FPT.Checked = True : modo = mode.FPT
        If tx = "FVT" Then optX_FVT.Checked = True : modo = mode.FVT
        ' A nonzero Val result converts to Checked = True under Option Strict Off.
        chkAverage.Checked = Val(GetSetting("ShockAnalyzer", "main", "average", 0))
        chkWidth.Checked = Val(GetSetting("ShockAnalyzer", "main", "adjust", 0))
        ' The stored text is converted to Boolean, so "1" or "True" checks the option and "0"
        ' clears it. Any other non-numeric text raises an error.
        optComp.Checked = GetSetting("ShockAnalyzer", "main", "optcomp", "1")
        optExt.Checked = GetSetting("ShockAnalyzer", "main", "optext", "1")
        'cargamos parametros de dinamometro
        dyno_name = GetSetting("ShockAnalyzer", "dyno", "dyno_name", "ShockAnalyzer-1")
        gear_conrod = Val(GetSetting("ShockAnalyzer", "dyno", "conrod", "50"))
        gear_teeth = Val(GetSetting("ShockAnalyzer", "dyno", "teeth", "120"))
        gear_type = Val(GetSetting("ShockAnalyzer", "dyno", "type", "0"))
        gear_offset = Val(GetSetting("ShockAnalyzer", "dyno", "offset", "0"))
        ' The stored position is used directly as a combo index, so a value outside the list
        ' raises an error.
        frmData.DefInstance.cmbPosition.SelectedIndex = Val(GetSetting("ShockAnalyzer", "dyno", "position", 0))

        MAX_SEC = Val(GetSetting("ShockAnalyzer", "scale", "max_sec", 10))
        MAX_SPEED = Val(GetSetting("ShockAnalyzer", "scale", "max_speed", 10))
        MAX_FORCE = Val(GetSetting("ShockAnalyzer", "scale", "max_force", 10))

        ' Channels 0 to 2 each load a maximum, a scale and a decimal count. Channel 1's default
        ' scale is 0.01, and the load-cell zero is also kept under channel 1's keys.
        ch_max(0) = Val(GetSetting("ShockAnalyzer", "channels", "ch00_max", "500"))
        ch_scale(0) = Val(GetSetting("ShockAnalyzer", "channels", "ch00_scale", "1"))
        ch_decs(0) = Val(GetSetting("ShockAnalyzer", "channels", "ch00_decs", "1"))
        ch_max(1) = Val(GetSetting("ShockAnalyzer", "channels", "ch01_max", "500"))
        ch_scale(1) = Val(GetSetting("ShockAnalyzer", "channels", "ch01_scale", "0.01"))
        ch_decs(1) = Val(GetSetting("ShockAnalyzer", "channels", "ch01_decs", "1"))
        loadcell_zero = Val(GetSetting("ShockAnalyzer", "channels", "ch01_zero", "1"))
        ch_max(2) = Val(GetSetting("ShockAnalyzer", "channels", "ch02_max", "300"))
        ch_scale(2) = Val(GetSetting("ShockAnalyzer", "channels", "ch02_scale", "1"))
        ch_decs(2) = Val(GetSetting("ShockAnalyzer", "channels", "ch02_decs", "0"))

        ' Colours are loaded while cargando is still True, and the flag is lowered only after
        ' that.
        CargarColor()
        cargando = False
    End Sub
End Class
