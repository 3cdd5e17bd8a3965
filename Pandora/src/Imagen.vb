' Digitizes points clicked on a loaded image, shows them in a grid and can draw movable axes over
' the picture. Each click is stored in unzoomed image pixels in two parallel DataTables, and the
' grid shows those pixels times a per-axis scale factor. An eight-step wizard sets the factors:
' personalizar_escala prompts for each step, mouse clicks and Enter keys advance the shared step
' counter paso, and step 9 computes the factors and rewrites the grid. Zoom is kept in zoomActual
' (percent) and Fzoom (fraction), which every conversion between screen and image pixels reads.
' The Paint handler redraws the axes and all points from the tables, and saving renders the same
' overlay onto a resized copy of the image file.
Imports System.IO


Public Class Imagen
    Dim tamanio_pto As Integer = 4
    ''' <summary>
    ''' Assigning the Double quotient to an Integer rounds it, so a point size of 4 gives 2 and odd
    ''' sizes lose the half pixel.
    ''' </summary>
    Dim tamanio_ptoHalf As Integer = tamanio_pto / 2
    Dim color_pto As Color = Color.Red
    ''' <summary>
    ''' Paint disposes and rebuilds this pen on each repaint, so a new point colour or size takes
    ''' effect without rebuilding it here.
    ''' </summary>
    Dim myPen As New Pen(color_pto, tamanio_pto)
    Dim myPen2 As New Pen(Color.White, 2)
    Dim tamanio_ejes As Integer = 1
    Dim color_ejes As Color = Color.Yellow
    Dim myPenEjes As New Pen(color_ejes, tamanio_ejes)
    Dim myBrush As Brush = Brushes.Yellow
    Dim myFont As New Font("Arial", 8)

    ''' <summary>
    ''' Axis origin in unzoomed image pixels; insertar_ejes multiplies it by the zoom fraction
    ''' before drawing.
    ''' </summary>
    Dim Xeje As Integer = 0
    Dim Yeje As Integer = 0
    ''' <summary>
    ''' Stays 0 only until the first Paint, which skips drawing the axes once and then sets it to 1.
    ''' </summary>
    Dim formload As Integer = 0

    Dim mensaje As String = ""
    ''' <summary>
    ''' Flipped by each timer tick to alternate the prompt's background colour.
    ''' </summary>
    Dim estado_mensaje As Integer = 0
    ''' <summary>
    ''' While 1, left clicks on the picture feed the scale wizard instead of adding data points.
    ''' </summary>
    Dim personalizando_escala As Integer = 0
    ''' <summary>
    ''' Set to 1 by the axes button; mouse moves then drag the origin and the next left click fixes
    ''' it and clears the flag.
    ''' </summary>
    Dim insertando_ejes As Integer = 0
    ''' <summary>
    ''' Set to 1 before the change handler reverts a check box, so the re-entrant CheckedChanged
    ''' call only resets it to 0 and does not ask again.
    ''' </summary>
    Dim estadoChecked As Integer = 0

    'cargar imagen
    Public imagenLoad As String = ""
    ''' <summary>
    ''' Becomes True in LoadCompleted; mouse moves are ignored until then because Fzoom is still 0.
    ''' </summary>
    Dim imagenLoaded As Boolean = False

    'escala personalizada
    Dim paso As Integer = 1
    ''' <summary>
    ''' Wizard endpoints in image pixels: X0 and X1 come from clicked X positions, Y0 and Y1 from
    ''' clicked Y positions.
    ''' </summary>
    Dim X0 As Integer = 0
    Dim X1 As Integer = 0
    Dim Y0 As Integer = 0
    Dim Y1 As Integer = 0
    ''' <summary>
    ''' Real units per image pixel; 1 means the grid shows raw pixels.
    ''' </summary>
    Dim factorEscalaX As Double = 1
    Dim factorEscalaY As Double = 1

    ' tablas de medidas
    Dim tablaPixeles As New DataTable
    ''' <summary>
    ''' Gets exactly the same values as tablaPixeles; both tables and the grid must keep the same
    ''' row order, because rows are matched by index.
    ''' </summary>
    Dim tablaPixeleswZoom As New DataTable
    ''' <summary>
    ''' Scratch row reused while filling either table.
    ''' </summary>
    Dim itemdr As DataRow

    ''' <summary>
    ''' Initial zoom percent; LoadCompleted replaces it with a fit-to-panel value.
    ''' </summary>
    Dim zoomInicial As Integer = 25
    Dim zoomActual As Integer = 0
    ''' <summary>
    ''' zoomActual divided by 100, e.g. 50 gives 0.5; a screen coordinate divided by it yields image
    ''' pixels.
    ''' </summary>
    Dim Fzoom As Double = 0

    ''' <summary>
    ''' Scroll value plus the mouse screen position captured at right-button down, used as the
    ''' reference for panning.
    ''' </summary>
    Dim PanelScrollX As Integer = 0
    Dim PanelScrollY As Integer = 0


    Private Sub Imagen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Columns added with only a name hold strings, so the pixel values are stored as text and
        ' converted again when read.
        tablaPixeles.Columns.Add("X (" & unidadX.Text & ")")
        tablaPixeles.Columns.Add("Y (" & unidadX.Text & ")")

        tablaPixeleswZoom.Columns.Add("X (" & unidadX.Text & ")")
        tablaPixeleswZoom.Columns.Add("Y (" & unidadX.Text & ")")

        ' The grid keeps its own rows, added alongside the tables rather than bound to them.
        DataGrid.Columns.Add("X(" + unidadX.Text + ")", "X (" + unidadX.Text + ")")
        DataGrid.Columns.Add("Y(" + unidadX.Text + ")", "Y (" + unidadX.Text + ")")

        DataGrid.Columns(0).Width = 80
        DataGrid.Columns(1).Width = 80

        DataGrid.Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGrid.Columns(1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter

        DataGrid.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGrid.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        DataGrid.Columns(0).Resizable = DataGridViewTriState.False
        DataGrid.Columns(1).Resizable = DataGridViewTriState.False

        DataGrid.Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
        DataGrid.Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable

        DataGrid.RowHeadersVisible = False
        borrarfila.Enabled = False
        Me.info.Text = "Filas: " & DataGrid.RowCount
        tamanio_selected.SelectedIndex = 1
        grosor_linea.SelectedIndex = 0

        DX.Enabled = False
        DY.Enabled = False
        unidadX.Enabled = False
        unidadY.Enabled = False
        DX.ReadOnly = True
        DY.ReadOnly = True
        unidadX.ReadOnly = True
        unidadY.ReadOnly = True
        Label1.Enabled = False
        Label2.Enabled = False
        Label3.Enabled = False
        Label4.Enabled = False

        mensaje1.Text = ""
        escala.Text = ""

    End Sub

    Private Sub borrarfila_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles borrarfila.Click
        ' Rows added and never accepted are removed at once by Delete, so the two tables stay the
        ' same length as the grid after this.
        tablaPixeles.Rows(DataGrid.CurrentRow.Index).Delete()
        tablaPixeleswZoom.Rows(DataGrid.CurrentRow.Index).Delete()
        DataGrid.Rows.Remove(DataGrid.CurrentRow)
        Me.info.Text = "Filas: " & DataGrid.RowCount
        PictureBox.Refresh()
        If DataGrid.RowCount > 0 Then
            borrarfila.Enabled = True
        Else
            borrarfila.Enabled = False
        End If
    End Sub

    Private Sub DataGrid_RowsAdded(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles DataGrid.RowsAdded
        If DataGrid.RowCount > 0 Then
            borrarfila.Enabled = True
        End If
        Me.info.Text = "Filas: " & DataGrid.RowCount
    End Sub

    Private Sub PictureBox_MouseClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles PictureBox.MouseClick
        If e.Button = Windows.Forms.MouseButtons.Left Then
            If personalizando_escala = 0 Then
                If insertando_ejes = 0 Then
                    ' Screen position divided by Fzoom gives image pixels: a click at X=150 with
                    ' Fzoom 0.5 is stored as 300, and with a factor of 0.05 the grid shows 15.
                    itemdr = tablaPixeles.NewRow
                    itemdr(0) = e.X / Fzoom
                    itemdr(1) = e.Y / Fzoom
                    tablaPixeles.Rows.Add(itemdr)

                    itemdr = tablaPixeleswZoom.NewRow
                    itemdr(0) = e.X / Fzoom
                    itemdr(1) = e.Y / Fzoom
                    tablaPixeleswZoom.Rows.Add(itemdr)

                    Dim newRow As New DataGridViewRow
                    newRow.CreateCells(DataGrid)
                    newRow.Cells(0).Value = Math.Round(factorEscalaX * e.X / Fzoom, 4)
                    newRow.Cells(1).Value = Math.Round(factorEscalaY * e.Y / Fzoom, 4)
                    DataGrid.Rows.Add(newRow)

                    ' Drawn straight on the control for immediate feedback; it is not kept, and
                    ' the next Paint redraws every point from tablaPixeleswZoom.
                    PictureBox.CreateGraphics.DrawEllipse(myPen, e.X - tamanio_ptoHalf, e.Y - tamanio_ptoHalf, tamanio_pto, tamanio_pto)
                Else
                    ' The Integer parameters round the image-pixel position before insertar_ejes
                    ' scales it back by Fzoom.
                    insertar_ejes(PictureBox.CreateGraphics, e.X / Fzoom, e.Y / Fzoom, 50, 50, Fzoom)
                    Xeje = e.X / Fzoom
                    Yeje = e.Y / Fzoom
                    insertando_ejes = 0
                End If
            Else
                ' The step counter advances once per click through steps 1 to 4, and each call to
                ' personalizar_escala shows the prompt for the next step.
                Select Case paso
                    Case 1
                        ' Assigning to an Integer rounds, so a click at X=101 with Fzoom 0.25
                        ' stores 404.
                        X0 = e.X / Fzoom
                        PictureBox.CreateGraphics.FillEllipse(Brushes.Green, e.X - 4, e.Y - 4, 8, 8)
                        PictureBox.CreateGraphics.DrawEllipse(myPen2, e.X - 4, e.Y - 4, 8, 8)
                        ' The labels show the raw pixel distances used as divisors in step 9, e.g.
                        ' X0=100 and X1=300 give D(X)=200.
                        escala.Text = "X0=" & X0
                        paso += 1
                        personalizar_escala(paso)
                    Case 2
                        X1 = e.X / Fzoom
                        PictureBox.CreateGraphics.FillEllipse(Brushes.Green, e.X - 4, e.Y - 4, 8, 8)
                        PictureBox.CreateGraphics.DrawEllipse(myPen2, e.X - 4, e.Y - 4, 8, 8)
                        escala.Text = escala.Text & " / X1=" & X1 & " ---> D(X)=" & Math.Abs(X1 - X0)
                        paso += 1
                        personalizar_escala(paso)
                    Case 3
                        Y0 = e.Y / Fzoom
                        PictureBox.CreateGraphics.FillEllipse(Brushes.Green, e.X - 4, e.Y - 4, 8, 8)
                        PictureBox.CreateGraphics.DrawEllipse(myPen2, e.X - 4, e.Y - 4, 8, 8)
                        escala.Text = escala.Text & vbNewLine & "Y0=" & Y0
                        paso += 1
                        personalizar_escala(paso)
                    Case 4
                        Y1 = e.Y / Fzoom
                        PictureBox.CreateGraphics.FillEllipse(Brushes.Green, e.X - 4, e.Y - 4, 8, 8)
                        PictureBox.CreateGraphics.DrawEllipse(myPen2, e.X - 4, e.Y - 4, 8, 8)
                        escala.Text = escala.Text & " / Y1=" & Y1 & " ---> D(Y)=" & Math.Abs(Y1 - Y0)
                        paso += 1
                        personalizar_escala(paso)
                End Select
            End If
        End If
    End Sub

    Private Sub PictureBox_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PictureBox.Paint
        Dim X As Integer
        Dim Y As Integer
        ' Rebuilding the pen picks up color_pto and tamanio_pto as currently chosen.
        myPen.Dispose()
        myPen = New Pen(color_pto, tamanio_pto)
        Dim gr As Graphics = e.Graphics
        If formload = 0 Then
            formload = 1
        Else
            Call insertar_ejes(gr, Xeje, Yeje, 50, 50, Fzoom)
        End If

        ' Stored image pixels are scaled by the current zoom: a value of 300 at zoom 50 is drawn
        ' at 150.
        For index As Integer = 0 To tablaPixeleswZoom.Rows.Count - 1
            X = CInt((tablaPixeleswZoom.Rows(index)(0) * zoomActual / 100).ToString)
            Y = CInt((tablaPixeleswZoom.Rows(index)(1) * zoomActual / 100).ToString)
            gr.DrawEllipse(myPen, X - tamanio_ptoHalf, Y - tamanio_ptoHalf, tamanio_pto, tamanio_pto)
        Next index

    End Sub

    Private Sub CambiarColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CambiarColor.Click
        If ColorDialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            color_pto = ColorDialog.Color
            PictureBox.Refresh()
        End If
    End Sub

    Private Sub CambiaPto_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tamanio_selected.SelectedIndexChanged
        ' Changing the size updates the half-size offset that centres each circle on its point.
        tamanio_pto = CInt(tamanio_selected.SelectedItem)
        tamanio_ptoHalf = tamanio_pto / 2
        PictureBox.Refresh()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Tells the export dialog which form is calling it before showing it modally.
        exportar_datos.usando = "imagen"
        exportar_datos.ShowDialog()
    End Sub


    Private Sub PictureBox_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles PictureBox.MouseMove
        If imagenLoaded Then

            Dim X_prov As Integer
            Dim Y_prov As Integer

            If e.Button = Windows.Forms.MouseButtons.Right Then

                ' The difference from the reference tracks the drag: moving the mouse 50 pixels
                ' left raises the target scroll value by 50.
                X_prov = PanelScrollX - MousePosition.X
                Y_prov = PanelScrollY - MousePosition.Y

                ' The value is only applied when strictly inside the scroll range, so a drag past
                ' either end leaves the scroll where it was.
                If X_prov > Panel1.HorizontalScroll.Minimum And X_prov < Panel1.HorizontalScroll.Maximum Then
                    Panel1.HorizontalScroll.Value = X_prov
                End If

                If Y_prov > Panel1.VerticalScroll.Minimum And Y_prov < Panel1.VerticalScroll.Maximum Then
                    Panel1.VerticalScroll.Value = Y_prov
                End If

            Else

                Dim X As Integer
                Dim Y As Integer
                ' Status bar shows the image-pixel position, independent of zoom and scale factor.
                X = e.X / Fzoom
                Y = e.Y / Fzoom
                Principal.ToolStripStatusLabel.Text = "Posición en pixeles: X= " & X.ToString & " - Y= " & Y.ToString

                ' In axis placement mode the origin follows the mouse and a repaint redraws the
                ' axes there.
                If insertando_ejes = 1 Then
                    Xeje = e.X / Fzoom
                    Yeje = e.Y / Fzoom
                    PictureBox.Refresh()
                End If
            End If
        End If
    End Sub

    Private Sub cambiar_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cambiar.CheckedChanged
        DX.Enabled = cambiar.Checked
        DY.Enabled = cambiar.Checked
        unidadX.Enabled = cambiar.Checked
        unidadY.Enabled = cambiar.Checked
        Label1.Enabled = cambiar.Checked
        Label2.Enabled = cambiar.Checked
        Label3.Enabled = cambiar.Checked
        Label4.Enabled = cambiar.Checked

        ' A zero flag means this change came from the user, not from the reversal code below.
        If estadoChecked = 0 Then
            If cambiar.Checked Then
                ' Cancelling the start switches the choice back to defecto and marks the flag so
                ' the resulting change event is ignored.
                If MsgBox("¿Desea comenzar la calibración de la escala?", MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel Then
                    estadoChecked = 1
                    defecto.Checked = True
                    Exit Sub
                End If
                personalizando_escala = 1
                personalizar_escala(1)
            Else
                ' Cancelling the reset re-checks the box (flagging the re-entrant event) and
                ' re-shows the prompt for the wizard step still in progress.
                If MsgBox("¿Continuar? Si continua perderá la calibración de la escala.", MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel Then
                    estadoChecked = 1
                    cambiar.Checked = True
                    personalizar_escala(paso)
                    Exit Sub
                End If
                DX.ReadOnly = True
                DX.Text = ""
                DY.ReadOnly = True
                DY.Text = ""
                unidadX.ReadOnly = True
                unidadX.Text = "pix"
                unidadY.ReadOnly = True
                unidadY.Text = "pix"
                Label1.Enabled = cambiar.Checked
                Label2.Enabled = cambiar.Checked
                Label3.Enabled = cambiar.Checked
                Label4.Enabled = cambiar.Checked

                ' Resetting restores pixel units, factor 1 and step 1, stops the blinking prompt
                ' and rewrites the grid as raw pixels.
                personalizando_escala = 0
                paso = 1
                escala.Text = ""
                factorEscalaX = 1
                factorEscalaY = 1
                Timer1.Enabled = False
                mensaje1.Text = ""
                PictureBox.Refresh()
                actualizarEscala()
            End If
        Else
            estadoChecked = 0
        End If
    End Sub

    ''' <summary>
    ''' The parameter hides the field of the same name; callers pass the already incremented field
    ''' value.
    ''' </summary>
    Private Sub personalizar_escala(ByVal paso As Integer)
        Select Case paso
            Case 1
                ' The timer blinks mensaje1 for all later steps until step 9 or a reset turns it
                ' off.
                Timer1.Enabled = True
                mensaje = "Paso 1: Defina sobre la imagen el punto X0 inicial de la escala horizontal."
                mensaje1.Text = mensaje
            Case 2
                mensaje = "Paso 2: Defina sobre la imagen el punto X1 final de la escala horizontal."
                mensaje1.Text = mensaje
            Case 3
                mensaje = "Paso 3: Defina sobre la imagen el punto Y0 inicial de la escala vertical."
                mensaje1.Text = mensaje
            Case 4
                mensaje = "Paso 4: Defina sobre la imagen el punto Y1 final de la escala vertical."
                mensaje1.Text = mensaje
            Case 5
                mensaje = "Paso 5: Ingrese la medida real de la variación horizontal y presione ENTER."
                mensaje1.Text = mensaje
                ' Steps 5 to 8 each unlock one text box and lock the previous one; Enter in that
                ' box advances to the next step.
                DX.ReadOnly = False
                DX.Focus()
            Case 6
                mensaje = "Paso 6: Ingrese la medida real de la variación vertical y presione ENTER."
                mensaje1.Text = mensaje
                DX.ReadOnly = True
                DY.ReadOnly = False
                DY.Focus()
            Case 7
                mensaje = "Paso 7: Ingrese la UNIDAD de longitud con la que se mide X y presione ENTER."
                mensaje1.Text = mensaje
                DY.ReadOnly = True
                unidadX.ReadOnly = False
                unidadX.Focus()
            Case 8
                mensaje = "Paso 8: Ingrese la UNIDAD de longitud con la que se mide Y y presione ENTER."
                mensaje1.Text = mensaje
                unidadX.ReadOnly = True
                unidadY.ReadOnly = False
                unidadY.Focus()
            Case 9
                unidadY.ReadOnly = True
                Timer1.Enabled = False
                mensaje1.Text = ""
                MsgBox("Fanalizó correctamente el asistente para personalizar la escala. Ahora serán aplicados los cambios.")
                PictureBox.Refresh()
                personalizando_escala = 0

                ' Text is converted to Double for the division: DX=10 with X0=100 and X1=300 gives
                ' 10/200 = 0.05 units per pixel.
                factorEscalaX = DX.Text / Math.Abs(X1 - X0)
                factorEscalaY = DY.Text / Math.Abs(Y1 - Y0)
                ' Applies the new factors to every existing row, not only to points added later.
                actualizarEscala()
        End Select
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If estado_mensaje = 0 Then
            ' The prompt text is re-copied on every other tick, so it reappears after being
            ' cleared elsewhere while the timer runs.
            mensaje1.Text = mensaje
            mensaje1.BackColor = Color.White
            estado_mensaje = 1
        Else
            mensaje1.BackColor = Color.Red
            estado_mensaje = 0
        End If
    End Sub

    Private Sub DX_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles DY.KeyPress, DX.KeyPress
        Select Case e.KeyChar
            Case ChrW(Keys.Back)
                ' Backspace key is OK
            Case "0"c To "9"c
            Case "."c, ","c
                ' A dot or comma becomes a comma, and only if the field has no comma yet, so at
                ' most one decimal separator is typed.
                If sender.Text().ToString.IndexOf(",") = -1 Then
                    e.KeyChar = ","
                Else
                    e.KeyChar = ""
                End If
            ' Enter advances the shared wizard step in paso from whichever of these fields is
            ' focused, once that field holds a number.
            Case ChrW(Keys.Enter)
                If Not IsNumeric(sender.Text) Then Exit Sub
                paso += 1
                personalizar_escala(paso)
            Case Else
                ' Suppress keystroke
                e.KeyChar = ""
        End Select

    End Sub

    ''' <summary>
    ''' Enter advances the wizard without checking the unit text, so an empty unit is accepted.
    ''' </summary>
    Private Sub unidadX_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles unidadY.KeyPress, unidadX.KeyPress
        Select Case e.KeyChar
            Case ChrW(Keys.Enter)
                paso += 1
                personalizar_escala(paso)
        End Select
    End Sub

    Private Sub actualizarEscala()
        DataGrid.Columns(0).HeaderText = "X (" & unidadX.Text & ")"
        DataGrid.Columns(1).HeaderText = "Y (" & unidadY.Text & ")"

        DataGrid.Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGrid.Columns(1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter

        ' Grid row i is recomputed from table row i: a stored pixel value of 250 with factor 0.05
        ' shows as 12.5.
        For index As Integer = 0 To tablaPixeles.Rows.Count - 1
            DataGrid.Item(0, index).Value = Math.Round(factorEscalaX * CDbl(tablaPixeles.Rows(index)(0).ToString), 4)
            DataGrid.Item(1, index).Value = Math.Round(factorEscalaY * CDbl(tablaPixeles.Rows(index)(1).ToString), 4)
        Next
    End Sub

    Private Sub ejes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ejes.Click
        ' Checking mostrarEjes also triggers a repaint through its change handler.
        insertando_ejes = 1
        mostrarEjes.Checked = True
    End Sub

    Private Sub insertar_ejes(ByVal g As Graphics, ByVal X As Integer, ByVal Y As Integer, ByVal pasoX As Integer, ByVal pasoY As Integer, ByVal FzoomEjes As Double)
        Dim unidadEjes As String
        Dim desplazamientoY As Integer
        Dim pasoX_prov As Integer
        Dim pasoY_prov As Integer
        Dim fuente_ejes As Font

        ' The passed spacings are ignored; ticks are always 200 image pixels apart unless doubled
        ' below.
        pasoX = 200
        pasoY = 200
        Dim contador As Integer = 0

        ' Spacing doubles when ticks would be under 30 screen pixels apart: at Fzoom 0.1, 200
        ' gives 20, so 400 is used and ticks are 40 pixels apart.
        If pasoX * FzoomEjes < 30 Then
            pasoX = 2 * pasoX
        End If
        If pasoY * FzoomEjes < 30 Then
            pasoY = 2 * pasoY
        End If

        If mostrarEjes.Checked Then
            ' Spacing and origin are converted from image pixels to screen pixels so the axes line
            ' up with the zoomed picture.
            pasoX_prov = pasoX * FzoomEjes
            pasoY_prov = pasoY * FzoomEjes
            X = X * FzoomEjes
            Y = Y * FzoomEjes
            fuente_ejes = New Font("Arial", 8)

            myPenEjes.Dispose()
            myPenEjes = New Pen(color_ejes, tamanio_ejes)
            g.DrawLine(myPenEjes, 0, Y, PictureBox.Width, Y)
            contador = 1
            ' Ticks to the right of the origin are labelled with positive image-pixel distances,
            ' stopping at the control's width.
            For index As Integer = X + pasoX_prov To PictureBox.Width Step pasoX_prov
                unidadEjes = (pasoX * contador).ToString
                contador += 1
                g.DrawLine(myPenEjes, index, Y - 5, index, Y + 5)
                g.DrawString(unidadEjes, fuente_ejes, myBrush, index - 12, Y + 6)
            Next

            contador = 1
            ' Ticks to the left are labelled negative; this loop uses pasoY_prov, which equals
            ' pasoX_prov since both spacings are set the same above.
            For index As Integer = X - pasoY_prov To 0 Step -pasoY_prov
                unidadEjes = (-pasoX * contador).ToString
                contador += 1
                g.DrawLine(myPenEjes, index, Y - 5, index, Y + 5)
                g.DrawString(unidadEjes, fuente_ejes, myBrush, index - 12, Y + 6)
            Next

            g.DrawLine(myPenEjes, X, 0, X, PictureBox.Height)
            desplazamientoY = 0
            contador = 1
            ' Screen Y grows downward, so ticks below the origin get negative labels and those
            ' above get positive ones.
            For index As Integer = Y + pasoY_prov To PictureBox.Height Step pasoY_prov
                g.DrawLine(myPenEjes, X - 5, index, X + 5, index)
                ' Labels above 999 have four digits and are moved 6 pixels further left so they do
                ' not cover the axis.
                If pasoY * contador > 999 Then
                    desplazamientoY = 6
                Else
                    desplazamientoY = 0
                End If
                unidadEjes = (-pasoY * contador).ToString
                contador += 1
                g.DrawString(unidadEjes, fuente_ejes, myBrush, X - 26 - desplazamientoY, index - 6)
            Next

            contador = 1
            For index As Integer = Y - pasoY_prov To 0 Step -pasoY_prov
                g.DrawLine(myPenEjes, X - 5, index, X + 5, index)
                If pasoY * contador > 999 Then
                    desplazamientoY = 6
                Else
                    desplazamientoY = 0
                End If
                unidadEjes = (pasoY * contador).ToString
                contador += 1
                g.DrawString(unidadEjes, fuente_ejes, myBrush, X - 30 - desplazamientoY, index - 6)
            Next
            fuente_ejes.Dispose()
        End If
    End Sub

    Private Sub colorEjes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles colorEjes.Click
        If ColorDialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            color_ejes = ColorDialog.Color
            ' The tick-label brush is replaced along with the pen colour so labels match the axes.
            myBrush = New SolidBrush(ColorDialog.Color)
            PictureBox.Refresh()
        End If
    End Sub

    Private Sub grosor_linea_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grosor_linea.SelectedIndexChanged
        ' Only the width is stored; the axis pen is rebuilt with it on the next draw.
        tamanio_ejes = CInt(grosor_linea.SelectedItem)
        PictureBox.Refresh()
    End Sub

    Private Sub guardar_imagen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles guardar_imagen.Click
        GuardarImagen.Filter = "Imagen JPEG (*.jpg)|*.jpg"
        GuardarImagen.Title = "Guardar imagen"
        GuardarImagen.AddExtension = True
        If GuardarImagen.ShowDialog() = Windows.Forms.DialogResult.Cancel Then Exit Sub

        Dim X As Integer
        Dim Y As Integer
        ' The overlay is drawn on the original file stretched to the current on-screen size, so
        ' the saved picture matches the displayed zoom.
        Dim imagenResized As New Bitmap(PictureBox.Width, PictureBox.Height)
        Dim imagenOriginal As New Bitmap(PictureBox.Image.Width, PictureBox.Image.Height)

        If File.Exists(PictureBox.ImageLocation) Then
            imagenOriginal = Image.FromFile(PictureBox.ImageLocation)
            imagenResized = ResizeBitmap(imagenOriginal, PictureBox.Width, PictureBox.Height)
            imagenOriginal.Dispose()
        Else
            MsgBox("Error: no se pudo encontrar el archivo original de la imagen!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Dim gr As Graphics = Graphics.FromImage(imagenResized)
        ' Axes and points use the same zoom values as Paint, so their positions match the screen.
        If mostrarEjes.Checked Then insertar_ejes(gr, Xeje, Yeje, 50, 50, Fzoom)

        ' The loop counts tablaPixeles but reads tablaPixeleswZoom, relying on both having the
        ' same number of rows.
        For index As Integer = 0 To tablaPixeles.Rows.Count - 1
            X = CInt((tablaPixeleswZoom.Rows(index)(0) * zoomActual / 100).ToString)
            Y = CInt((tablaPixeleswZoom.Rows(index)(1) * zoomActual / 100).ToString)
            gr.DrawEllipse(myPen, X - tamanio_ptoHalf, Y - tamanio_ptoHalf, tamanio_pto, tamanio_pto)
        Next index

        gr.Dispose()
        ' Saved as JPEG, whatever extension the user typed.
        imagenResized.Save(GuardarImagen.FileName, System.Drawing.Imaging.ImageFormat.Jpeg)
        imagenResized.Dispose()

    End Sub

    Private Sub PictureBox_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox.SizeChanged
        ' Resizing the picture also resizes this form to fit the main window and scrolls it back
        ' to the top.
        Me.Width = Principal.Width - 12
        Me.Height = Principal.Height - 110
        Me.VerticalScroll.Value = 0
    End Sub

    Private Sub PictureBox_LoadCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs) Handles PictureBox.LoadCompleted
        ' Mono paints a 24-bit image drawn at 1:1 as nothing, so keep a 32-bit copy.
        PictureBox.Image = New Bitmap(PictureBox.Image)
        ' Panel and picture are sized from the main window before the fit zoom is computed from
        ' them.
        Panel1.Width = Principal.Width - 280
        Panel1.Height = Principal.Height - 180

        PictureBox.Width = Panel1.Width - 12
        PictureBox.Height = Panel1.Height - 12

        ' Fit zoom is the smaller of the two ratios: a 2000x1000 image in a 988x588 box gives 49
        ' and 59, so 49 is used.
        Dim zoomWidth As Integer = Math.Round(PictureBox.Width * 100 / PictureBox.Image.Width)
        Dim zoomHeight As Integer = Math.Round(PictureBox.Height * 100 / PictureBox.Image.Height)

        If zoomWidth > zoomHeight Then
            zoomInicial = zoomHeight
        Else
            zoomInicial = zoomWidth
        End If

        ' Images that fit in both directions are shown at 100% rather than enlarged.
        If zoomWidth > 100 And zoomHeight > 100 Then zoomInicial = 100


        zoomTB.Width = Panel1.Width - 300
        ' Minimum and Maximum are set before Value so the new value is checked against this range.
        zoomTB.Minimum = 5
        zoomTB.Maximum = 200
        zoomTB.Value = zoomInicial
        zoomValue.Text = zoomTB.Value & "%"
        zoomValue.Location = New Point(zoomTB.Location.X + Panel1.Width - 300, zoomValue.Location.Y)
        PictureBox.Width = CInt((PictureBox.Image.Width * zoomInicial) / 100)
        PictureBox.Height = CInt((PictureBox.Image.Height * zoomInicial) / 100)

        zoomActual = zoomInicial
        ' From here on, every click, move and repaint converts with this zoom.
        Fzoom = zoomActual / 100

        imagenLoaded = True

        imagenInfo.Text = "Imagen: '" & Path.GetFileName(PictureBox.ImageLocation) & "'" & vbNewLine & "Ancho: " & PictureBox.Image.Width & " pix / Alto: " & PictureBox.Image.Height & " pix" & vbNewLine
    End Sub

    Private Sub LoadDatos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoadDatos.Click
        Dim datosImported As Array
        Dim filaImported As Integer
        Dim linea As String

        Dim openFileDialog_dataImported As New OpenFileDialog
        openFileDialog_dataImported.InitialDirectory = Principal.dirinicial
        openFileDialog_dataImported.Filter = "Datos X,Y (*.txt)|*.txt|Todos los archivos (*.*)|*.*"
        openFileDialog_dataImported.Multiselect = False

        If openFileDialog_dataImported.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            ' Importing replaces all current rows in the grid and both tables.
            DataGrid.Rows.Clear()
            tablaPixeles.Rows.Clear()
            tablaPixeleswZoom.Rows.Clear()
            Me.info.Text = "Filas: " & DataGrid.RowCount
            borrarfila.Enabled = False
            Dim fName As String = openFileDialog_dataImported.FileName
            Dim srImported As New StreamReader(fName)

            ' The first six lines are a header and are skipped unread.
            For filaImported = 1 To 6
                srImported.ReadLine()
            Next

            Do While srImported.Peek >= 0
                linea = srImported.ReadLine
                ' Each data line must hold exactly two tab-separated fields; the first bad line
                ' stops the import, keeping the rows read before it.
                datosImported = linea.Split(vbTab)
                If datosImported.Length = 2 Then
                    ' Agrego los valores en el grid y la tabla de pixeles
                    Dim newRow As New DataGridViewRow
                    newRow.CreateCells(DataGrid)
                    ' Imported values go into the grid as read, without applying the scale factor,
                    ' and are stored unchanged in both tables as pixel values.
                    newRow.Cells(0).Value = datosImported(0)
                    newRow.Cells(1).Value = datosImported(1)
                    DataGrid.Rows.Add(newRow)

                    itemdr = tablaPixeles.NewRow
                    itemdr(0) = datosImported(0)
                    itemdr(1) = datosImported(1)
                    tablaPixeles.Rows.Add(itemdr)
                    tablaPixeleswZoom.Rows.Add(datosImported(0), datosImported(1))
                Else
                    MsgBox("Ocurrió un error leyendo el archivo, verifique el formato.")
                    Exit Do
                End If
            Loop
            srImported.Dispose()
        End If
        PictureBox.Refresh()

    End Sub

    Private Sub mostrarEjes_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mostrarEjes.CheckedChanged
        PictureBox.Refresh()
    End Sub

    Private Sub Imagen_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Ctrl+Alt+S reveals the otherwise hidden import button.
        If e.Control And e.Alt And e.KeyCode = Keys.S Then LoadDatos.Visible = True
    End Sub

    Private Sub delAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles delAll.Click
        If MsgBox("¿Relamente desea borrar todos los datos?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            ' Grid and both tables are cleared together so row indices stay matched.
            DataGrid.Rows.Clear()
            tablaPixeles.Rows.Clear()
            tablaPixeleswZoom.Rows.Clear()
            PictureBox.Refresh()
            Me.info.Text = "Filas: " & DataGrid.RowCount
            borrarfila.Enabled = False
        End If
    End Sub

    Private Sub PictureBox_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles PictureBox.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            PictureBox.Cursor = Cursors.Hand
            ' Records the drag reference used by MouseMove to pan the panel.
            PanelScrollX = Panel1.HorizontalScroll.Value + MousePosition.X
            PanelScrollY = Panel1.VerticalScroll.Value + MousePosition.Y
        End If
    End Sub

    Private Sub PictureBox_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles PictureBox.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Right Then
            PictureBox.Cursor = Cursors.Cross
        End If
    End Sub

    ''' <summary>
    ''' Stretches the source onto a new bitmap of the given size; the caller disposes both the
    ''' source and the result.
    ''' </summary>
    Function ResizeBitmap(ByVal bitmapToResize As Bitmap, ByVal width As Integer, ByVal height As Integer)
        Dim drawingGraphics As Graphics
        Dim returnImage As New Bitmap(width, height)
        drawingGraphics = Graphics.FromImage(returnImage)
        drawingGraphics.DrawImage(bitmapToResize, 0, 0, width, height)
        drawingGraphics.Dispose()

        Return returnImage
    End Function

    Private Sub zoomTB_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles zoomTB.Scroll
        zoomValue.Text = zoomTB.Value & "%"
        ' Resizing the picture and updating zoomActual and Fzoom keeps later clicks and repaints
        ' consistent with the new zoom.
        PictureBox.Width = CInt((PictureBox.Image.Width * zoomTB.Value) / 100)
        PictureBox.Height = CInt((PictureBox.Image.Height * zoomTB.Value) / 100)
        zoomActual = zoomTB.Value
        Fzoom = zoomTB.Value / 100
    End Sub

End Class
