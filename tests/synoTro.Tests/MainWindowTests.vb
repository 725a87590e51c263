Imports System.IO

''' <summary>
''' The program's start path, run as the program runs it, in a message loop of its own.
''' </summary>
Public Class MainWindowTests

    <Fact>
    Public Sub StartPathOpensTheMainWindowAndItsSettings()
        UseService(False)
        Dim shown As New List(Of Object)
        Dim dialogs As String = Nothing
        OnOwnThread(Sub()
                        Using closer As New DialogCloser(), timer As New Timer With {.Interval = 100}
                            AddHandler timer.Tick, Sub()
                                                       Dim window As MainForm = Application.OpenForms.OfType(Of MainForm).FirstOrDefault(Function(f) f.Visible)
                                                       If window Is Nothing Then Return
                                                       timer.Stop()
                                                       shown.AddRange({window.Text, window.LogGrid.DataSource, window.ConfigButton.ImageOptions.SvgImage,
                                                                       window.ExitButton.ImageOptions.SvgImage, window.StartStopButton.ImageOptions.SvgImage, window.IconOptions.Image})
                                                       window.ConfigButton.PerformClick()
                                                       dialogs = closer.Texts()
                                                       window.Close()
                                                   End Sub
                            timer.Start()
                            Startup.Main()
                        End Using
                    End Sub)
        Assert.StartsWith(String.Format(Res.TitleConnectorWindowString, "synoTro", 2, 0, 0, "synoTro"), CStr(shown(0)))
        Assert.IsType(Of List(Of ClsLogEntry))(shown(1))
        Assert.All(shown.Skip(2), Sub(image) Assert.NotNull(image))
        Assert.True(File.Exists(Path.Combine(AssemblyLoader.GetTempFolder(), Res.ConnetorLockFile)))
        Assert.Contains("SettingsForm|", dialogs)
        Assert.Empty(Application.OpenForms.OfType(Of MainForm).Where(Function(f) f.Visible))
    End Sub

End Class
