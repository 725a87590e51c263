<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EntryForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EntryForm))
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.FooterLabel = New DevExpress.XtraEditors.LabelControl()
        Me.CloseButton = New DevExpress.XtraEditors.SimpleButton()
        Me.HeaderLabel = New DevExpress.XtraEditors.LabelControl()
        Me.ValueEdit = New DevExpress.XtraEditors.TextEdit()
        Me.SaveButton = New DevExpress.XtraEditors.SimpleButton()
        Me.NoteLabel = New DevExpress.XtraEditors.LabelControl()
        Me.DescriptionLabel = New DevExpress.XtraEditors.LabelControl()
        Me.RootGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.HeaderItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.DescriptionItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.NoteItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ValueItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SaveItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.CloseItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.TopSpacerItem = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.BottomSpacerItem = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.FooterItem = New DevExpress.XtraLayout.LayoutControlItem()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.ValueEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RootGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HeaderItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DescriptionItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoteItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ValueItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SaveItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CloseItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TopSpacerItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BottomSpacerItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FooterItem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.FooterLabel)
        Me.LayoutControl1.Controls.Add(Me.CloseButton)
        Me.LayoutControl1.Controls.Add(Me.HeaderLabel)
        Me.LayoutControl1.Controls.Add(Me.ValueEdit)
        Me.LayoutControl1.Controls.Add(Me.SaveButton)
        Me.LayoutControl1.Controls.Add(Me.NoteLabel)
        Me.LayoutControl1.Controls.Add(Me.DescriptionLabel)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(-993, 198, 650, 400)
        Me.LayoutControl1.Root = Me.RootGroup
        Me.LayoutControl1.Size = New System.Drawing.Size(667, 459)
        Me.LayoutControl1.TabIndex = 7
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'FooterLabel
        '
        Me.FooterLabel.AllowHtmlString = True
        Me.FooterLabel.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.FooterLabel.Appearance.Options.UseFont = True
        Me.FooterLabel.Appearance.Options.UseTextOptions = True
        Me.FooterLabel.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Top
        Me.FooterLabel.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.FooterLabel.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.FooterLabel.LineVisible = True
        Me.FooterLabel.Location = New System.Drawing.Point(12, 188)
        Me.FooterLabel.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.FooterLabel.Name = "lbl_versionInfo"
        Me.FooterLabel.Size = New System.Drawing.Size(643, 57)
        Me.FooterLabel.StyleController = Me.LayoutControl1
        Me.FooterLabel.TabIndex = 8
        Me.FooterLabel.Text = "Version info"
        '
        'CloseButton
        '
        Me.CloseButton.ImageOptions.Image = Icons.mf()
        Me.CloseButton.Location = New System.Drawing.Point(12, 411)
        Me.CloseButton.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.CloseButton.Name = "btn_OK"
        Me.CloseButton.Size = New System.Drawing.Size(318, 36)
        Me.CloseButton.StyleController = Me.LayoutControl1
        Me.CloseButton.TabIndex = 1
        Me.CloseButton.Text = "Creazione nuova connessione"
        '
        'HeaderLabel
        '
        Me.HeaderLabel.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.HeaderLabel.Appearance.Options.UseFont = True
        Me.HeaderLabel.Appearance.Options.UseTextOptions = True
        Me.HeaderLabel.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Top
        Me.HeaderLabel.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.HeaderLabel.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.HeaderLabel.LineVisible = True
        Me.HeaderLabel.Location = New System.Drawing.Point(12, 12)
        Me.HeaderLabel.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.HeaderLabel.Name = "btn_back"
        Me.HeaderLabel.Size = New System.Drawing.Size(643, 38)
        Me.HeaderLabel.StyleController = Me.LayoutControl1
        Me.HeaderLabel.TabIndex = 4
        Me.HeaderLabel.Text = "Avanti (avvio Negozio Facile)"
        '
        'ValueEdit
        '
        Me.ValueEdit.Location = New System.Drawing.Point(12, 158)
        Me.ValueEdit.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ValueEdit.Name = "LabelControl3"
        Me.ValueEdit.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.ValueEdit.Properties.Appearance.Options.UseFont = True
        Me.ValueEdit.Size = New System.Drawing.Size(643, 26)
        Me.ValueEdit.StyleController = Me.LayoutControl1
        Me.ValueEdit.TabIndex = 3
        '
        'SaveButton
        '
        Me.SaveButton.ImageOptions.Image = Icons.mc()
        Me.SaveButton.Location = New System.Drawing.Point(334, 411)
        Me.SaveButton.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.SaveButton.Name = "txt_connectionname"
        Me.SaveButton.Size = New System.Drawing.Size(321, 36)
        Me.SaveButton.StyleController = Me.LayoutControl1
        Me.SaveButton.TabIndex = 0
        Me.SaveButton.Text = "My_NF"
        '
        'NoteLabel
        '
        Me.NoteLabel.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.NoteLabel.Appearance.Options.UseFont = True
        Me.NoteLabel.Appearance.Options.UseTextOptions = True
        Me.NoteLabel.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.NoteLabel.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.NoteLabel.LineVisible = True
        Me.NoteLabel.Location = New System.Drawing.Point(12, 135)
        Me.NoteLabel.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.NoteLabel.Name = "btn_OnlyOpen"
        Me.NoteLabel.Size = New System.Drawing.Size(643, 19)
        Me.NoteLabel.StyleController = Me.LayoutControl1
        Me.NoteLabel.TabIndex = 6
        Me.NoteLabel.Text = "In caso di problemi con la disponibilità delle funzioni clicca qui per selezionare" &
    " un server diverso"
        '
        'DescriptionLabel
        '
        Me.DescriptionLabel.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.DescriptionLabel.Appearance.Options.UseFont = True
        Me.DescriptionLabel.Appearance.Options.UseTextOptions = True
        Me.DescriptionLabel.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.DescriptionLabel.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.DescriptionLabel.Location = New System.Drawing.Point(12, 54)
        Me.DescriptionLabel.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DescriptionLabel.Name = "lbl_line2"
        Me.DescriptionLabel.Size = New System.Drawing.Size(643, 19)
        Me.DescriptionLabel.StyleController = Me.LayoutControl1
        Me.DescriptionLabel.TabIndex = 5
        Me.DescriptionLabel.Text = "Stanno cercando: (vuoto)"
        '
        'RootGroup
        '
        Me.RootGroup.CustomizationFormText = "Root"
        Me.RootGroup.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[False]
        Me.RootGroup.GroupBordersVisible = False
        Me.RootGroup.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.HeaderItem, Me.DescriptionItem, Me.NoteItem, Me.ValueItem, Me.SaveItem, Me.CloseItem, Me.TopSpacerItem, Me.BottomSpacerItem, Me.FooterItem})
        Me.RootGroup.Name = "Root"
        Me.RootGroup.Size = New System.Drawing.Size(667, 459)
        Me.RootGroup.TextVisible = False
        '
        'HeaderItem
        '
        Me.HeaderItem.Control = Me.HeaderLabel
        Me.HeaderItem.CustomizationFormText = "Nome connessione"
        Me.HeaderItem.Location = New System.Drawing.Point(0, 0)
        Me.HeaderItem.Name = "Nome connessione"
        Me.HeaderItem.Size = New System.Drawing.Size(647, 42)
        Me.HeaderItem.TextSize = New System.Drawing.Size(0, 0)
        Me.HeaderItem.TextVisible = False
        '
        'DescriptionItem
        '
        Me.DescriptionItem.Control = Me.DescriptionLabel
        Me.DescriptionItem.CustomizationFormText = "LayoutControlItem4"
        Me.DescriptionItem.Location = New System.Drawing.Point(0, 42)
        Me.DescriptionItem.Name = "LayoutControlItem4"
        Me.DescriptionItem.Size = New System.Drawing.Size(647, 23)
        Me.DescriptionItem.TextSize = New System.Drawing.Size(0, 0)
        Me.DescriptionItem.TextVisible = False
        '
        'NoteItem
        '
        Me.NoteItem.Control = Me.NoteLabel
        Me.NoteItem.CustomizationFormText = "LayoutControlItem5"
        Me.NoteItem.Location = New System.Drawing.Point(0, 123)
        Me.NoteItem.Name = "LayoutControlItem5"
        Me.NoteItem.Size = New System.Drawing.Size(647, 23)
        Me.NoteItem.TextSize = New System.Drawing.Size(0, 0)
        Me.NoteItem.TextVisible = False
        '
        'ValueItem
        '
        Me.ValueItem.Control = Me.ValueEdit
        Me.ValueItem.CustomizationFormText = "NULL"
        Me.ValueItem.Location = New System.Drawing.Point(0, 146)
        Me.ValueItem.Name = "NULL"
        Me.ValueItem.Size = New System.Drawing.Size(647, 30)
        Me.ValueItem.Text = "NULL"
        Me.ValueItem.TextSize = New System.Drawing.Size(0, 0)
        Me.ValueItem.TextVisible = False
        '
        'SaveItem
        '
        Me.SaveItem.Control = Me.SaveButton
        Me.SaveItem.CustomizationFormText = "LayoutControlItem10"
        Me.SaveItem.Location = New System.Drawing.Point(322, 399)
        Me.SaveItem.Name = "LayoutControlItem10"
        Me.SaveItem.Size = New System.Drawing.Size(325, 40)
        Me.SaveItem.TextSize = New System.Drawing.Size(0, 0)
        Me.SaveItem.TextVisible = False
        '
        'CloseItem
        '
        Me.CloseItem.Control = Me.CloseButton
        Me.CloseItem.CustomizationFormText = "LayoutControlItem1"
        Me.CloseItem.Location = New System.Drawing.Point(0, 399)
        Me.CloseItem.Name = "> Versione"
        Me.CloseItem.Size = New System.Drawing.Size(322, 40)
        Me.CloseItem.TextSize = New System.Drawing.Size(0, 0)
        Me.CloseItem.TextVisible = False
        '
        'TopSpacerItem
        '
        Me.TopSpacerItem.AllowHotTrack = False
        Me.TopSpacerItem.CustomizationFormText = "EmptySpaceItem1"
        Me.TopSpacerItem.Location = New System.Drawing.Point(0, 65)
        Me.TopSpacerItem.MinSize = New System.Drawing.Size(121, 31)
        Me.TopSpacerItem.Name = "EmptySpaceItem1"
        Me.TopSpacerItem.Size = New System.Drawing.Size(647, 58)
        Me.TopSpacerItem.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.TopSpacerItem.TextSize = New System.Drawing.Size(0, 0)
        '
        'BottomSpacerItem
        '
        Me.BottomSpacerItem.AllowHotTrack = False
        Me.BottomSpacerItem.CustomizationFormText = "EmptySpaceItem2"
        Me.BottomSpacerItem.Location = New System.Drawing.Point(0, 237)
        Me.BottomSpacerItem.Name = "EmptySpaceItem2"
        Me.BottomSpacerItem.Size = New System.Drawing.Size(647, 162)
        Me.BottomSpacerItem.TextSize = New System.Drawing.Size(0, 0)
        '
        'FooterItem
        '
        Me.FooterItem.Control = Me.FooterLabel
        Me.FooterItem.CustomizationFormText = "Generatore versamenti cassa"
        Me.FooterItem.Location = New System.Drawing.Point(0, 176)
        Me.FooterItem.Name = "Generatore versamenti cassa"
        Me.FooterItem.Size = New System.Drawing.Size(647, 61)
        Me.FooterItem.TextSize = New System.Drawing.Size(0, 0)
        Me.FooterItem.TextVisible = False
        '
        'EntryForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(667, 459)
        Me.Controls.Add(Me.LayoutControl1)
        Me.IconOptions.Icon = CType(resources.GetObject("EntryForm.IconOptions.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "EntryForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Connessione database | Negozio Facile 2"
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.ValueEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RootGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HeaderItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DescriptionItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoteItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ValueItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SaveItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CloseItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TopSpacerItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BottomSpacerItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FooterItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents SaveButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents CloseButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ValueEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents HeaderLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents DescriptionLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents NoteLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents RootGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents HeaderItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents DescriptionItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents NoteItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ValueItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SaveItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents CloseItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents TopSpacerItem As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents BottomSpacerItem As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents FooterLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents FooterItem As DevExpress.XtraLayout.LayoutControlItem
End Class
