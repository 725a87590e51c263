' Stand-in for DevExpress WinForms, written for this project (synoTro).
' XtraEditors: the form, button, label, text editors, check box, toggle, spin and checked combo box
' editors, and the message box, each on the matching System.Windows.Forms control.

Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Drawing
Imports System.Globalization
Imports System.Text.RegularExpressions
Imports System.Windows.Forms
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraEditors

    Public Enum LabelAutoSizeMode
        [Default]
        None
        Horizontal
        Vertical
    End Enum

    ''' <summary>The form's icon, from an Icon or a bitmap; an SVG image is only kept.</summary>
    Public Class FormIconOptions
        Private ReadOnly m_Owner As Form
        Private m_Image As Image
        Private m_Icon As Icon

        Public Property SvgImage As Svg.SvgImage

        Friend Sub New(owner As Form)
            m_Owner = owner
        End Sub

        Public Property Icon As Icon
            Get
                Return m_Icon
            End Get
            Set(value As Icon)
                m_Icon = value
                If value IsNot Nothing Then m_Owner.Icon = value
            End Set
        End Property

        Public Property Image As Image
            Get
                Return m_Image
            End Get
            Set(value As Image)
                m_Image = value
                If value Is Nothing Then Return
                Try
                    Using bitmap As New Bitmap(value)
                        m_Owner.Icon = System.Drawing.Icon.FromHandle(bitmap.GetHicon())
                    End Using
                Catch
                    ' No icon from this image here: the form keeps its icon.
                End Try
            End Set
        End Property
    End Class

    Public Class XtraForm
        Inherits Form

        Public ReadOnly Property IconOptions As FormIconOptions

        Public Sub New()
            IconOptions = New FormIconOptions(Me)
        End Sub

        ' The form and its controls keep the sizes and places the designer set: they are not
        ' scaled to this machine's font.
        Protected Overrides Sub ScaleControl(factor As SizeF, specified As BoundsSpecified)
        End Sub

        Protected Overrides ReadOnly Property ScaleChildren As Boolean
            Get
                Return False
            End Get
        End Property
    End Class

    ''' <summary>Message boxes: the same arguments as MessageBox.Show, which shows them.</summary>
    Public NotInheritable Class XtraMessageBox
        Private Sub New()
        End Sub

        Public Shared Function Show(text As String) As DialogResult
            Return MessageBox.Show(text)
        End Function

        Public Shared Function Show(text As String, caption As String) As DialogResult
            Return MessageBox.Show(text, caption)
        End Function

        Public Shared Function Show(text As String, caption As String, buttons As MessageBoxButtons) As DialogResult
            Return MessageBox.Show(text, caption, buttons)
        End Function

        Public Shared Function Show(text As String, caption As String, buttons As MessageBoxButtons, icon As MessageBoxIcon) As DialogResult
            Return MessageBox.Show(text, caption, buttons, icon)
        End Function

        Public Shared Function Show(owner As IWin32Window, text As String, caption As String, buttons As MessageBoxButtons, icon As MessageBoxIcon) As DialogResult
            Return MessageBox.Show(owner, text, caption, buttons, icon)
        End Function
    End Class

    ''' <summary>A Button; ImageOptions.Image is shown before the text.</summary>
    Public Class SimpleButton
        Inherits Button

        Public ReadOnly Property ImageOptions As New ImageOptions()
        Public Property StyleController As Object

        Public Sub New()
            AddHandler ImageOptions.Changed, AddressOf OnImageChanged
        End Sub

        Private Sub OnImageChanged(sender As Object, e As EventArgs)
            Image = ImageOptions.Image
            If Image IsNot Nothing Then
                ImageAlign = ContentAlignment.MiddleLeft
                TextImageRelation = TextImageRelation.ImageBeforeText
            End If
        End Sub
    End Class

    ''' <summary>
    ''' A Label. Appearance sets its font, colour and alignment. AutoSizeMode Default or Horizontal
    ''' lets it grow to its text (Label.AutoSize); None and Vertical keep the designer's size. With
    ''' AllowHtmlString the text is drawn without its tags (Text keeps them).
    ''' </summary>
    Public Class LabelControl
        Inherits Label

        Private ReadOnly m_BaseFont As Font
        Private m_AutoSizeMode As LabelAutoSizeMode

        Public ReadOnly Property Appearance As New AppearanceObject()
        Public Property AllowHtmlString As Boolean
        Public Property LineVisible As Boolean
        Public Property StyleController As Object

        Public Sub New()
            m_BaseFont = Font
            AutoSizeMode = LabelAutoSizeMode.Default
            AddHandler Appearance.Changed, AddressOf OnAppearanceChanged
        End Sub

        Public Shadows Property AutoSizeMode As LabelAutoSizeMode
            Get
                Return m_AutoSizeMode
            End Get
            Set(value As LabelAutoSizeMode)
                m_AutoSizeMode = value
                AutoSize = (value = LabelAutoSizeMode.Default OrElse value = LabelAutoSizeMode.Horizontal)
            End Set
        End Property

        Private Sub OnAppearanceChanged(sender As Object, e As EventArgs)
            Appearance.ApplyTo(Me, m_BaseFont)
            TextAlign = Appearance.TextOptions.ToContentAlignment(ContentAlignment.TopLeft)
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            If Not AllowHtmlString Then
                MyBase.OnPaint(e)
                Return
            End If
            Dim plain As String = Regex.Replace(Text, "<[^>]*>", String.Empty)
            Dim flags As TextFormatFlags = TextFormatFlags.WordBreak
            If (TextAlign And (ContentAlignment.TopCenter Or ContentAlignment.MiddleCenter Or ContentAlignment.BottomCenter)) <> 0 Then flags = flags Or TextFormatFlags.HorizontalCenter
            If (TextAlign And (ContentAlignment.TopRight Or ContentAlignment.MiddleRight Or ContentAlignment.BottomRight)) <> 0 Then flags = flags Or TextFormatFlags.Right
            If (TextAlign And (ContentAlignment.MiddleLeft Or ContentAlignment.MiddleCenter Or ContentAlignment.MiddleRight)) <> 0 Then flags = flags Or TextFormatFlags.VerticalCenter
            If (TextAlign And (ContentAlignment.BottomLeft Or ContentAlignment.BottomCenter Or ContentAlignment.BottomRight)) <> 0 Then flags = flags Or TextFormatFlags.Bottom
            TextRenderer.DrawText(e.Graphics, plain, Font, ClientRectangle, ForeColor, flags)
        End Sub
    End Class

    ''' <summary>
    ''' A TextBox. EditValue is the value last set, or the text once the text is typed or set.
    ''' </summary>
    Public Class TextEdit
        Inherits TextBox

        Private ReadOnly m_Properties As RepositoryItemTextEdit
        Private ReadOnly m_BaseFont As Font
        Private m_Value As Object
        Private m_SettingText As Boolean

        Public Property StyleController As Object

        Public Sub New()
            m_BaseFont = Font
            m_Properties = CreateProperties()
            AddHandler m_Properties.Changed, Sub(s, e) ApplyProperties()
        End Sub

        Protected Overridable Function CreateProperties() As RepositoryItemTextEdit
            Return New RepositoryItemTextEdit()
        End Function

        Public ReadOnly Property Properties As RepositoryItemTextEdit
            Get
                Return m_Properties
            End Get
        End Property

        Public Overridable Property EditValue As Object
            Get
                Return m_Value
            End Get
            Set(value As Object)
                m_Value = value
                ShowText(If(value Is Nothing, String.Empty, Convert.ToString(value, CultureInfo.CurrentCulture)))
            End Set
        End Property

        ''' <summary>Sets the shown text without taking it as the edit value.</summary>
        Protected Sub ShowText(value As String)
            m_SettingText = True
            Try
                Text = value
            Finally
                m_SettingText = False
            End Try
        End Sub

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            If Not m_SettingText Then m_Value = Text
            MyBase.OnTextChanged(e)
        End Sub

        Protected Overridable Sub ApplyProperties()
            Me.ReadOnly = m_Properties.ReadOnly
            m_Properties.Appearance.ApplyTo(Me, m_BaseFont)
            Select Case m_Properties.Appearance.TextOptions.HAlignment
                Case HorzAlignment.Center
                    TextAlign = HorizontalAlignment.Center
                Case HorzAlignment.Far
                    TextAlign = HorizontalAlignment.Right
                Case Else
                    TextAlign = HorizontalAlignment.Left
            End Select
        End Sub
    End Class

    ''' <summary>A TextEdit of several lines.</summary>
    Public Class MemoEdit
        Inherits TextEdit

        Public Sub New()
            Multiline = True
            AcceptsReturn = True
            ScrollBars = ScrollBars.Vertical
        End Sub
    End Class

    ''' <summary>A TextEdit for a number: EditValue is a Decimal (the typed text when it is one).</summary>
    Public Class SpinEdit
        Inherits TextEdit

        Protected Overrides Function CreateProperties() As RepositoryItemTextEdit
            Return New RepositoryItemSpinEdit()
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemSpinEdit
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemSpinEdit)
            End Get
        End Property

        Public Overrides Property EditValue As Object
            Get
                Dim number As Decimal
                If Decimal.TryParse(Text, NumberStyles.Number, CultureInfo.CurrentCulture, number) Then Return number
                If Decimal.TryParse(Text, NumberStyles.Number, CultureInfo.InvariantCulture, number) Then Return number
                Return MyBase.EditValue
            End Get
            Set(value As Object)
                Dim number As Decimal
                If value IsNot Nothing AndAlso Not TypeOf value Is String AndAlso TryToDecimal(value, number) Then
                    MyBase.EditValue = number
                Else
                    MyBase.EditValue = value
                End If
            End Set
        End Property

        ''' <summary>Only digits are typed (and, for a float value, a sign and separator).</summary>
        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            Dim allowed As Boolean = Char.IsControl(e.KeyChar) OrElse Char.IsDigit(e.KeyChar)
            If Properties.IsFloatValue Then allowed = allowed OrElse e.KeyChar = "-"c OrElse CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator.Contains(e.KeyChar)
            If Not allowed Then e.Handled = True
            MyBase.OnKeyPress(e)
        End Sub

        Private Shared Function TryToDecimal(value As Object, ByRef number As Decimal) As Boolean
            Try
                number = Convert.ToDecimal(value, CultureInfo.CurrentCulture)
                Return True
            Catch
                Return False
            End Try
        End Function
    End Class

    ''' <summary>A CheckBox; Properties.Caption is its text.</summary>
    Public Class CheckEdit
        Inherits CheckBox

        Public ReadOnly Property Properties As New RepositoryItemCheckEdit()
        Public Property StyleController As Object

        Public Sub New()
            AddHandler Properties.Changed, Sub(s, e) Text = Properties.Caption
        End Sub
    End Class

    ''' <summary>A CheckBox; IsOn is Checked, and its text is Properties.OnText or OffText.</summary>
    Public Class ToggleSwitch
        Inherits CheckBox

        Public ReadOnly Property Properties As New RepositoryItemToggleSwitch()
        Public Property StyleController As Object

        Public Sub New()
            AddHandler Properties.Changed, Sub(s, e) ShowState()
            ShowState()
        End Sub

        Public Property IsOn As Boolean
            Get
                Return Checked
            End Get
            Set(value As Boolean)
                Checked = value
            End Set
        End Property

        Protected Overrides Sub OnCheckedChanged(e As EventArgs)
            ShowState()
            MyBase.OnCheckedChanged(e)
        End Sub

        Private Sub ShowState()
            Text = If(Checked, Properties.OnText, Properties.OffText)
        End Sub
    End Class

    ''' <summary>
    ''' A read-only TextEdit showing the checked items' descriptions; a click opens a list of the
    ''' items to check. EditValue reads as the checked items' values joined with ", " (for example
    ''' "0, 2"); set to such a text, it checks exactly the items whose value is in it.
    ''' </summary>
    Public Class CheckedComboBoxEdit
        Inherits TextEdit

        Private m_SetValue As Object
        Private m_HasSetValue As Boolean

        Public Sub New()
            Me.ReadOnly = True
            BackColor = SystemColors.Window
            AddHandler Properties.Items.ItemsChanged, AddressOf OnItemsChanged
        End Sub

        Protected Overrides Function CreateProperties() As RepositoryItemTextEdit
            Return New RepositoryItemCheckedComboBoxEdit()
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemCheckedComboBoxEdit
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemCheckedComboBoxEdit)
            End Get
        End Property

        Public Overrides Property EditValue As Object
            Get
                Dim values As New List(Of String)
                For Each item As CheckedListBoxItem In Properties.Items
                    If item.CheckState = CheckState.Checked Then values.Add(Convert.ToString(item.Value, CultureInfo.InvariantCulture))
                Next
                Return String.Join(", ", values)
            End Get
            Set(value As Object)
                m_SetValue = value
                m_HasSetValue = True
                ApplyValue(value)
            End Set
        End Property

        ''' <summary>Applies the value last set to EditValue to the items again.</summary>
        Public Sub RefreshEditValue()
            If m_HasSetValue Then ApplyValue(m_SetValue)
            ShowChecked()
        End Sub

        Private Sub ApplyValue(value As Object)
            Dim parts As New List(Of String)
            If value IsNot Nothing Then
                For Each part As String In Convert.ToString(value, CultureInfo.InvariantCulture).Split(","c)
                    If part.Trim().Length > 0 Then parts.Add(part.Trim())
                Next
            End If
            For Each item As CheckedListBoxItem In Properties.Items
                Dim itemText As String = Convert.ToString(item.Value, CultureInfo.InvariantCulture)
                item.CheckState = If(parts.Contains(itemText), CheckState.Checked, CheckState.Unchecked)
            Next
            ShowChecked()
        End Sub

        Private Sub OnItemsChanged(sender As Object, e As EventArgs)
            ' Items added after EditValue was set take their check marks from it.
            If m_HasSetValue Then ApplyValue(m_SetValue) Else ShowChecked()
        End Sub

        Private Sub ShowChecked()
            Dim names As New List(Of String)
            For Each item As CheckedListBoxItem In Properties.Items
                If item.CheckState = CheckState.Checked Then names.Add(item.Description)
            Next
            ShowText(String.Join(", ", names))
        End Sub

        Protected Overrides Sub ApplyProperties()
            MyBase.ApplyProperties()
            Me.ReadOnly = True
            BackColor = SystemColors.Window
        End Sub

        Protected Overrides Sub OnClick(e As EventArgs)
            MyBase.OnClick(e)
            ShowPopup()
        End Sub

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If e.KeyCode = Keys.F4 OrElse (e.Alt AndAlso e.KeyCode = Keys.Down) Then ShowPopup()
        End Sub

        ''' <summary>Opens the list of items; each click checks or unchecks one.</summary>
        Public Sub ShowPopup()
            Dim menu As New ContextMenuStrip() With {.Font = Font}
            For Each item As CheckedListBoxItem In Properties.Items
                Dim entry As New ToolStripMenuItem(item.Description) With {.CheckOnClick = True, .Checked = (item.CheckState = CheckState.Checked), .Tag = item}
                AddHandler entry.CheckedChanged, AddressOf OnEntryChecked
                menu.Items.Add(entry)
            Next
            AddHandler menu.Closing, Sub(s, e) e.Cancel = (e.CloseReason = ToolStripDropDownCloseReason.ItemClicked)
            AddHandler menu.Closed, Sub(s, e) BeginInvoke(New MethodInvoker(AddressOf menu.Dispose))
            menu.Show(Me, New Point(0, Height))
        End Sub

        Private Sub OnEntryChecked(sender As Object, e As EventArgs)
            Dim entry As ToolStripMenuItem = DirectCast(sender, ToolStripMenuItem)
            DirectCast(entry.Tag, CheckedListBoxItem).CheckState = If(entry.Checked, CheckState.Checked, CheckState.Unchecked)
            m_SetValue = EditValue
            m_HasSetValue = True
            ShowChecked()
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraEditors.Controls

    Public Enum ButtonPredefines
        Glyph
        Ellipsis
        Combo
        SpinUp
        SpinDown
        Close
    End Enum

    Public Class EditorButton
        Public Property Kind As ButtonPredefines

        Public Sub New()
            Kind = ButtonPredefines.Ellipsis
        End Sub

        Public Sub New(kind As ButtonPredefines)
            Me.Kind = kind
        End Sub
    End Class

    Public Class EditorButtonCollection
        Inherits Collection(Of EditorButton)

        Public Sub AddRange(buttons As EditorButton())
            For Each button As EditorButton In buttons
                Add(button)
            Next
        End Sub
    End Class

    ''' <summary>An item of a checked combo box: its value, the text shown and its check state.</summary>
    Public Class CheckedListBoxItem
        Public Property Value As Object
        Public Property Description As String
        Public Property CheckState As CheckState

        Public Sub New(value As Object, description As String)
            Me.New(value, description, CheckState.Unchecked)
        End Sub

        Public Sub New(value As Object, description As String, checkState As CheckState)
            Me.Value = value
            Me.Description = description
            Me.CheckState = checkState
        End Sub

        Public Overrides Function ToString() As String
            Return Description
        End Function
    End Class

    Public Class CheckedListBoxItemCollection
        Inherits Collection(Of CheckedListBoxItem)

        Public Event ItemsChanged As EventHandler

        Public Sub AddRange(newItems As CheckedListBoxItem())
            For Each item As CheckedListBoxItem In newItems
                Items.Add(item)
            Next
            RaiseEvent ItemsChanged(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As CheckedListBoxItem)
            MyBase.InsertItem(index, item)
            RaiseEvent ItemsChanged(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            RaiseEvent ItemsChanged(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            RaiseEvent ItemsChanged(Me, EventArgs.Empty)
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraEditors.Repository

    ''' <summary>Settings of an editor. The designer brackets them with BeginInit and EndInit.</summary>
    Public MustInherit Class RepositoryItem
        Implements ISupportInitialize

        Public Event Changed As EventHandler

        Private m_ReadOnly As Boolean

        Public ReadOnly Property Appearance As New AppearanceObject()

        Protected Sub New()
            AddHandler Appearance.Changed, Sub(s, e) OnChanged()
        End Sub

        Public Property [ReadOnly] As Boolean
            Get
                Return m_ReadOnly
            End Get
            Set(value As Boolean)
                m_ReadOnly = value
                OnChanged()
            End Set
        End Property

        Protected Sub OnChanged()
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            OnChanged()
        End Sub
    End Class

    ''' <summary>Mask settings, kept by name; the mask is not enforced.</summary>
    Public Class MaskSettings
        Private ReadOnly m_Values As New Dictionary(Of String, Object)

        Public Sub [Set](name As String, value As Object)
            m_Values(name) = value
        End Sub

        Public Function [Get](name As String) As Object
            Dim value As Object = Nothing
            m_Values.TryGetValue(name, value)
            Return value
        End Function
    End Class

    Public Class AdvancedModeOptions
        Public Property Label As String
    End Class

    Public Class RepositoryItemTextEdit
        Inherits RepositoryItem

        Public ReadOnly Property MaskSettings As New MaskSettings()
        Public ReadOnly Property AdvancedModeOptions As New AdvancedModeOptions()
        Public Property UseAdvancedMode As DefaultBoolean = DefaultBoolean.Default
    End Class

    Public Class RepositoryItemButtonEdit
        Inherits RepositoryItemTextEdit

        Public ReadOnly Property Buttons As New EditorButtonCollection()
    End Class

    Public Class RepositoryItemSpinEdit
        Inherits RepositoryItemButtonEdit

        Public Property IsFloatValue As Boolean = True
    End Class

    Public Class RepositoryItemCheckedComboBoxEdit
        Inherits RepositoryItemButtonEdit

        Public ReadOnly Property Items As New CheckedListBoxItemCollection()
    End Class

    Public Class RepositoryItemCheckEdit
        Inherits RepositoryItem

        Private m_Caption As String = String.Empty

        Public Property Caption As String
            Get
                Return m_Caption
            End Get
            Set(value As String)
                m_Caption = value
                OnChanged()
            End Set
        End Property
    End Class

    Public Class RepositoryItemToggleSwitch
        Inherits RepositoryItem

        Private m_OnText As String = "On"
        Private m_OffText As String = "Off"

        Public Property OnText As String
            Get
                Return m_OnText
            End Get
            Set(value As String)
                m_OnText = value
                OnChanged()
            End Set
        End Property

        Public Property OffText As String
            Get
                Return m_OffText
            End Get
            Set(value As String)
                m_OffText = value
                OnChanged()
            End Set
        End Property
    End Class

End Namespace
