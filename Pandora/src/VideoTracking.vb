''' <summary>
''' A form that plays a movie in the qt2 control, shows its elapsed time and frame number, and finds
''' coloured blobs in a captured frame. StatusUpdate reads the duration, frame rate and time units
''' per frame, and the timer, trackbar and labels depend on those values. getFrame copies the
''' current frame into pb. A mouse drag on pb stores a rectangle in Xf, Yf, W and H. aplicarThresh
''' samples that rectangle for RGB ranges, filters, greyscales and thresholds the frame, then
''' outlines the blobs it finds on pb's image, so a frame must be captured before it runs.
''' </summary>
Public Class VideoTracking
    ''' <summary>
    ''' 0 means paused and 1 means playing; play_Click flips it along with the timer.
    ''' </summary>
    Dim estado As Integer = 0
    Dim nuevo_video As Integer = 0
    Dim duration As Integer = 0
    Dim Frammerate As Integer = 1
    Dim TotalFrame As Integer = 1
    ''' <summary>
    ''' Movie time units per frame, set in qt_StatusUpdate; with TimeScale 600 and 30 fps it is 20,
    ''' so Time 1200 is frame 60.
    ''' </summary>
    Dim stepReal As Single = 1
    Dim corteDecimal As Integer = 4
    Dim formatseg As String = ""
    Dim altura As Integer = 0
    Dim ancho As Integer = 0
    Public pelicula As String = ""
    Private mouseApretado As Boolean
    ''' <summary>
    ''' Xi/Yi hold the mouse-down point and W/H the drag size; the six colour bounds are filled by
    ''' aplicarThresh, which also uses i and j as loop counters.
    ''' </summary>
    Dim i, j, Xi, Yi, Xf, Yf, W, H, Rmin, Rmax, Gmin, Gmax, Bmin, Bmax As Integer
    Dim pen2 As New Pen(Color.Black, 1)

    Private Sub play_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles play.Click
        If estado = 0 Then
            qt2.Movie.Play()
            play.Text = "Pausa"
            estado = 1
            Timer1.Enabled = True
        Else
            qt2.Movie.Pause()
            play.Text = "Play >>"
            estado = 0
            Timer1.Enabled = False
        End If

    End Sub

    Private Sub VideoTracking_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        pen2.DashStyle = Drawing2D.DashStyle.Dash
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Dividing by Frammerate * stepReal turns movie units into seconds: 1200 / (30 * 20) = 2
        ' seconds.
        tiempo.Text = TiempoReal(qt2.Movie.Time / (Frammerate * stepReal))
        framme.Text = "Frame: " & Math.Round(qt2.Movie.Time / stepReal) & " de " & TotalFrame
        ' qt_StatusUpdate sets the trackbar's range to 0..Duration, so the movie time fits it
        ' directly.
        TrackBar1.Value = qt2.Movie.Time
    End Sub

    Private Sub TrackBar1_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar1.Scroll
        qt2.Movie.Time = TrackBar1.Value
        framme.Text = "Frame: " & Math.Round(qt2.Movie.Time / stepReal) & " de " & TotalFrame
        tiempo.Text = TiempoReal(qt2.Movie.Time / (Frammerate * stepReal))
    End Sub

    Private Sub qt_StatusUpdate(ByVal sender As System.Object, ByVal e As AxQTOControlLib._IQTControlEvents_StatusUpdateEvent) Handles qt2.StatusUpdate
        TrackBar1.Minimum = 0
        TrackBar1.Maximum = qt2.Movie.Duration
        ' The rate is rounded to a whole number, so 29.97 fps counts as 30, and stepReal below
        ' uses the same rounded rate.
        Frammerate = Math.Round(qt2.Movie.StaticFrameRate, 0)
        duration = qt2.Movie.Duration
        stepReal = qt2.Movie.TimeScale / Math.Round(qt2.Movie.StaticFrameRate, 0)
        ' Assigning to an Integer rounds the frame count.
        TotalFrame = duration / stepReal
        altura = qt2.Movie.Height
        ancho = qt2.Movie.Width
        framme.Text = "Frame: " & Math.Round(qt2.Movie.Time / stepReal) & " de " & TotalFrame
    End Sub

    ''' <summary>
    ''' Splits a number of seconds into hh:mm:ss. For 3725.5, minutos is 62 and horas is 1. segundos
    ''' is 3725.5 - 62*60 = 5.5, and minutos then becomes 2.
    ''' </summary>
    Private Function TiempoReal(ByVal ts As Single) As String
        Dim minutos As Single = Math.Truncate(ts / 60)
        Dim horas As Single = Math.Truncate(minutos / 60)
        ' Seconds are taken from the total minutes before minutos is reduced below 60, so the
        ' hours must not be subtracted again.
        Dim segundos As Single = Math.Round((ts - minutos * 60), corteDecimal)

        minutos = Math.Truncate(minutos - horas * 60)
        Return Format(horas, "##00") & ":" & Format(minutos, "##00") & ":" & Format(segundos, formatseg)
    End Function

    Private Sub getFrame_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles getFrame.Click
        Dim cbd As IDataObject
        ' The frame is passed through the clipboard and read back as a bitmap; if the clipboard
        ' holds no data object, nothing changes.
        qt2.Movie.CopyFrame()
        If Clipboard.GetDataObject Is Nothing Then
        Else
            cbd = Clipboard.GetDataObject
            If cbd.GetDataPresent(DataFormats.Bitmap) Then
                Dim ImagenPortapapeles As Image = CType(cbd.GetData(DataFormats.Bitmap, True), Image)
                pb.Image = ImagenPortapapeles
            End If
        End If
    End Sub

    Private Sub pb_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pb.MouseDown
        Xi = e.X
        Yi = e.Y
        mouseApretado = True
    End Sub

    Private Sub pb_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pb.MouseUp
        mouseApretado = False
    End Sub

    Private Sub pb_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pb.MouseMove
        Dim x, y As Integer
        Principal.ToolStripStatusLabel.Text = "Posición: X= " & e.X & " - Y= " & e.Y
        If mouseApretado Then
            ' The dashed rectangle is drawn straight on the screen, so Refresh erases the previous
            ' one before the new one is drawn.
            pb.Refresh()
            W = Math.Abs(Xi - e.X)
            H = Math.Abs(Yi - e.Y)
            ' The top-left corner is the smaller of the two coordinates. For example, Xi=50 and
            ' e.X=20 give x=20, W=30 and Xf=50.
            If e.X > Xi Then
                x = Xi
            Else
                x = e.X
            End If
            If e.Y > Yi Then
                y = Yi
            Else
                y = e.Y
            End If
            Using g As Graphics = pb.CreateGraphics
                g.DrawRectangle(pen2, x, y, W, H)
            End Using
            ' Xf/Yf is always the bottom-right corner. Xi/Yi may be any corner, which is why
            ' sampling starts at Xf - W, Yf - H.
            Xf = x + W
            Yf = y + H
        End If
    End Sub


    Private Sub aplicarThresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles aplicarThresh.Click
        ' Minimums start above 255 and maximums at 0, so the first sampled pixel sets both. If the
        ' cut region holds no pixels, the ranges stay 256-0.
        Rmin = 256
        Rmax = 0
        Gmin = 256
        Gmax = 0
        Bmin = 256
        Bmax = 0
        ' Until Paso 1 has captured a frame there is nothing to sample.
        If pb.Image Is Nothing Then Exit Sub
        ' frame is pb's own image, so the in-place colour filter below alters the frame shown in
        ' pb, and the rectangles are drawn on that filtered frame.
        Dim frame As Bitmap = pb.Image
        ' Mouse coordinates are used directly as pixel coordinates, so the region is cut to the
        ' image. Both bounds are inclusive.
        For i = Math.Max(0, Xf - W) To Math.Min(Xf, frame.Width - 1)
            For j = Math.Max(0, Yf - H) To Math.Min(Yf, frame.Height - 1)
                Dim R As Integer = frame.GetPixel(i, j).R
                Dim G As Integer = frame.GetPixel(i, j).G
                Dim B As Integer = frame.GetPixel(i, j).B
                If R > Rmax Then
                    Rmax = R
                End If
                If G > Gmax Then
                    Gmax = G
                End If
                If B > Bmax Then
                    Bmax = B
                End If
                If R < Rmin Then
                    Rmin = R
                End If
                If G < Gmin Then
                    Gmin = G
                End If
                If B < Bmin Then
                    Bmin = B
                End If
            Next
        Next

        RangoColores.Text = "R = " & Rmin & "-" & Rmax & " / G = " & Gmin & "-" & Gmax & " / B = " & Bmin & "-" & Bmax

        ' create filter
        Dim filtro As New AForge.Imaging.Filters.ColorFiltering()
        ' ColorFiltering keeps pixels whose R, G and B all lie in these ranges and fills the rest.
        filtro.Red = New AForge.IntRange(Rmin, Rmax)
        filtro.Green = New AForge.IntRange(Gmin, Gmax)
        filtro.Blue = New AForge.IntRange(Bmin, Bmax)

        ' apply the filter
        filtro.ApplyInPlace(frame)
        'Convertimos en escala de grises y la aplicamos
        frame = AForge.Imaging.Filters.Grayscale.CommonAlgorithms.BT709.Apply(frame)

        'Intento 1
        Dim thresholdFilter As New AForge.Imaging.Filters.Threshold(140)
        ' Grey pixels at or above 140 turn white and the rest turn black, giving BlobCounter a
        ' binary image.
        thresholdFilter.ApplyInPlace(frame)

        pb2.Image = frame
        ' create and configure blob counter
        Dim blobCounter As New AForge.Imaging.BlobCounter()
        ' Blobs smaller than 10 by 10 pixels are dropped.
        blobCounter.FilterBlobs = True
        blobCounter.MinWidth = 10
        blobCounter.MinHeight = 10

        ' locate blobs
        blobCounter.ProcessImage(frame)
        Dim blobs As AForge.Imaging.Blob() = blobCounter.GetObjectsInformation()

        ' create graphics object
        Dim grafico As Graphics = Graphics.FromImage(pb.Image)
        Dim pen As New Pen(Color.Red, 2)

        If blobs.Length > 0 Then
            For Each blob As AForge.Imaging.Blob In blobs
                ' draw quadrilateral
                grafico.DrawRectangle(pen, blob.Rectangle)
            Next
        End If
        grafico.Dispose()
        pen.Dispose()
        ' The image was changed in place, so pb must be repainted to show the rectangles.
        pb.Refresh()

    End Sub
End Class
