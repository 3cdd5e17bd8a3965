Imports QTOLibrary
Imports QTOControlLib
Imports System.Data.Common
Imports System.io
Imports System.Drawing.Drawing2D

Public Class Video2

    'Declaro variables y las API
    Declare Auto Function GetDC Lib "user32.dll" (ByVal hwnd As IntPtr) As IntPtr
    Declare Auto Function ReleaseDC Lib "user32.dll" (ByVal hwnd As IntPtr, ByVal hdc As IntPtr) As Integer

    ''' <summary>
    ''' Frammerate, TotalFrame and stepReal start at 1 so that the divisions in the handlers have a
    ''' non-zero divisor before a movie has loaded.
    ''' </summary>
    Private estado As Integer = 0, nuevo_video As Integer = 0, duration As Integer = 0, Frammerate As Integer = 1, TotalFrame As Integer = 1
    Private stepReal As Single = 1
    Private corteDecimal As Integer = 4
    Private formatseg As String = ""
    Private altura As Integer = 0, ancho As Integer = 0
    Public pelicula As String = ""
    Public dirinicial2 As String = ""
    Public duracionVideo As String
    Dim k As Integer = 0, tablaPixeles As New DataTable
    Dim itemdr As DataRow, myPen As New Pen(System.Drawing.Color.Red, 4)
    ''' <summary>
    ''' Half the point size, so each drawn circle is centred on the logged pixel. 4 / 2 = 2.
    ''' </summary>
    Dim tamanio_pto As Integer = 4, tamanio_ptoHalf As Integer = tamanio_pto / 2, Xc, Yc As Integer
    Dim imageT As Bitmap, gr As Graphics
    Dim numLayers As Integer
    Private m_bmpFrame As New Bitmap(300, 300)


    Private Sub Video2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Valores iniciales 
        'Carga de Datos

        'Configuracion de datatable
        tablaPixeles.Columns.Add("X") : tablaPixeles.Columns.Add("Y")
        'Configuracion de datagrid

        DataGrid.Columns.Add("Tiempo (s)", "Tiempo (s)")
        ' Columns 0, 1 and 2 hold time, X and Y. The click handler and graph_update address cells
        ' by these indices.
        DataGrid.Columns.Add("X (pix)", "X (pix)")
        DataGrid.Columns.Add("Y(pix)", "Y (pix)")
        DataGrid.Columns(0).Width = 80
        DataGrid.Columns(1).Width = 50
        DataGrid.Columns(2).Width = 50
        DataGrid.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGrid.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGrid.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGrid.Columns(0).Resizable = DataGridViewTriState.False
        DataGrid.Columns(1).Resizable = DataGridViewTriState.False
        DataGrid.Columns(2).Resizable = DataGridViewTriState.False
        ' Sorting is disabled so the grid keeps click order; graph_update sorts its own copies by
        ' time.
        DataGrid.Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
        DataGrid.Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
        DataGrid.Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
        DataGrid.RowHeadersVisible = False
        borrarfila.Enabled = False 'deshabilito el boton borrarfila, porque las columnas están vacias

        Me.info.Text = "Total de filas: " & DataGrid.RowCount


        'Controles de video
        qt2.MovieControllerVisible = False 'Ocultamos el controlador de quicktime
        framme.Text = "-------------------"  'muestro el frame
        Dim listX, listXY, listY As ZedGraph.RollingPointPairList
        Dim curveX, curveXY, curveY As ZedGraph.LineItem
        Dim paneX, paneXY, paneY As ZedGraph.GraphPane
        pb.Location = New Point(qt2.Location.X + 1, qt2.Location.Y + 1)
        pb.Visible = False


        'tamaño dinámico
        Me.Width = Principal.Width - 5
        Me.Height = Principal.Height - 110

        'configuracion del grafico de tiempo vs posición
        paneX = zgX.GraphPane
        ' The capacity of 6000 points applies only until the first graph_update replaces these
        ' curves.
        listX = New ZedGraph.RollingPointPairList(6000)
        paneX.CurveList.Clear()
        paneX.Title.Text = "Coordenada X"
        paneX.XAxis.Title.Text = "Tiempo (s)"
        paneX.YAxis.Title.Text = "X (pix)"
        curveX = paneX.AddCurve("Datos X", listX, Color.Blue, ZedGraph.SymbolType.Circle)
        curveX.Line.Fill = New ZedGraph.Fill(Color.White, Color.Red, 45.0F)
        curveX.Symbol.Fill = New ZedGraph.Fill(Color.White)
        curveX.Line.IsSmooth = True
        paneX.Chart.Fill = New ZedGraph.Fill(Color.White, Color.LightGoldenrodYellow, 45.0F)
        paneX.Fill = New ZedGraph.Fill(Color.White, Color.FromArgb(220, 220, 255), 45.0F)
        zgX.AxisChange()

        paneY = zgY.GraphPane
        listY = New ZedGraph.RollingPointPairList(6000)
        paneY.CurveList.Clear()
        paneY.Title.Text = "Coordenada Y"
        paneY.XAxis.Title.Text = "Tiempo (s)"
        paneY.YAxis.Title.Text = "Y (pix)"
        curveY = paneY.AddCurve("Datos Y", listY, Color.Blue, ZedGraph.SymbolType.Circle)
        curveY.Line.Fill = New ZedGraph.Fill(Color.White, Color.Green, 45.0F)
        curveY.Symbol.Fill = New ZedGraph.Fill(Color.White)
        curveY.Line.IsSmooth = True
        paneY.Chart.Fill = New ZedGraph.Fill(Color.White, Color.LightGoldenrodYellow, 45.0F)
        paneY.Fill = New ZedGraph.Fill(Color.White, Color.FromArgb(220, 220, 255), 45.0F)
        zgY.AxisChange()

        paneX.XAxis.Scale.FontSpec.Size = 16
        paneX.XAxis.Title.FontSpec.Size = 16
        paneX.YAxis.Scale.FontSpec.Size = 16
        paneX.YAxis.Title.FontSpec.Size = 16
        paneX.Title.FontSpec.Size = 18
        paneY.XAxis.Scale.FontSpec.Size = 16
        paneY.XAxis.Title.FontSpec.Size = 16
        paneY.YAxis.Scale.FontSpec.Size = 16
        paneY.YAxis.Title.FontSpec.Size = 16
        paneY.Title.FontSpec.Size = 18

        'grafico de la trayectoria X-Y
        paneXY = zgXY.GraphPane
        listXY = New ZedGraph.RollingPointPairList(6000)
        paneXY.CurveList.Clear()
        paneXY.Title.Text = "X-Y (Trayectoria)"
        paneXY.XAxis.Title.Text = "X (pix)"
        paneXY.YAxis.Title.Text = "Y (pix)"
        curveXY = paneXY.AddCurve("Datos XY", listY, Color.Blue, ZedGraph.SymbolType.Circle)
        curveXY.Line.Fill = New ZedGraph.Fill(Color.White, Color.Green, 45.0F)
        curveXY.Symbol.Fill = New ZedGraph.Fill(Color.White)
        curveXY.Line.IsVisible = False
        curveXY.Line.IsSmooth = True
        paneXY.Chart.Fill = New ZedGraph.Fill(Color.White, Color.LightGoldenrodYellow, 45.0F)
        paneXY.Fill = New ZedGraph.Fill(Color.White, Color.FromArgb(220, 220, 255), 45.0F)
        zgXY.AxisChange()

        paneXY.XAxis.Scale.FontSpec.Size = 16
        paneXY.XAxis.Title.FontSpec.Size = 16
        paneXY.YAxis.Scale.FontSpec.Size = 16
        paneXY.YAxis.Title.FontSpec.Size = 16
        paneXY.Title.FontSpec.Size = 18
        paneXY.XAxis.Scale.FontSpec.Size = 16
        paneXY.XAxis.Title.FontSpec.Size = 16
        paneXY.YAxis.Scale.FontSpec.Size = 16
        paneXY.YAxis.Title.FontSpec.Size = 16
        paneXY.Title.FontSpec.Size = 18

    End Sub

    Private Sub qt_MouseMoveEvent(ByVal sender As Object, ByVal e As AxQTOControlLib._IQTControlEvents_MouseMoveEvent) Handles qt2.MouseMoveEvent
        'muestro la ubicación del puntero del mouse en la video
        'llevo el valor a la barra de estado de la ventana principal    
        Principal.ToolStripStatusLabel.Text = "Posición: X= " & e.x & " - Y= " & qt2.Height - e.y
        Cursor.Current = Cursors.Cross
    End Sub

    Private Sub play_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles play.Click
        ' estado 0 means paused and 1 means playing. Timer1 runs only while playing.
        If estado = 0 Then 'en reproduccion
            qt2.Movie.Play()
            play.Text = "Pausa"
            estado = 1
            Timer1.Enabled = True

        Else 'en pausa
            qt2.Movie.Pause()
            play.Text = "Play >>"
            estado = 0
            Timer1.Enabled = False

        End If
    End Sub

    Private Sub parar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles parar.Click
        qt2.Movie.Stop()
        play.Text = "Play >>"
        estado = 0
        Timer1.Enabled = False

    End Sub

    Private Sub qt_MouseUpEvent(ByVal sender As Object, ByVal e As AxQTOControlLib._IQTControlEvents_MouseUpEvent) Handles qt2.MouseUpEvent
        'Primero si estaba el video en pausa, lo vuelvo a poner en funcionamiento
        'Agrego un nuevo punto en la tabla para obtener las coord x e y
        '. Luego se debe cargar el XYtable                

        Dim item As New DataGridViewRow
        item.CreateCells(DataGrid) 'para poder agregar datos al DataGrid

        ' When the state is playing, playback is resumed before the point is logged.
        If estado = 1 Then qt2.Movie.Play()

        'En el datagrid hay 3 coumnas: tiempo, x, y
        With item
            ' The time is read before the step below, so each point is stamped with the frame that
            ' was clicked, not the next one. Seconds = Movie.Time / (Frammerate * stepReal). With
            ' a typed rate of 1000 and stepReal 20, Time 1200 gives 0.06 s, which is frame 60 at
            ' 1000 fps.
            .Cells(0).Value = Math.Round(qt2.Movie.Time / (Frammerate * stepReal), corteDecimal) 'muestro el tiempo
            .Cells(1).Value = e.x
            ' Y is measured up from the bottom edge of the control so the plots use a bottom-left
            ' origin. For example, a click at e.y = 94 in a 494-pixel-high control is stored as
            ' 400.
            .Cells(2).Value = qt2.Height - e.y
        End With


        ' Adding the row raises RowsAdded, which updates the count label and enables borrarfila.
        DataGrid.Rows.Add(item)

        If nextWithClick.Checked = True Then
            'Avanzo en el video
            qt2.Movie.Step(Convert.ToSingle(paso.Value)) 'avanzo un frame
            ' The frame number is Time / stepReal rounded. For example, 1200 / 20 gives frame 60.
            framme.Text = "Frame: " & Math.Round(qt2.Movie.Time / stepReal) & " de " & TotalFrame 'muestro el frame
            tiempo.Text = TiempoReal(qt2.Movie.Time / (Frammerate * stepReal)) 'muestro el tiempo
            ' The trackbar range is 0 to Duration in movie time units, which is set on load, so
            ' Movie.Time can be written to it directly.
            TrackBar1.Value = qt2.Movie.Time 'seteo el valor del telón en el nuevo frame
        End If

        ' tablaPixeles keeps only X and Y, in click order. It is read by drawPoints.
        itemdr = tablaPixeles.NewRow
        itemdr(0) = e.x
        itemdr(1) = qt2.Height - e.y
        tablaPixeles.Rows.Add(itemdr)

        ' This must run after the grid row is added, because the plots are rebuilt from the grid.
        graph_update()


    End Sub

    Private Sub siguiente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles siguiente.Click
        qt2.Movie.Step(Convert.ToSingle(paso.Value)) 'avanzo un frame
        framme.Text = "Frame: " & Math.Round(qt2.Movie.Time / stepReal) & " de " & TotalFrame 'muestro el frame        
        tiempo.Text = TiempoReal(qt2.Movie.Time / (Frammerate * stepReal)) 'muestro el tiempo     
        TrackBar1.Value = qt2.Movie.Time 'seteo el valor del telón en el nuevo frame        
    End Sub

    Private Sub anterior_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles anterior.Click
        qt2.Movie.Step(-Convert.ToSingle(paso.Value)) 'retrocedo un frame
        framme.Text = "Frame: " & Math.Round(qt2.Movie.Time / stepReal) & " de " & TotalFrame 'muestro el frame        
        tiempo.Text = TiempoReal(qt2.Movie.Time / (Frammerate * stepReal)) 'muestro el tiempo
        TrackBar1.Value = qt2.Movie.Time 'seteo el valor del telón en el nuevo frame
    End Sub

    Private Sub DataGrid_RowsAdded(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles DataGrid.RowsAdded
        If DataGrid.RowCount > 0 Then
            borrarfila.Enabled = True 'habilito el boton borrarfila, porque ya hay una fila
        End If
        info.Text = "Total de filas: " & DataGrid.RowCount
    End Sub

    Private Sub Button4_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        'Muestra el dialog para exportar datos        
        exportar_datos.usando = "video2"
        exportar_datos.ShowDialog()
    End Sub

    ''' <summary>
    ''' The designer interval is 1 ms, so this fires as often as the Windows Forms message loop
    ''' allows while playing.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        'para un timer con temporizado en 1 muestro el tiempo y el frame actual
        'depende del framerate el intervalo de tiempo
        tiempo.Text = TiempoReal(qt2.Movie.Time / (Frammerate * stepReal)) 'muestro el tiempo           
        framme.Text = "Frame: " & Math.Round(qt2.Movie.Time / stepReal) & " de " & TotalFrame
        TrackBar1.Value = qt2.Movie.Time

    End Sub

    Private Sub TrackBar1_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar1.Scroll
        'Durante el scroll, va actualizando el tiempo, frame y la posicion del video          
        qt2.Movie.Time = TrackBar1.Value
        framme.Text = "Frame: " & Math.Round(qt2.Movie.Time / stepReal) & " de " & TotalFrame
        tiempo.Text = TiempoReal(qt2.Movie.Time / (Frammerate * stepReal)) 'muestro el tiempo
    End Sub

    ''' <summary>
    ''' A StatusUpdate that reports a finished load clears the logged rows and rewinds to time 0, so
    ''' reloading discards the table. Other statuses change nothing.
    ''' </summary>
    Private Sub qt_StatusUpdate(ByVal sender As Object, ByVal e As AxQTOControlLib._IQTControlEvents_StatusUpdateEvent) Handles qt2.StatusUpdate
        If e.statusCode <> QTStatusCodesEnum.qtStatusMovieLoadStateComplete Then Exit Sub
        '--- Después de cargar el video (evento StatusUpate), empiezo a configurar los valores
        TrackBar1.Minimum = 0 'minimo del trackbar
        TrackBar1.Maximum = qt2.Movie.Duration 'maximo es a duracion de la pelicula    
        ' Frammerate is an Integer, so a fractional StaticFrameRate is rounded on assignment. All
        ' later seconds values divide by Frammerate * stepReal; with 30 and 20 that is 600, which
        ' matches the time scale exactly.
        Frammerate = qt2.Movie.StaticFrameRate 'FPS
        duration = qt2.Movie.Duration 'duracion
        ' Number of movie time units per frame, taken from the file's own time scale and frame
        ' rate. For example, with TimeScale 600 and StaticFrameRate 30, stepReal is 20, so
        ' Movie.Time 1200 is frame 60. A fractional rate is rounded first, so 29.97 gives 600 / 30
        ' = 20.
        stepReal = qt2.Movie.TimeScale / Math.Round(qt2.Movie.StaticFrameRate, 0) 'tomo el step real basado en el FPS del video
        ' For example, a duration of 6000 units with stepReal 20 gives 300 frames. This stays tied
        ' to the file even after FPSbtn changes Frammerate.
        TotalFrame = Math.Round(duration / stepReal) 'calculo el total de frames
        altura = qt2.Movie.Height : ancho = qt2.Movie.Width 'guardo la altura y ancho
        numLayers = qt2.Movie.Tracks.Count


        framme.Text = "Frame: " & Math.Round(qt2.Movie.Time / stepReal) & " de " & TotalFrame  'muestro el frame
        qt2.Movie.Time = 0    'seteo el tiempo en cero

        'En el primer frame, muesto el frame y tiempo
        framme.Text = "Frame: " & Math.Round(qt2.Movie.Time / stepReal) & " de " & TotalFrame


        ' Borrar Todo empties the grid, the row count, the delete button and the plots.
        borrar_todo_Click(sender, EventArgs.Empty)
        tablaPixeles.Rows.Clear()

        TrackBar1.Value = 0 'seteo el trackbar en cero

        tiempo.Text = TiempoReal(0) 'muestro el tiempo

        'Desde aca: Determino la configuración de video de alta velocidad o común

        'Caso que sea de alta velocidad
        If Frammerate > 50 Then 'es alta velocidad
            duracionVideo = TiempoReal(duration / (Frammerate * stepReal)).ToString

            'muestro el frame rate (FPS)
            '--- para dintitos sistemas el frame rate puede diferir, por eso leo el static frame rate   
            videoInfo.Text = "Video de alta velocidad" & vbNewLine & "FPS = " & Frammerate & vbNewLine & "Duracion = " & duracionVideo & vbNewLine & "StaticFPS = " & Math.Round(qt2.Movie.StaticFrameRate, 0) & vbNewLine & qt2.Movie.Width & "x" & qt2.Movie.Height

            '--- Seteo el corte de decimal, para Alta Velocidad
            corteDecimal = 7
            formatseg = "##00.0000000"


        Else ' video comun (corresponde a menos de 30 fps: PAL: 25fps, NTSC: 30fps)
            duracionVideo = TiempoReal(duration / (Frammerate * stepReal)).ToString
            ' The step is reset to one frame only for common video. High-speed video keeps
            ' whatever step the user chose.
            paso.Value = 1 'seteo el paso en uno            
            'muestro el frame rate (FPS)
            '--- para dintitos sistemas el frame rate puede diferir, por eso leo el static frame rate            
            videoInfo.Text = "Video comun" & vbNewLine & "FPS = " & Frammerate & vbNewLine & "Duracion = " & duracionVideo & vbNewLine & "StaticFPS = " & Math.Round(qt2.Movie.StaticFrameRate, 0) & vbNewLine & qt2.Movie.Width & "x" & qt2.Movie.Height

            '--- Seteo el corte de decimal, para video comun
            corteDecimal = 4
            formatseg = "##00.0000"
        End If

        'seteo el rango del eje X,Y
        zgXY.GraphPane.XAxis.Scale.Min = 0
        ' The trajectory axes span the frame in pixels, so the path is drawn over the whole frame
        ' rather than fitted to the points.
        zgXY.GraphPane.XAxis.Scale.Max = qt2.Movie.Width
        zgXY.GraphPane.YAxis.Scale.Min = 0
        zgXY.GraphPane.YAxis.Scale.Max = qt2.Movie.Height

        zgXY.AxisChange()
        zgXY.Invalidate()

    End Sub

    Private Function TiempoReal(ByVal ts As Single) As String
        Dim segundos As Single, minutos As Single, horas As Single
        ' The seconds are taken from the full minute count before minutes are reduced modulo 60,
        ' so these steps must stay in this order. For example, 3725.5 s gives minutos 62, horas 1,
        ' segundos 5.5 and then minutos 2, which prints as 01:02:05.5000.
        minutos = Math.Truncate(ts / 60)
        horas = Math.Truncate(minutos / 60)
        segundos = Math.Round(ts - minutos * 60, corteDecimal)
        minutos = Math.Truncate(minutos - horas * 60)
        Return Format(horas, "##00") & ":" & Format(minutos, "##00") & ":" & Format(segundos, formatseg)
    End Function

    Private Sub borrarfila_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles borrarfila.Click
        'borra la fila seleccionada del datagrid
        If DataGrid.CurrentRow IsNot Nothing Then 'si no está vacia la fila actual, procedo

            ' RowsAdded does not fire on removal, so the count, the plots and the button state are
            ' refreshed here.
            DataGrid.Rows.Remove(DataGrid.CurrentRow) 'borro el row
            info.Text = "Total de filas: " & DataGrid.RowCount
            graph_update()
            If DataGrid.RowCount > 0 Then borrarfila.Enabled = True 'si quedan filas, dejo el boton borrar
            If DataGrid.RowCount <= 0 Then borrarfila.Enabled = False

        End If
    End Sub


    Private Sub rotate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' This will create a short movie of random ball frames
        Dim i As Integer
        Dim numberOfFramesNeeded As Integer = 5
        qt3.CreateNewMovie()
        Dim g As Graphics

        g = Graphics.FromImage(m_bmpFrame)
        g.FillRectangle(New SolidBrush(System.Drawing.Color.White), New Rectangle(0, 0, 320, 240))
        g.Dispose()


        ' The loop bounds are inclusive, so it pastes numberOfFramesNeeded + 1 frames.
        For i = 0 To numberOfFramesNeeded
            ' could do something different with each frame of the movie
            ' but all we need to do for this example is add...
            AddNewMovieFrame(qt3.Movie)
        Next

        ' add effect, select all
        qt3.Movie.SetSelection(0, 0)
        qt3.Movie.Time = 0

    End Sub
    Private Sub AddNewMovieFrame(ByVal mov As QTMovie)
        ' draw a random ball...
        DrawRandomBallFrame(m_bmpFrame)

        ' copy to clipboard

        Dim dataOb As New DataObject : dataOb.SetData(DataFormats.Bitmap, m_bmpFrame)
        ' Paste reads from the system clipboard, so whatever the user had copied is replaced.
        Clipboard.SetDataObject(dataOb)

        ' then paste the frame data into the quicktime movie
        mov.Paste()

    End Sub

    Private Sub DrawRandomBallFrame(ByVal bmp As System.Drawing.Bitmap)
        ' draws a random ball in a bitmap
        Dim g As Graphics
        g = Graphics.FromImage(bmp)
        g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        Dim brush As SolidBrush   'set up a random brush...
        brush = New SolidBrush(System.Drawing.Color.FromArgb(255 * Rnd(), 255 * Rnd(), 255 * Rnd()))
        Dim ballSize As Integer
        ballSize = 100 * Rnd()
        'draw the elipse...
        g.FillEllipse(brush, bmp.Width * Rnd(), bmp.Height * Rnd(), ballSize, ballSize)
        g.Dispose()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' set up a bitmap with something random on it
        Dim g As Graphics
        g = Graphics.FromImage(m_bmpFrame)
        g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        Dim brush As SolidBrush   'set up a random brush...
        brush = New SolidBrush(System.Drawing.Color.FromArgb(255 * Rnd(), 255 * Rnd(), 255 * Rnd()))
        g.FillEllipse(brush, 20, 20, 200, 200)
        g.Dispose() : brush.Dispose()
        ' copy to the clipboard and paste to the movie
        Dim dataOb As New DataObject : dataOb.SetData(DataFormats.Bitmap, m_bmpFrame)
        Clipboard.SetDataObject(dataOb)
        ' paste down into our main QTMovie
        qt2.Movie.Paste()
        qt2.Movie.CopyFrame()
    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        ' This will display a "standard" quicktime... QTExportExportSDialog (third parameter)
        ' When executed you should see the FPS on "30" as per loading the quicktime from
        ' code rather than assigning it a movie.

        ' Actually this FPS entry IS the one from the quicktime - we can use it it here
        ' as we loaded the quicktime via ".FileName" (we on;ly get the extra data when we're
        ' already an open quicktime with info available).


        With qt2.QuickTime

            ' the following adds an exporter to the QuickTime object, *NOT* the movie
            ' (we're referring to the Quicktime *object* NOT th ")
            ' typically you would get your own reference *FIRST* as also we'll need it below
            .Exporters.Add()

            Dim q As QTExporter
            q = .Exporters(1)
            With q
                ' .SetDataSource can also take a QTMovie or QTTrack object as its parameter
                ' Likewise for IQTObject's "destFileName" later.
                .SetDataSource(qt2.Movie)
                .DestinationFileName = "C:\test\test.jpg"
                .ShowExportDialog()
                .BeginExport()
            End With
        End With

    End Sub

    Private Sub AltaVelocidad_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AltaVelocidad.CheckedChanged
        'Esta function lo unico que hace es habilitar o no la entrada de datos para el corrector de framerate
        FPSlabel.Enabled = AltaVelocidad.Checked
        FPSbtn.Enabled = AltaVelocidad.Checked
        FPStxt.Enabled = AltaVelocidad.Checked
        ' CheckedChanged fires on both radio transitions. Values are restored only when returning
        ' to common video; choosing high speed changes nothing until FPSbtn is pressed.
        If comun.Checked = True Then

            Frammerate = qt2.Movie.StaticFrameRate 'leo del video el staticFPS 29,...
            FPStxt.Text = ""
            duracionVideo = TiempoReal(duration / (Frammerate * stepReal)).ToString
            'nuevamente: la duracion, en pantalla, se hace con FPS. El otro que aparece con decimales
            'es el definitivo, y donde se basa en FPS real (staticFrameRate).

            videoInfo.Text = "Video comun" & vbNewLine & "FPS = " & Frammerate & vbNewLine & "Duracion = " & duracionVideo & vbNewLine & "StaticFPS = " & qt2.Movie.StaticFrameRate
            'si es video comun, suelo tener mas de 1 decimal
            '--- Seteo el corte de decimal, para video comun
            corteDecimal = 4
            formatseg = "##00.0000"

        End If

    End Sub

    Private Sub FPSbtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FPSbtn.Click
        'Esta function ejecuta lo que se ingrese en el txtFPS
        'Es necesario que sea dado un valor válido (dentro de la precision de la camara). Verificar en la markeadora
        'el video lo muestra con esos FPS, pero puede no ser exactamente el que nosotros le seteamos.
        'Solo para video de alta velocidad: Modifico el Frammerate del video
        If Not IsNumeric(FPStxt.Text) Then Exit Sub
        Frammerate = FPStxt.Text

        duracionVideo = TiempoReal(duration / (Frammerate * stepReal)).ToString

        videoInfo.Text = "Video de alta velocidad" & vbNewLine & "FPS = " & Frammerate & vbNewLine & "Duracion = " & duracionVideo & vbNewLine & "StaticFPS = " & qt2.Movie.StaticFrameRate & vbNewLine & qt2.Movie.Width & "x" & qt2.Movie.Height

        '--- Seteo el corte de decimal, para video alta velocidad
        corteDecimal = 7
        formatseg = "##00.0000000"
    End Sub

    Private Sub zoom_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles zoom.SelectedIndexChanged

        ' Scaling is always from the size captured at load, so repeated zoom choices do not
        ' compound. For example, 640 wide at 150% gives 960. The item text has its percent sign
        ' stripped and is converted implicitly.
        qt2.Movie.Width = (ancho * zoom.SelectedItem.Replace("%", "")) / 100
        qt2.Movie.Height = (altura * zoom.SelectedItem.Replace("%", "")) / 100
    End Sub

    Private Sub saveFrame_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        'Guardar el frame elegido
        GuardarImagen.InitialDirectory = dirinicial2
        GuardarImagen.Filter = "Imagen JPEG (*.jpg)|*.jpg"
        GuardarImagen.Title = "Guardar imagen"
        GuardarImagen.AddExtension = True

        'Saco el nombre de la imagen aca... en exportar.. no pq salta boradaso.
        If GuardarImagen.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub

        'Primero hay que convertir el QT object a BTmp. Lo hago y lo guardo en el clipboard.
        qt2.Movie.CopyFrame()

        'Ahora, del clipboard, cargo el valor a Bmtp, y lo guardo
        If Clipboard.GetDataObject() Is Nothing Then Exit Sub
        ' CopyFrame leaves the current frame on the system clipboard, replacing its previous
        ' contents. The dialog runs first so that Cancel leaves the clipboard untouched.
        Dim data As IDataObject = Clipboard.GetDataObject()
        If data.GetDataPresent(DataFormats.Bitmap) Then
            Dim bit As Image = data.GetData(DataFormats.Bitmap, True)
            bit.Save(GuardarImagen.FileName, Imaging.ImageFormat.Jpeg)
        End If


    End Sub

    Private Sub saveAllFrames_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        With qt2.QuickTime
            ' the following adds an exporter to the QuickTime object, *NOT* the movie
            ' (we're referring to the Quicktime *object* NOT th ")
            ' typically you would get your own reference *FIRST* as also we'll need it below

            .Exporters.Add()
            Dim q As QTExporter : q = .Exporters(1)

            With q
                ' .SetDataSource can also take a QTMovie or QTTrack object as its parameter
                .SetDataSource(qt2.Movie)
                .ShowExportDialog()
                .TypeName = "Image Sequence"
                .TypeName = "Secuencia de imagenes"

                .BeginExport()
            End With
        End With

    End Sub

    Private Sub borrar_todo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles borrar_todo.Click
        DataGrid.Rows.Clear()
        info.Text = "Total de filas: " & DataGrid.RowCount
        borrarfila.Enabled = False

        'Borro los datos de los gráficos de tiempo
        zgX.GraphPane.CurveList.Clear()
        zgY.GraphPane.CurveList.Clear()
        zgXY.GraphPane.CurveList.Clear()

    End Sub

    Private Sub Video2_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
    End Sub

    Private Sub drawPoints()
        gr.Clear(Color.Transparent)
        For k As Integer = 0 To tablaPixeles.Rows.Count - 1
            gr.DrawEllipse(myPen, CInt(tablaPixeles.Rows(k)(0).ToString) - tamanio_ptoHalf + Xc, CInt(tablaPixeles.Rows(k)(1).ToString) - tamanio_ptoHalf + Yc, tamanio_pto, tamanio_pto)
        Next
        imageT.Save("C:\testpp.png", System.Drawing.Imaging.ImageFormat.Png)
        qt3.FileName = "C:\testpp.png"
        qt3.Movie.Copy()
        With qt2.Movie
            ' numLayers is the track count captured at load. When an overlay track already exists,
            ' the last track is removed before adding a new one, so at most one overlay sits over
            ' the video.
            .SelectAll()

            ' num-layers
            If numLayers = .Tracks.Count Then
                ' copy to main movie over the top
                ' this will add another layer *overlapped on the first*
                .AddScaled()

            Else
                ' *U*se existing area:
                .Tracks.Remove(.Tracks.Count)
                .AddScaled()
            End If

            ' The newly added overlay is the last track. Its transfer mode lets the transparent
            ' parts of the drawn image show the video underneath.
            Dim qtTransTrack As QTTrack = .Tracks(.Tracks.Count)
            If Not qtTransTrack Is Nothing Then
                qtTransTrack.TransferMode = QTTransferModesEnum.qtTransferModePreWhiteAlpha
                qtTransTrack.HighQualityMode = True
            End If

        End With


    End Sub

    Private Sub TrackBar1_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar1.MouseLeave

    End Sub

    Private Sub GetPos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim mouse As Point : mouse = System.Windows.Forms.Control.MousePosition
        Me.videoInfo.Text = "Principal = " & Principal.Location.X & " - " & Principal.Location.Y & vbNewLine & "Form = " & Me.Location.X & " - " & Me.Location.Y & vbNewLine & "Qt2 = " & qt2.Location.X & " - " & qt2.Location.Y & "Mouse = " & mouse.X & " - " & mouse.Y
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        With qt2.Movie

            ' *U*se existing area:
            If .Tracks.Count > numLayers Then .Tracks.Remove(.Tracks.Count)

        End With


    End Sub

    Private Sub graph_update()
        Dim lxy : lxy = New ZedGraph.PointPairList
        Dim lxy2, lxy3 : lxy2 = New ZedGraph.PointPairList : lxy3 = New ZedGraph.PointPairList
        ' This builds X(t) and Y(t) from the grid, which is the only source for the plots. Both
        ' lists are sorted by time, and the path then pairs their i-th entries, so the trajectory
        ' follows time order even when grid rows do not.
        For i = 1 To DataGrid.Rows.Count
            lxy.Add(DataGrid.Rows(i - 1).Cells(0).Value, DataGrid.Rows(i - 1).Cells(1).Value)
            lxy2.Add(DataGrid.Rows(i - 1).Cells(0).Value, DataGrid.Rows(i - 1).Cells(2).Value)
        Next
        lxy.Sort() : lxy2.Sort()
        For i = 0 To DataGrid.Rows.Count - 1
            lxy3.Add(lxy.Item(i).Y, lxy2.Item(i).Y)
        Next

        ' Curves are replaced on every update rather than appended to. The RollingPointPairList
        ' curves made in Load are dropped on the first call.
        zgX.GraphPane.CurveList.Clear()
        zgY.GraphPane.CurveList.Clear()
        zgXY.GraphPane.CurveList.Clear()

        Dim myCurve = zgX.GraphPane.AddCurve("Datos X", lxy, Color.Blue, ZedGraph.SymbolType.Circle)
        myCurve.Line.Fill = New ZedGraph.Fill(Color.White, Color.Red, 45.0F)
        myCurve.Symbol.Fill = New ZedGraph.Fill(Color.White)
        myCurve.Line.IsSmooth = True

        '-------------------------------------------------------------------------------
        Dim myCurve2 = zgY.GraphPane.AddCurve("Datos Y", lxy2, Color.Blue, ZedGraph.SymbolType.Circle)
        myCurve2.Line.Fill = New ZedGraph.Fill(Color.White, Color.Green, 45.0F)
        myCurve2.Symbol.Fill = New ZedGraph.Fill(Color.White)
        myCurve2.Line.IsSmooth = True

        zgX.AxisChange()
        zgX.Invalidate()
        zgY.AxisChange()
        zgY.Invalidate()

        '-------------------------------------------------------------------------------
        Dim myCurve3 = zgXY.GraphPane.AddCurve("Datos X-Y", lxy3, Color.Blue, ZedGraph.SymbolType.Circle)
        myCurve3.Symbol.Fill = New ZedGraph.Fill(Color.White)
        myCurve2.Line.IsSmooth = True

        'seteo el rango del eje X,Y
        zgXY.GraphPane.XAxis.Scale.Min = 0
        zgXY.GraphPane.XAxis.Scale.Max = qt2.Movie.Width
        zgXY.GraphPane.YAxis.Scale.Min = 0
        zgXY.GraphPane.YAxis.Scale.Max = qt2.Movie.Height

        zgXY.AxisChange()
        zgXY.Invalidate()
    End Sub

    Private Sub CreateGraph(ByVal zgc As ZedGraph.ZedGraphControl)

        ' get a reference to the GraphPane
        Dim myPane As ZedGraph.GraphPane : myPane = zgc.GraphPane : myPane.CurveList.Clear()

        ' Set the Titles
        myPane.Title.Text = "Coordenada X"
        myPane.XAxis.Title.Text = "Tiempo (s)"
        myPane.YAxis.Title.Text = "X"


        ' Make up some data points based on the Sine function
        Dim x, y As Double, list As New ZedGraph.PointPairList
        For x = 0 To 36
            y = Math.Sin(x * Math.PI / 15.0)
            list.Add(x, y)
        Next

        ' Generate a blue curve with circle
        ' symbols, and "Datos X" in the legend
        Dim myCurve = myPane.AddCurve("Datos X", list, Color.Blue, ZedGraph.SymbolType.Circle)
        myCurve.Line.Fill = New ZedGraph.Fill(Color.White, Color.Red, 45.0F)
        myCurve.Symbol.Fill = New ZedGraph.Fill(Color.White)

        ' Fill the background of the chart rect and pane
        myPane.Chart.Fill = New ZedGraph.Fill(Color.White, Color.LightGoldenrodYellow, 45.0F)
        myPane.Fill = New ZedGraph.Fill(Color.White, Color.FromArgb(220, 220, 255), 45.0F)

        ' Tell ZedGraph to refigure the
        ' axes since the data have changed
        zgc.AxisChange()
    End Sub

    Private Sub SetSize()
        ' Leave a small margin around the outside of the control
        zgX.Location = New Point(10, 10)
        zgX.Size = New Size(Me.ClientRectangle.Width - 20, Me.ClientRectangle.Height - 20)

        zgY.Location = New Point(10, 10)
        zgY.Size = New Size(Me.ClientRectangle.Width - 20, Me.ClientRectangle.Height - 20)

    End Sub


    Private Sub zgX_ContextMenuBuilder(ByVal sender As ZedGraph.ZedGraphControl, ByVal menuStrip As System.Windows.Forms.ContextMenuStrip, ByVal mousePt As System.Drawing.Point, ByVal objState As ZedGraph.ZedGraphControl.ContextMenuObjectState) Handles zgX.ContextMenuBuilder, zgY.ContextMenuBuilder, zgXY.ContextMenuBuilder
        ' cicla el context menu y modifica elementos
        Dim MenuItem As ToolStripMenuItem

        ' ZedGraph tags its built-in menu items. These are matched by tag to relabel them in
        ' Spanish or hide them.
        For Each MenuItem In menuStrip.Items
            If MenuItem.Tag = "copy" Then MenuItem.Text = "Copiar"
            If MenuItem.Tag = "page_setup" Then MenuItem.Text = "Configuración de Página..."
            If MenuItem.Tag = "print" Then MenuItem.Text = "Imprimir..."
            If MenuItem.Tag = "save_as" Then MenuItem.Text = "Guardar como imagen..."

            If MenuItem.Tag = "set_default" Then MenuItem.Visible = False
            If MenuItem.Tag = "show_val" Then MenuItem.Visible = False
            If MenuItem.Tag = "undo_all" Then MenuItem.Text = "Resetear zoom"
            If MenuItem.Tag = "unzoom" Then MenuItem.Visible = False

        Next

    End Sub

End Class
