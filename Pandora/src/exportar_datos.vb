Imports System.IO

Public Class exportar_datos
    ''' <summary>
    ''' Names the form whose grid is written: "imagen", "video" or "video2". Each Exportar button
    ''' sets it before ShowDialog; Archivo > Export Datos keeps the last one.
    ''' </summary>
    Public usando As String = ""

    Private Sub exportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles exportar.Click
        Dim grid As DataGridView
        Dim nombreArchivo As String = ""
        Dim duracion As String = ""

        Select Case usando
            Case "imagen"
                grid = Imagen.DataGrid
                nombreArchivo = Imagen.imagenLoad
            Case "video"
                grid = Video.DataGrid
            Case "video2"
                grid = Video2.DataGrid
                nombreArchivo = Video2.pelicula
                duracion = "Duración: " & Video2.duracionVideo
            Case Else
                MsgBox("No hay datos para exportar. Use primero Exportar datos en una imagen o un video.")
                Exit Sub
        End Select

        Dim SaveFileDialog As New SaveFileDialog
        SaveFileDialog.InitialDirectory = Principal.dirinicial
        SaveFileDialog.Filter = "Datos X,Y (*.txt)|*.txt"
        If SaveFileDialog.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then Exit Sub

        Dim sw As StreamWriter = New StreamWriter(SaveFileDialog.FileName, False)
        ' The header is six lines, because Cargar Datos in Imagen skips six. The sixth holds the
        ' column headers.
        sw.WriteLine("Pandora - Datos exportados")
        sw.WriteLine("Archivo: " & nombreArchivo)
        sw.WriteLine(duracion)
        sw.WriteLine()
        sw.WriteLine()
        Dim linea As String = ""
        For Each columna As DataGridViewColumn In grid.Columns
            If columna.Index > 0 Then linea &= vbTab
            linea &= columna.HeaderText
        Next
        sw.WriteLine(linea)

        ' One line per row, its cells separated by a tab.
        For Each fila As DataGridViewRow In grid.Rows
            linea = ""
            For Each celda As DataGridViewCell In fila.Cells
                If celda.ColumnIndex > 0 Then linea &= vbTab
                linea &= Convert.ToString(celda.Value)
            Next
            sw.WriteLine(linea)
        Next
        sw.Dispose()
        Me.Close()
    End Sub

    Private Sub cerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cerrar.Click
        Me.Close()
    End Sub

End Class
