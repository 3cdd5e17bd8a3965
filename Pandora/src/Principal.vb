' Serves as the main MDI parent window, which opens video and image files into child forms and
' remembers the last folder used. On load it reads that folder from config.ini in the startup
' directory, or creates the file if it is missing. The open handlers start their file dialogs in
' dirinicial and choose a child form. For videos the choice rests on the file extension and okqt.
' Each shows the form through ShowNewForm and then rewrites config.ini with the new folder.
' ChildForm, abierto and archivo are shared: ShowNewForm builds the window title from the last two
' and stores the first, which the close-video handler acts on.
Imports System.IO

Public Class Principal
	''' <summary>
	''' Holds whichever child form ShowNewForm displayed most recently, so the close-video menu acts
	''' on that form.
	''' </summary>
	Dim ChildForm As New System.Windows.Forms.Form
    ''' <summary>
    ''' abierto names the kind of view and archivo the full file path; both stay "none" until a file
    ''' is opened and are read into the title by ShowNewForm.
    ''' </summary>
    Dim abierto As String = "none"
    Dim archivo As String = "none"

    ''' <summary>
    ''' Starts at My Documents, is replaced by the folder stored in config.ini when that folder
    ''' still exists, and is updated after every successful open.
    ''' </summary>
    Public dirinicial As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments
    Public dirAnterior As String = ""
    ''' <summary>
    ''' When True, files with a recognized video extension go to Video2; when False, every video
    ''' goes to Video.
    ''' </summary>
    Public okqt As Boolean = True
    Public configFile As String = ""
    Private m_ChildFormNumber As Integer = 0

    Private Sub Principal_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        configFile = Application.StartupPath & "\config.ini"

        If File.Exists(configFile) Then
            Dim sr As StreamReader = New StreamReader(configFile)
            ' Only the first line of config.ini is used; a stored folder that no longer exists is
            ' ignored, leaving My Documents.
            dirAnterior = sr.ReadLine()
            If Directory.Exists(dirAnterior) Then
                dirinicial = dirAnterior
			End If
			sr.Dispose()
		Else
			' On first run the file is created holding the default folder, so later loads find it.
			Dim sw As StreamWriter = New StreamWriter(configFile)
			sw.WriteLine(dirinicial)
			sw.Dispose()
		End If

    End Sub


#Region "Comportamiento"
	' Use para mostrar formularios como subventanas MDI.
	Private Sub ShowNewForm(ByVal sender As Object, ByVal e As EventArgs)
		' Imagen and Video are hidden when they are MDI children, so the newly shown form is not
		' stacked behind them; other child forms are left as they are.
		If Imagen.IsMdiChild Then Imagen.Hide()
		If Video.IsMdiChild Then Video.Hide()

		' The sender must be a Form, otherwise this cast throws.
		ChildForm = CType(sender, _
		   System.Windows.Forms.Form)
		ChildForm.MdiParent = Me
		ChildForm.Top = 0
		ChildForm.Show()

		' For example, after opening an image the title reads "Pandora - Imagen: C:\fotos\a.jpg".
		Me.Text = "Pandora - " & abierto & ": " & archivo
	End Sub

	Private Sub OpenVideo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenVideo.Click, OpenToolStripButton.Click
		Dim OpenFileDialog As New OpenFileDialog
		Dim archvivoFiltros As String
		OpenFileDialog.InitialDirectory = dirinicial

		archvivoFiltros = "Archivos de video|*.mov;*.mpg;*.avi;*.dv;*.mp4|"
		archvivoFiltros &= "Otros (*.*)|*.*"

		OpenFileDialog.Filter = archvivoFiltros
		If OpenFileDialog.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
			Dim achivo As String = OpenFileDialog.FileName
			dirinicial = Path.GetDirectoryName(achivo)
			Dim tipo As Array
			Dim tipedoc As String
			Dim sw As StreamWriter

			archivo = achivo
			' The extension is the text after the last dot, upper-cased: "C:\clips\toma.01.mov"
			' splits into three parts and gives "MOV".
			tipo = archivo.Split(".")
			tipedoc = UCase(tipo(UBound(tipo)))
			' determinamos que tipo de video es 
			If (tipedoc = "MOV" Or tipedoc = "MPG" Or tipedoc = "DV" Or tipedoc = "AVI" Or tipedoc = "MP4") And okqt Then
				'apertura del video con QT

				' show new form
				abierto = "Video2"
				' Video2 is shown before its player receives the file name.
				ShowNewForm(Video2, EventArgs.Empty)
				Video2.qt2.FileName = achivo
				Dim nombre As Array
				' Video2 receives only the bare file name: "C:\clips\toma.mov" gives "toma.mov".
				nombre = achivo.Split("\")
				Video2.pelicula = nombre(nombre.Length - 1)
				Video2.dirinicial2 = dirinicial


			Else
				'apertura del video normal de Pandora

				abierto = "Video"

				' show new form
				ShowNewForm(Video, EventArgs.Empty)
				' Any other extension, or okqt set to False, plays in Video by setting its player
				' URL.
				Video.wmp.URL = achivo
			End If

			' guardamos la configuracion del directorio en el archivo config.ini
			sw = New StreamWriter(configFile, False)
			sw.WriteLine(dirinicial)
			sw.Dispose()
		End If
	End Sub

	Private Sub OpenImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenImage.Click
		Dim OpenFileDialog As New OpenFileDialog

		OpenFileDialog.InitialDirectory = dirinicial
		' With RestoreDirectory False the dialog does not put the process's current directory back
		' after it closes.
		OpenFileDialog.RestoreDirectory = False
		OpenFileDialog.Filter = "Archivos de Imagenes|*.jpg;*.png;*.bmp|Otros (*.*)|*.*"
		If OpenFileDialog.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
			Dim achivo As String = OpenFileDialog.FileName
			dirinicial = Path.GetDirectoryName(achivo)

			abierto = "Imagen"
			archivo = achivo

			' cerramos la imagen cargada antes
			If Imagen.IsHandleCreated Then
				Imagen.Close()
			End If

			' show new form
			ShowNewForm(Imagen, EventArgs.Empty)
			Imagen.PictureBox.ImageLocation = achivo

			' The path is also stored on the form itself, separately from the PictureBox location.
			Imagen.imagenLoad = achivo

			' guardamos la configuracion del directorio en el archivo config.ini
			Dim sw As StreamWriter = New StreamWriter(configFile, False)
			sw.WriteLine(dirinicial)
			sw.Dispose()
		End If
	End Sub

    Private Sub SaveAsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim SaveFileDialog As New SaveFileDialog
        SaveFileDialog.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        SaveFileDialog.Filter = "Text Files (*.txt)|*.txt|All Files (*.*)|*.*"
        If SaveFileDialog.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
            Dim FName As String = SaveFileDialog.FileName
        End If
    End Sub

    Private Sub ExitToolsStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Application.Exit()
    End Sub
    Private Sub CutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    Private Sub CopyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    Private Sub PasteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
	End Sub
	

    Private Sub ToolBarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolBarToolStripMenuItem.Click
        ' Toolbar visibility follows the menu item's Checked state as it is when the click is
        ' handled.
        ToolStrip.Visible = ToolBarToolStripMenuItem.Checked
    End Sub
    Private Sub StatusBarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StatusBarToolStripMenuItem.Click
        ' The status bar follows its menu item's Checked state in the same way.
        StatusStrip.Visible = StatusBarToolStripMenuItem.Checked
    End Sub
    Private Sub CascadeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.LayoutMdi(MdiLayout.Cascade)
    End Sub
    Private Sub TileVerticleToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.LayoutMdi(MdiLayout.TileVertical)
    End Sub
    Private Sub TileHorizontalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.LayoutMdi(MdiLayout.TileHorizontal)
    End Sub
    Private Sub ArrangeIconsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.LayoutMdi(MdiLayout.ArrangeIcons)
    End Sub
    Private Sub CloseAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Close all child forms of the parent.
        Dim ChildForm As Form
        For Each ChildForm In Me.MdiChildren
            ChildForm.Close()
        Next
    End Sub
    Private Sub CerrarVideoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CerrarVideoToolStripMenuItem.Click

        ' A child titled "Video2" is only hidden, so its instance and player survive; any other
        ' child is closed.
        If ChildForm.Text = "Video2" Then
            ' ocultamos QT
            ChildForm.Hide()
        Else
            ' cerramos la ventana
            ChildForm.Close()
        End If

        ' retomamos el titulo general de la ventana principal
        Me.Text = "Pandora"
    End Sub
#End Region

#Region "Help & Accionar"
    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        About.ShowDialog()
    End Sub

    Private Sub SaveToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveToolStripMenuItem.Click
		' Opens the export dialog modally; the main window waits until it is dismissed.
		exportar_datos.ShowDialog()

	End Sub
    Private Sub IndexToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IndexToolStripMenuItem.Click
        MsgBox("Esta parte del programa se encuentra en construcción.")
    End Sub


    Private Sub OpcionesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpcionesToolStripMenuItem.Click
        Opciones.ShowDialog()

    End Sub

    Private Sub InformaciónDelSistemaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InformaciónDelSistemaToolStripMenuItem.Click
        info.ShowDialog()
    End Sub


    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        MsgBox("Esta parte se encuentra en construccion....")
    End Sub
#End Region

    Private Sub TestToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Because abierto and archivo are not changed here, the title keeps naming the last opened
        ' file.
        ShowNewForm(TestForm, EventArgs.Empty)
    End Sub

    Private Sub VideoPlayerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VideoPlayerToolStripMenuItem.Click
        ' The video player form goes through the same path, so Imagen and Video are hidden first.
        ShowNewForm(videoPlayer, EventArgs.Empty)
    End Sub

    Private Sub Video3ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Video3ToolStripMenuItem.Click
        ' Video3 is shown the same way and becomes the form that the close-video menu acts on.
        ShowNewForm(Video3, EventArgs.Empty)
    End Sub
End Class
