Imports System.IO

''' <summary>
''' The main window as the program's start builds it, and its settings button.
''' </summary>
Public Class MainWindowTests

    <Fact>
    Public Sub MainWindowIsBuiltWithItsResourcesAndLogGrid()
        Using service As New ServiceWindow(False)
            Dim window As MainForm = service.Form
            Assert.StartsWith(String.Format(Res.TitleConnectorWindowString, "synoTro", 2, 0, 0, "synoTro"), window.Text)
            Assert.IsType(Of List(Of ClsLogEntry))(window.LogGrid.DataSource)
            Assert.All({window.ConfigButton.ImageOptions.SvgImage, window.ExitButton.ImageOptions.SvgImage, window.StartStopButton.ImageOptions.SvgImage, window.IconOptions.Image},
                       Sub(image) Assert.NotNull(image))
            Assert.True(File.Exists(Path.Combine(AssemblyLoader.GetTempFolder(), Res.ConnetorLockFile)))

            window.ConfigButton.PerformClick()
            Assert.Contains("SettingsForm|", service.Closer.Texts())
        End Using
    End Sub

End Class
