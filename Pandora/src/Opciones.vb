''' <summary>
''' Copies the intentarqt check state into Principal.okqt when guardar is clicked; clicking
''' intentarqt re-enables guardar, which disables itself after each save.
''' </summary>
Public Class Opciones

    Private Sub guardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles guardar.Click
        Principal.okqt = intentarqt.Checked
        guardar.Enabled = False
    End Sub


    Private Sub intentarqt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles intentarqt.Click
        guardar.Enabled = True
    End Sub

End Class
