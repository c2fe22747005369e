' Previews and prints a report of the main form's grid through the PrintDocument `doc`, shown in
' the preview control `ppv`. Each PrintPage works out the paper size for the current orientation
' and draws one of two reports. One is a single page with a table of every grid row and one chart.
' The other gives one grid row per page, with a data block and two charts. Charts are drawn by the
' main form into bitmaps, while the shared globals `modo`, `average` and `ajustar` are changed and
' then restored, and `imprimiendo` is raised. `page` is reset in BeginPrint and advanced after
' every page, and `currentY` is a vertical cursor shared by the drawing helpers, so the table must
' be drawn before the chart below it.
Option Strict Off
Option Explicit On
Imports System

Friend Class frmImpresora
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' X positions, recomputed on every page from PrinterWidth. In the screenshot report LeftCol2
	''' is half the width; in the detail report it is the right edge of the charts. E.g. width 850
	''' gives LeftCol1 = 26 (25.5 rounds to even) and detail LeftCol2 = 765 + 26 = 791.
	''' </summary>
	Dim LeftCol1, LeftCol2 As Integer
	
	''' <summary>
	''' 1-based number of the page being drawn; the detail report prints grid row page - 1 on it.
	''' </summary>
	Private page As Integer
	
	''' <summary>
	''' Graphics of the page being drawn, set at the start of each PrintPage and used by every
	''' helper.
	''' </summary>
	Private gr As System.Drawing.Graphics
	''' <summary>
	''' Vertical cursor; the table routines set it to absolute values (salto, 90), and each step
	''' advances it.
	''' </summary>
	Private currentY As Integer
	''' <summary>
	''' Remembers whether the last mouse press on the preview was the right button, so a
	''' double-click zooms out instead of in.
	''' </summary>
	Private derecho As Boolean
	
	''' <summary>
	''' Paper extents swapped for landscape, so PrinterWidth is always the horizontal size on the
	''' page.
	''' </summary>
	Private PrinterHeight As Integer
	Private PrinterWidth As Integer

    ''' <summary>
    ''' The landscape button is hidden and the global orientation is applied on load; if setting it
    ''' raises an error, the message is shown and loading stops there.
    ''' </summary>
    Private Sub frmImpresora_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        cmdLandscape.Visible = False
        CambiarIdioma(Me)
        ToolTip1.SetToolTip(cmdImprimir, msg(29))
        ToolTip1.SetToolTip(cmdLandscape, msg(36))

        On Error Resume Next
        doc.DefaultPageSettings.Landscape = apaisado
        If Err.Number Then
            MsgBox(Err.Description, MsgBoxStyle.Critical)
            Exit Sub
        End If
    End Sub
	
    ''' <summary>
    ''' Form-level key presses share the zoom and close shortcuts with the preview.
    ''' </summary>
    Private Sub frmImpresora_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Teclas(eventArgs.KeyCode)
    End Sub

    ''' <summary>
    ''' Each preview or print run fires BeginPrint again, so the detail report restarts at grid row
    ''' 0.
    ''' </summary>
    Private Sub doc_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles doc.BeginPrint
        page = 1
    End Sub

    Private Sub doc_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles doc.PrintPage
        gr = e.Graphics

        ' PaperSize is in portrait terms, so landscape swaps width and height.
        If doc.DefaultPageSettings.Landscape = True Then
            PrinterHeight = doc.DefaultPageSettings.PaperSize.Width
            PrinterWidth = doc.DefaultPageSettings.PaperSize.Height
        Else
            PrinterWidth = doc.DefaultPageSettings.PaperSize.Width
            PrinterHeight = doc.DefaultPageSettings.PaperSize.Height
        End If

        ' The report routines change these globals, and they are put back after the page so the
        ' main form keeps its own display state.
        Dim oldmodo As Integer
        Dim oldAverage, oldAjustar As Boolean
        oldmodo = modo
        oldAverage = average
        oldAjustar = ajustar

        ' Report type 0 leaves HasMorePages False, so it always produces exactly one page.
        If report_type = 0 Then
            Report_Type_Screenshot()
        Else
            frmMain.Reset_Zoom()
            ' VB copies a ByRef argument back into the property when the call returns, which is
            ' how the detail report asks for another page.
            Report_Type_Detail(e.HasMorePages)
        End If

        imprimiendo = False
        modo = oldmodo
        average = oldAverage
        ajustar = oldAjustar
        ' Advanced after drawing, so the next PrintPage call draws the next grid row.
        page += 1
    End Sub

    ''' <summary>
    ''' Draws the logo, the summary table of all rows, then one chart under the table at the cursor
    ''' the table leaves.
    ''' </summary>
    Private Sub Report_Type_Screenshot()
        If logo Then
            Dim imagen As Image

            ' Under Resume Next a failed load is reported once, and the following draw and dispose
            ' errors are skipped.
            On Error Resume Next
            imagen = Image.FromFile(appdir & "\logo.gif")
            If Err.Number <> 0 Then MsgBox(Err.Description, MsgBoxStyle.Exclamation)
            gr.DrawImage(imagen, 0, 0)
            imagen.Dispose()
            ' Restores normal error handling for the rest of the routine.
            On Error GoTo 0
        End If

        LeftCol1 = PrinterWidth * 0.03
        LeftCol2 = PrinterWidth * 0.5
        ' Must run before the chart, because it leaves currentY one line below the table's last
        ' row.
        TablaValores()

        imprimiendo = True
        ' The chart takes half the page width when `tabla` is set, otherwise 90%, and 70% of the
        ' height; e.g. 850x1100 with tabla gives a 425x770 bitmap.
        Dim imagen2 As Image = New Bitmap(CInt(PrinterWidth * IIf(tabla, 0.5, 0.9)), CInt(PrinterHeight * 0.7))
        average = True
        ajustar = True
        ' Called first with no image and then with the bitmap; -1 is passed where the detail
        ' report passes a grid row index.
        frmMain.DefInstance.DibujaCuadricula(Nothing, False, -1)
        frmMain.DefInstance.DibujaCuadricula(imagen2, True, -1)
        gr.DrawImage(imagen2, LeftCol1, currentY)
        imagen2.Dispose()
    End Sub

    ''' <summary>
    ''' Draws one grid row per page: its data block, then a force-displacement chart and a
    ''' force-speed chart. Both charts reuse one bitmap that is 90% wide and 30% high. salto_linea
    ''' is the gap between blocks.
    ''' </summary>
    Private Sub Report_Type_Detail(ByRef more_pages As Boolean)
        Dim salto_linea As Integer = 25
        Dim fila As Integer = page - 1

        If logo Then
            Dim imagen As Image
            On Error Resume Next
            imagen = Image.FromFile(appdir & "\logo.gif")
            If Err.Number <> 0 Then MsgBox(Err.Description, MsgBoxStyle.Exclamation)
            gr.DrawImage(imagen, 0, 0)
            imagen.Dispose()
            On Error GoTo 0
        End If

        LeftCol1 = PrinterWidth * 0.03
        ' Right edge of the charts, so the right-hand value columns end flush with them (850 wide:
        ' 26 + 765 = 791).
        LeftCol2 = CInt(PrinterWidth * 0.9) + LeftCol1
        TablaValores_Detail(fila)
        currentY += salto_linea

        imprimiendo = True
        Dim imagen2 As Image = New Bitmap(CInt(PrinterWidth * 0.9), CInt(PrinterHeight * 0.3))

        Dim oldmodo As Integer
        Dim oldAverage, oldAjustar As Boolean
        oldmodo = modo
        oldAverage = average
        oldAjustar = ajustar
        average = True
        ajustar = True
        Dim frmt As New System.Drawing.StringFormat
        frmt.Alignment = StringAlignment.Far

        Dim fuente As System.Drawing.Font
        fuente = New Font("Times", 10, FontStyle.Bold)

        gr.DrawString(str_force, fuente, Brushes.Black, LeftCol1, currentY)
        ' The title uses Far alignment at the bitmap's right edge, so it ends where the chart
        ' ends, opposite the force label on the left.
        gr.DrawString("Force vs Displacement", fuente, Brushes.Black, LeftCol1 + imagen2.Width, currentY, frmt)

        currentY += salto_linea
        ' modo selects which graph the main form draws; this value pairs with the displacement
        ' title and mode.FV with the speed title.
        modo = mode.FP
        frmMain.DefInstance.DibujaCuadricula(Nothing, False, fila)
        frmMain.DefInstance.DibujaCuadricula(imagen2, True, fila)
        gr.DrawImage(imagen2, LeftCol1, currentY)
        currentY += imagen2.Height + salto_linea
        frmt.Alignment = StringAlignment.Center
        ' The axis label is centred under the chart at half the bitmap width.
        gr.DrawString("[" & str_pos & "]", fuente, Brushes.Black, LeftCol1 + imagen2.Width / 2.0, currentY, frmt)

        currentY += salto_linea * 2
        frmt.Alignment = StringAlignment.Far

        gr.DrawString(str_force, fuente, Brushes.Black, LeftCol1, currentY)
        gr.DrawString("Force vs Speed", fuente, Brushes.Black, LeftCol1 + imagen2.Width, currentY, frmt)

        currentY += salto_linea
        modo = mode.FV
        frmMain.DefInstance.DibujaCuadricula(Nothing, False, fila)
        frmMain.DefInstance.DibujaCuadricula(imagen2, True, fila)
        gr.DrawImage(imagen2, LeftCol1, currentY)
        currentY += imagen2.Height + salto_linea
        frmt.Alignment = StringAlignment.Center
        gr.DrawString("[" & str_pos & "/s]", fuente, Brushes.Black, LeftCol1 + imagen2.Width / 2.0, currentY, frmt)
        currentY += salto_linea
        imagen2.Dispose()

        ' With 3 rows, pages 1 and 2 request another page and page 3 does not, so the page count
        ' equals the row count.
        If (frmMain.DefInstance.grd.Rows.Count > page) Then
            more_pages = True
        Else
            more_pages = False
        End If
        modo = oldmodo
        average = oldAverage
        ajustar = oldAjustar
    End Sub

    ''' <summary>
    ''' Draws the header and boxed `dyno_name` at LeftCol2 near the top. It then draws from y = 90 a
    ''' header line and one line per grid row, with numbers right-aligned at fixed offsets from
    ''' LeftCol1 + start_x1 and the date left-aligned after them.
    ''' </summary>
    Private Sub TablaValores()
        Dim fuente, fuente_bold As System.Drawing.Font
        fuente = New Font("Times", 8.25, FontStyle.Regular)
        fuente_bold = New Font("Times", 8.25, FontStyle.Bold)

        Dim grd As DataGridView
        Dim pen As New Pen(Color.Black)

        Dim salto As Integer = 14
        Dim i As Integer

        Dim frmt As New System.Drawing.StringFormat
        frmt.Alignment = StringAlignment.Far

        grd = frmMain.DefInstance.grd

        currentY = salto
        gr.DrawString(msg(37), fuente_bold, Brushes.Black, LeftCol2, currentY)

        currentY += salto
        gr.DrawString(dyno_name, fuente, Brushes.Black, LeftCol2, currentY)
        gr.DrawRectangle(pen, LeftCol2, currentY, 325, salto)


        ' The table always starts at y = 90, whatever the header above used.
        currentY = 90

        Dim start_x1 As Integer = 300
        ' Columna 1
        gr.DrawString("Test", fuente_bold, Brushes.Black, LeftCol1 + 0, currentY)
        gr.DrawString("TEMP", fuente_bold, Brushes.Black, LeftCol1 + start_x1 - 20, currentY, frmt)
        gr.DrawString("TEN", fuente_bold, Brushes.Black, LeftCol1 + start_x1 + 110, currentY, frmt)
        gr.DrawString("COMP", fuente_bold, Brushes.Black, LeftCol1 + start_x1 + 240, currentY, frmt)
        gr.DrawString("VMAX", fuente_bold, Brushes.Black, LeftCol1 + start_x1 + 360, currentY, frmt)
        gr.DrawString("DATE", fuente_bold, Brushes.Black, LeftCol1 + start_x1 + 370, currentY)

        currentY += salto

        gr.DrawLine(pen, LeftCol1, currentY, LeftCol1 + start_x1 + 480, currentY)

        ' The name is drawn into a box 240 wide and one line high, so a long name cannot run into
        ' the TEMP column; r.Y moves in step with currentY.
        Dim r As New RectangleF(LeftCol1 + 0, currentY, start_x1 - 60, salto)

        Dim row As DataGridViewRow
        For i = 0 To grd.RowCount - 1
            row = grd.Rows(i)
            gr.DrawString(row.Cells.Item("name").Value, fuente, Brushes.Black, r)
            r.Y += salto

            gr.DrawString(row.Cells("Tmax").Value, fuente, Brushes.Black, LeftCol1 + start_x1 - 20, currentY, frmt)
            gr.DrawString(row.Cells("Ften").Value, fuente, Brushes.Black, LeftCol1 + start_x1 + 110, currentY, frmt)
            gr.DrawString(row.Cells("Fcom").Value, fuente, Brushes.Black, LeftCol1 + start_x1 + 240, currentY, frmt)
            gr.DrawString(row.Cells("Vmax").Value, fuente, Brushes.Black, LeftCol1 + start_x1 + 360, currentY, frmt)
            gr.DrawString(row.Cells("date").Value, fuente, Brushes.Black, LeftCol1 + start_x1 + 370, currentY)
            currentY += salto

        Next i

        ' Separators are drawn after the rows so they reach the final cursor; each sits 5 units
        ' right of a right-aligned column edge (-20 → -15, +110 → +115, and so on).
        gr.DrawLine(pen, LeftCol1 + start_x1 - 65, 90, LeftCol1 + start_x1 - 65, currentY)
        gr.DrawLine(pen, LeftCol1 + start_x1 - 15, 90, LeftCol1 + start_x1 - 15, currentY)

        gr.DrawLine(pen, LeftCol1 + start_x1 + 115, 90, LeftCol1 + start_x1 + 115, currentY)
        gr.DrawLine(pen, LeftCol1 + start_x1 + 245, 90, LeftCol1 + start_x1 + 245, currentY)
        gr.DrawLine(pen, LeftCol1 + start_x1 + 365, 90, LeftCol1 + start_x1 + 365, currentY)

        currentY += salto
    End Sub

    ''' <summary>
    ''' Draws the block for grid row `i`. On the left are labelled fields, and on the right a table
    ''' of speed and force values that ends at LeftCol2. The cursor is left at the lower of the two
    ''' columns.
    ''' </summary>
    Private Sub TablaValores_Detail(ByVal i As Integer)
        Dim fuente, fuente_bold As System.Drawing.Font
        fuente = New Font("Times", 8.25, FontStyle.Regular)
        fuente_bold = New Font("Times", 8.25, FontStyle.Bold)

        Dim grd As DataGridView
        Dim pen As New Pen(Color.Black)

        Dim salto As Integer = 14
        Dim force_ten As String
        Dim force_comp As String
        Dim speed As String
        Dim multi As String

        Dim frmt As New System.Drawing.StringFormat
        frmt.Alignment = StringAlignment.Far

        grd = frmMain.DefInstance.grd

        ' With no rows nothing is drawn and currentY keeps its previous value.
        If grd.RowCount < 1 Then Exit Sub

        currentY = salto
        ' Header block 325 wide, ending at the right edge LeftCol2.
        gr.DrawString(msg(37), fuente_bold, Brushes.Black, LeftCol2 - 325, currentY)

        currentY += salto
        gr.DrawString(dyno_name, fuente, Brushes.Black, LeftCol2 - 325, currentY)
        gr.DrawRectangle(pen, LeftCol2 - 325, currentY, 325, salto)


        currentY = 90

        Dim start_x1 As Integer = 80
        ' Columna 1
        gr.DrawString("TEST DATA", fuente_bold, Brushes.Black, LeftCol1 + 0, currentY)

        currentY += salto * 1.5
        gr.DrawString("Name", fuente_bold, Brushes.Black, LeftCol1 + 0, currentY)
        gr.DrawString(grd.Rows(i).Cells("name").Value, fuente, Brushes.Black, LeftCol1 + start_x1, currentY)

        currentY += salto
        gr.DrawString("Date", fuente_bold, Brushes.Black, LeftCol1 + 0, currentY)
        gr.DrawString(grd.Rows(i).Cells("date").Value, fuente, Brushes.Black, LeftCol1 + start_x1, currentY)

        currentY += salto
        gr.DrawString("Stroke", fuente_bold, Brushes.Black, LeftCol1 + 0, currentY)
        gr.DrawString(grd.Rows(i).Cells("stroke").Value, fuente, Brushes.Black, LeftCol1 + start_x1, currentY)

        currentY += salto
        gr.DrawString("Position", fuente_bold, Brushes.Black, LeftCol1 + 0, currentY)
        gr.DrawString(grd.Rows(i).Cells("angle").Value, fuente, Brushes.Black, LeftCol1 + start_x1, currentY)

        currentY += salto
        gr.DrawString("Notes", fuente_bold, Brushes.Black, LeftCol1 + 0, currentY)
        gr.DrawString(grd.Rows(i).Cells("coment").Value, fuente, Brushes.Black, LeftCol1 + start_x1, currentY)

        currentY += salto

        ' Bottom of the left column, compared with the right column at the end.
        Dim currentY_old As Integer = currentY
        ' Columna 2
        currentY = 90

        Dim start_x2 As Integer = 80

        frmt.Alignment = StringAlignment.Far

        ' Right edges of the value columns: with LeftCol2 = 791 they are 631, 711 and 791. The Min
        ' column shows Fcom and the Max column shows Ften.
        gr.DrawString("Max speed", fuente_bold, Brushes.Black, LeftCol2 - start_x2 * 2, currentY, frmt)
        gr.DrawString("Min Force", fuente_bold, Brushes.Black, LeftCol2 - start_x2, currentY, frmt)
        gr.DrawString("Max Force", fuente_bold, Brushes.Black, LeftCol2, currentY, frmt)

        currentY += salto
        gr.DrawString("[" & str_pos & "]", fuente_bold, Brushes.Black, LeftCol2 - start_x2 * 2, currentY, frmt)

        currentY += salto

        ' Cells hold ";"-separated lists, and each pass of the loop draws the next item of each on
        ' its own line.
        speed = grd.Rows(i).Cells("Vmax").Value
        force_ten = grd.Rows(i).Cells("Ften").Value
        force_comp = grd.Rows(i).Cells("Fcom").Value
        multi = grd.Rows(i).Cells("multi").Value

        ' Runs at least once, and keeps going only while `multi` still contains ";" after parse
        ' has been applied to it. The line count therefore follows `multi`, not the speed or force
        ' lists.
        Do
            gr.DrawString(parse(speed, ";"), fuente, Brushes.Black, LeftCol2 - start_x2 * 2, currentY, frmt)
            ' Each box starts 10 units inside its column and ends at that column's right-aligned
            ' edge.
            Call gr.DrawRectangle(pen, LeftCol2 - start_x2 * 3 + 10, currentY, start_x2 - 10, salto)
            gr.DrawString(parse(force_comp, ";"), fuente, Brushes.Black, LeftCol2 - start_x2, currentY, frmt)
            Call gr.DrawRectangle(pen, LeftCol2 - start_x2 * 2 + 10, currentY, start_x2 - 10, salto)
            gr.DrawString(parse(force_ten, ";"), fuente, Brushes.Black, LeftCol2, currentY, frmt)
            Call gr.DrawRectangle(pen, LeftCol2 - start_x2 + 10, currentY, start_x2 - 10, salto)
            parse(multi, ";")
            currentY += salto
        Loop While InStr(multi, ";")

        currentY += salto

        ' Keeps the cursor below whichever column is taller.
        If (currentY < currentY_old) Then
            currentY = currentY_old
        End If

    End Sub

    ''' <summary>
    ''' A double-click after a right-button press halves the zoom; after any other button it doubles
    ''' it.
    ''' </summary>
    Private Sub ppv_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ppv.DoubleClick
        If derecho Then
            ActualizaZoom(1 / 2)
        Else
            ActualizaZoom(2)
        End If
    End Sub

    Private Sub ppv_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ppv.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            derecho = True
        Else
            derecho = False
        End If
    End Sub

    Private Sub ppv_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ppv.KeyDown

    End Sub

    Private Sub cmdImprimir_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdImprimir.Click
        ' Printing goes ahead only when the print dialog returns OK.
        If dialog.ShowDialog <> System.Windows.Forms.DialogResult.OK Then Exit Sub
        Call imprimir()
    End Sub

    ''' <summary>
    ''' Reapplies the orientation, attaches the document to the preview and prints it. Printing
    ''' raises BeginPrint again, so page numbering restarts.
    ''' </summary>
    Public Sub imprimir()
        On Error Resume Next
        doc.DefaultPageSettings.Landscape = apaisado
        If Err.Number Then
            MsgBox(Err.Description, MsgBoxStyle.Critical)
            Exit Sub
        End If
        ppv.Document = doc
        ppv.Document.Print()
    End Sub

    Private Sub cmdZoomMenos_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdZoomMenos.Click
        ActualizaZoom(0.5)
    End Sub

    Private Sub cmdZoomMas_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdZoomMas.Click
        ActualizaZoom(2)
    End Sub
	
	''' <summary>
	''' Multiplies the zoom by the factor and clamps it to 0.1–10, e.g. 8 × 2 = 16 becomes 10. The
	''' label shows the result as a percentage rounded by `redondeo`.
	''' </summary>
	Private Sub ActualizaZoom(ByVal factor As Single)
		ppv.Zoom = ppv.Zoom * factor
        If ppv.Zoom < 0.1 Then ppv.Zoom = 0.1
        If ppv.Zoom > 10 Then ppv.Zoom = 10
        lblZoom.Text = redondeo(ppv.Zoom * 100, 1) & "%"
	End Sub

    Private Sub ppv_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ppv.MouseMove

    End Sub

    Private Sub ppv_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ppv.KeyPress
        ' The character code is passed where Teclas expects a Keys value, so a character acts only
        ' when its code equals one of them, e.g. Escape (27).
        Call Teclas(Asc(e.KeyChar))
    End Sub
	
	Private Sub Teclas(ByVal keycode As Integer)
		Select Case keycode
			Case System.Windows.Forms.Keys.Add 'numpad +
				Call ActualizaZoom(2)
			Case System.Windows.Forms.Keys.Subtract
				Call ActualizaZoom(1 / 2)
			Case System.Windows.Forms.Keys.Escape
				Me.Close()
		End Select
	End Sub

    Private Sub cmdLandscape_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdLandscape.Click
        On Error Resume Next
        ' Switches between 0 and 1 while `apaisado` holds one of those values; the Boolean
        ' property takes any non-zero value as True.
        apaisado = 1 - apaisado
        doc.DefaultPageSettings.Landscape = apaisado
        ' Clearing and reattaching the document makes the preview build its pages again with the
        ' new orientation.
        ppv.Document = Nothing
        ppv.Document = doc
        ppv.Show()
        If Err.Number Then
            MsgBox(Err.Description, MsgBoxStyle.Critical)
        End If
    End Sub
	
    Private Sub frmImpresora_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
        ' Static flag: only the first activation attaches the document, and zoom factor 1 then
        ' just fills in the zoom label.
        Static activada As Boolean
        If activada Then Exit Sub
        activada = True
        ppv.Document = doc
        ActualizaZoom(1)
	End Sub
	
    Private Sub cmdPrev_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPrev.Click
        ' Stops at the first page; Next has no upper bound here.
        If ppv.StartPage > 0 Then ppv.StartPage = ppv.StartPage - 1
    End Sub

    Private Sub cmdNext_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdNext.Click
        ppv.StartPage = ppv.StartPage + 1
    End Sub

End Class
