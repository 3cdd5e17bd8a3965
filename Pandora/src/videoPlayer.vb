' Button1 opens one fixed video file through an FFmpeg reader. Each play click then shows that
' file's next frame in the picture box. The reader is closed when the form closes.
Imports AForge.Video.FFMPEG

Public Class videoPlayer
    Dim videoReader As VideoFileReader

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        ' Closing any earlier reader first means repeated clicks do not leave a file open.
        If videoReader IsNot Nothing Then videoReader.Close()
        videoReader = New VideoFileReader
        videoReader.Open("C:\Soft\Pandora\Test_Tracking\Floating Tennis Ball.mp4")

    End Sub

    Private Sub play_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles play.Click
        ' Play does nothing until Button1 has opened the file.
        If videoReader Is Nothing Then Return
        Dim frame As Bitmap
        frame = videoReader.ReadVideoFrame
        ' Disposing the shown bitmap before replacing it frees the previous frame.
        If PB.Image IsNot Nothing Then PB.Image.Dispose()
        PB.Image = frame

    End Sub

    Private Sub videoPlayer_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        If videoReader IsNot Nothing Then videoReader.Close()
    End Sub
End Class
