' Handles the test grid, chart resizing, zoom, a least-squares fit and a text export of speed
' against force. Grid events share a cambios flag: value changes set it, and entering any column
' except the comments column clears it. Validation then marks the row with "*" in the changed
' column and saves it when autosave is on. Several handlers return early while cargando is set and
' end in redibujar, so the chart follows each edit or deletion. The export forces an averaged
' redraw, restores the user's settings, then reads the averaged arrays once per direction.
Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Formulario"
    ''' <summary>
    ''' Clears the chart image and then calls DibujaCuadricula twice, first with False and then with
    ''' True, so the new size starts from an empty picture. A hidden form, or a chart with zero
    ''' width or height, is skipped.
    ''' </summary>
    Private Sub frmMain_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        If Me.Visible = False Then Exit Sub
        If (curva.Width = 0 Or curva.Height = 0) Then Exit Sub

        curva.Image = Nothing
        DibujaCuadricula(Nothing, False, -1)
        DibujaCuadricula(Nothing, True, -1)

    End Sub

#End Region

    ''' <summary>
    ''' The flag is stored even while loading, so the setting holds once loading ends; only the
    ''' redraw through optX_Click is skipped.
    ''' </summary>
    Private Sub chkAverage_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAverage.CheckedChanged
        average = chkAverage.Checked
        If cargando = True Then Exit Sub
        optX_Click()
    End Sub


#Region "Tabla de ensayos"

    Private Sub grd_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grd.CellClick
        If e.ColumnIndex < 0 Or e.RowIndex < 0 Then Exit Sub
        If grd.Columns(e.ColumnIndex).Name = "coment" Then
            ' Stored comments keep line breaks as "|", so "a|b" opens in the dialog as two lines
            ' and is written back as "a|b" on OK. Cancel leaves both the cell and cambios
            ' unchanged.
            frmComments.txtComments.Text = Replace(grd.Rows(e.RowIndex).Cells(e.ColumnIndex).Value, "|", vbLf)
            If frmComments.ShowDialog = Windows.Forms.DialogResult.OK Then
                grd.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = Replace(frmComments.txtComments.Text, vbLf, "|")
                cambios = True
                ' Mono validates only cells edited in place, so the dialog's edit is taken now.
                grd_CellValidated(sender, e)
            End If
        End If
    End Sub

    Private Sub grd_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grd.CellEnter
        If e.ColumnIndex < 0 Then Exit Sub
        ' Clearing cambios on entry means only edits made in this cell mark the row. The comments
        ' column is exempt because its dialog sets the flag itself before calling validation.
        If grd.Columns(e.ColumnIndex).Name <> "coment" Then cambios = False
    End Sub

    Private Sub grd_CellMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles grd.CellMouseUp
        If cargando = True Then Exit Sub
        If e.ColumnIndex < 0 Then Exit Sub
        Select Case grd.Columns(e.ColumnIndex).Name
            Case "see"

                ' Commits the pending edit in the "see" column before redrawing, so the chart
                ' reads the new value rather than the one before the click.
                grd.EndEdit()
                redibujar()

        End Select
    End Sub

    ' Mono raises CellValidated before it commits an edit and CellEndEdit after, so both run this.
    Private Sub grd_CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grd.CellValidated, grd.CellEndEdit

        If cargando = True Then Exit Sub
        redibujar()
        If cambios = True Then
            ' num_ensayo is pointed at the edited row before GuardarEnsayo, in the same way
            ' ComprobarCambios does before saving. The "*" is what ComprobarCambios later looks
            ' for.
            grd("changed", e.RowIndex).Value = "*"
            num_ensayo = e.RowIndex
            If autosave Then GuardarEnsayo()
        End If

    End Sub

    Private Sub grd_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grd.CellValueChanged
        If cargando = True Then Exit Sub
        ' Ignored while cargando, so filling the grid from data does not mark tests as changed.
        cambios = True
    End Sub
    ''' <summary>
    ''' A right click rebuilds the menu from the current columns and leaves out zero-width ones.
    ''' Each item is named after its column so popup2_ItemClicked can find it by name.
    ''' </summary>
    Private Sub grd_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grd.MouseUp
        If e.Button <> Windows.Forms.MouseButtons.Right Then Exit Sub
        Dim it As DataGridViewColumn
        Dim item As ToolStripMenuItem
        popup2.Items.Clear()
        For Each it In grd.Columns
            If it.Width > 0 Then
                item = New ToolStripMenuItem
                item.Name = it.Name
                item.Text = it.HeaderText
                item.CheckOnClick = True
                item.Checked = it.Visible
                popup2.Items.Add(item)
            End If
        Next
        popup2.Show(grd, New Point(e.X, e.Y))

    End Sub

    Private Sub popup2_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles popup2.ItemClicked
        Dim col As DataGridViewColumn = grd.Columns(e.ClickedItem.Name)
        ' Flips the clicked column's visibility. The menu ticks are rebuilt from Visible on the
        ' next right click.
        If col.Visible = True Then
            col.Visible = False
        Else
            col.Visible = True
        End If
    End Sub

    Private Sub grd_UserDeletedRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles grd.UserDeletedRow
        ' After a deletion the rows below move up one index, so the count is refreshed and every
        ' row is recoloured for its new position.
        total_ensayos = grd.Rows.Count
        redibujar()
        cambiar_colores()
    End Sub
    Private Sub grd_UserDeletingRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowCancelEventArgs) Handles grd.UserDeletingRow
        ' Runs before the row is gone, while its index is still valid. The entry removed from
        ' ensayos is one above the row index, so deleting row 0 removes entry 1.
        num_ensayo = e.Row.Index
        ensayos.Remove(num_ensayo + 1)
    End Sub
    Private Sub cambiar_colores()

        Dim r0 As DataGridViewRow
        For Each r0 In grd.Rows
            color_ensayo(r0)
        Next

    End Sub

    Private Sub color_ensayo(ByVal it As DataGridViewRow)
        Dim style As DataGridViewCellStyle
        ' A style of its own: Mono's new cells share their column template's style, which would
        ' give every row the colour of the last.
        style = New DataGridViewCellStyle(it.Cells.Item("name").Style)
        it.Cells.Item("name").Style = style
        ' The colour comes from the row index And 7, so eight colours repeat: rows 0 and 8 share
        ' colores(0, 0), and row 13 uses colores(5, 0). Text is white when Intensidad of the
        ' background is below 128, and black otherwise.
        style.BackColor = ColorTranslator.FromOle(colores(it.Index And 7, 0))
        If Intensidad(colores(it.Index And 7, 0)) < 128 Then
            style.ForeColor = System.Drawing.Color.White
        Else
            style.ForeColor = System.Drawing.Color.Black
        End If
    End Sub
    Private Sub chkWidth_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkWidth.CheckedChanged
        ajustar = chkWidth.Checked
        If cargando = True Then Exit Sub
        redibujar()
    End Sub

    Private Sub Splitter1_SplitterMoved(ByVal sender As Object, ByVal e As System.Windows.Forms.SplitterEventArgs) Handles Splitter1.SplitterMoved
        ' Reuses the resize handler so the chart is cleared and redrawn at the new split.
        frmMain_Resize(sender, e)
    End Sub

#End Region


    Private Sub chkThermocouple_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkThermocouple.Click
        redibujar()
    End Sub

    ''' <summary>
    ''' Fits a least-squares line y = a*x + b, with x from tmp_pos(i) and y from canal(i, 1), for i
    ''' from inicio to final - 1; a and b are returned by reference. When n &lt;= 0 both keep their
    ''' incoming values, and when every x is equal the slope becomes 99999. Example: points (0, 1)
    ''' and (1, 3) give sx = 1, sy = 4, sx2 = 1, sxy = 3, dif = 1, so a = 2 and b = 1.
    ''' </summary>
    Private Sub Regresion(ByVal inicio As Integer, ByVal final As Integer, ByRef a As Single, ByRef b As Single)


        Dim n, i As Integer
        Dim sx, sxy, sx2, sy, sy2 As Double
        Dim dif As Double
        Dim x As Single, y As Single


        'Regresión lineal de los minimos cuadrados
        n = final - inicio

        If n <= 0 Then Exit Sub

        For i = inicio To final - 1
            x = tmp_pos(i)
            y = canal(i, 1)
            sx = sx + x
            sy = sy + y
            sx2 = sx2 + x * x
            sy2 = sy2 + y * y
            sxy = sxy + x * y
        Next
        dif = n * sx2 - sx * sx
        If dif <> 0 Then
            a = (n * sxy - sx * sy) / dif
        Else
            a = 99999
        End If
        b = (sy - a * sx) / n


    End Sub

    Private Sub chkSpring_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSpring.CheckedChanged
        redibujar()
    End Sub

    ''' <summary>
    ''' Asks, for each row marked in the changed column, whether to save it, putting the test's name
    ''' where "%" stands in msg(119). Yes saves with num_ensayo on that row, No skips it, and Cancel
    ''' returns False at once. With selected given, only that row is checked before True is
    ''' returned.
    ''' </summary>
    Private Function ComprobarCambios(Optional ByVal selected As Integer = -1) As Boolean
        Dim fila As Integer
        If selected >= 0 Then fila = selected Else fila = 0

        For fila = fila To grd.Rows.Count - 1
            If grd("changed", fila).Value <> "" Then
                Dim result As Integer = MsgBox(Replace(msg(119), "%", grd.Item("name", fila).Value), MsgBoxStyle.YesNoCancel + MsgBoxStyle.Question)
                If result = vbCancel Then
                    Return False
                ElseIf result = vbYes Then
                    num_ensayo = fila
                    GuardarEnsayo()
                End If
            End If
            If selected >= 0 Then
                Return True
            End If
        Next
        Return True
    End Function

#Region "Zoom"

    Public Sub Reset_Zoom()
        offsety = 0
        offsetx = 0
        zoom = 1
        moviendo = False
    End Sub

    Private Sub zoom_mas()

        ' Each step multiplies the zoom by 1.4, capped at 10: 1, 1.4, 1.96, 2.74 and so on.
        zoom = zoom * 1.4
        If zoom > 10 Then zoom = 10
        redibujar()
    End Sub

    Private Sub zoom_menos()
        ' Halving below 1 resets instead: 1.4 becomes 0.7, which falls back to a zoom of 1 with
        ' the offsets cleared.
        zoom = zoom / 2
        If zoom < 1 Then
            Reset_Zoom()
        End If
        redibujar()
    End Sub

#End Region

    Private Sub mnExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnExport.Click
        Dim vSpeed() As Single
        Dim vForce() As Single
        Dim lastmodo As Integer
        Dim lastav As Boolean
        num_ensayo = grd.CurrentRow.Index
        lastmodo = modo
        lastav = average
        Dim lastaj As Boolean
        lastaj = ajustar
        ' Averaging and width fitting are forced on, in a plot against speed, for this redraw,
        ' because the averaged arrays are read right after it.
        modo = mode.FV
        average = True
        ajustar = True
        RedibujarGraficas(Nothing, Nothing, False, num_ensayo)
        ' The redraw leaves num_ensayo on the last row.
        num_ensayo = grd.CurrentRow.Index
        ' The user's settings are restored once the redraw has filled the averaged arrays.
        modo = lastmodo
        average = lastav
        ajustar = lastaj

        ReDim vSpeed(test_teeth)
        ReDim vForce(test_teeth)

        Dim file As String
        ' The file goes in ruta and is named after the test in the current row. It holds one
        ' SPEED/FORCE block per direction.
        file = ruta & "\" & grd.Item("name", num_ensayo).Value & ".txt"

        ' Any existing file is deleted first, and errors from that are ignored. A failure to open
        ' the file is shown and ends the export.
        On Error Resume Next
        Kill(file)
        On Error GoTo 0
        On Error Resume Next
        FileOpen(1, file, OpenMode.Binary, OpenAccess.Write)
        If Err.Number Then
            MsgBox(Err.Description, MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        On Error GoTo 0
        Dim i As Integer
        ' Gives per-tooth averages: mSpeed and mForce are divided by vueltas_pos, and speed is
        ' also scaled by coef_speed. Teeth with no count stay at zero.
        For i = 1 To test_teeth
            If vueltas_pos(i) > 0 Then
                vSpeed(i) = mSpeed(i) / vueltas_pos(i) * coef_speed
                vForce(i) = mForce(i) / vueltas_pos(i)
            End If
        Next
        Dim dir As Integer
        For dir = 1 To 2
            Dim speed_ant, force_interpolada, force_ant As Single
            i = 0
            If dir = 1 Then
                FilePut(1, "SPEED" & vbTab & "FORCE (" & msg(143) & ")" & vbCrLf)
                ' Stops at the first index where speed turns from zero or below to positive, or at
                ' test_teeth.
                Do While Not (speed_ant <= 0 And vSpeed(i) > 0) And i < test_teeth
                    speed_ant = vSpeed(i)
                    force_ant = vForce(i)
                    i = i + 1
                Loop
            Else
                FilePut(1, "SPEED" & vbTab & "FORCE (" & msg(144) & ")" & vbCrLf)
                ' For the second block, the scan stops where speed turns from positive to zero or
                ' below.
                Do While Not (speed_ant > 0 And vSpeed(i) <= 0) And i < test_teeth
                    speed_ant = vSpeed(i)
                    force_ant = vForce(i)
                    i = i + 1
                Loop
            End If
            Dim x As Integer
            x = 0
            Dim f As Single

            vueltas = 0
            force_ant = 0 : speed_ant = 0
            ' Handles each target in speed_data up to the first one that is not positive. The
            ' index advances until the speed, negated in the second block, reaches the target.
            ' Past test_teeth the index wraps to 1 and vueltas counts the wrap; a second wrap ends
            ' the block, so an unreachable target cannot loop forever.
            Do While x < speed_data.GetLength(0) AndAlso speed_data(x) > 0
                Do While IIf(dir = 1, vSpeed(i), -vSpeed(i)) < speed_data(x) And vueltas < 2
                    speed_ant = vSpeed(i)
                    force_ant = vForce(i)
                    i = i + 1
                    If i > test_teeth Then
                        i = 1
                        vueltas += 1
                    End If
                Loop
                If vueltas = 2 Then Exit Do
                ' Linear interpolation between the previous and current point. Example:
                ' speed_ant = 10, speed 20, target 15 gives f = 0.5; forces 100 and 200 give 150.
                f = (speed_data(x) - Math.Abs(speed_ant)) / Math.Abs(vSpeed(i) - speed_ant)
                force_interpolada = (vForce(i) - force_ant) * f + force_ant
                FilePut(1, speed_data(x) & vbTab & force_interpolada & vbTab)
                FilePut(1, vbCrLf)
                x = x + 1
            Loop
            FilePut(1, "----------------------------" & vbCrLf)
        Next
        FileClose(1)
        MsgBox("OK", MsgBoxStyle.Information)
    End Sub

End Class
