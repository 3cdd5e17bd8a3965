''' <summary>
''' A Windows Forms window plays a video in the embedded Windows Media Player control and records
''' each click on the picture as a grid row of playback time and pixel coordinates. Loading sets up
''' the three grid columns and starts playback. The estado flag is shared by the load, play and stop
''' handlers, and makes the play button toggle between playing and pausing. A timer keeps the track
''' bar and time label in step with the player, while the track bar and step buttons move the
''' position. Adding or removing rows refreshes the row count label and the delete button, and
''' export hands the grid off to exportar_datos.
''' </summary>
Public Class Video
    ''' <summary>
    ''' Set to 1 after load or play and 0 after pause or stop; play_Click reads it to decide whether
    ''' to play or pause.
    ''' </summary>
    Dim estado As Integer = 0
    Dim nuevo_video As Integer = 0

    ''' <summary>
    ''' Captured at load; the size is refreshed on resize but the location is not, so clicks are
    ''' offset by the load-time position.
    ''' </summary>
    Dim wmpX As Integer = 0
    Dim wmpY As Integer = 0
    Dim wmpW As Integer = 0
    Dim wmpH As Integer = 0

    Dim tamanio_pto As Integer = 4
    Dim tamanio_ptoHalf As Integer = tamanio_pto / 2
    Dim color_pto As Color = Color.Red
    Dim myPen As Pen = New Pen(color_pto, tamanio_pto)

    Private Sub Video_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        wmpX = wmp.Location.X
        wmpY = wmp.Location.Y
        wmpW = wmp.Width
        wmpH = wmp.Height

        wmp.enableContextMenu = False
        wmp.AllowDrop = False

        Me.DataGrid.Columns.Add("Tiempo (s)", "Tiempo (s)")
        Me.DataGrid.Columns.Add("X (pix)", "X (pix)")
        Me.DataGrid.Columns.Add("Y(pix)", "Y (pix)")
        Me.DataGrid.Columns(0).Width = 80
        Me.DataGrid.Columns(1).Width = 50
        Me.DataGrid.Columns(2).Width = 50
        Me.DataGrid.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.DataGrid.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.DataGrid.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.DataGrid.Columns(0).Resizable = DataGridViewTriState.False
        Me.DataGrid.Columns(1).Resizable = DataGridViewTriState.False
        Me.DataGrid.Columns(2).Resizable = DataGridViewTriState.False
        Me.DataGrid.Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
        Me.DataGrid.Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
        Me.DataGrid.Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
        Me.DataGrid.RowHeadersVisible = False
        borrarfila.Enabled = False
        info.Text = "Total de filas: " & DataGrid.RowCount
       
        ' Playback starts at once, so estado and the button text are set to match and the first
        ' press of play pauses.
        wmp.Ctlcontrols.play()
        play.Text = "Pausa"
        estado = 1
        Timer1.Enabled = True

    End Sub

    ''' <summary>
    ''' Each press on the player adds one row: time rounded to 4 decimals, and coordinates shifted
    ''' by the player's location into its parent's frame. Adding the row raises RowsAdded, which
    ''' updates the count.
    ''' </summary>
    Private Sub wmp_MouseDownEvent(sender As Object, e As AxWMPLib._WMPOCXEvents_MouseDownEvent) Handles wmp.MouseDownEvent
        Dim dgvrNuevaFila As New DataGridViewRow
        dgvrNuevaFila.CreateCells(DataGrid)

        With dgvrNuevaFila
            .Cells(0).Value = Math.Round(wmp.Ctlcontrols.currentPosition, 4)
            .Cells(1).Value = wmpX + e.fX
            .Cells(2).Value = wmpY + e.fY
        End With

        DataGrid.Rows.Add(dgvrNuevaFila)


        ' jump to the next image
        If nextWithClick.Checked Then
            ' paso is in milliseconds, so a paso of 40 advances 0.04 s.
            wmp.Ctlcontrols.currentPosition += Decimal.Divide(paso.Value, 1000)
        End If
    End Sub

    Private Sub play_Click(sender As System.Object, e As System.EventArgs) Handles play.Click
        If estado = 0 Then
            wmp.Ctlcontrols.play()
            play.Text = "Pausa"
            estado = 1
            Timer1.Enabled = True
        Else
            wmp.Ctlcontrols.pause()
            play.Text = "Play >>"
            estado = 0

        End If
    End Sub

    Private Sub parar_Click(sender As System.Object, e As System.EventArgs) Handles parar.Click
        wmp.Ctlcontrols.stop()
        play.Text = "Play >>"
        estado = 0
    End Sub

    Private Sub TrackBar1_Scroll(sender As Object, e As System.EventArgs) Handles TrackBar1.Scroll
        ' The track bar works in whole seconds because its Maximum is the media duration.
        wmp.Ctlcontrols.currentPosition = TrackBar1.Value
    End Sub

    Private Sub wmp_PlayStateChange(sender As Object, e As AxWMPLib._WMPOCXEvents_PlayStateChangeEvent) Handles wmp.PlayStateChange
        TrackBar1.Minimum = 0
        ' The duration is converted to an integer, so a 12.6 s clip gives a Maximum of 13.
        TrackBar1.Maximum = wmp.currentMedia.duration
    End Sub

    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick
        ' The position is rounded to a whole second for the track bar, for example 7.4 becomes 7.
        TrackBar1.Value = wmp.Ctlcontrols.currentPosition
        tiempo.Text = wmp.Ctlcontrols.currentPositionString
    End Sub

    Private Sub siguiente_Click(sender As System.Object, e As System.EventArgs) Handles siguiente.Click
        wmp.Ctlcontrols.currentPosition += Decimal.Divide(paso.Value, 1000)
    End Sub

    Private Sub anterior_Click(sender As System.Object, e As System.EventArgs) Handles anterior.Click
        wmp.Ctlcontrols.currentPosition -= Decimal.Divide(paso.Value, 1000)
    End Sub

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        DataGrid.Rows.Remove(DataGrid.CurrentRow)
        info.Text = "Total de filas: " & DataGrid.RowCount
        If DataGrid.RowCount > 0 Then borrarfila.Enabled = True Else borrarfila.Enabled = False
    End Sub

    Private Sub DataGrid_RowsAdded(sender As Object, e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles DataGrid.RowsAdded
        ' This only enables the button; disabling it is left to the delete handlers.
        If DataGrid.RowCount > 0 Then borrarfila.Enabled = True
        info.Text = "Total de filas: " & DataGrid.RowCount
    End Sub

    Private Sub wmp_SizeChanged(sender As System.Object, e As System.EventArgs) Handles wmp.SizeChanged
        wmpW = wmp.Width
        wmpH = wmp.Height
    End Sub

    Private Sub wmp_MouseMoveEvent(sender As System.Object, e As AxWMPLib._WMPOCXEvents_MouseMoveEvent) Handles wmp.MouseMoveEvent
        ' The status bar shows coordinates relative to the player, without the location offset
        ' that is added to stored rows.
        Principal.ToolStripStatusLabel.Text = "Posición: X= " & e.fX & " - Y= " & e.fY
        If wmpX + e.fX < wmpW And wmpY + e.fY < wmpH Then Cursor.Current = Cursors.Cross
    End Sub


    Private Sub Button4_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' usando is set before the modal dialog opens, so the export form can tell which window
        ' supplied the data.
        exportar_datos.usando = "video"
        exportar_datos.ShowDialog()
    End Sub

    Private Sub Button2_Click_1(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Removes the selected row, and the button disables itself once the grid is empty.
    ''' </summary>
    Private Sub borrarfila_Click(sender As System.Object, e As System.EventArgs) Handles borrarfila.Click
        DataGrid.Rows.Remove(DataGrid.CurrentRow)
        info.Text = "Total de filas: " & DataGrid.RowCount
        If DataGrid.RowCount > 0 Then borrarfila.Enabled = True Else borrarfila.Enabled = False
    End Sub


End Class
