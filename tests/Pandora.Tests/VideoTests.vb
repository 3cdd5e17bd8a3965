Imports System.Globalization

''' <summary>
''' Video2 (QuickTime) and Video (Windows Media Player) as Principal opens them:
''' the click-to-row rules and Video2's time/frame rules, on clips made with ffmpeg.
''' </summary>
Public Class VideoTests
    Inherits WithFolder

    <Fact>
    Public Sub Video2_ClickOnMovie_AddsTimeXAndYFromBottom_AndStepsOnlyWithAvanzarConClick()
        Ui.Run(Sub()
                   Ui.Reset()
                   ' 30 fps for 2 s gives 60 frames, and each frame lasts 1/30 s.
                   Dim v = OpenQT(Clip("clip.mov", 30, 2, "mpeg4"))
                   ' Clicking (100, 50) logs the row "0 100 190": time 0, x as clicked, and y
                   ' taken from the bottom of the 240-high movie, 240 - 50 = 190. The frame then
                   ' steps to 1, so tiempo shows 1/30 = 0,0333.
                   Ui.Mouse(v.qt2, "OnMouseUp", 100, 50)
                   Assert.Equal("Frame: 1 de 60", v.framme.Text)
                   Assert.Equal("00:00:00,0333", v.tiempo.Text)
                   Ui.Mouse(v.qt2, "OnMouseUp", 120, 60)
                   ' With nextWithClick off, the third click still logs its time, 2/30 = 0.0667,
                   ' but the frame stays at 2.
                   v.nextWithClick.Checked = False
                   Ui.Mouse(v.qt2, "OnMouseUp", 130, 70)
                   Assert.Equal("Frame: 2 de 60", v.framme.Text)
                   ' Rows formats with InvariantCulture, so cells show a decimal point even though
                   ' tiempo shows a comma.
                   Assert.Equal({"0 100 190", "0.0333 120 180", "0.0667 130 170"}, Rows(v.DataGrid))
                   Assert.Equal("Total de filas: 3", v.info.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub Video2_FrameAndTime_FollowTheFileRate_StepByPaso_AndAbove50FpsIsHighSpeed()
        Ui.Run(Sub()
                   Ui.Reset()
                   Dim v = OpenQT(Clip("clip.mov", 30, 2, "mpeg4"))
                   ' Info leaves out the Duracion line, whose decimals depend on the previously
                   ' opened file.
                   Assert.Equal({"Video comun", "FPS = 30", "StaticFPS = 30", "320x240"}, Info(v))
                   Assert.Equal("Frame: 0 de 60", v.framme.Text)
                   ' With paso 5, one step forward lands on frame 5 and 5/30 = 0,1667. Then paso 2
                   ' steps back to frame 3, and 3/30 = 0,1000.
                   v.paso.Value = 5
                   v.siguiente.PerformClick()
                   Assert.Equal("Frame: 5 de 60", v.framme.Text)
                   Assert.Equal("00:00:00,1667", v.tiempo.Text)
                   v.paso.Value = 2
                   v.anterior.PerformClick()
                   Assert.Equal("Frame: 3 de 60", v.framme.Text)
                   Assert.Equal("00:00:00,1000", v.tiempo.Text)
                   ' A row is logged and paso is set to 3 so the next open can show that it clears
                   ' the rows but keeps the step.
                   Ui.Mouse(v.qt2, "OnMouseUp", 10, 10)
                   v.paso.Value = 3

                   ' A new file clears the rows; above 50 fps the step is kept and times get 7 decimals.
                   OpenQT(Clip("fast.mov", 120, 1, "mpeg4"))
                   ' 120 fps is above 50, so the file counts as high speed, and 1 s gives 120
                   ' frames.
                   Assert.Equal({"Video de alta velocidad", "FPS = 120", "StaticFPS = 120", "320x240"}, Info(v))
                   Assert.Equal("Frame: 0 de 120", v.framme.Text)
                   Assert.Equal(0, v.DataGrid.RowCount)
                   Assert.Equal("Total de filas: 0", v.info.Text)
                   ' The kept step of 3 lands on frame 3, and 3/120 = 0.025 is shown with 7
                   ' decimals.
                   v.siguiente.PerformClick()
                   Assert.Equal("Frame: 3 de 120", v.framme.Text)
                   Assert.Equal("00:00:00,0250000", v.tiempo.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub Video2_HighSpeedSwitch_TypedFpsTimesTheClicks_ComunRestoresTheFileRate()
        Ui.Run(Sub()
                   Ui.Reset()
                   Dim v = OpenQT(Clip("clip.mov", 30, 2, "mpeg4"))
                   ' Stepping by 3 leaves the clip at frame 3 before the high-speed switch.
                   v.paso.Value = 3
                   v.siguiente.PerformClick()
                   v.AltaVelocidad.PerformClick()
                   Assert.True(v.FPSbtn.Enabled)
                   ' Clicking FPSbtn with an empty FPStxt leaves the mode as Video comun.
                   v.FPSbtn.PerformClick()
                   Assert.Equal("Video comun", v.videoInfo.Lines(0))
                   ' With 1000 typed, time is frame / 1000 while StaticFPS keeps the file's 30.
                   ' The click at frame 3 logs 0.003 and steps by 3 to frame 6, so tiempo shows
                   ' 0,0060000.
                   v.FPStxt.Text = "1000"
                   v.FPSbtn.PerformClick()
                   Assert.Equal({"Video de alta velocidad", "FPS = 1000", "StaticFPS = 30", "320x240"}, Info(v))
                   Ui.Mouse(v.qt2, "OnMouseUp", 10, 20)
                   Assert.Equal("Frame: 6 de 60", v.framme.Text)
                   Assert.Equal("00:00:00,0060000", v.tiempo.Text)

                   ' comun restores the file rate of 30, empties FPStxt and disables FPSbtn.
                   ' videoInfo then has no size line.
                   v.comun.PerformClick()
                   Assert.Equal({"Video comun", "FPS = 30", "StaticFPS = 30"}, Info(v))
                   Assert.Equal("", v.FPStxt.Text)
                   Assert.False(v.FPSbtn.Enabled)
                   ' At frame 6 and 30 fps this click logs 6/30 = 0.2, with y = 240 - 40 = 200.
                   ' The first row's y was 240 - 20 = 220.
                   Ui.Mouse(v.qt2, "OnMouseUp", 30, 40)
                   Assert.Equal({"0.003 10 220", "0.2 30 200"}, Rows(v.DataGrid))
               End Sub)
    End Sub

    <Fact>
    Public Sub Video2_ControlTakesTheMovieSize_SoZoomScalesTheClickY_AndKeepsTheRows()
        Ui.Run(Sub()
                   Ui.Reset()
                   Dim v = OpenQT(Clip("clip.mov", 30, 2, "mpeg4"))
                   ' The player control takes the movie's own size, 320x240.
                   Assert.Equal(New Size(320, 240), v.qt2.Size)
                   Ui.Mouse(v.qt2, "OnMouseUp", 200, 100)
                   ' At 200% the control becomes 640x480, so the same click at y 100 is measured
                   ' from the new bottom: 480 - 100 = 380 instead of 240 - 100 = 140. Rows logged
                   ' before the zoom are kept.
                   v.zoom.SelectedItem = "200%"
                   Assert.Equal(New Size(640, 480), v.qt2.Size)
                   Ui.Mouse(v.qt2, "OnMouseUp", 200, 100)
                   Assert.Equal({"0 200 140", "0.0333 200 380"}, Rows(v.DataGrid))
               End Sub)
    End Sub

    <Fact>
    Public Sub Video2_ClickWhilePlaying_LogsTheTimeReached_NotTheStart()
        Ui.Run(Sub()
                   Ui.Reset()
                   Dim v = OpenQT(Clip("clip.mov", 30, 2, "mpeg4"))
                   ' With stepping off, the logged time can only come from playback. After about
                   ' 700 ms of play it must fall between 0.5 and 2 s, not at 0.
                   v.nextWithClick.Checked = False
                   v.play.PerformClick()
                   Ui.Wait(700)
                   Ui.Mouse(v.qt2, "OnMouseUp", 10, 10)
                   Assert.InRange(CDbl(v.DataGrid.Rows(0).Cells(0).Value), 0.5, 2.0)
               End Sub)
    End Sub

    <Fact>
    Public Sub Video_WmvClick_AddsPositionAndPlayerOffsetCoordinates_AndStepsPasoMilliseconds()
        Ui.Run(Sub()
                   Ui.Reset()
                   Dim file = Clip("clip.wmv", 30, 2, "wmv2")
                   Open(file)
                   Dim v = Ui.Forms.Video
                   Assert.Equal(file, v.wmp.URL)
                   ' Playback is stopped so the position moves only by paso, here 100 ms per
                   ' click.
                   v.parar.PerformClick()
                   v.paso.Value = 100
                   Ui.Mouse(v.wmp, "OnMouseDown", 10, 20)
                   Ui.Mouse(v.wmp, "OnMouseDown", 30, 40)
                   v.nextWithClick.Checked = False
                   Ui.Mouse(v.wmp, "OnMouseDown", 50, 60)
                   ' Logged coordinates are the click plus the player's Left and Top, so they are
                   ' relative to the form, and y is not flipped as it is in Video2.
                   Dim x = v.wmp.Left, y = v.wmp.Top
                   Assert.Equal({"0 " & (x + 10) & " " & (y + 20), "0.1 " & (x + 30) & " " & (y + 40), "0.2 " & (x + 50) & " " & (y + 60)}, Rows(v.DataGrid))
                   ' Only the first two clicks step by 0.1 s, because the third comes with
                   ' nextWithClick off, which leaves the position at 0.2.
                   Assert.Equal(0.2, v.wmp.Ctlcontrols.currentPosition, 6)
               End Sub)
    End Sub

    <Fact>
    Public Sub Video_FileWithNoVideo_OpensWithNothingToPlay()
        Ui.Run(Sub()
                   Ui.Reset()
                   ' A text file has no media, yet the open path must still show Video without
                   ' failing.
                   Dim file = Path.Combine(folder, "notes.txt")
                   IO.File.WriteAllText(file, "hola")
                   Open(file)
                   Dim v = Ui.Forms.Video
                   Assert.True(v.Visible)
                   Assert.Null(v.wmp.currentMedia)
                   v.play.PerformClick()
                   Ui.Mouse(v.wmp, "OnMouseDown", 10, 20)
                   ' With no media, neither play nor a click moves the position from 0.
                   Assert.Equal(0.0, v.wmp.Ctlcontrols.currentPosition)
               End Sub)
    End Sub

    ''' <summary>Opens a clip through Principal's Abrir video, as a user does.</summary>
    Private Sub Open(file As String)
        Ui.Forms.Principal.Show()
        Ui.Answer(file)
        Ui.Forms.Principal.OpenVideo.PerformClick()
    End Sub

    Private Function OpenQT(file As String) As Pandora.Video2
        Open(file)
        ' FileName confirms that Video2 loaded exactly this file, not a file from an earlier open.
        Assert.Equal(file, Ui.Forms.Video2.qt2.FileName)
        Return Ui.Forms.Video2
    End Function

    ''' <summary>Makes a 320x240 test clip with ffmpeg in the temp folder.</summary>
    Private Function Clip(name As String, rate As Integer, seconds As Integer, codec As String) As String
        Dim file = Path.Combine(folder, name)
        ' The output path is quoted because the temp folder may contain spaces, and -y overwrites
        ' a clip of the same name.
        Dim args = String.Format("-v error -y -f lavfi -i testsrc=size=320x240:rate={0} -t {1} -c:v {2} ""{3}""", rate, seconds, codec, file)
        Using p = Diagnostics.Process.Start(New Diagnostics.ProcessStartInfo("ffmpeg", args) With {.UseShellExecute = False})
            p.WaitForExit()
        End Using
        Return file
    End Function

    ''' <summary>
    ''' videoInfo's lines but Duracion, which is formatted with the decimals the previous file left
    ''' (formatseg is set after it), e.g. "00:00:2" on the first open.
    ''' </summary>
    Private Shared Function Info(v As Pandora.Video2) As String()
        Return v.videoInfo.Lines.Where(Function(l) Not l.StartsWith("Duracion")).ToArray()
    End Function

    Private Shared Function Rows(grid As DataGridView) As String()
        ' Each row becomes its cells joined by single spaces, formatted with InvariantCulture so
        ' the test does not depend on the machine's culture.
        Return grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) String.Join(" ", r.Cells.Cast(Of DataGridViewCell).Select(Function(c) Convert.ToString(c.Value, CultureInfo.InvariantCulture)))).ToArray()
    End Function
End Class
