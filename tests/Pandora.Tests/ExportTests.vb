''' <summary>Exportar datos: the file written for each usando, and Imagen's Cargar Datos reading it back.</summary>
Public Class ExportTests
    Inherits WithFolder

    ''' <summary>
    ''' Checks each usando case of exportar_Click against the lines it writes, after first checking
    ''' the Case Else path while usando is still empty.
    ''' </summary>
    <Fact>
    Public Sub Export_WritesTheGridOfTheFormUsandoNames_AndNothingBeforeAnyExportar()
        Ui.Run(Sub()
                   Ui.Reset()
                   Ui.Forms.Principal.Show()
                   ' The answer presses exportar and then cerrar; with usando empty,
                   ' exportar_Click only shows its message and returns before any save dialog, so
                   ' cerrar is what closes the dialog.
                   Ui.Answer(New Action(Of Form)(Sub(f)
                                                     CType(f, Pandora.exportar_datos).exportar.PerformClick()
                                                     CType(f, Pandora.exportar_datos).cerrar.PerformClick()
                                                 End Sub))
                   Ui.Forms.Principal.SaveToolStripMenuItem.PerformClick()
                   Assert.StartsWith("No hay datos para exportar", Assert.Single(Ui.Messages))
                   ' Nothing is written, because the Case Else path exits before the StreamWriter
                   ' is created.
                   Assert.Empty(Directory.GetFiles(folder))

                   Dim png = OpenImage()
                   ' OpenImage left the 200 x 150 image at zoom 100, so these box coordinates are
                   ' the image pixels that end up in the file.
                   Ui.Mouse(Ui.Forms.Imagen.PictureBox, "OnMouseClick", 20, 30)
                   Ui.Mouse(Ui.Forms.Imagen.PictureBox, "OnMouseClick", 60, 70)
                   Dim lines = Export(Ui.Forms.Imagen.Button4, "imagen.txt")
                   ' Six header lines plus two points; the third header line is empty because the
                   ' imagen case sets no duration.
                   Assert.Equal(8, lines.Length)
                   Assert.Equal("Archivo: " & png, lines(1))
                   ' Skip(5) starts at the sixth line, the column headers, and then gives one line
                   ' per grid row.
                   Assert.Equal({"X (pix)" & vbTab & "Y (pix)", "20" & vbTab & "30", "60" & vbTab & "70"}, lines.Skip(5))

                   Ui.Forms.Video.Show()
                   ' The row goes straight into the grid; the video case sets neither a file name
                   ' nor a duration.
                   Ui.Forms.Video.DataGrid.Rows.Add("0.1", "5", "6")
                   lines = Export(Ui.Forms.Video.Button4, "video.txt")
                   ' Six header lines plus the single row.
                   Assert.Equal(7, lines.Length)
                   Assert.Equal({"Tiempo (s)" & vbTab & "X (pix)" & vbTab & "Y (pix)", "0.1" & vbTab & "5" & vbTab & "6"}, lines.Skip(5))

                   Dim v2 = Ui.Forms.Video2
                   v2.Show()
                   ' The video2 case copies pelicula and duracionVideo into header lines two and
                   ' three, so setting them here is enough to see them in the file.
                   v2.pelicula = "run.mov"
                   v2.duracionVideo = "00:00:02"
                   v2.DataGrid.Rows.Add("0.5", "12", "34")
                   v2.DataGrid.Rows.Add("1", "13", "35")
                   lines = Export(v2.Button4, "video2.txt")
                   Assert.Equal({"Archivo: run.mov", "Duración: 00:00:02"}, lines.Skip(1).Take(2))
                   Assert.Equal({"Tiempo (s)" & vbTab & "X (pix)" & vbTab & "Y (pix)", "0.5" & vbTab & "12" & vbTab & "34", "1" & vbTab & "13" & vbTab & "35"}, lines.Skip(5))
               End Sub)
    End Sub

    ''' <summary>
    ''' The export holds three points and a fourth is clicked after it, so reading the file back
    ''' must replace the grid rather than add to it.
    ''' </summary>
    <Fact>
    Public Sub CargarDatos_ReadsAnExportBack_AndBorrarFilaRemovesThatLoadedRow()
        Ui.Run(Sub()
                   Ui.Reset()
                   OpenImage()
                   Dim img = Ui.Forms.Imagen
                   Dim points = {New Point(20, 30), New Point(60, 70), New Point(100, 40), New Point(150, 120)}
                   For Each p In points.Take(3)
                       Ui.Mouse(img.PictureBox, "OnMouseClick", p.X, p.Y)
                   Next
                   Export(img.Button4, "puntos.txt")
                   Ui.Mouse(img.PictureBox, "OnMouseClick", points(3).X, points(3).Y)

                   Ui.Invoke(img, "OnKeyDown", New KeyEventArgs(Windows.Forms.Keys.Control Or Windows.Forms.Keys.Alt Or Windows.Forms.Keys.S))
                   ' No file has been answered yet, and all four rows stay.
                   img.LoadDatos.PerformClick()
                   Assert.Equal(4, img.DataGrid.RowCount)
                   Ui.Answer(Path.Combine(folder, "puntos.txt"))
                   img.LoadDatos.PerformClick()
                   ' Loading drops the fourth row, and the next check shows that its red point is
                   ' gone from the picture as well.
                   Assert.Equal({"20,30", "60,70", "100,40"}, Rows(img.DataGrid))
                   Assert.Equal({True, True, True, False}, Drawn(img.PictureBox, points))

                   img.DataGrid.CurrentCell = img.DataGrid(0, 1)
                   ' Row 1 holds 60,70, so deleting it clears the second point while the other
                   ' loaded points stay painted.
                   img.borrarfila.PerformClick()
                   Assert.Equal({"20,30", "100,40"}, Rows(img.DataGrid))
                   Assert.Equal({True, False, True, False}, Drawn(img.PictureBox, points))
                   ' tablaPixeles (used when the scale changes) is not drawn, so it is read directly.
                   Dim table = CType(GetType(Pandora.Imagen).GetField("tablaPixeles", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(img), Data.DataTable)
                   Assert.Equal({"20,30", "100,40"}, table.Rows.Cast(Of Data.DataRow).Select(Function(r) r(0).ToString() & "," & r(1).ToString()))
               End Sub)
    End Sub

    <Fact>
    Public Sub CargarDatos_StopsAtABadLine_KeepingTheRowsBeforeIt()
        Ui.Run(Sub()
                   Ui.Reset()
                   OpenImage()
                   Dim file = Path.Combine(folder, "malo.txt")
                   ' The first six lines are skipped as the header; the third data line has three
                   ' fields, so reading stops there and 8,9 is never read.
                   IO.File.WriteAllLines(file, {"a", "b", "c", "d", "e", "X" & vbTab & "Y", "1" & vbTab & "2", "3" & vbTab & "4", "5" & vbTab & "6" & vbTab & "7", "8" & vbTab & "9"})
                   Ui.Invoke(Ui.Forms.Imagen, "OnKeyDown", New KeyEventArgs(Windows.Forms.Keys.Control Or Windows.Forms.Keys.Alt Or Windows.Forms.Keys.S))
                   Ui.Answer(file)
                   Ui.Forms.Imagen.LoadDatos.PerformClick()
                   Assert.Equal({"1,2", "3,4"}, Rows(Ui.Forms.Imagen.DataGrid))
                   Assert.Equal({"Ocurrió un error leyendo el archivo, verifique el formato."}, Ui.Messages)

                   ' A file with no data lines leaves nothing to delete.
                   IO.File.WriteAllLines(file, {"a", "b", "c", "d", "e", "X" & vbTab & "Y"})
                   Ui.Answer(file)
                   ' Loading replaces the two rows loaded above, so the count falls to zero rather
                   ' than staying at two.
                   Ui.Forms.Imagen.LoadDatos.PerformClick()
                   Assert.Equal("Filas: 0", Ui.Forms.Imagen.info.Text)
                   Assert.False(Ui.Forms.Imagen.borrarfila.Enabled)
               End Sub)
    End Sub

    ''' <summary>
    ''' Opens a white 200x150 png as Principal does and waits until Imagen has fitted it (zoom 100). The
    ''' dialogs open in the test's folder, not in one that another test left in config.ini.
    ''' </summary>
    Private Function OpenImage() As String
        Dim png = Path.Combine(folder, "blanco.png")
        Using b As New Bitmap(200, 150)
            Using g = Graphics.FromImage(b)
                g.Clear(Color.White)
            End Using
            b.Save(png, Imaging.ImageFormat.Png)
        End Using
        Ui.Forms.Principal.Show()
        Ui.Forms.Principal.dirinicial = folder
        Ui.Answer(png)
        Ui.Forms.Principal.OpenImage.PerformClick()
        ' Polls every 50 ms for about 5 s at most until imagenInfo is filled; the assert below
        ' then fails the test if it never was.
        For k = 1 To 100
            If Ui.Forms.Imagen.imagenInfo.Text <> "" Then Exit For
            Ui.Wait(50)
        Next
        Assert.NotEqual("", Ui.Forms.Imagen.imagenInfo.Text)
        Return png
    End Function

    ''' <summary>Presses a form's Exportar datos button, then Exportar in the dialog, saving to name in the folder.</summary>
    Private Function Export(button As Button, name As String) As String()
        Dim file = Path.Combine(folder, name)
        ' The action presses exportar in the exportar_datos dialog that the button opens, and file
        ' then answers the save dialog that exportar_Click shows.
        Ui.Answer(New Action(Of Form)(Sub(f) CType(f, Pandora.exportar_datos).exportar.PerformClick()), file)
        button.PerformClick()
        ' The button's click returns only once the dialog has closed, which exportar_Click does
        ' after disposing its writer, so the whole file can be read here.
        Return IO.File.ReadAllLines(file)
    End Function

    Private Shared Function Rows(grid As DataGridView) As String()
        ' Joins the first two cells of each row with a comma, so each row reads as x,y.
        Return grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(0).Value.ToString() & "," & r.Cells(1).Value.ToString()).ToArray()
    End Function

    ''' <summary>Whether a red point is painted at each place, as the picture box paints itself.</summary>
    Private Shared Function Drawn(box As PictureBox, points As Point()) As Boolean()
        Using shot As New Bitmap(box.Width, box.Height)
            box.DrawToBitmap(shot, New Rectangle(0, 0, box.Width, box.Height))
            ' DrawToBitmap includes what the box paints over its image, and only an exact red
            ' match counts, so a point drawn in any other colour reads False.
            Return points.Select(Function(p) shot.GetPixel(p.X, p.Y).ToArgb() = Color.Red.ToArgb()).ToArray()
        End Using
    End Function
End Class
