<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ErrorReportForm
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ErrorReportForm))
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.MainRootGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.HeaderLabelItem = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.DescriptionLabelItem = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.InstructionLabelItem = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.HostEdit = New DevExpress.XtraEditors.TextEdit()
        Me.PortEdit = New DevExpress.XtraEditors.TextEdit()
        Me.DatabaseEdit = New DevExpress.XtraEditors.TextEdit()
        Me.chkAdvancedMode = New DevExpress.XtraEditors.CheckEdit()
        Me.edtErrorMessage = New DevExpress.XtraEditors.MemoEdit()
        Me.SendButton = New DevExpress.XtraEditors.SimpleButton()
        Me.CancelButton = New DevExpress.XtraEditors.SimpleButton()
        Me.MainTabs = New DevExpress.XtraTab.XtraTabControl()
        Me.MainTabsItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.DetailsTabPage = New DevExpress.XtraTab.XtraTabPage()
        Me.ResultTabPage = New DevExpress.XtraTab.XtraTabPage()
        Me.DetailsLayout = New DevExpress.XtraLayout.LayoutControl()
        Me.DetailsRootGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.HostEditItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.PortEditItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.DatabaseEditItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.RememberCheckItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.DetailsMemoItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ResultLayout = New DevExpress.XtraLayout.LayoutControl()
        Me.ResultRootGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.ResultTitleLabel = New DevExpress.XtraEditors.LabelControl()
        Me.ResultTitleItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ResultSpacer = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.ResultCaptionLabel = New DevExpress.XtraEditors.LabelControl()
        Me.ResultCaptionItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ResultEdit = New DevExpress.XtraEditors.TextEdit()
        Me.ResultEditItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.CancelButtonItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SendButtonItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ButtonSpacer = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.HelpTabPage = New DevExpress.XtraTab.XtraTabPage()
        Me.HelpLayout = New DevExpress.XtraLayout.LayoutControl()
        Me.HelpRootGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.HelpTitleLabel = New DevExpress.XtraEditors.LabelControl()
        Me.HelpTitleItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.HelpSpacer = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.HelpTextLabel = New DevExpress.XtraEditors.LabelControl()
        Me.HelpTextItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.HiddenButton = New DevExpress.XtraEditors.SimpleButton()
        Me.HelpLeftButton = New DevExpress.XtraEditors.SimpleButton()
        Me.HelpRightButton = New DevExpress.XtraEditors.SimpleButton()
        Me.HelpRightItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.HelpLeftItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.HiddenItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.ResultNoteItem = New DevExpress.XtraLayout.LayoutControlItem()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.MainRootGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HeaderLabelItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DescriptionLabelItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.InstructionLabelItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HostEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PortEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DatabaseEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkAdvancedMode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edtErrorMessage.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MainTabs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainTabs.SuspendLayout()
        CType(Me.MainTabsItem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DetailsTabPage.SuspendLayout()
        Me.ResultTabPage.SuspendLayout()
        CType(Me.DetailsLayout, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DetailsLayout.SuspendLayout()
        CType(Me.DetailsRootGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HostEditItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PortEditItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DatabaseEditItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RememberCheckItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DetailsMemoItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ResultLayout, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ResultLayout.SuspendLayout()
        CType(Me.ResultRootGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ResultTitleItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ResultSpacer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ResultCaptionItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ResultEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ResultEditItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CancelButtonItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SendButtonItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ButtonSpacer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.HelpTabPage.SuspendLayout()
        CType(Me.HelpLayout, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.HelpLayout.SuspendLayout()
        CType(Me.HelpRootGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HelpTitleItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HelpSpacer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HelpTextItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HelpRightItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HelpLeftItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HiddenItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ResultNoteItem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.MainTabs)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(1053, 278, 650, 400)
        Me.LayoutControl1.Root = Me.MainRootGroup
        Me.LayoutControl1.Size = New System.Drawing.Size(789, 542)
        Me.LayoutControl1.TabIndex = 0
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'MainRootGroup
        '
        Me.MainRootGroup.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.MainRootGroup.GroupBordersVisible = False
        Me.MainRootGroup.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.HeaderLabelItem, Me.DescriptionLabelItem, Me.InstructionLabelItem, Me.MainTabsItem})
        Me.MainRootGroup.Name = "Root"
        Me.MainRootGroup.Size = New System.Drawing.Size(789, 542)
        Me.MainRootGroup.TextVisible = False
        '
        'HeaderLabelItem
        '
        Me.HeaderLabelItem.AllowHotTrack = False
        Me.HeaderLabelItem.AllowHtmlStringInCaption = True
        Me.HeaderLabelItem.AppearanceItemCaption.Options.UseTextOptions = True
        Me.HeaderLabelItem.AppearanceItemCaption.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Top
        Me.HeaderLabelItem.AppearanceItemCaption.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.HeaderLabelItem.ImageOptions.ImageToTextDistance = 10
        Me.HeaderLabelItem.ImageOptions.SvgImage = CType(resources.GetObject("SimpleLabelItem1.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.HeaderLabelItem.Location = New System.Drawing.Point(0, 0)
        Me.HeaderLabelItem.MinSize = New System.Drawing.Size(197, 36)
        Me.HeaderLabelItem.Name = "SimpleLabelItem1"
        Me.HeaderLabelItem.Size = New System.Drawing.Size(769, 52)
        Me.HeaderLabelItem.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.HeaderLabelItem.TextSize = New System.Drawing.Size(193, 32)
        '
        'DescriptionLabelItem
        '
        Me.DescriptionLabelItem.AllowHotTrack = False
        Me.DescriptionLabelItem.AllowHtmlStringInCaption = True
        Me.DescriptionLabelItem.AppearanceItemCaption.Options.UseTextOptions = True
        Me.DescriptionLabelItem.AppearanceItemCaption.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Top
        Me.DescriptionLabelItem.AppearanceItemCaption.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.DescriptionLabelItem.AutoSizeMode = DevExpress.XtraLayout.SimpleLabelAutoSizeMode.Both
        Me.DescriptionLabelItem.Location = New System.Drawing.Point(0, 101)
        Me.DescriptionLabelItem.MinSize = New System.Drawing.Size(54, 24)
        Me.DescriptionLabelItem.Name = "SimpleLabelItem2"
        Me.DescriptionLabelItem.Size = New System.Drawing.Size(769, 65)
        Me.DescriptionLabelItem.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.DescriptionLabelItem.Text = resources.GetString("SimpleLabelItem2.Text")
        Me.DescriptionLabelItem.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.DescriptionLabelItem.TextSize = New System.Drawing.Size(50, 20)
        '
        'InstructionLabelItem
        '
        Me.InstructionLabelItem.AllowHotTrack = False
        Me.InstructionLabelItem.AppearanceItemCaption.FontSizeDelta = 2
        Me.InstructionLabelItem.AppearanceItemCaption.FontStyleDelta = System.Drawing.FontStyle.Bold
        Me.InstructionLabelItem.AppearanceItemCaption.Options.UseFont = True
        Me.InstructionLabelItem.AppearanceItemCaption.Options.UseTextOptions = True
        Me.InstructionLabelItem.AppearanceItemCaption.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.InstructionLabelItem.AutoSizeMode = DevExpress.XtraLayout.SimpleLabelAutoSizeMode.Both
        Me.InstructionLabelItem.Location = New System.Drawing.Point(0, 52)
        Me.InstructionLabelItem.MinSize = New System.Drawing.Size(197, 25)
        Me.InstructionLabelItem.Name = "SimpleLabelItem7"
        Me.InstructionLabelItem.Size = New System.Drawing.Size(769, 49)
        Me.InstructionLabelItem.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.InstructionLabelItem.Text = "Configurazione azienda"
        Me.InstructionLabelItem.TextSize = New System.Drawing.Size(193, 21)
        '
        'HostEdit
        '
        Me.HostEdit.Location = New System.Drawing.Point(12, 12)
        Me.HostEdit.Name = "pnHost"
        Me.HostEdit.Properties.AdvancedModeOptions.Label = "Host"
        Me.HostEdit.Properties.UseAdvancedMode = DevExpress.Utils.DefaultBoolean.[True]
        Me.HostEdit.Size = New System.Drawing.Size(367, 42)
        Me.HostEdit.StyleController = Me.DetailsLayout
        Me.HostEdit.TabIndex = 4
        '
        'PortEdit
        '
        Me.PortEdit.Location = New System.Drawing.Point(383, 12)
        Me.PortEdit.Name = "pnPorta"
        Me.PortEdit.Properties.AdvancedModeOptions.Label = "Porta"
        Me.PortEdit.Properties.UseAdvancedMode = DevExpress.Utils.DefaultBoolean.[True]
        Me.PortEdit.Size = New System.Drawing.Size(368, 42)
        Me.PortEdit.StyleController = Me.DetailsLayout
        Me.PortEdit.TabIndex = 5
        '
        'DatabaseEdit
        '
        Me.DatabaseEdit.Location = New System.Drawing.Point(12, 58)
        Me.DatabaseEdit.Name = "pnDatabase"
        Me.DatabaseEdit.Properties.AdvancedModeOptions.Label = "Database"
        Me.DatabaseEdit.Properties.UseAdvancedMode = DevExpress.Utils.DefaultBoolean.[True]
        Me.DatabaseEdit.Size = New System.Drawing.Size(739, 42)
        Me.DatabaseEdit.StyleController = Me.DetailsLayout
        Me.DatabaseEdit.TabIndex = 6
        '
        'chkAdvancedMode
        '
        Me.chkAdvancedMode.Location = New System.Drawing.Point(12, 104)
        Me.chkAdvancedMode.Margin = New System.Windows.Forms.Padding(4)
        Me.chkAdvancedMode.Name = "chkAdvancedMode"
        Me.chkAdvancedMode.Properties.Caption = "Configurazione avanzata"
        Me.chkAdvancedMode.Size = New System.Drawing.Size(739, 21)
        Me.chkAdvancedMode.StyleController = Me.DetailsLayout
        Me.chkAdvancedMode.TabIndex = 9
        '
        'edtErrorMessage
        '
        Me.edtErrorMessage.Location = New System.Drawing.Point(12, 151)
        Me.edtErrorMessage.Margin = New System.Windows.Forms.Padding(4)
        Me.edtErrorMessage.Name = "edtErrorMessage"
        Me.edtErrorMessage.Properties.UseAdvancedMode = DevExpress.Utils.DefaultBoolean.[True]
        Me.edtErrorMessage.Size = New System.Drawing.Size(739, 120)
        Me.edtErrorMessage.StyleController = Me.DetailsLayout
        Me.edtErrorMessage.TabIndex = 8
        '
        'SendButton
        '
        Me.SendButton.ImageOptions.SvgImage = CType(resources.GetObject("btnChiudi.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.SendButton.Location = New System.Drawing.Point(383, 275)
        Me.SendButton.Name = "btnChiudi"
        Me.SendButton.Size = New System.Drawing.Size(368, 36)
        Me.SendButton.StyleController = Me.DetailsLayout
        Me.SendButton.TabIndex = 6
        Me.SendButton.Text = "Chiudi"
        '
        'CancelButton
        '
        Me.CancelButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelButton.ImageOptions.SvgImage = CType(resources.GetObject("bntInvia.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.CancelButton.Location = New System.Drawing.Point(12, 275)
        Me.CancelButton.Name = "bntInvia"
        Me.CancelButton.Size = New System.Drawing.Size(367, 36)
        Me.CancelButton.StyleController = Me.DetailsLayout
        Me.CancelButton.TabIndex = 5
        Me.CancelButton.Text = "Invia"
        '
        'MainTabs
        '
        Me.MainTabs.Location = New System.Drawing.Point(12, 178)
        Me.MainTabs.Name = "XtraTabControl1"
        Me.MainTabs.SelectedTabPage = Me.DetailsTabPage
        Me.MainTabs.Size = New System.Drawing.Size(765, 352)
        Me.MainTabs.TabIndex = 10
        Me.MainTabs.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.DetailsTabPage, Me.ResultTabPage, Me.HelpTabPage})
        '
        'MainTabsItem
        '
        Me.MainTabsItem.Control = Me.MainTabs
        Me.MainTabsItem.Location = New System.Drawing.Point(0, 166)
        Me.MainTabsItem.Name = ""
        Me.MainTabsItem.Size = New System.Drawing.Size(769, 356)
        Me.MainTabsItem.TextSize = New System.Drawing.Size(0, 0)
        Me.MainTabsItem.TextVisible = False
        '
        'DetailsTabPage
        '
        Me.DetailsTabPage.Controls.Add(Me.DetailsLayout)
        Me.DetailsTabPage.Name = "XtraTabPage1"
        Me.DetailsTabPage.Size = New System.Drawing.Size(763, 323)
        Me.DetailsTabPage.Text = "XtraTabPage1"
        '
        'ResultTabPage
        '
        Me.ResultTabPage.Controls.Add(Me.ResultLayout)
        Me.ResultTabPage.Name = "XtraTabPage2"
        Me.ResultTabPage.Size = New System.Drawing.Size(763, 323)
        Me.ResultTabPage.Text = "XtraTabPage2"
        '
        'DetailsLayout
        '
        Me.DetailsLayout.Controls.Add(Me.edtErrorMessage)
        Me.DetailsLayout.Controls.Add(Me.chkAdvancedMode)
        Me.DetailsLayout.Controls.Add(Me.SendButton)
        Me.DetailsLayout.Controls.Add(Me.CancelButton)
        Me.DetailsLayout.Controls.Add(Me.DatabaseEdit)
        Me.DetailsLayout.Controls.Add(Me.PortEdit)
        Me.DetailsLayout.Controls.Add(Me.HostEdit)
        Me.DetailsLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DetailsLayout.Location = New System.Drawing.Point(0, 0)
        Me.DetailsLayout.Name = "LayoutControl2"
        Me.DetailsLayout.Root = Me.DetailsRootGroup
        Me.DetailsLayout.Size = New System.Drawing.Size(763, 323)
        Me.DetailsLayout.TabIndex = 0
        Me.DetailsLayout.Text = "LayoutControl2"
        '
        'DetailsRootGroup
        '
        Me.DetailsRootGroup.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.DetailsRootGroup.GroupBordersVisible = False
        Me.DetailsRootGroup.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.HostEditItem, Me.PortEditItem, Me.DatabaseEditItem, Me.RememberCheckItem, Me.DetailsMemoItem, Me.CancelButtonItem, Me.SendButtonItem})
        Me.DetailsRootGroup.Name = "Root"
        Me.DetailsRootGroup.Size = New System.Drawing.Size(763, 323)
        Me.DetailsRootGroup.TextVisible = False
        '
        'HostEditItem
        '
        Me.HostEditItem.Control = Me.HostEdit
        Me.HostEditItem.Location = New System.Drawing.Point(0, 0)
        Me.HostEditItem.Name = "qEmail"
        Me.HostEditItem.Size = New System.Drawing.Size(371, 46)
        Me.HostEditItem.TextSize = New System.Drawing.Size(0, 0)
        Me.HostEditItem.TextVisible = False
        '
        'PortEditItem
        '
        Me.PortEditItem.Control = Me.PortEdit
        Me.PortEditItem.Location = New System.Drawing.Point(371, 0)
        Me.PortEditItem.Name = "qDb_Porta"
        Me.PortEditItem.Size = New System.Drawing.Size(372, 46)
        Me.PortEditItem.TextSize = New System.Drawing.Size(0, 0)
        Me.PortEditItem.TextVisible = False
        '
        'DatabaseEditItem
        '
        Me.DatabaseEditItem.Control = Me.DatabaseEdit
        Me.DatabaseEditItem.Location = New System.Drawing.Point(0, 46)
        Me.DatabaseEditItem.Name = "qDb_Host"
        Me.DatabaseEditItem.Size = New System.Drawing.Size(743, 46)
        Me.DatabaseEditItem.TextSize = New System.Drawing.Size(0, 0)
        Me.DatabaseEditItem.TextVisible = False
        '
        'RememberCheckItem
        '
        Me.RememberCheckItem.Control = Me.chkAdvancedMode
        Me.RememberCheckItem.Location = New System.Drawing.Point(0, 92)
        Me.RememberCheckItem.Name = "qDb_Nome"
        Me.RememberCheckItem.Size = New System.Drawing.Size(743, 25)
        Me.RememberCheckItem.TextSize = New System.Drawing.Size(0, 0)
        Me.RememberCheckItem.TextVisible = False
        '
        'DetailsMemoItem
        '
        Me.DetailsMemoItem.Control = Me.edtErrorMessage
        Me.DetailsMemoItem.Location = New System.Drawing.Point(0, 117)
        Me.DetailsMemoItem.Name = "LayoutControlItem7"
        Me.DetailsMemoItem.Size = New System.Drawing.Size(743, 146)
        Me.DetailsMemoItem.Text = "Errore"
        Me.DetailsMemoItem.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.DetailsMemoItem.TextLocation = DevExpress.Utils.Locations.Top
        Me.DetailsMemoItem.TextSize = New System.Drawing.Size(65, 17)
        Me.DetailsMemoItem.TextToControlDistance = 5
        '
        'ResultLayout
        '
        Me.ResultLayout.Controls.Add(Me.LabelControl4)
        Me.ResultLayout.Controls.Add(Me.ResultEdit)
        Me.ResultLayout.Controls.Add(Me.ResultCaptionLabel)
        Me.ResultLayout.Controls.Add(Me.ResultTitleLabel)
        Me.ResultLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ResultLayout.Location = New System.Drawing.Point(0, 0)
        Me.ResultLayout.Name = "LayoutControl4"
        Me.ResultLayout.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(1030, 278, 650, 400)
        Me.ResultLayout.Root = Me.ResultRootGroup
        Me.ResultLayout.Size = New System.Drawing.Size(763, 323)
        Me.ResultLayout.TabIndex = 0
        Me.ResultLayout.Text = "LayoutControl4"
        '
        'ResultRootGroup
        '
        Me.ResultRootGroup.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.ResultRootGroup.GroupBordersVisible = False
        Me.ResultRootGroup.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.ResultTitleItem, Me.ResultSpacer, Me.ResultCaptionItem, Me.ResultEditItem, Me.ButtonSpacer, Me.ResultNoteItem})
        Me.ResultRootGroup.Name = "Root"
        Me.ResultRootGroup.Size = New System.Drawing.Size(763, 323)
        Me.ResultRootGroup.TextVisible = False
        '
        'ResultTitleLabel
        '
        Me.ResultTitleLabel.Appearance.FontSizeDelta = 2
        Me.ResultTitleLabel.Appearance.FontStyleDelta = System.Drawing.FontStyle.Bold
        Me.ResultTitleLabel.Appearance.Options.UseFont = True
        Me.ResultTitleLabel.Appearance.Options.UseTextOptions = True
        Me.ResultTitleLabel.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ResultTitleLabel.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.ResultTitleLabel.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.ResultTitleLabel.Location = New System.Drawing.Point(12, 12)
        Me.ResultTitleLabel.Name = ""
        Me.ResultTitleLabel.Size = New System.Drawing.Size(739, 21)
        Me.ResultTitleLabel.StyleController = Me.ResultLayout
        Me.ResultTitleLabel.TabIndex = 4
        Me.ResultTitleLabel.Text = ""
        '
        'ResultTitleItem
        '
        Me.ResultTitleItem.Control = Me.ResultTitleLabel
        Me.ResultTitleItem.Location = New System.Drawing.Point(0, 0)
        Me.ResultTitleItem.Name = "qAzPuntuale"
        Me.ResultTitleItem.Size = New System.Drawing.Size(743, 25)
        Me.ResultTitleItem.TextSize = New System.Drawing.Size(0, 0)
        Me.ResultTitleItem.TextVisible = False
        '
        'ResultSpacer
        '
        Me.ResultSpacer.AllowHotTrack = False
        Me.ResultSpacer.Location = New System.Drawing.Point(0, 122)
        Me.ResultSpacer.Name = ""
        Me.ResultSpacer.Size = New System.Drawing.Size(743, 181)
        Me.ResultSpacer.TextSize = New System.Drawing.Size(0, 0)
        '
        'ResultCaptionLabel
        '
        Me.ResultCaptionLabel.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.ResultCaptionLabel.Location = New System.Drawing.Point(12, 37)
        Me.ResultCaptionLabel.Name = "txtEmailAddress"
        Me.ResultCaptionLabel.Size = New System.Drawing.Size(739, 17)
        Me.ResultCaptionLabel.StyleController = Me.ResultLayout
        Me.ResultCaptionLabel.TabIndex = 5
        Me.ResultCaptionLabel.Text = "Invia un'E-Mail di configurazione a"
        '
        'ResultCaptionItem
        '
        Me.ResultCaptionItem.Control = Me.ResultCaptionLabel
        Me.ResultCaptionItem.Location = New System.Drawing.Point(0, 25)
        Me.ResultCaptionItem.Name = ""
        Me.ResultCaptionItem.Size = New System.Drawing.Size(743, 21)
        Me.ResultCaptionItem.TextSize = New System.Drawing.Size(0, 0)
        Me.ResultCaptionItem.TextVisible = False
        '
        'ResultEdit
        '
        Me.ResultEdit.Location = New System.Drawing.Point(12, 81)
        Me.ResultEdit.Name = "LabelControl2"
        Me.ResultEdit.Properties.Appearance.FontSizeDelta = 2
        Me.ResultEdit.Properties.Appearance.FontStyleDelta = System.Drawing.FontStyle.Bold
        Me.ResultEdit.Properties.Appearance.Options.UseFont = True
        Me.ResultEdit.Properties.Appearance.Options.UseTextOptions = True
        Me.ResultEdit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ResultEdit.Properties.ReadOnly = True
        Me.ResultEdit.Size = New System.Drawing.Size(739, 28)
        Me.ResultEdit.StyleController = Me.ResultLayout
        Me.ResultEdit.TabIndex = 8
        '
        'ResultEditItem
        '
        Me.ResultEditItem.Control = Me.ResultEdit
        Me.ResultEditItem.Location = New System.Drawing.Point(0, 69)
        Me.ResultEditItem.Name = ""
        Me.ResultEditItem.Size = New System.Drawing.Size(743, 32)
        Me.ResultEditItem.TextSize = New System.Drawing.Size(0, 0)
        Me.ResultEditItem.TextVisible = False
        '
        'CancelButtonItem
        '
        Me.CancelButtonItem.Control = Me.CancelButton
        Me.CancelButtonItem.Location = New System.Drawing.Point(0, 263)
        Me.CancelButtonItem.Name = "qAzPuntualeTrue"
        Me.CancelButtonItem.Size = New System.Drawing.Size(371, 40)
        Me.CancelButtonItem.TextSize = New System.Drawing.Size(0, 0)
        Me.CancelButtonItem.TextVisible = False
        '
        'SendButtonItem
        '
        Me.SendButtonItem.Control = Me.SendButton
        Me.SendButtonItem.Location = New System.Drawing.Point(371, 263)
        Me.SendButtonItem.Name = ""
        Me.SendButtonItem.Size = New System.Drawing.Size(372, 40)
        Me.SendButtonItem.TextSize = New System.Drawing.Size(0, 0)
        Me.SendButtonItem.TextVisible = False
        '
        'ButtonSpacer
        '
        Me.ButtonSpacer.AllowHotTrack = False
        Me.ButtonSpacer.Location = New System.Drawing.Point(0, 46)
        Me.ButtonSpacer.Name = "EmptySpaceItem2"
        Me.ButtonSpacer.Size = New System.Drawing.Size(743, 23)
        Me.ButtonSpacer.TextSize = New System.Drawing.Size(0, 0)
        '
        'HelpTabPage
        '
        Me.HelpTabPage.Controls.Add(Me.HelpLayout)
        Me.HelpTabPage.Name = "XtraTabPage3"
        Me.HelpTabPage.Size = New System.Drawing.Size(763, 323)
        Me.HelpTabPage.Text = "XtraTabPage3"
        '
        'HelpLayout
        '
        Me.HelpLayout.Controls.Add(Me.HiddenButton)
        Me.HelpLayout.Controls.Add(Me.HelpTextLabel)
        Me.HelpLayout.Controls.Add(Me.HelpLeftButton)
        Me.HelpLayout.Controls.Add(Me.HelpTitleLabel)
        Me.HelpLayout.Controls.Add(Me.HelpRightButton)
        Me.HelpLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.HelpLayout.Location = New System.Drawing.Point(0, 0)
        Me.HelpLayout.Name = "LayoutControl3"
        Me.HelpLayout.Root = Me.HelpRootGroup
        Me.HelpLayout.Size = New System.Drawing.Size(763, 323)
        Me.HelpLayout.TabIndex = 0
        Me.HelpLayout.Text = "LayoutControl3"
        '
        'HelpRootGroup
        '
        Me.HelpRootGroup.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.HelpRootGroup.GroupBordersVisible = False
        Me.HelpRootGroup.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.HelpTitleItem, Me.HelpSpacer, Me.HelpTextItem, Me.HelpRightItem, Me.HiddenItem, Me.HelpLeftItem})
        Me.HelpRootGroup.Name = "Root"
        Me.HelpRootGroup.Size = New System.Drawing.Size(763, 323)
        Me.HelpRootGroup.TextVisible = False
        '
        'HelpTitleLabel
        '
        Me.HelpTitleLabel.Appearance.FontSizeDelta = 3
        Me.HelpTitleLabel.Appearance.FontStyleDelta = System.Drawing.FontStyle.Bold
        Me.HelpTitleLabel.Appearance.Options.UseFont = True
        Me.HelpTitleLabel.Appearance.Options.UseTextOptions = True
        Me.HelpTitleLabel.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.HelpTitleLabel.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.HelpTitleLabel.Location = New System.Drawing.Point(12, 12)
        Me.HelpTitleLabel.Name = "LabelControl1"
        Me.HelpTitleLabel.Size = New System.Drawing.Size(739, 23)
        Me.HelpTitleLabel.StyleController = Me.HelpLayout
        Me.HelpTitleLabel.TabIndex = 6
        Me.HelpTitleLabel.Text = "Caricamento effettuato in modo puntuale"
        '
        'HelpTitleItem
        '
        Me.HelpTitleItem.Control = Me.HelpTitleLabel
        Me.HelpTitleItem.Location = New System.Drawing.Point(0, 0)
        Me.HelpTitleItem.Name = "LayoutControlItem14"
        Me.HelpTitleItem.Size = New System.Drawing.Size(743, 27)
        Me.HelpTitleItem.TextSize = New System.Drawing.Size(0, 0)
        Me.HelpTitleItem.TextVisible = False
        '
        'HelpSpacer
        '
        Me.HelpSpacer.AllowHotTrack = False
        Me.HelpSpacer.Location = New System.Drawing.Point(0, 48)
        Me.HelpSpacer.Name = "EmptySpaceItem4"
        Me.HelpSpacer.Size = New System.Drawing.Size(743, 175)
        Me.HelpSpacer.TextSize = New System.Drawing.Size(0, 0)
        '
        'HelpTextLabel
        '
        Me.HelpTextLabel.Location = New System.Drawing.Point(12, 39)
        Me.HelpTextLabel.Name = "lblBody"
        Me.HelpTextLabel.Size = New System.Drawing.Size(382, 17)
        Me.HelpTextLabel.StyleController = Me.HelpLayout
        Me.HelpTextLabel.TabIndex = 7
        Me.HelpTextLabel.Text = "Cosa sarebbe successo prima: è necessario elaborare i dati in coda manualmente"
        '
        'HelpTextItem
        '
        Me.HelpTextItem.Control = Me.HelpTextLabel
        Me.HelpTextItem.Location = New System.Drawing.Point(0, 27)
        Me.HelpTextItem.Name = "LayoutControlItem16"
        Me.HelpTextItem.Size = New System.Drawing.Size(743, 21)
        Me.HelpTextItem.TextSize = New System.Drawing.Size(0, 0)
        Me.HelpTextItem.TextVisible = False
        '
        'HiddenButton
        '
        Me.HiddenButton.ImageOptions.SvgImage = CType(resources.GetObject("btnXXX.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.HiddenButton.Location = New System.Drawing.Point(12, 235)
        Me.HiddenButton.Name = "btnXXX"
        Me.HiddenButton.Size = New System.Drawing.Size(739, 36)
        Me.HiddenButton.StyleController = Me.HelpLayout
        Me.HiddenButton.TabIndex = 12
        Me.HiddenButton.Text = "Lascia su Git e ripristina caricamento a sequenziale"
        Me.HiddenButton.Visible = False
        '
        'HelpLeftButton
        '
        Me.HelpLeftButton.ImageOptions.SvgImage = CType(resources.GetObject("btnLasciasuGit.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.HelpLeftButton.Location = New System.Drawing.Point(12, 275)
        Me.HelpLeftButton.Name = "btnLasciasuGit"
        Me.HelpLeftButton.Size = New System.Drawing.Size(367, 36)
        Me.HelpLeftButton.StyleController = Me.HelpLayout
        Me.HelpLeftButton.TabIndex = 11
        Me.HelpLeftButton.Text = "Lascia su Git"
        '
        'HelpRightButton
        '
        Me.HelpRightButton.ImageOptions.SvgImage = CType(resources.GetObject("simpleButton1.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.HelpRightButton.Location = New System.Drawing.Point(383, 275)
        Me.HelpRightButton.Name = "simpleButton1"
        Me.HelpRightButton.Size = New System.Drawing.Size(368, 36)
        Me.HelpRightButton.StyleController = Me.HelpLayout
        Me.HelpRightButton.TabIndex = 10
        Me.HelpRightButton.Text = "Chiudi"
        '
        'HelpRightItem
        '
        Me.HelpRightItem.Control = Me.HelpRightButton
        Me.HelpRightItem.Location = New System.Drawing.Point(371, 263)
        Me.HelpRightItem.Name = "LayoutControlItem20"
        Me.HelpRightItem.Size = New System.Drawing.Size(372, 40)
        Me.HelpRightItem.TextSize = New System.Drawing.Size(0, 0)
        Me.HelpRightItem.TextVisible = False
        '
        'HelpLeftItem
        '
        Me.HelpLeftItem.Control = Me.HelpLeftButton
        Me.HelpLeftItem.Location = New System.Drawing.Point(0, 263)
        Me.HelpLeftItem.Name = "LayoutControlItem19"
        Me.HelpLeftItem.Size = New System.Drawing.Size(371, 40)
        Me.HelpLeftItem.TextSize = New System.Drawing.Size(0, 0)
        Me.HelpLeftItem.TextVisible = False
        '
        'HiddenItem
        '
        Me.HiddenItem.Control = Me.HiddenButton
        Me.HiddenItem.Location = New System.Drawing.Point(0, 223)
        Me.HiddenItem.Name = "LayoutControlItem21"
        Me.HiddenItem.Size = New System.Drawing.Size(743, 40)
        Me.HiddenItem.TextSize = New System.Drawing.Size(0, 0)
        Me.HiddenItem.TextVisible = False
        Me.HiddenItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(12, 113)
        Me.LabelControl4.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(145, 17)
        Me.LabelControl4.StyleController = Me.ResultLayout
        Me.LabelControl4.TabIndex = 8
        Me.LabelControl4.Text = "Cosa sarebbe successo prima:"
        '
        'ResultNoteItem
        '
        Me.ResultNoteItem.Control = Me.LabelControl4
        Me.ResultNoteItem.Location = New System.Drawing.Point(0, 101)
        Me.ResultNoteItem.Name = "LayoutControlItem22"
        Me.ResultNoteItem.Size = New System.Drawing.Size(743, 21)
        Me.ResultNoteItem.TextSize = New System.Drawing.Size(0, 0)
        Me.ResultNoteItem.TextVisible = False
        '
        'ErrorReportForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(789, 542)
        Me.Controls.Add(Me.LayoutControl1)
        Me.IconOptions.SvgImage = CType(resources.GetObject("ErrorReportForm.IconOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.Name = "ErrorReportForm"
        Me.Text = "Errore di Caricamento Dati"
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.MainRootGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HeaderLabelItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DescriptionLabelItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.InstructionLabelItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HostEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PortEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DatabaseEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkAdvancedMode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edtErrorMessage.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MainTabs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainTabs.ResumeLayout(False)
        CType(Me.MainTabsItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DetailsTabPage.ResumeLayout(False)
        Me.ResultTabPage.ResumeLayout(False)
        CType(Me.DetailsLayout, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DetailsLayout.ResumeLayout(False)
        CType(Me.DetailsRootGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HostEditItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PortEditItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DatabaseEditItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RememberCheckItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DetailsMemoItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ResultLayout, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResultLayout.ResumeLayout(False)
        CType(Me.ResultRootGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ResultTitleItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ResultSpacer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ResultCaptionItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ResultEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ResultEditItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CancelButtonItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SendButtonItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ButtonSpacer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.HelpTabPage.ResumeLayout(False)
        CType(Me.HelpLayout, System.ComponentModel.ISupportInitialize).EndInit()
        Me.HelpLayout.ResumeLayout(False)
        CType(Me.HelpRootGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HelpTitleItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HelpSpacer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HelpTextItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HelpRightItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HelpLeftItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HiddenItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ResultNoteItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents MainRootGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents HeaderLabelItem As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents DescriptionLabelItem As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents InstructionLabelItem As DevExpress.XtraLayout.SimpleLabelItem
    Private WithEvents chkAdvancedMode As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents DatabaseEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents PortEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents HostEdit As DevExpress.XtraEditors.TextEdit
    Private WithEvents edtErrorMessage As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents MainTabs As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents DetailsTabPage As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents DetailsLayout As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents DetailsRootGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents HostEditItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents PortEditItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents DatabaseEditItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents RememberCheckItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents DetailsMemoItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ResultTabPage As DevExpress.XtraTab.XtraTabPage
    Friend Shadows WithEvents CancelButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SendButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents MainTabsItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ResultLayout As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents ResultEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ResultCaptionLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ResultTitleLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ResultRootGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents ResultTitleItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ResultSpacer As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents ResultCaptionItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ResultEditItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents CancelButtonItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SendButtonItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ButtonSpacer As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents HelpTabPage As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents HelpLayout As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents HiddenButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents HelpTextLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents HelpLeftButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents HelpTitleLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents HelpRightButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents HelpRootGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents HelpTitleItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents HelpSpacer As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents HelpTextItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents HelpRightItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents HiddenItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents HelpLeftItem As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ResultNoteItem As DevExpress.XtraLayout.LayoutControlItem
End Class
