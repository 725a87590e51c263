' Stand-in for DevExpress WinForms, written for this project (synoTro).
' Shared option types: enums, appearance, image options, the SVG image and the mask manager name.
' Only what the program's forms use, on plain System.Windows.Forms and System.Drawing.

Imports System.ComponentModel
Imports System.Drawing
Imports System.IO
Imports System.Windows.Forms

Namespace DevExpress.Utils

    Public Enum DefaultBoolean
        [True]
        [False]
        [Default]
    End Enum

    Public Enum FormatType
        None
        Numeric
        DateTime
        Custom
    End Enum

    Public Enum HorzAlignment
        [Default]
        Near
        Center
        Far
    End Enum

    Public Enum VertAlignment
        [Default]
        Top
        Center
        Bottom
    End Enum

    Public Enum WordWrap
        [Default]
        Wrap
        NoWrap
    End Enum

    Public Enum Locations
        [Default]
        Top
        Bottom
        Left
        Right
    End Enum

    ''' <summary>Display format of a grid column: a .NET format string.</summary>
    Public Class FormatInfo
        Public Property FormatString As String = String.Empty
        Public Property FormatType As FormatType = FormatType.None
    End Class

    Public Class AppearanceOptions
        Public Property UseFont As Boolean
        Public Property UseForeColor As Boolean
        Public Property UseBackColor As Boolean
        Public Property UseTextOptions As Boolean
    End Class

    Public Class TextOptions
        Public Event Changed As EventHandler

        Private m_HAlignment As HorzAlignment = HorzAlignment.Default
        Private m_VAlignment As VertAlignment = VertAlignment.Default
        Private m_WordWrap As WordWrap = WordWrap.Default

        Public Property HAlignment As HorzAlignment
            Get
                Return m_HAlignment
            End Get
            Set(value As HorzAlignment)
                m_HAlignment = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property VAlignment As VertAlignment
            Get
                Return m_VAlignment
            End Get
            Set(value As VertAlignment)
                m_VAlignment = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property WordWrap As WordWrap
            Get
                Return m_WordWrap
            End Get
            Set(value As WordWrap)
                m_WordWrap = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        ''' <summary>The alignments as a ContentAlignment, for a Label.</summary>
        Public Function ToContentAlignment(fallback As ContentAlignment) As ContentAlignment
            If m_HAlignment = HorzAlignment.Default AndAlso m_VAlignment = VertAlignment.Default Then Return fallback
            Dim column As Integer = 0
            If m_HAlignment = HorzAlignment.Center Then column = 1
            If m_HAlignment = HorzAlignment.Far Then column = 2
            Dim row As Integer = 0
            If m_VAlignment = VertAlignment.Center Then row = 1
            If m_VAlignment = VertAlignment.Bottom Then row = 2
            If m_VAlignment = VertAlignment.Default Then row = 1
            Dim all As ContentAlignment() = {
                ContentAlignment.TopLeft, ContentAlignment.TopCenter, ContentAlignment.TopRight,
                ContentAlignment.MiddleLeft, ContentAlignment.MiddleCenter, ContentAlignment.MiddleRight,
                ContentAlignment.BottomLeft, ContentAlignment.BottomCenter, ContentAlignment.BottomRight}
            Return all(row * 3 + column)
        End Function
    End Class

    ''' <summary>
    ''' Font and colours of a control or caption. Changed is raised on every change; the owner
    ''' applies the values (ApplyTo).
    ''' </summary>
    Public Class AppearanceObject
        Public Event Changed As EventHandler

        Private m_Font As Font
        Private m_FontSizeDelta As Integer
        Private m_FontStyleDelta As FontStyle = FontStyle.Regular
        Private m_ForeColor As Color = Color.Empty
        Private m_BackColor As Color = Color.Empty

        Public ReadOnly Property Options As New AppearanceOptions()
        Public ReadOnly Property TextOptions As New TextOptions()

        Public Sub New()
            AddHandler TextOptions.Changed, Sub(s, e) OnChanged()
        End Sub

        Public Property Font As Font
            Get
                Return m_Font
            End Get
            Set(value As Font)
                m_Font = value
                OnChanged()
            End Set
        End Property

        Public Property FontSizeDelta As Integer
            Get
                Return m_FontSizeDelta
            End Get
            Set(value As Integer)
                m_FontSizeDelta = value
                OnChanged()
            End Set
        End Property

        Public Property FontStyleDelta As FontStyle
            Get
                Return m_FontStyleDelta
            End Get
            Set(value As FontStyle)
                m_FontStyleDelta = value
                OnChanged()
            End Set
        End Property

        Public Property ForeColor As Color
            Get
                Return m_ForeColor
            End Get
            Set(value As Color)
                m_ForeColor = value
                OnChanged()
            End Set
        End Property

        Public Property BackColor As Color
            Get
                Return m_BackColor
            End Get
            Set(value As Color)
                m_BackColor = value
                OnChanged()
            End Set
        End Property

        Private Sub OnChanged()
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        ''' <summary>
        ''' Sets the control's font and colours from these values. The font deltas count from
        ''' baseFont, the font the control had before any appearance was applied.
        ''' </summary>
        Public Sub ApplyTo(target As Control, baseFont As Font)
            If m_Font IsNot Nothing Then
                target.Font = m_Font
            ElseIf m_FontSizeDelta <> 0 OrElse m_FontStyleDelta <> FontStyle.Regular Then
                Dim size As Single = Math.Max(1.0F, baseFont.Size + m_FontSizeDelta)
                target.Font = New Font(baseFont.FontFamily, size, baseFont.Style Or m_FontStyleDelta)
            End If
            If Not m_ForeColor.IsEmpty Then target.ForeColor = m_ForeColor
            If Not m_BackColor.IsEmpty Then target.BackColor = m_BackColor
        End Sub
    End Class

    ''' <summary>Image of a button or layout item: a bitmap and/or an SVG image.</summary>
    Public Class ImageOptions
        Public Event Changed As EventHandler

        Private m_Image As Image
        Private m_SvgImage As Svg.SvgImage

        Public Property AllowGlyphSkinning As DefaultBoolean = DefaultBoolean.Default
        Public Property ImageToTextDistance As Integer

        Public Property Image As Image
            Get
                Return m_Image
            End Get
            Set(value As Image)
                m_Image = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property SvgImage As Svg.SvgImage
            Get
                Return m_SvgImage
            End Get
            Set(value As Svg.SvgImage)
                m_SvgImage = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property
    End Class

End Namespace

Namespace DevExpress.Utils.Svg

    ''' <summary>
    ''' An SVG image, kept as its bytes (it is not drawn). Built from a stream, which is how the
    ''' resources rebuild it at run time.
    ''' </summary>
    Public Class SvgImage
        Private ReadOnly m_Data As Byte()

        Public Sub New(stream As Stream)
            Using copy As New MemoryStream()
                If stream IsNot Nothing Then stream.CopyTo(copy)
                m_Data = copy.ToArray()
            End Using
        End Sub

        Public ReadOnly Property Data As Byte()
            Get
                Return m_Data
            End Get
        End Property
    End Class

End Namespace

Namespace DevExpress.Data.Mask

    ''' <summary>Named by the editors' mask settings; masks are not enforced.</summary>
    Public Class RegExpMaskManager
    End Class

End Namespace
