Imports AForge.Video.FFMPEG

Public Class videoPlayer
    Dim videoReader As VideoFileReader

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        videoReader = New VideoFileReader
        videoReader.Open("C:\Soft\Pandora\Test_Tracking\Floating Tennis Ball.mp4")

    End Sub

    Private Sub play_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles play.Click
        ' Until ABRIR opens the file there is no reader, so Play does nothing.
        If videoReader Is Nothing Then Return
        Dim frame As Bitmap
        ' Each click shows only the next frame in file order.
        frame = videoReader.ReadVideoFrame
        PB.Image = frame

    End Sub
End Class
