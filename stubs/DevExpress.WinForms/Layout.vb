' Stand-in for DevExpress WinForms, written for this project (synoTro).
' XtraLayout: the layout control is a plain Panel that holds its controls where the designer put
' them. The items keep their place; an item's Visibility shows or hides its control; a label item
' and an item's caption are shown by a LabelControl the item owns, put into the layout control.

Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraLayout.Utils

Namespace DevExpress.XtraLayout.Utils

    Public Enum LayoutVisibility
        Always
        Never
        OnlyInCustomization
        OnlyInRuntime
    End Enum

End Namespace

Namespace DevExpress.XtraLayout

    Public Enum SizeConstraintsType
        [Default]
        SupportHorzAlignment
        Custom
    End Enum

    Public Enum TextAlignModeItem
        UseParentOptions
        AutoSize
        CustomSize
    End Enum

    Public Enum SimpleLabelAutoSizeMode
        None
        Horizontal
        Vertical
        Both
    End Enum

    Public Class OptionsCustomizationForm
        Public Property DesignTimeCustomizationFormPositionAndSize As Rectangle
    End Class

    ''' <summary>
    ''' A Panel holding the controls at the places the designer set. Root is the group of layout
    ''' items; at EndInit (or when Root is set later) the items' labels are put in place.
    ''' </summary>
    Public Class LayoutControl
        Inherits Panel
        Implements ISupportInitialize

        Private m_Root As LayoutControlGroup
        Private m_Initializing As Boolean

        Public ReadOnly Property OptionsCustomizationForm As New OptionsCustomizationForm()

        Public Property Root As LayoutControlGroup
            Get
                Return m_Root
            End Get
            Set(value As LayoutControlGroup)
                m_Root = value
                If value IsNot Nothing Then value.OwnerControl = Me
                Arrange()
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            m_Initializing = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            m_Initializing = False
            Arrange()
        End Sub

        ''' <summary>Puts every item of Root, nested groups too, in place.</summary>
        Friend Sub Arrange()
            If m_Root IsNot Nothing Then Arrange(m_Root)
        End Sub

        ''' <summary>Puts one item (a group with its items) in place, unless still initializing.</summary>
        Friend Sub Arrange(item As BaseLayoutItem)
            If m_Initializing Then Return
            item.Place(Me)
            Dim group As LayoutControlGroup = TryCast(item, LayoutControlGroup)
            If group IsNot Nothing Then
                For Each child As BaseLayoutItem In group.Items
                    Arrange(child)
                Next
            End If
        End Sub
    End Class

    ''' <summary>
    ''' An item of a layout: its place (Location and Size inside its group), caption and
    ''' visibility. Visible tells whether Visibility lets it show.
    ''' </summary>
    Public MustInherit Class BaseLayoutItem
        Inherits Component
        Implements ISupportInitialize

        ' Items of the root group start this far inside the layout control, and an item's control
        ' or label this far inside the item.
        Friend Shared ReadOnly RootIndent As New Size(10, 10)
        Friend Const ItemPadding As Integer = 2

        Private m_Text As String = String.Empty
        Private m_Location As Point
        Private m_Size As Size
        Private m_Visibility As LayoutVisibility = LayoutVisibility.Always
        Private m_TextVisible As Boolean = True
        Private m_Caption As LabelControl

        Public Property Name As String = String.Empty
        Public Property CustomizationFormText As String = String.Empty
        Public Property AllowHotTrack As Boolean = True
        Public Property MinSize As Size
        Public Property SizeConstraintsType As SizeConstraintsType = SizeConstraintsType.Default
        Public Property TextSize As Size
        Public Property TextAlignMode As TextAlignModeItem = TextAlignModeItem.UseParentOptions
        Public Property TextLocation As Locations = Locations.Default
        Public Property TextToControlDistance As Integer
        Public Property AllowHtmlStringInCaption As Boolean
        Public ReadOnly Property AppearanceItemCaption As New AppearanceObject()
        Public ReadOnly Property ImageOptions As New ImageOptions()

        Private m_Parent As LayoutControlGroup

        ''' <summary>The group holding this item.</summary>
        Public Property Parent As LayoutControlGroup
            Get
                Return m_Parent
            End Get
            Friend Set(value As LayoutControlGroup)
                m_Parent = value
            End Set
        End Property

        Protected Sub New()
            AddHandler AppearanceItemCaption.Changed, Sub(s, e) ApplyCaptionAppearance()
        End Sub

        Public Property Text As String
            Get
                Return m_Text
            End Get
            Set(value As String)
                m_Text = If(value, String.Empty)
                UpdateCaption()
            End Set
        End Property

        Public Property Location As Point
            Get
                Return m_Location
            End Get
            Set(value As Point)
                m_Location = value
                Rearrange()
            End Set
        End Property

        Public Property Size As Size
            Get
                Return m_Size
            End Get
            Set(value As Size)
                m_Size = value
                Rearrange()
            End Set
        End Property

        Public Property TextVisible As Boolean
            Get
                Return m_TextVisible
            End Get
            Set(value As Boolean)
                m_TextVisible = value
                UpdateCaption()
            End Set
        End Property

        Public Property Visibility As LayoutVisibility
            Get
                Return m_Visibility
            End Get
            Set(value As LayoutVisibility)
                m_Visibility = value
                OnVisibilityChanged()
                UpdateCaption()
            End Set
        End Property

        Public ReadOnly Property Visible As Boolean
            Get
                Return m_Visibility <> LayoutVisibility.Never AndAlso m_Visibility <> LayoutVisibility.OnlyInCustomization
            End Get
        End Property

        ''' <summary>The label showing this item's caption, once the item has one.</summary>
        Public ReadOnly Property CaptionLabel As LabelControl
            Get
                Return m_Caption
            End Get
        End Property

        ''' <summary>The layout control showing this item, found through its groups.</summary>
        Public ReadOnly Property Owner As LayoutControl
            Get
                Dim group As LayoutControlGroup = TryCast(Me, LayoutControlGroup)
                If group Is Nothing Then group = Parent
                While group IsNot Nothing AndAlso group.Parent IsNot Nothing
                    group = group.Parent
                End While
                If group Is Nothing Then Return Nothing
                Return group.OwnerControl
            End Get
        End Property

        ''' <summary>The item's place in the layout control's coordinates.</summary>
        Public ReadOnly Property Bounds As Rectangle
            Get
                Dim origin As Point = If(Parent Is Nothing, Point.Empty, Parent.ItemOrigin)
                Return New Rectangle(origin.X + m_Location.X, origin.Y + m_Location.Y, m_Size.Width, m_Size.Height)
            End Get
        End Property

        ''' <summary>The place of the item's content (control or label) in the layout control.</summary>
        Protected ReadOnly Property ContentBounds As Rectangle
            Get
                Dim area As Rectangle = Bounds
                area.Inflate(-ItemPadding, -ItemPadding)
                Return area
            End Get
        End Property

        ''' <summary>Creates the caption label, once.</summary>
        Protected Function EnsureCaption() As LabelControl
            If m_Caption Is Nothing Then
                m_Caption = New LabelControl() With {.AutoSizeMode = LabelAutoSizeMode.None, .AutoEllipsis = True, .Text = m_Text}
                ApplyCaptionAppearance()
            End If
            Return m_Caption
        End Function

        Private Sub ApplyCaptionAppearance()
            If m_Caption Is Nothing Then Return
            AppearanceItemCaption.ApplyTo(m_Caption, Control.DefaultFont)
            m_Caption.TextAlign = AppearanceItemCaption.TextOptions.ToContentAlignment(ContentAlignment.MiddleLeft)
        End Sub

        ''' <summary>Shows the caption label (if any) with the current text and visibility.</summary>
        Protected Overridable Sub UpdateCaption()
            If m_Caption Is Nothing Then Return
            m_Caption.Text = m_Text
            m_Caption.AllowHtmlString = AllowHtmlStringInCaption
            m_Caption.Visible = Visible AndAlso m_TextVisible
        End Sub

        Protected Overridable Sub OnVisibilityChanged()
        End Sub

        Private Sub Rearrange()
            Dim layout As LayoutControl = Owner
            If layout IsNot Nothing Then layout.Arrange(Me)
        End Sub

        ''' <summary>Puts the item's caption label into the layout control at its place.</summary>
        Friend Overridable Sub Place(layout As LayoutControl)
        End Sub

        ''' <summary>Adds the caption label to the layout control at the given place.</summary>
        Protected Sub PlaceCaption(layout As LayoutControl, area As Rectangle)
            Dim caption As LabelControl = EnsureCaption()
            If caption.Parent IsNot layout Then layout.Controls.Add(caption)
            caption.Bounds = area
            UpdateCaption()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing AndAlso m_Caption IsNot Nothing Then m_Caption.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

    ''' <summary>
    ''' An item holding a control. Visibility Never hides the control (and Always shows it again);
    ''' a visible caption (Text) is shown before or above the control.
    ''' </summary>
    Public Class LayoutControlItem
        Inherits BaseLayoutItem

        Private m_Control As Control

        Public Property ControlAlignment As ContentAlignment = ContentAlignment.MiddleCenter

        Public Property Control As Control
            Get
                Return m_Control
            End Get
            Set(value As Control)
                m_Control = value
                If value IsNot Nothing AndAlso Not Visible Then value.Visible = False
            End Set
        End Property

        Protected Overrides Sub OnVisibilityChanged()
            If m_Control IsNot Nothing Then m_Control.Visible = Visible
        End Sub

        Friend Overrides Sub Place(layout As LayoutControl)
            If m_Control Is Nothing OrElse Not TextVisible OrElse Text.Length = 0 Then Return
            Dim area As Rectangle = ContentBounds
            Dim target As Rectangle = m_Control.Bounds
            If TextLocation = Locations.Top OrElse target.Top - area.Top > target.Left - area.Left Then
                area.Height = Math.Max(1, target.Top - area.Top)
            Else
                area.Width = Math.Max(1, target.Left - area.Left)
            End If
            PlaceCaption(layout, area)
        End Sub
    End Class

    ''' <summary>An empty place in a layout.</summary>
    Public Class EmptySpaceItem
        Inherits BaseLayoutItem
    End Class

    ''' <summary>An item showing only its Text, in a LabelControl (CaptionLabel) that fills the item.</summary>
    Public Class SimpleLabelItem
        Inherits BaseLayoutItem

        Public Property AutoSizeMode As SimpleLabelAutoSizeMode = SimpleLabelAutoSizeMode.None

        Public Sub New()
            EnsureCaption()
        End Sub

        Friend Overrides Sub Place(layout As LayoutControl)
            PlaceCaption(layout, ContentBounds)
        End Sub
    End Class

    ''' <summary>A group of items. The root group's items start 10 pixels inside the layout control.</summary>
    Public Class LayoutControlGroup
        Inherits BaseLayoutItem

        Public ReadOnly Property Items As LayoutItemCollection
        Public Property EnableIndentsWithoutBorders As DefaultBoolean = DefaultBoolean.Default
        Public Property GroupBordersVisible As Boolean = True

        ''' <summary>The layout control whose Root this group is.</summary>
        Friend Property OwnerControl As LayoutControl

        Public Sub New()
            Items = New LayoutItemCollection(Me)
        End Sub

        ''' <summary>Where the group's item locations count from, in the layout control.</summary>
        Friend ReadOnly Property ItemOrigin As Point
            Get
                If Parent Is Nothing Then Return Point.Empty + RootIndent
                Return Bounds.Location + New Size(ItemPadding, ItemPadding)
            End Get
        End Property

        Friend Sub OnItemAdded(item As BaseLayoutItem)
            Dim layout As LayoutControl = Owner
            If layout IsNot Nothing Then layout.Arrange(item)
        End Sub
    End Class

    Public Class LayoutItemCollection
        Inherits Collection(Of BaseLayoutItem)

        Private ReadOnly m_Group As LayoutControlGroup

        Friend Sub New(group As LayoutControlGroup)
            m_Group = group
        End Sub

        Public Sub AddRange(newItems As BaseLayoutItem())
            For Each item As BaseLayoutItem In newItems
                Add(item)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As BaseLayoutItem)
            MyBase.InsertItem(index, item)
            item.Parent = m_Group
            m_Group.OnItemAdded(item)
        End Sub
    End Class

End Namespace
