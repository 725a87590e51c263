Imports System.IO
Imports System.Text
Imports DevExpress.Utils.Svg

''' <summary>
''' Button and item images of the dialogs. The art is missing: each is a blank placeholder made here.
''' </summary>
Friend Module Icons

    Friend Function mf() As Image
        Return New Bitmap(16, 16)
    End Function

    Friend Function mc() As Image
        Return New Bitmap(16, 16)
    End Function

    Friend ReadOnly Property export_16x16 As Image
        Get
            Return New Bitmap(16, 16)
        End Get
    End Property

    Friend ReadOnly Property import_16x16 As Image
        Get
            Return New Bitmap(16, 16)
        End Get
    End Property

    Friend ReadOnly Property price_16x16 As Image
        Get
            Return New Bitmap(16, 16)
        End Get
    End Property

    Friend ReadOnly Property about_32x32 As SvgImage
        Get
            Return BlankSvg()
        End Get
    End Property

    Friend ReadOnly Property streetview As SvgImage
        Get
            Return BlankSvg()
        End Get
    End Property

    Private Function BlankSvg() As SvgImage
        Return New SvgImage(New MemoryStream(Encoding.UTF8.GetBytes("<svg xmlns=""http://www.w3.org/2000/svg"" width=""16"" height=""16""/>")))
    End Function

End Module
