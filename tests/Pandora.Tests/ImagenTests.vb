''' <summary>The Imagen window as Archivo > Abrir Imagen opens it: fit, points, style, axes, scale, saving.</summary>
Public Class ImagenTests

    ''' <summary>
    ''' CreateDirectory returns the existing folder when it is already there, so every run reuses it
    ''' and overwrites the images saved in it.
    ''' </summary>
    Friend Shared ReadOnly Folder As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "pandora-imagen-tests")).FullName
    ''' <summary>
    ''' The folder the file dialogs show. Mono's dialog deadlocks when it closes while it is still
    ''' making thumbnails of the images in the folder shown, so that folder holds none.
    ''' </summary>
    Friend Shared ReadOnly Shown As String = Directory.CreateDirectory(Path.Combine(Folder, "empty")).FullName

    ''' <summary>
    ''' Saves a white image of the given size, opens it as the user does and waits until
    ''' LoadCompleted has fitted it. The main window is sized to leave an 800 x 600 picture area.
    ''' </summary>
    Friend Shared Function Open(width As Integer, height As Integer, Optional ext As String = "png", Optional shortcut As Boolean = False) As Pandora.Imagen
        ' The name carries the size and extension, so opening the same size twice rewrites one
        ' file, while a png and a jpg of the same size stay apart.
        Dim name = Path.Combine(Folder, "pandora-" & width & "x" & height & "." & ext)
        Using b As New Bitmap(width, height)
            Graphics.FromImage(b).Clear(Color.White)
            b.Save(name, If(ext = "jpg", Imaging.ImageFormat.Jpeg, Imaging.ImageFormat.Png))
        End Using
        Dim main = Ui.Forms.Principal
        main.Show()
        main.Size = New Size(1092, 792)
        main.dirinicial = Shown
        Ui.Answer(name)
        If shortcut Then
            Ui.Invoke(main, "ProcessCmdKey", Message.Create(main.Handle, &H100, IntPtr.Zero, IntPtr.Zero), System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.I)
        Else
            main.OpenImage.PerformClick()
        End If
        Dim until = DateTime.Now.AddSeconds(10)
        ' The loop waits for this file's name rather than for any text, because a window from an
        ' earlier Open may still show its own name; after 10 s it gives up without failing and
        ' leaves the callers' asserts to catch it.
        Do While Not Ui.Forms.Imagen.imagenInfo.Text.Contains(Path.GetFileName(name)) AndAlso DateTime.Now < until
            Ui.Wait(20)
        Loop
        Return Ui.Forms.Imagen
    End Function

    ''' <summary>The color the picture shows at a point, points and axes included.</summary>
    Private Shared Function Pixel(im As Pandora.Imagen, x As Integer, y As Integer) As Integer
        Using b As New Bitmap(im.PictureBox.Width, im.PictureBox.Height)
            im.PictureBox.DrawToBitmap(b, New Rectangle(Point.Empty, b.Size))
            Return b.GetPixel(x, y).ToArgb()
        End Using
    End Function

    Private Shared Function Row(im As Pandora.Imagen, i As Integer) As String
        ' A semicolon joins the cells because a calibrated value can hold a decimal comma, as in
        ' 0,8333.
        Return im.DataGrid.Item(0, i).Value & ";" & im.DataGrid.Item(1, i).Value
    End Function

    ''' <summary>Escala > Personalizada: four clicks (X0, X1, Y0, Y1), then DX, DY, cm and mm, each with Enter.</summary>
    Private Shared Sub Calibrate(im As Pandora.Imagen, clicks As Integer(), dx As String, dy As String)
        im.TabControl1.SelectedTab = im.TabPage2
        im.cambiar.PerformClick()
        For i = 0 To 3
            ' The array holds x,y pairs in the order X0, X1, Y0, Y1, so clicks(2 * i) is the x of
            ' click i.
            Ui.Mouse(im.PictureBox, "OnMouseClick", clicks(2 * i), clicks(2 * i + 1))
        Next
        Dim typed = {dx, dy, "cm", "mm"}
        Dim fields = {im.DX, im.DY, im.unidadX, im.unidadY}
        For i = 0 To 3
            ' Ui.Keys returns the characters the key handlers let through, and the field's text is
            ' set to them; for plain digits that is just what was typed.
            fields(i).Text = Ui.Keys(fields(i), typed(i))
            ' Enter moves to the next step once the field holds a number, as the DX/DY test shows.
            Ui.Keys(fields(i), vbCr)
        Next
    End Sub

    ''' <summary>Ui answers a dialog form only once, but a ColorDialog shows the same form each time.</summary>
    Private Shared ReadOnly White As Integer = Color.White.ToArgb()

    <Fact>
    Public Sub AbrirImagen_PngAndJpgByCtrlI_AreFittedAndDescribed_ZoomBarResizes()
        Ui.Run(Sub()
                   Ui.Reset()
                   Dim im = Open(1600, 1200)
                   ' 1600 x 1200 into an 800 x 600 area gives 50% on both axes.
                   Assert.Equal(New Size(800, 600), im.PictureBox.Size)
                   Assert.Equal("50%", im.zoomValue.Text)
                   Assert.Equal("Imagen: 'pandora-1600x1200.png'" & vbNewLine & "Ancho: 1600 pix / Alto: 1200 pix" & vbNewLine, im.imagenInfo.Text)

                   ' Opening a second image replaces the first window, so im is disposed and jpg
                   ' is a new Imagen.
                   Dim jpg = Open(400, 300, "jpg", shortcut:=True)
                   Assert.True(im.IsDisposed)
                   Assert.Equal(New Size(400, 300), jpg.PictureBox.Size)
                   Assert.Contains("'pandora-400x300.jpg'", jpg.imagenInfo.Text)
                   Assert.Equal("Pandora - Imagen: " & Path.Combine(Folder, "pandora-400x300.jpg"), Ui.Forms.Principal.Text)

                   jpg.zoomTB.Value = 150
                   ' Setting Value raises no Scroll event, so OnScroll is invoked by hand; 400 x
                   ' 300 at 150% is 600 x 450.
                   Ui.Invoke(jpg.zoomTB, "OnScroll", EventArgs.Empty)
                   Assert.Equal(New Size(600, 450), jpg.PictureBox.Size)
                   Assert.Equal("150%", jpg.zoomValue.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub LeftClick_LogsImagePixels_BorrarFilaRemovesSelected_BorrarTodoAsksFirst()
        Ui.Run(Sub()
                   Ui.Reset()
                   Dim im = Open(1600, 1200)
                   Ui.Mouse(im.PictureBox, "OnMouseClick", 60, 40)
                   Ui.Mouse(im.PictureBox, "OnMouseClick", 200, 100)
                   ' Only left clicks are logged, so the right click adds no row and the count
                   ' stays at 2.
                   Ui.Mouse(im.PictureBox, "OnMouseClick", 300, 300, MouseButtons.Right)
                   Assert.Equal("Filas: 2", im.info.Text)
                   ' At 50% each box pixel is two image pixels, so the click at 60,40 is logged as
                   ' 120;80.
                   Assert.Equal("120;80", Row(im, 0))
                   Assert.Equal("400;200", Row(im, 1))
                   Assert.Equal(Color.Red.ToArgb(), Pixel(im, 60, 40))

                   im.DataGrid.CurrentCell = im.DataGrid.Item(0, 0)
                   im.borrarfila.PerformClick()
                   Assert.Equal("Filas: 1", im.info.Text)
                   Assert.Equal("400;200", Row(im, 0))
                   ' Deleting the row also removes its red point from the picture, while the other
                   ' point stays.
                   Assert.Equal(White, Pixel(im, 60, 40))
                   Assert.Equal(Color.Red.ToArgb(), Pixel(im, 200, 100))

                   ' Two answers for the two presses: No keeps the row, Yes clears it, and both
                   ' presses ask the same question.
                   Ui.Answer(DialogResult.No, DialogResult.Yes)
                   im.delAll.PerformClick()
                   Assert.Equal(1, im.DataGrid.RowCount)
                   im.delAll.PerformClick()
                   Assert.Equal({"¿Relamente desea borrar todos los datos?", "¿Relamente desea borrar todos los datos?"}, Ui.Messages)
                   Assert.Equal("Filas: 0", im.info.Text)
                   Assert.False(im.borrarfila.Enabled)
                   Assert.Equal(White, Pixel(im, 200, 100))
               End Sub)
    End Sub

    <Fact>
    Public Sub PointStyle_And_Axes_RedrawWithTheirColorSizeAndThickness()
        Ui.Run(Sub()
                   Ui.Reset()
                   Dim im = Open(800, 600)
                   Ui.Mouse(im.PictureBox, "OnMouseClick", 100, 100)
                   im.TabControl1.SelectedTab = im.TabPage2
                   Ui.Answer(Color.Blue)
                   im.CambiarColor.PerformClick()
                   Assert.Equal(Color.Blue.ToArgb(), Pixel(im, 100, 100))
                   ' At the default size the point does not reach 15 pixels right of its centre;
                   ' size 20 does.
                   Assert.Equal(White, Pixel(im, 115, 100))
                   im.tamanio_selected.SelectedItem = "20"
                   Assert.Equal(Color.Blue.ToArgb(), Pixel(im, 115, 100))

                   im.ejes.PerformClick()
                   Ui.Mouse(im.PictureBox, "OnMouseMove", 300, 200, MouseButtons.None)
                   ' After ejes is pressed, the vertical axis follows the cursor, so it passes
                   ' through x = 300 and then leaves it when the mouse moves on.
                   Assert.Equal(Color.Yellow.ToArgb(), Pixel(im, 300, 120))
                   Ui.Mouse(im.PictureBox, "OnMouseMove", 400, 250, MouseButtons.None)
                   Assert.Equal(White, Pixel(im, 300, 120))
                   ' This click fixes the axes at 400,250 without adding a row, so later moves
                   ' leave them there, with the vertical axis at x = 400 and the horizontal one at
                   ' y = 250.
                   Ui.Mouse(im.PictureBox, "OnMouseClick", 400, 250)
                   Ui.Mouse(im.PictureBox, "OnMouseMove", 500, 300, MouseButtons.None)
                   Assert.Equal(Color.Yellow.ToArgb(), Pixel(im, 400, 120))
                   Assert.Equal(Color.Yellow.ToArgb(), Pixel(im, 600, 250))
                   Assert.Equal("Filas: 1", im.info.Text)

                   im.mostrarEjes.Checked = False
                   Assert.Equal(White, Pixel(im, 400, 120))
                   im.mostrarEjes.Checked = True
                   Ui.Answer(Color.Lime)
                   im.colorEjes.PerformClick()
                   Assert.Equal(Color.Lime.ToArgb(), Pixel(im, 400, 120))
                   ' At the default thickness the vertical axis does not reach x = 403; thickness
                   ' 8 does.
                   Assert.Equal(White, Pixel(im, 403, 120))
                   im.grosor_linea.SelectedItem = "8"
                   Assert.Equal(Color.Lime.ToArgb(), Pixel(im, 403, 120))
               End Sub)
    End Sub

    <Fact>
    Public Sub EscalaPersonalizada_NineSteps_GridShowsUnits_PorDefectoReturnsToPixels()
        Ui.Run(Sub()
                   Ui.Reset()
                   Dim im = Open(800, 600)
                   Ui.Mouse(im.PictureBox, "OnMouseClick", 100, 100)
                   ' X0 and X1 are 100 pixels apart for DX 50, so 0.5 cm per pixel; Y0 and Y1 are
                   ' 200 pixels apart for DY 20, so 0.1 mm per pixel. The point at 100,100 becomes
                   ' 50;10.
                   Calibrate(im, {100, 50, 200, 50, 50, 100, 50, 300}, "50", "20")
                   Assert.Equal("¿Desea comenzar la calibración de la escala?", Ui.Messages(0))
                   Assert.StartsWith("Fanalizó correctamente", Ui.Messages(1))
                   Assert.Equal("X (cm)", im.DataGrid.Columns(0).HeaderText)
                   Assert.Equal("Y (mm)", im.DataGrid.Columns(1).HeaderText)
                   Assert.Equal("50;10", Row(im, 0))
                   Ui.Mouse(im.PictureBox, "OnMouseClick", 300, 400)
                   ' 300 * 0.5 = 150 and 400 * 0.1 = 40; the factor multiplies the pixel value
                   ' with no offset.
                   Assert.Equal("150;40", Row(im, 1))

                   Ui.Answer(DialogResult.Cancel)
                   im.defecto.PerformClick()
                   ' Cancelling the question keeps the calibration, so cambiar stays checked and
                   ' the row keeps its values.
                   Assert.True(im.cambiar.Checked)
                   Assert.Equal("150;40", Row(im, 1))
                   im.defecto.PerformClick()
                   Assert.Equal("¿Continuar? Si continua perderá la calibración de la escala.", Ui.Messages.Last())
                   Assert.Equal("X (pix)", im.DataGrid.Columns(0).HeaderText)
                   ' After the second press goes through, the rows show their pixel values again
                   ' and the headers go back to pix.
                   Assert.Equal("100;100", Row(im, 0))
                   Assert.Equal("300;400", Row(im, 1))
               End Sub)
    End Sub

    <Fact>
    Public Sub CalibrationFactor_IsUnitsPerImagePixel_InEitherClickOrder_ForEachAxis()
        Ui.Run(Sub()
                   Ui.Reset()
                   Dim im = Open(1600, 1200)
                   Ui.Mouse(im.PictureBox, "OnMouseClick", 100, 100)
                   Calibrate(im, {350, 0, 50, 0, 0, 200, 0, 100}, "2.5", "10")
                   ' At 50% the X clicks are 300 box pixels apart, which is 600 image pixels, so
                   ' 2.5 / 600 per pixel; the point at image x 200 gives 0,8333. Y: 100 box pixels
                   ' is 200 image pixels, so 10 / 200 * 200 = 10. Clicking in reverse order gives
                   ' the same factors.
                   Assert.Equal("0,8333;10", Row(im, 0))
               End Sub)
    End Sub

    <Fact>
    Public Sub FitToPanel_TakesTheSmallerPercentage_AndNeverEnlarges()
        Ui.Run(Sub()
                   Ui.Reset()
                   ' Each case is width, height and expected zoom against 800 x 600: 1600 x 1600
                   ' gives min(50, 37.5), shown as 38; 2000 x 600 gives 40; 400 x 1200 gives 50;
                   ' and 400 x 300 would be 200 but stays at 100.
                   For Each c In {({1600, 1600, 38}), ({2000, 600, 40}), ({400, 1200, 50}), ({400, 300, 100})}
                       Dim im = Open(c(0), c(1))
                       Assert.Equal(c(2), im.zoomTB.Value)
                       ' The expected size is the image size times the zoom, so 1600 at 38% is
                       ' 608.
                       Assert.Equal(New Size(CInt(c(0) * c(2) / 100), CInt(c(1) * c(2) / 100)), im.PictureBox.Size)
                   Next
               End Sub)
    End Sub

    <Fact>
    Public Sub DxDyKeys_TakeDigitsAndOneComma_EnterAdvancesTheStepOnceANumberIsTyped()
        Ui.Run(Sub()
                   Ui.Reset()
                   Dim im = Open(800, 600)
                   im.TabControl1.SelectedTab = im.TabPage2
                   im.cambiar.PerformClick()
                   For i = 1 To 4
                       Ui.Mouse(im.PictureBox, "OnMouseClick", 100 * i, 100 * i)
                   Next
                   Assert.StartsWith("Paso 5:", im.mensaje1.Text)
                   ' Enter on an empty field does not advance past Paso 5.
                   Ui.Keys(im.DX, vbCr)
                   Assert.StartsWith("Paso 5:", im.mensaje1.Text)
                   ' The letter is rejected as ChrW(0), the point is turned into a comma, and
                   ' backspace passes.
                   Assert.Equal("1" & ChrW(0) & "2," & ChrW(8), Ui.Keys(im.DX, "1a2." & ChrW(8)))
                   im.DX.Text = "1,5"
                   ' With a comma already in 1,5, both a second comma and a point are rejected,
                   ' while the digit passes.
                   Assert.Equal(ChrW(0) & ChrW(0) & "7", Ui.Keys(im.DX, ",.7"))
                   Ui.Keys(im.DX, vbCr)
                   Assert.StartsWith("Paso 6:", im.mensaje1.Text)
                   Assert.True(im.DX.ReadOnly)
                   Assert.False(im.DY.ReadOnly)
                   ' A minus sign is rejected, and 3, with a trailing comma is taken as a number
                   ' when Enter is pressed.
                   Assert.Equal(ChrW(0) & "3,", Ui.Keys(im.DY, "-3,"))
                   im.DY.Text = "3,"
                   Ui.Keys(im.DY, vbCr)
                   Assert.StartsWith("Paso 7:", im.mensaje1.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub GuardarImagen_WritesJpegWithPointsAndAxes()
        Ui.Run(Sub()
                   Ui.Reset()
                   Dim im = Open(800, 600)
                   Ui.Mouse(im.PictureBox, "OnMouseClick", 100, 100)
                   im.TabControl1.SelectedTab = im.TabPage2
                   im.grosor_linea.SelectedItem = "3"
                   im.ejes.PerformClick()
                   Ui.Mouse(im.PictureBox, "OnMouseClick", 400, 300)
                   Dim name = Path.Combine(Folder, "saved.jpg")
                   Ui.Answer(name)
                   im.GuardarImagen.InitialDirectory = Shown
                   im.guardar_imagen.PerformClick()
                   Using saved As New Bitmap(name)
                       Assert.Equal(Imaging.ImageFormat.Jpeg, saved.RawFormat)
                       Assert.Equal(New Size(800, 600), saved.Size)
                       ' Channel differences must total under 90 because JPEG compression shifts
                       ' the colours slightly.
                       Dim near = Function(x As Integer, y As Integer, c As Color) Math.Abs(CInt(saved.GetPixel(x, y).R) - c.R) + Math.Abs(CInt(saved.GetPixel(x, y).G) - c.G) + Math.Abs(CInt(saved.GetPixel(x, y).B) - c.B) < 90
                       Assert.True(near(100, 100, Color.Red))
                       ' The axes were fixed at 400,300 on the 800 x 600 image, so the vertical
                       ' axis passes through 400,150 and the horizontal one through 600,300.
                       Assert.True(near(400, 150, Color.Yellow))
                       Assert.True(near(600, 300, Color.Yellow))
                       Assert.True(near(700, 500, Color.White))
                   End Using
                   File.Delete(name)
               End Sub)
    End Sub

    <Fact>
    Public Sub MouseMove_ShowsPixelPosition_RightDragPans()
        Ui.Run(Sub()
                   Ui.Reset()
                   Dim im = Open(1600, 1200)
                   Ui.Mouse(im.PictureBox, "OnMouseMove", 150, 100, MouseButtons.None)
                   ' At 50% the box point 150,100 is image pixel 300,200.
                   Assert.Equal("Posición en pixeles: X= 300 - Y= 200", Ui.Forms.Principal.ToolStripStatusLabel.Text)

                   im.zoomTB.Value = 100
                   Ui.Invoke(im.zoomTB, "OnScroll", EventArgs.Empty)
                   Cursor.Position = New Point(600, 500)
                   Ui.Mouse(im.PictureBox, "OnMouseDown", 600, 500, MouseButtons.Right)
                   Assert.Equal(Cursors.Hand, im.PictureBox.Cursor)
                   Cursor.Position = New Point(500, 420)
                   Ui.Mouse(im.PictureBox, "OnMouseMove", 500, 420, MouseButtons.Right)
                   ' At 100% the 1600 x 1200 box overflows the panel, and the drag from 600,500 to
                   ' 500,420 scrolls by its distance: 100 across and 80 down.
                   Assert.Equal(100, im.Panel1.HorizontalScroll.Value)
                   Assert.Equal(80, im.Panel1.VerticalScroll.Value)
                   Ui.Mouse(im.PictureBox, "OnMouseUp", 500, 420, MouseButtons.Right)
                   Assert.Equal(Cursors.Cross, im.PictureBox.Cursor)
               End Sub)
    End Sub
End Class
