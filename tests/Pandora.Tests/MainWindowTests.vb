''' <summary>The main window's own jobs: closing the child, the View menu, preferences, system info, help and exit.</summary>
Public Class MainWindowTests

    <Fact>
    Public Sub CerrarVideoOImagen_ClosesTheImageAndRestoresTheTitle()
        Ui.Run(Sub()
                   Ui.Reset()
                   ' An image child has to be open first, so the close item has a window to
                   ' dispose and the title has an image suffix to drop.
                   Dim im = ImagenTests.Open(800, 600)
                   Dim main = Ui.Forms.Principal
                   Assert.StartsWith("Pandora - Imagen: ", main.Text)
                   ' PerformClick runs the menu handler at once on this UI thread, so the asserts
                   ' below see its result without waiting.
                   main.CerrarVideoToolStripMenuItem.PerformClick()
                   Assert.True(im.IsDisposed)
                   Assert.Empty(main.MdiChildren)
                   Assert.Equal("Pandora", main.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub Ver_HidesAndShowsTheToolbarAndTheStatusBar()
        Ui.Run(Sub()
                   Ui.Reset()
                   Dim main = Ui.Forms.Principal
                   ' The form is shown first because a WinForms control reads Visible as False
                   ' while its form is hidden, and then the True asserts below could never pass.
                   main.Show()
                   main.ToolBarToolStripMenuItem.PerformClick()
                   main.StatusBarToolStripMenuItem.PerformClick()
                   Assert.False(main.ToolStrip.Visible)
                   Assert.False(main.StatusStrip.Visible)
                   ' Each item toggles only its own bar. After this second toolbar click the
                   ' status bar stays hidden until its own item is clicked again.
                   main.ToolBarToolStripMenuItem.PerformClick()
                   Assert.True(main.ToolStrip.Visible)
                   Assert.False(main.StatusStrip.Visible)
                   main.StatusBarToolStripMenuItem.PerformClick()
                   Assert.True(main.StatusStrip.Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub AbrirVideo_UsesQuickTime_UntilPreferenciasTurnsItOff()
        Ui.Run(Sub()
                   Ui.Reset()
                   Dim clip = Path.Combine(ImagenTests.Folder, "clip.mov")
                   ' ffmpeg must be on the PATH. WaitForExit makes sure the .mov is fully written
                   ' before the file dialog is answered with its path.
                   Using p = Diagnostics.Process.Start(New Diagnostics.ProcessStartInfo("ffmpeg", "-y -loglevel error -f lavfi -i testsrc=size=160x120:rate=10 -t 1 -c:v mpeg4 " & clip) With {.UseShellExecute = False})
                       p.WaitForExit()
                   End Using
                   Dim main = Ui.Forms.Principal
                   main.Show()
                   main.dirinicial = ImagenTests.Shown
                   ' The path is queued before the click because the click blocks inside the modal
                   ' file dialog. Ui's timer then types the path and presses Open.
                   Ui.Answer(clip)
                   main.OpenVideo.PerformClick()
                   ' With the QuickTime preference still on, a .mov opens in Video2, and the main
                   ' title carries the child's name followed by the file path.
                   Assert.IsType(Of Pandora.Video2)(main.ActiveMdiChild)
                   Assert.StartsWith("Pandora - Video2: " & clip, main.Text)

                   ' Opciones is answered by an action rather than a DialogResult. The action
                   ' flips intentarqt through its protected OnClick, saves and closes, so the
                   ' preference changes without a user.
                   Ui.Answer(New Action(Of Form)(Sub(f)
                                                     Dim o = CType(f, Pandora.Opciones)
                                                     Ui.Invoke(o.intentarqt, "OnClick", EventArgs.Empty)
                                                     o.guardar.PerformClick()
                                                     o.Close()
                                                 End Sub))
                   main.OpcionesToolStripMenuItem.PerformClick()
                   ' Once okqt is False, the same clip opens in Video instead, and its player's
                   ' URL is the full path.
                   Assert.False(main.okqt)

                   main.dirinicial = ImagenTests.Shown
                   Ui.Answer(clip)
                   main.OpenVideo.PerformClick()
                   Assert.IsType(Of Pandora.Video)(main.ActiveMdiChild)
                   Assert.Equal(clip, Ui.Forms.Video.wmp.URL)
                   Assert.StartsWith("Pandora - Video: " & clip, main.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub InformacionDelSistema_ShowsTheSystemAndExcel()
        Ui.Run(Sub()
                   Ui.Reset()
                   ' The text is copied inside the answer because the info dialog is already
                   ' closed by the time PerformClick returns.
                   Dim text = ""
                   Ui.Answer(New Action(Of Form)(Sub(f)
                                                     text = CType(f, Pandora.info).infotxt.Text
                                                     f.Close()
                                                 End Sub))
                   Ui.Forms.Principal.InformaciónDelSistemaToolStripMenuItem.PerformClick()
                   ' The expected text starts with the platform name, holds the build number from
                   ' Environment.OSVersion, and ends with the Excel line on a line of its own.
                   Assert.StartsWith("Unix ", text)
                   Assert.Contains(" - Build: " & Environment.OSVersion.Version.Build, text)
                   Assert.EndsWith(vbNewLine & "Microsoft Excel: OK", text)
               End Sub)
    End Sub

    <Fact>
    Public Sub AyudaAndVideoTracking_ShowTheirEnConstruccionMessages()
        Ui.Run(Sub()
                   Ui.Reset()
                   ' No answers are queued, so each message box gets Yes from Ui. Its text is
                   ' logged in Ui.Messages, which keeps the order the two boxes were shown.
                   Ui.Forms.Principal.IndexToolStripMenuItem.PerformClick()
                   Ui.Forms.Principal.ToolStripMenuItem1.PerformClick()
                   Assert.Equal({"Esta parte del programa se encuentra en construcción.", "Esta parte se encuentra en construccion...."}, Ui.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub Salir_AsksEveryWindowToCloseForTheApplicationExit()
        Ui.Run(Sub()
                   Ui.Reset()
                   Dim main = Ui.Forms.Principal
                   main.Show()
                   ' Each window refuses, so the exit is recorded but the test host stays.
                   Dim reasons As New List(Of CloseReason)
                   ' The handler records the CloseReason before it cancels, so the test can tell
                   ' an Application.Exit call from a plain Close of the main window.
                   Dim refuse As FormClosingEventHandler = Sub(s, e)
                                                               reasons.Add(e.CloseReason)
                                                               e.Cancel = True
                                                           End Sub
                   ' The list is taken before the click so every form open at that moment gets the
                   ' handler, Ui's hidden host included. The handler is removed afterwards so
                   ' later Reset calls can close forms.
                   Dim windows = Application.OpenForms.Cast(Of Form).ToList()
                   windows.ForEach(Sub(f) AddHandler f.FormClosing, refuse)
                   main.ExitToolStripMenuItem.PerformClick()
                   windows.ForEach(Sub(f) RemoveHandler f.FormClosing, refuse)
                   ' ApplicationExitCall shows the item asks the whole application to exit, and
                   ' the still visible main window shows the cancel held.
                   Assert.Contains(CloseReason.ApplicationExitCall, reasons)
                   Assert.True(main.Visible)
               End Sub)
    End Sub
End Class
