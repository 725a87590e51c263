<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SettingsForm
  Inherits DevExpress.XtraEditors.XtraForm

  'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
  <System.Diagnostics.DebuggerNonUserCode()> _
  Protected Overrides Sub Dispose(ByVal disposing As Boolean)
    If disposing AndAlso components IsNot Nothing Then
      components.Dispose()
    End If
    MyBase.Dispose(disposing)
  End Sub

  'Richiesto da Progettazione Windows Form
  Private components As System.ComponentModel.IContainer

  'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
  'Può essere modificata in Progettazione Windows Form.  
  'Non modificarla nell'editor del codice.
  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SettingsForm))
    Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
    Me.StaffCountButton = New DevExpress.XtraEditors.SimpleButton()
    Me.TrialLabel = New DevExpress.XtraEditors.LabelControl()
    Me.StatusLabel = New DevExpress.XtraEditors.LabelControl()
    Me.RootGroup = New DevExpress.XtraLayout.LayoutControlGroup()
    Me.LeftSpacer = New DevExpress.XtraLayout.EmptySpaceItem()
    Me.BottomSpacer = New DevExpress.XtraLayout.EmptySpaceItem()
    Me.MiddleSpacer = New DevExpress.XtraLayout.EmptySpaceItem()
    Me.RightSpacer = New DevExpress.XtraLayout.EmptySpaceItem()
    Me.StatusItem = New DevExpress.XtraLayout.LayoutControlItem()
    Me.TrialLabelItem = New DevExpress.XtraLayout.LayoutControlItem()
    Me.TrailingSpacer = New DevExpress.XtraLayout.EmptySpaceItem()
    Me.StaffCountButtonItem = New DevExpress.XtraLayout.LayoutControlItem()
    Me.WebOrderStatesComboBox = New DevExpress.XtraEditors.CheckedComboBoxEdit()
    Me.DeactivateButton = New DevExpress.XtraEditors.SimpleButton()
    Me.LicenseStatusButton = New DevExpress.XtraEditors.SimpleButton()
    Me.KeyEntryButton = New DevExpress.XtraEditors.SimpleButton()
    Me.StartupToggle = New DevExpress.XtraEditors.ToggleSwitch()
    Me.PortSpin = New DevExpress.XtraEditors.SpinEdit()
    Me.IpAddressEdit = New DevExpress.XtraEditors.TextEdit()
    Me.CancelButton = New DevExpress.XtraEditors.SimpleButton()
    Me.OkButton = New DevExpress.XtraEditors.SimpleButton()
    Me.TitleItem = New DevExpress.XtraLayout.SimpleLabelItem()
    Me.IpAddressItem = New DevExpress.XtraLayout.LayoutControlItem()
    Me.PortItem = New DevExpress.XtraLayout.LayoutControlItem()
    Me.CancelButtonItem = New DevExpress.XtraLayout.LayoutControlItem()
    Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
    Me.StartupItem = New DevExpress.XtraLayout.LayoutControlItem()
    Me.NoticeItem = New DevExpress.XtraLayout.SimpleLabelItem()
    Me.LicenseStatusButtonItem = New DevExpress.XtraLayout.LayoutControlItem()
    Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
    Me.KeyEntryButtonItem = New DevExpress.XtraLayout.LayoutControlItem()
    Me.WebOrderStatesItem = New DevExpress.XtraLayout.LayoutControlItem()
    Me.FooterSpacer = New DevExpress.XtraLayout.EmptySpaceItem()
    CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.LayoutControl1.SuspendLayout()
    CType(Me.RootGroup, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LeftSpacer, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.BottomSpacer, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.MiddleSpacer, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.RightSpacer, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.StatusItem, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.TrialLabelItem, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.TrailingSpacer, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.StaffCountButtonItem, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.WebOrderStatesComboBox.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.StartupToggle.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.PortSpin.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.IpAddressEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.TitleItem, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.IpAddressItem, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.PortItem, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.CancelButtonItem, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.StartupItem, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.NoticeItem, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LicenseStatusButtonItem, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.KeyEntryButtonItem, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.WebOrderStatesItem, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.FooterSpacer, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'LayoutControl1
    '
    Me.LayoutControl1.Controls.Add(Me.StaffCountButton)
    Me.LayoutControl1.Controls.Add(Me.WebOrderStatesComboBox)
    Me.LayoutControl1.Controls.Add(Me.TrialLabel)
    Me.LayoutControl1.Controls.Add(Me.StatusLabel)
    Me.LayoutControl1.Controls.Add(Me.DeactivateButton)
    Me.LayoutControl1.Controls.Add(Me.LicenseStatusButton)
    Me.LayoutControl1.Controls.Add(Me.KeyEntryButton)
    Me.LayoutControl1.Controls.Add(Me.StartupToggle)
    Me.LayoutControl1.Controls.Add(Me.PortSpin)
    Me.LayoutControl1.Controls.Add(Me.IpAddressEdit)
    Me.LayoutControl1.Controls.Add(Me.CancelButton)
    Me.LayoutControl1.Controls.Add(Me.OkButton)
    Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
    Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
    Me.LayoutControl1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
    Me.LayoutControl1.Name = "LayoutControl1"
    Me.LayoutControl1.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(1140, 393, 650, 400)
    Me.LayoutControl1.Root = Me.RootGroup
    Me.LayoutControl1.Size = New System.Drawing.Size(704, 472)
    Me.LayoutControl1.TabIndex = 0
    Me.LayoutControl1.Text = "LayoutControl1"
    '
    'StaffCountButton
    '
    Me.StaffCountButton.ImageOptions.SvgImage = Icons.about_32x32
    Me.StaffCountButton.Location = New System.Drawing.Point(12, 349)
    Me.StaffCountButton.Name = "btnVerificaAggiornamenti"
    Me.StaffCountButton.Size = New System.Drawing.Size(680, 36)
    Me.StaffCountButton.StyleController = Me.LayoutControl1
    Me.StaffCountButton.TabIndex = 20
    Me.StaffCountButton.Text = "VERIFICA AGGIORNAMENTI"
    '
    'TrialLabel
    '
    Me.TrialLabel.Appearance.FontSizeDelta = 3
    Me.TrialLabel.Appearance.Options.UseFont = True
    Me.TrialLabel.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
    Me.TrialLabel.Location = New System.Drawing.Point(12, 193)
    Me.TrialLabel.Name = "InfoSedeInternaLabel"
    Me.TrialLabel.Size = New System.Drawing.Size(680, 23)
    Me.TrialLabel.StyleController = Me.LayoutControl1
    Me.TrialLabel.TabIndex = 7
    Me.TrialLabel.Text = "..."
    '
    'StatusLabel
    '
    Me.StatusLabel.AllowHtmlString = True
    Me.StatusLabel.Appearance.FontSizeDelta = 3
    Me.StatusLabel.Appearance.FontStyleDelta = System.Drawing.FontStyle.Bold
    Me.StatusLabel.Appearance.Options.UseFont = True
    Me.StatusLabel.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
    Me.StatusLabel.Location = New System.Drawing.Point(12, 166)
    Me.StatusLabel.Name = "InfoEdizioneLabel"
    Me.StatusLabel.Size = New System.Drawing.Size(680, 23)
    Me.StatusLabel.StyleController = Me.LayoutControl1
    Me.StatusLabel.TabIndex = 6
    Me.StatusLabel.Text = "..."
    '
    'RootGroup
    '
    Me.RootGroup.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
    Me.RootGroup.GroupBordersVisible = False
    Me.RootGroup.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.TitleItem, Me.IpAddressItem, Me.PortItem, Me.CancelButtonItem, Me.LayoutControlItem3, Me.StartupItem, Me.NoticeItem, Me.LicenseStatusButtonItem, Me.LeftSpacer, Me.LayoutControlItem7, Me.BottomSpacer, Me.KeyEntryButtonItem, Me.MiddleSpacer, Me.RightSpacer, Me.StatusItem, Me.TrialLabelItem, Me.TrailingSpacer, Me.WebOrderStatesItem, Me.StaffCountButtonItem, Me.FooterSpacer})
    Me.RootGroup.Name = "LayoutControlGroup1"
    Me.RootGroup.Size = New System.Drawing.Size(704, 472)
    Me.RootGroup.TextVisible = False
    '
    'LeftSpacer
    '
    Me.LeftSpacer.Location = New System.Drawing.Point(0, 273)
    Me.LeftSpacer.Name = "EmptySpaceItem2"
    Me.LeftSpacer.Size = New System.Drawing.Size(314, 50)
    '
    'BottomSpacer
    '
    Me.BottomSpacer.Location = New System.Drawing.Point(0, 377)
    Me.BottomSpacer.Name = "EmptySpaceItem3"
    Me.BottomSpacer.Size = New System.Drawing.Size(684, 35)
    '
    'MiddleSpacer
    '
    Me.MiddleSpacer.Location = New System.Drawing.Point(314, 233)
    Me.MiddleSpacer.Name = "EmptySpaceItem4"
    Me.MiddleSpacer.Size = New System.Drawing.Size(63, 90)
    '
    'RightSpacer
    '
    Me.RightSpacer.Location = New System.Drawing.Point(377, 273)
    Me.RightSpacer.Name = "EmptySpaceItem5"
    Me.RightSpacer.Size = New System.Drawing.Size(307, 10)
    '
    'StatusItem
    '
    Me.StatusItem.Control = Me.StatusLabel
    Me.StatusItem.Location = New System.Drawing.Point(0, 154)
    Me.StatusItem.Name = "LayoutControlItem4"
    Me.StatusItem.Size = New System.Drawing.Size(684, 27)
    Me.StatusItem.TextVisible = False
    '
    'TrialLabelItem
    '
    Me.TrialLabelItem.Control = Me.TrialLabel
    Me.TrialLabelItem.Location = New System.Drawing.Point(0, 181)
    Me.TrialLabelItem.Name = "LayoutControlItem5"
    Me.TrialLabelItem.Size = New System.Drawing.Size(684, 27)
    Me.TrialLabelItem.TextVisible = False
    '
    'TrailingSpacer
    '
    Me.TrailingSpacer.Location = New System.Drawing.Point(0, 208)
    Me.TrailingSpacer.Name = "EmptySpaceItem1"
    Me.TrailingSpacer.Size = New System.Drawing.Size(684, 25)
    '
    'StaffCountButtonItem
    '
    Me.StaffCountButtonItem.Control = Me.StaffCountButton
    Me.StaffCountButtonItem.Location = New System.Drawing.Point(0, 337)
    Me.StaffCountButtonItem.Name = "LayoutControlItem6"
    Me.StaffCountButtonItem.Size = New System.Drawing.Size(684, 40)
    Me.StaffCountButtonItem.TextVisible = False
    '
    'WebOrderStatesComboBox
    '
    Me.WebOrderStatesComboBox.EditValue = "0"
    Me.WebOrderStatesComboBox.Location = New System.Drawing.Point(132, 102)
    Me.WebOrderStatesComboBox.Name = "bsDittaAutomatica"
    Me.WebOrderStatesComboBox.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
    Me.WebOrderStatesComboBox.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.CheckedListBoxItem() {New DevExpress.XtraEditors.Controls.CheckedListBoxItem(CType(0S, Short), "Listino Prezzo 1", System.Windows.Forms.CheckState.Checked), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(CType(1S, Short), "Listino Prezzo 2"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(CType(2S, Short), "Listino Prezzo 3", System.Windows.Forms.CheckState.Checked), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(CType(3S, Short), "Listino Prezzo 4"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(CType(4S, Short), "Listino Prezzo 5"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(CType(5S, Short), "Listino Prezzo 6"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(CType(6S, Short), "Listino Prezzo 7")})
    Me.WebOrderStatesComboBox.Size = New System.Drawing.Size(560, 24)
    Me.WebOrderStatesComboBox.StyleController = Me.LayoutControl1
    Me.WebOrderStatesComboBox.TabIndex = 19
    '
    'DeactivateButton
    '
    Me.DeactivateButton.ImageOptions.Image = Icons.export_16x16
    Me.DeactivateButton.Location = New System.Drawing.Point(389, 295)
    Me.DeactivateButton.Name = "btnExportSuperStaff"
    Me.DeactivateButton.Size = New System.Drawing.Size(303, 36)
    Me.DeactivateButton.StyleController = Me.LayoutControl1
    Me.DeactivateButton.TabIndex = 18
    Me.DeactivateButton.Text = "EXPORT SUPERSTAFF"
    '
    'LicenseStatusButton
    '
    Me.LicenseStatusButton.ImageOptions.Image = Icons.import_16x16
    Me.LicenseStatusButton.Location = New System.Drawing.Point(389, 245)
    Me.LicenseStatusButton.Name = "SimpleButton2"
    Me.LicenseStatusButton.Size = New System.Drawing.Size(303, 36)
    Me.LicenseStatusButton.StyleController = Me.LayoutControl1
    Me.LicenseStatusButton.TabIndex = 17
    Me.LicenseStatusButton.Text = "IMPORT SUPERSTAFF"
    '
    'KeyEntryButton
    '
    Me.KeyEntryButton.ImageOptions.Image = Icons.price_16x16
    Me.KeyEntryButton.Location = New System.Drawing.Point(12, 245)
    Me.KeyEntryButton.Name = "cmbListino"
    Me.KeyEntryButton.Size = New System.Drawing.Size(310, 36)
    Me.KeyEntryButton.StyleController = Me.LayoutControl1
    Me.KeyEntryButton.TabIndex = 14
    Me.KeyEntryButton.Text = "LISTINOI PREZZO"
    '
    'StartupToggle
    '
    Me.StartupToggle.Location = New System.Drawing.Point(12, 76)
    Me.StartupToggle.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
    Me.StartupToggle.Name = "ToggleSwitch1"
    Me.StartupToggle.Properties.OffText = "NO"
    Me.StartupToggle.Properties.OnText = "SI"
    Me.StartupToggle.Size = New System.Drawing.Size(680, 22)
    Me.StartupToggle.StyleController = Me.LayoutControl1
    Me.StartupToggle.TabIndex = 7
    '
    'PortSpin
    '
    Me.PortSpin.EditValue = New Decimal(New Integer() {1808, 0, 0, 0})
    Me.PortSpin.Location = New System.Drawing.Point(509, 48)
    Me.PortSpin.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
    Me.PortSpin.Name = "SpinEdit1"
    Me.PortSpin.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
    Me.PortSpin.Properties.IsFloatValue = False
    Me.PortSpin.Properties.MaskSettings.Set("mask", "[0-9]+")
    Me.PortSpin.Size = New System.Drawing.Size(183, 24)
    Me.PortSpin.StyleController = Me.LayoutControl1
    Me.PortSpin.TabIndex = 6
    '
    'IpAddressEdit
    '
    Me.IpAddressEdit.Location = New System.Drawing.Point(132, 48)
    Me.IpAddressEdit.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
    Me.IpAddressEdit.Name = "txtCittaCode"
    Me.IpAddressEdit.Properties.MaskSettings.Set("MaskManagerType", GetType(DevExpress.Data.Mask.RegExpMaskManager))
    Me.IpAddressEdit.Properties.MaskSettings.Set("autoComplete", True)
    Me.IpAddressEdit.Properties.MaskSettings.Set("mask", "[a-zA-Z0-9]+")
    Me.IpAddressEdit.Size = New System.Drawing.Size(253, 24)
    Me.IpAddressEdit.StyleController = Me.LayoutControl1
    Me.IpAddressEdit.TabIndex = 4
    '
    'CancelButton
    '
    Me.CancelButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
    Me.CancelButton.ImageOptions.Image = CType(resources.GetObject("btnCancel.ImageOptions.Image"), System.Drawing.Image)
    Me.CancelButton.Location = New System.Drawing.Point(12, 424)
    Me.CancelButton.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
    Me.CancelButton.Name = "btnCancel"
    Me.CancelButton.Size = New System.Drawing.Size(337, 36)
    Me.CancelButton.StyleController = Me.LayoutControl1
    Me.CancelButton.TabIndex = 4
    Me.CancelButton.Text = "ANNULLA"
    '
    'OkButton
    '
    Me.OkButton.ImageOptions.Image = CType(resources.GetObject("btnOK.ImageOptions.Image"), System.Drawing.Image)
    Me.OkButton.Location = New System.Drawing.Point(353, 424)
    Me.OkButton.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
    Me.OkButton.Name = "btnOK"
    Me.OkButton.Size = New System.Drawing.Size(339, 36)
    Me.OkButton.StyleController = Me.LayoutControl1
    Me.OkButton.TabIndex = 5
    Me.OkButton.Text = "OK, Vado Avanti"
    '
    'TitleItem
    '
    Me.TitleItem.AppearanceItemCaption.FontSizeDelta = 4
    Me.TitleItem.AppearanceItemCaption.Options.UseFont = True
    Me.TitleItem.ImageOptions.SvgImage = Icons.streetview
    Me.TitleItem.Location = New System.Drawing.Point(0, 0)
    Me.TitleItem.Name = "LayoutControlItem2"
    Me.TitleItem.Size = New System.Drawing.Size(684, 36)
    Me.TitleItem.Text = "Impostazioni connessione"
    Me.TitleItem.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
    Me.TitleItem.TextSize = New System.Drawing.Size(140, 32)
    '
    'IpAddressItem
    '
    Me.IpAddressItem.Control = Me.IpAddressEdit
    Me.IpAddressItem.Location = New System.Drawing.Point(0, 36)
    Me.IpAddressItem.Name = "grpAutomatica"
    Me.IpAddressItem.Size = New System.Drawing.Size(377, 28)
    Me.IpAddressItem.Text = "Codice Sede"
    Me.IpAddressItem.TextSize = New System.Drawing.Size(108, 17)
    '
    'PortItem
    '
    Me.PortItem.Control = Me.PortSpin
    Me.PortItem.Location = New System.Drawing.Point(377, 36)
    Me.PortItem.Name = "grpAvanzata"
    Me.PortItem.Size = New System.Drawing.Size(307, 28)
    Me.PortItem.Text = "Porta"
    Me.PortItem.TextSize = New System.Drawing.Size(108, 17)
    '
    'CancelButtonItem
    '
    Me.CancelButtonItem.Control = Me.CancelButton
    Me.CancelButtonItem.ControlAlignment = System.Drawing.ContentAlignment.TopLeft
    Me.CancelButtonItem.CustomizationFormText = "CittaLabel"
    Me.CancelButtonItem.Location = New System.Drawing.Point(0, 412)
    Me.CancelButtonItem.Name = "CittaLabel"
    Me.CancelButtonItem.Size = New System.Drawing.Size(341, 40)
    Me.CancelButtonItem.TextVisible = False
    '
    'LayoutControlItem3
    '
    Me.LayoutControlItem3.Control = Me.OkButton
    Me.LayoutControlItem3.ControlAlignment = System.Drawing.ContentAlignment.TopLeft
    Me.LayoutControlItem3.CustomizationFormText = "LayoutControlItem3"
    Me.LayoutControlItem3.Location = New System.Drawing.Point(341, 412)
    Me.LayoutControlItem3.Name = "LayoutControlItem3"
    Me.LayoutControlItem3.Size = New System.Drawing.Size(343, 40)
    Me.LayoutControlItem3.TextVisible = False
    '
    'StartupItem
    '
    Me.StartupItem.Control = Me.StartupToggle
    Me.StartupItem.Location = New System.Drawing.Point(0, 64)
    Me.StartupItem.Name = "LayoutControlItem1"
    Me.StartupItem.Size = New System.Drawing.Size(684, 26)
    Me.StartupItem.TextVisible = False
    '
    'NoticeItem
    '
    Me.NoticeItem.AppearanceItemCaption.FontSizeDelta = 4
    Me.NoticeItem.AppearanceItemCaption.Options.UseFont = True
    Me.NoticeItem.ImageOptions.AllowGlyphSkinning = DevExpress.Utils.DefaultBoolean.[False]
    Me.NoticeItem.ImageOptions.Image = Icons.price_16x16
    Me.NoticeItem.Location = New System.Drawing.Point(0, 118)
    Me.NoticeItem.Name = "CrittografiaItem"
    Me.NoticeItem.Size = New System.Drawing.Size(684, 36)
    Me.NoticeItem.Text = "Attenzione ... Attenzione!"
    Me.NoticeItem.TextSize = New System.Drawing.Size(108, 32)
    '
    'LicenseStatusButtonItem
    '
    Me.LicenseStatusButtonItem.Control = Me.LicenseStatusButton
    Me.LicenseStatusButtonItem.Location = New System.Drawing.Point(377, 233)
    Me.LicenseStatusButtonItem.Name = "PortaItem"
    Me.LicenseStatusButtonItem.Size = New System.Drawing.Size(307, 40)
    Me.LicenseStatusButtonItem.TextVisible = False
    '
    'LayoutControlItem7
    '
    Me.LayoutControlItem7.Control = Me.DeactivateButton
    Me.LayoutControlItem7.Location = New System.Drawing.Point(377, 283)
    Me.LayoutControlItem7.Name = "LayoutControlItem7"
    Me.LayoutControlItem7.Size = New System.Drawing.Size(307, 40)
    Me.LayoutControlItem7.TextVisible = False
    '
    'KeyEntryButtonItem
    '
    Me.KeyEntryButtonItem.Control = Me.KeyEntryButton
    Me.KeyEntryButtonItem.Location = New System.Drawing.Point(0, 233)
    Me.KeyEntryButtonItem.Name = "EnableWebLinkItem"
    Me.KeyEntryButtonItem.Size = New System.Drawing.Size(314, 40)
    Me.KeyEntryButtonItem.TextVisible = False
    '
    'WebOrderStatesItem
    '
    Me.WebOrderStatesItem.Control = Me.WebOrderStatesComboBox
    Me.WebOrderStatesItem.Location = New System.Drawing.Point(0, 90)
    Me.WebOrderStatesItem.Name = "WebOrderStatesItem"
    Me.WebOrderStatesItem.Size = New System.Drawing.Size(684, 28)
    Me.WebOrderStatesItem.Text = "Listino Prezzo"
    Me.WebOrderStatesItem.TextSize = New System.Drawing.Size(108, 17)
    '
    'FooterSpacer
    '
    Me.FooterSpacer.Location = New System.Drawing.Point(0, 323)
    Me.FooterSpacer.Name = "EmptySpaceItem6"
    Me.FooterSpacer.Size = New System.Drawing.Size(684, 14)
    '
    'SettingsForm
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(704, 472)
    Me.Controls.Add(Me.LayoutControl1)
    Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
    Me.Name = "PannelloAvanzato"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "Impostazioni connessione"
    CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.LayoutControl1.ResumeLayout(False)
    CType(Me.RootGroup, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LeftSpacer, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.BottomSpacer, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.MiddleSpacer, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.RightSpacer, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.StatusItem, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.TrialLabelItem, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.TrailingSpacer, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.StaffCountButtonItem, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.WebOrderStatesComboBox.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.StartupToggle.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.PortSpin.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.IpAddressEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.TitleItem, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.IpAddressItem, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.PortItem, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.CancelButtonItem, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.StartupItem, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.NoticeItem, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LicenseStatusButtonItem, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.KeyEntryButtonItem, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.WebOrderStatesItem, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.FooterSpacer, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
  Friend WithEvents RootGroup As DevExpress.XtraLayout.LayoutControlGroup
  Friend WithEvents TitleItem As DevExpress.XtraLayout.SimpleLabelItem
  Friend WithEvents IpAddressEdit As DevExpress.XtraEditors.TextEdit
  Friend WithEvents IpAddressItem As DevExpress.XtraLayout.LayoutControlItem
  Friend WithEvents StartupToggle As DevExpress.XtraEditors.ToggleSwitch
  Friend WithEvents PortSpin As DevExpress.XtraEditors.SpinEdit
  Friend Shadows WithEvents CancelButton As DevExpress.XtraEditors.SimpleButton
  Friend WithEvents OkButton As DevExpress.XtraEditors.SimpleButton
  Friend WithEvents PortItem As DevExpress.XtraLayout.LayoutControlItem
  Friend WithEvents MiddleSpacer As DevExpress.XtraLayout.EmptySpaceItem
  Friend WithEvents CancelButtonItem As DevExpress.XtraLayout.LayoutControlItem
  Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
  Friend WithEvents StartupItem As DevExpress.XtraLayout.LayoutControlItem
  Friend WithEvents NoticeItem As DevExpress.XtraLayout.SimpleLabelItem
  Friend WithEvents DeactivateButton As DevExpress.XtraEditors.SimpleButton
  Friend WithEvents LicenseStatusButton As DevExpress.XtraEditors.SimpleButton
  Friend WithEvents KeyEntryButton As DevExpress.XtraEditors.SimpleButton
  Friend WithEvents KeyEntryButtonItem As DevExpress.XtraLayout.LayoutControlItem
  Friend WithEvents RightSpacer As DevExpress.XtraLayout.EmptySpaceItem
  Friend WithEvents LicenseStatusButtonItem As DevExpress.XtraLayout.LayoutControlItem
  Friend WithEvents LeftSpacer As DevExpress.XtraLayout.EmptySpaceItem
  Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
  Friend WithEvents BottomSpacer As DevExpress.XtraLayout.EmptySpaceItem
  Friend WithEvents TrialLabel As DevExpress.XtraEditors.LabelControl
  Friend WithEvents StatusLabel As DevExpress.XtraEditors.LabelControl
  Friend WithEvents StatusItem As DevExpress.XtraLayout.LayoutControlItem
  Friend WithEvents TrialLabelItem As DevExpress.XtraLayout.LayoutControlItem
  Friend WithEvents TrailingSpacer As DevExpress.XtraLayout.EmptySpaceItem
  Friend WithEvents WebOrderStatesComboBox As DevExpress.XtraEditors.CheckedComboBoxEdit
  Friend WithEvents WebOrderStatesItem As DevExpress.XtraLayout.LayoutControlItem
  Friend WithEvents StaffCountButton As DevExpress.XtraEditors.SimpleButton
  Friend WithEvents StaffCountButtonItem As DevExpress.XtraLayout.LayoutControlItem
  Friend WithEvents FooterSpacer As DevExpress.XtraLayout.EmptySpaceItem
End Class
