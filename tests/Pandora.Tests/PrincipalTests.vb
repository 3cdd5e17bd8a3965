''' <summary>The main window: its start rule for config.ini and the Help menu.</summary>
Public Class PrincipalTests

    <Fact>
    Public Sub ConfigIni_FirstStartWritesDefault_ExistingFolderIsTaken_MissingOneIgnored()
        Ui.Run(Sub()
                   Ui.Reset()
                   Dim documents = My.Computer.FileSystem.SpecialDirectories.MyDocuments
                   ' config.ini sits next to the program and is deleted first, so the first
                   ' Principal below meets a first start.
                   Dim config = Application.StartupPath & "\config.ini"
                   If File.Exists(config) Then File.Delete(config)

                   Dim first As New Pandora.Principal
                   first.Show()
                   ' On a first start, line one of the new file is the Documents folder.
                   Assert.Equal(documents, File.ReadAllLines(config)(0))
                   first.Dispose()

                   ' A fresh temp folder that exists is written as the only config line, and
                   ' Principal takes it as dirinicial.
                   Dim remembered = Path.Combine(Path.GetTempPath(), "pandora-dir-" & Guid.NewGuid().ToString("N"))
                   Directory.CreateDirectory(remembered)
                   File.WriteAllText(config, remembered & Environment.NewLine)
                   Dim second As New Pandora.Principal
                   second.Show()
                   Assert.Equal(remembered, second.dirinicial)
                   second.Dispose()

                   ' Deleting the folder turns the same config line into a missing folder, and
                   ' Principal falls back to Documents.
                   Directory.Delete(remembered)
                   Dim third As New Pandora.Principal
                   third.Show()
                   Assert.Equal(documents, third.dirinicial)
                   third.Dispose()
                   File.Delete(config)
               End Sub)
    End Sub

    <Fact>
    Public Sub About_OpensFromHelpMenu_AndItsButtonClosesIt()
        Ui.Run(Sub()
                   Ui.Reset()
                   Dim shown As Form = Nothing
                   Ui.Answer(New Action(Of Form)(Sub(f)
                                                     shown = f
                                                     ' The first button is searched among the form's
                                                     ' direct controls, then one level down. Clicking it
                                                     ' must hide the About form, as the Visible check
                                                     ' below shows.
                                                     f.Controls.OfType(Of Button)().Concat(f.Controls.Cast(Of Control).SelectMany(Function(c) c.Controls.OfType(Of Button)())).First().PerformClick()
                                                 End Sub))
                   Ui.Forms.Principal.AboutToolStripMenuItem.PerformClick()
                   Assert.IsType(Of Pandora.About)(shown)
                   Assert.False(shown.Visible)
                   ' AllTexts walks every nested control, so the version may sit in any label of
                   ' the form.
                   Assert.Contains(Pandora.My.MyProject.Application.Info.Version.ToString(), String.Join(" ", AllTexts(shown)))
               End Sub)
    End Sub

    Private Shared Function AllTexts(c As Control) As IEnumerable(Of String)
        Return {c.Text}.Concat(c.Controls.Cast(Of Control).SelectMany(Function(x) AllTexts(x)))
    End Function
End Class
