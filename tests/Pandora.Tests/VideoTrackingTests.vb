''' <summary>VideoTracking: the color range of a selection and the blob found with it.</summary>
Public Class VideoTrackingTests

    <Fact>
    Public Sub AplicarThresh_FindsTheOneSquareOfTheSelectedColor()
        Ui.Run(Sub()
                   Ui.Reset()
                   Dim vt = Ui.Forms.VideoTracking
                   vt.Show()
                   ' A 40x30 square of (255, 150, 150) on white, well inside the picture box.
                   Dim square As New Rectangle(150, 120, 40, 30)
                   Dim frame As New Bitmap(vt.pb.Width, vt.pb.Height)
                   Using g = Graphics.FromImage(frame)
                       g.Clear(Color.White)
                       g.FillRectangle(New SolidBrush(Color.FromArgb(255, 150, 150)), square)
                   End Using
                   vt.pb.Image = frame

                   ' The drag from (160, 130) to (180, 140) stays inside the square, so every
                   ' sampled pixel has the same color and each range has its minimum equal to its
                   ' maximum.
                   Ui.Mouse(vt.pb, "OnMouseDown", 160, 130)
                   Ui.Mouse(vt.pb, "OnMouseMove", 180, 140)
                   Ui.Mouse(vt.pb, "OnMouseUp", 180, 140)
                   vt.aplicarThresh.PerformClick()

                   Assert.Equal("R = 255-255 / G = 150-150 / B = 150-150", vt.RangoColores.Text)
                   Dim image = CType(vt.pb.Image, Bitmap)
                   ' Pure red pixels are taken as the box drawn around the blob that was found.
                   Dim red = (From x In Enumerable.Range(0, image.Width) From y In Enumerable.Range(0, image.Height)
                              Where image.GetPixel(x, y).ToArgb() = Color.Red.ToArgb() Select New Point(x, y)).ToList()
                   ' One rectangle of width 2 on the square's edges: red on all four, nowhere else.
                   Dim outer = Rectangle.Inflate(square, 2, 2)
                   ' outer and inner are the square grown and shrunk by 2 pixels, and every red
                   ' pixel must lie in the band between them.
                   Dim inner = Rectangle.Inflate(square, -2, -2)
                   Assert.All(red, Sub(p) Assert.True(outer.Contains(p) AndAlso Not inner.Contains(p), p.ToString()))
                   ' Points at the middle row (y 135) and middle column (x 170) check that each of
                   ' the four edges is drawn.
                   Assert.Contains(red, Function(p) p.X <= square.Left + 1 AndAlso p.Y = 135)
                   Assert.Contains(red, Function(p) p.X >= square.Right - 2 AndAlso p.Y = 135)
                   Assert.Contains(red, Function(p) p.Y <= square.Top + 1 AndAlso p.X = 170)
                   Assert.Contains(red, Function(p) p.Y >= square.Bottom - 2 AndAlso p.X = 170)
               End Sub)
    End Sub

    <Fact>
    Public Sub AplicarThresh_WithNoFrameDoesNothing_AndSamplesTheWholeSelectionInsideTheFrame()
        Ui.Run(Sub()
                   Ui.Reset()
                   Dim vt = Ui.Forms.VideoTracking
                   vt.Show()
                   ' With no image in the box, the click leaves the range text at its placeholder.
                   vt.aplicarThresh.PerformClick()
                   Assert.Equal("--------", vt.RangoColores.Text)

                   ' A 100x80 frame, smaller than the box, with a square in its bottom-right corner.
                   Dim sample = Function(x0 As Integer, y0 As Integer, x1 As Integer, y1 As Integer) As String
                                    Dim frame As New Bitmap(100, 80)
                                    Using g = Graphics.FromImage(frame)
                                        g.Clear(Color.White)
                                        g.FillRectangle(New SolidBrush(Color.FromArgb(255, 150, 150)), 60, 50, 40, 30)
                                    End Using
                                    vt.pb.Image = frame
                                    Ui.Mouse(vt.pb, "OnMouseDown", x0, y0)
                                    Ui.Mouse(vt.pb, "OnMouseMove", x1, y1)
                                    Ui.Mouse(vt.pb, "OnMouseUp", x1, y1)
                                    vt.aplicarThresh.PerformClick()
                                    Return vt.RangoColores.Text
                                End Function
                   ' This selection runs past the 100x80 frame, yet the result is a single color.
                   ' Only pixels inside the frame are sampled, and those are all in the square.
                   Assert.Equal("R = 255-255 / G = 150-150 / B = 150-150", sample(70, 60, vt.pb.Width + 10, vt.pb.Height + 10))
                   ' The drag runs up and to the left and still samples the area between the two
                   ' corners. That area covers white and the square, so G and B span 150-255 while
                   ' R stays at 255.
                   Assert.Equal("R = 255-255 / G = 150-255 / B = 150-255", sample(90, 75, 50, 40))
               End Sub)
    End Sub
End Class
