''' <summary>
''' Splash screen that My.Application shows while Principal is being created.
''' </summary>
Public Class Splash

    Private Sub Splash_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Title and version come from the assembly attributes.
        titulo.Text = My.Application.Info.Title
        version.Text = "Versión " & My.Application.Info.Version.ToString
    End Sub

End Class
