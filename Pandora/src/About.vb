''' <summary>
''' About dialog opened from Ayuda > Sobre Pandora.
''' </summary>
Public Class About

    Private Sub About_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Title, version and copyright come from the assembly attributes.
        Me.Text = "Sobre " & My.Application.Info.Title
        titulo.Text = My.Application.Info.Title
        version.Text = "Versión " & My.Application.Info.Version.ToString
        copyright.Text = My.Application.Info.Copyright
    End Sub

    Private Sub aceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles aceptar.Click
        Me.Close()
    End Sub

End Class
