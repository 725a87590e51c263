' Resizes bitmaps onto white 72-dpi canvases and builds storage paths for data, log and config
' files. Every path helper starts from GetStorageRoot, which reads a root kept in the shared
' settings, so a call to SetStorageRoot redirects all later paths.
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.IO

Friend NotInheritable Class ImageTools

    ''' <summary>
    ''' Scales so the longer side equals nWidth and keeps the aspect ratio: an 800x600 source gives
    ''' fFact 4 and a 200x150 result, and a 600x800 source gives 150x200.
    ''' </summary>
    Friend Shared Function ResizeImage(ByVal b As Bitmap, ByVal nWidth As Integer) As Bitmap
        Dim fFact As Single
        If b.Width >= b.Height Then
            fFact = CSng(b.Width / nWidth)
        Else
            fFact = CSng(b.Height / nWidth)
        End If
        ' The canvas and the draw call use the same rounded size, so the scaled image fills the
        ' canvas exactly; the caller owns the returned bitmap.
        Dim result As New Bitmap(CInt(b.Width / fFact), CInt(b.Height / fFact))
        result.SetResolution(72, 72)
        Using g As Graphics = Graphics.FromImage(result)
            g.Clear(Color.White)
            g.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
            g.DrawImage(b, 0, 0, CInt(b.Width / fFact), CInt(b.Height / fFact))
        End Using
        Return result
    End Function

    Friend Shared Function ResizeImage(ByVal sFilename As String, ByVal nWidth As Integer) As Bitmap
        ' The loaded source is disposed on return, while the resized result is a separate bitmap
        ' drawn from it.
        Using b As New Bitmap(sFilename)
            Return ResizeImage(b, nWidth)
        End Using
    End Function

    Friend Shared Function GetImageFormat(ByVal sFilename As String) As System.Drawing.Imaging.ImageFormat
        Dim frmt As ImageFormat
        ' Only the raw format is kept, so the file is released before the function returns.
        Using objorig As Image = Image.FromFile(sFilename)
            frmt = objorig.RawFormat
        End Using
        Return frmt
    End Function

    Friend Shared Function GetStorageRoot() As String
        Dim config As caltevex.com.DNSettings = SettingsProvider.GetSettings()
        Dim defaultPath As String = Path.Combine(AppPaths.GetActiveFolder(), ResourceStrings.dy(2005396235))
        ' When no root is stored, the active folder joined with a fixed subfolder is returned;
        ' SetStorageRoot writes under the same key and group.
        Return config.getValue(ResourceStrings.dy(2005396252), defaultPath, ResourceStrings.dy(2005396266))
    End Function

    Friend Shared Sub SetStorageRoot(ByVal sPath As String)
        SettingsProvider.GetSettings().setValue(ResourceStrings.dy(2005396252), sPath, ResourceStrings.dy(2005396266))
    End Sub

    Friend Shared Function GetDataFolder() As String
        Return Path.Combine(GetStorageRoot(), ResourceStrings.dy(2005396283))
    End Function

    Friend Shared Function GetLogFilePath() As String
        Return Path.Combine(GetStorageRoot(), ResourceStrings.dy(2005396283), ResourceStrings.dy(2005396429))
    End Function

    Friend Shared Function GetConfigFilePath() As String
        Return Path.Combine(GetStorageRoot(), ResourceStrings.dy(2005396283), ResourceStrings.dy(2005396423))
    End Function

    Public Shared Function GetRootFolder() As String
        Return Path.Combine(GetStorageRoot(), ResourceStrings.dy(2005396235))
    End Function

    Public Shared Function GetRootConfigPath() As String
        Return Path.Combine(GetStorageRoot(), ResourceStrings.dy(2005396235), ResourceStrings.dy(2005396429))
    End Function
End Class
