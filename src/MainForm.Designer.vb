Partial Class MainForm
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer = Nothing

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.MainLayout = New DevExpress.XtraLayout.LayoutControl()
        Me.LogGrid = New DevExpress.XtraGrid.GridControl()
        Me.LogView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.TimeColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.HostColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.DescriptionColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ConfigButton = New DevExpress.XtraEditors.SimpleButton()
        Me.ExitButton = New DevExpress.XtraEditors.SimpleButton()
        Me.StatusLabel = New DevExpress.XtraEditors.LabelControl()
        Me.StartStopButton = New DevExpress.XtraEditors.SimpleButton()
        Me.LayoutRoot = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.StatusItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ExitItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ConfigItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.StartStopItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.GridItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.DataSession = New DevExpress.Xpo.Session(Me.components)
        CType(Me.MainLayout, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainLayout.SuspendLayout()
        CType(Me.LogGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LogView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutRoot, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ExitItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ConfigItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StartStopItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataSession, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MainLayout
        '
        Me.MainLayout.Controls.Add(Me.LogGrid)
        Me.MainLayout.Controls.Add(Me.ConfigButton)
        Me.MainLayout.Controls.Add(Me.ExitButton)
        Me.MainLayout.Controls.Add(Me.StatusLabel)
        Me.MainLayout.Controls.Add(Me.StartStopButton)
        Me.MainLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainLayout.Location = New System.Drawing.Point(0, 0)
        Me.MainLayout.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MainLayout.Name = "LayoutControl1"
        Me.MainLayout.Root = Me.LayoutRoot
        Me.MainLayout.Size = New System.Drawing.Size(737, 364)
        Me.MainLayout.TabIndex = 0
        Me.MainLayout.Text = "LayoutControl1"
        '
        'LogGrid
        '
        Me.LogGrid.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.LogGrid.Location = New System.Drawing.Point(12, 73)
        Me.LogGrid.MainView = Me.LogView
        Me.LogGrid.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.LogGrid.Name = "LogGrid"
        Me.LogGrid.Size = New System.Drawing.Size(713, 239)
        Me.LogGrid.TabIndex = 9
        Me.LogGrid.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.LogView})
        '
        'LogView
        '
        Me.LogView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.TimeColumn, Me.HostColumn, Me.DescriptionColumn})
        Me.LogView.DetailHeight = 458
        Me.LogView.FixedLineWidth = 3
        Me.LogView.GridControl = Me.LogGrid
        Me.LogView.Name = "LogView"
        Me.LogView.OptionsView.ShowGroupPanel = False
        '
        'TimeColumn
        '
        Me.TimeColumn.Caption = "Indirizzo IP"
        Me.TimeColumn.DisplayFormat.FormatString = "dd/MM/yyyy HH:mm:ss"
        Me.TimeColumn.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.TimeColumn.FieldName = "dataOra"
        Me.TimeColumn.MinWidth = 23
        Me.TimeColumn.Name = "QueryCmd"
        Me.TimeColumn.Visible = True
        Me.TimeColumn.VisibleIndex = 0
        Me.TimeColumn.Width = 146
        '
        'HostColumn
        '
        Me.HostColumn.Caption = "Comandi"
        Me.HostColumn.FieldName = "remoteHost"
        Me.HostColumn.MinWidth = 23
        Me.HostColumn.Name = "GridColumn2"
        Me.HostColumn.Visible = True
        Me.HostColumn.VisibleIndex = 1
        Me.HostColumn.Width = 118
        '
        'DescriptionColumn
        '
        Me.DescriptionColumn.Caption = "Descrizione"
        Me.DescriptionColumn.FieldName = "descrizione"
        Me.DescriptionColumn.MinWidth = 23
        Me.DescriptionColumn.Name = "GridColumn3"
        Me.DescriptionColumn.Visible = True
        Me.DescriptionColumn.VisibleIndex = 2
        Me.DescriptionColumn.Width = 416
        '
        'ConfigButton
        '
        Me.ConfigButton.ImageOptions.SvgImage = Global.synoTro.My.Resources.Resources.settings
        Me.ConfigButton.Location = New System.Drawing.Point(12, 12)
        Me.ConfigButton.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ConfigButton.Name = "ConfigButton"
        Me.ConfigButton.Size = New System.Drawing.Size(354, 36)
        Me.ConfigButton.StyleController = Me.MainLayout
        Me.ConfigButton.TabIndex = 8
        Me.ConfigButton.Text = "Impostazioni Server"
        '
        'ExitButton
        '
        Me.ExitButton.ImageOptions.SvgImage = Global.synoTro.My.Resources.Resources.deleteMainTable
        Me.ExitButton.Location = New System.Drawing.Point(12, 316)
        Me.ExitButton.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ExitButton.Name = "ExitButton"
        Me.ExitButton.Size = New System.Drawing.Size(713, 36)
        Me.ExitButton.StyleController = Me.MainLayout
        Me.ExitButton.TabIndex = 6
        Me.ExitButton.Text = "Fermati ed esci"
        '
        'StatusLabel
        '
        Me.StatusLabel.Location = New System.Drawing.Point(12, 52)
        Me.StatusLabel.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.StatusLabel.Name = "StatusLabel"
        Me.StatusLabel.Size = New System.Drawing.Size(99, 17)
        Me.StatusLabel.StyleController = Me.MainLayout
        Me.StatusLabel.TabIndex = 5
        Me.StatusLabel.Text = "srv indirizzo ip"
        '
        'StartStopButton
        '
        Me.StartStopButton.ImageOptions.SvgImage = Global.synoTro.My.Resources.Resources.pause
        Me.StartStopButton.Location = New System.Drawing.Point(370, 12)
        Me.StartStopButton.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.StartStopButton.Name = "StartStopButton"
        Me.StartStopButton.Size = New System.Drawing.Size(355, 36)
        Me.StartStopButton.StyleController = Me.MainLayout
        Me.StartStopButton.TabIndex = 4
        Me.StartStopButton.Text = "Avvia / Riavvia il servizio"
        '
        'LayoutRoot
        '
        Me.LayoutRoot.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutRoot.GroupBordersVisible = False
        Me.LayoutRoot.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.StatusItem, Me.ExitItem, Me.ConfigItem, Me.StartStopItem, Me.GridItem})
        Me.LayoutRoot.Name = "Root"
        Me.LayoutRoot.Size = New System.Drawing.Size(737, 364)
        Me.LayoutRoot.TextVisible = False
        '
        'StatusItem
        '
        Me.StatusItem.Control = Me.StatusLabel
        Me.StatusItem.Location = New System.Drawing.Point(0, 40)
        Me.StatusItem.Name = "LayoutControlItem1"
        Me.StatusItem.Size = New System.Drawing.Size(717, 21)
        Me.StatusItem.TextSize = New System.Drawing.Size(0, 0)
        Me.StatusItem.TextVisible = False
        '
        'ExitItem
        '
        Me.ExitItem.Control = Me.ExitButton
        Me.ExitItem.Location = New System.Drawing.Point(0, 304)
        Me.ExitItem.Name = "LayoutControlItem2"
        Me.ExitItem.Size = New System.Drawing.Size(717, 40)
        Me.ExitItem.TextSize = New System.Drawing.Size(0, 0)
        Me.ExitItem.TextVisible = False
        '
        'ConfigItem
        '
        Me.ConfigItem.Control = Me.ConfigButton
        Me.ConfigItem.Location = New System.Drawing.Point(0, 0)
        Me.ConfigItem.Name = "LayoutControlItem3"
        Me.ConfigItem.Size = New System.Drawing.Size(358, 40)
        Me.ConfigItem.TextSize = New System.Drawing.Size(0, 0)
        Me.ConfigItem.TextVisible = False
        '
        'StartStopItem
        '
        Me.StartStopItem.Control = Me.StartStopButton
        Me.StartStopItem.Location = New System.Drawing.Point(358, 0)
        Me.StartStopItem.Name = "LayoutControlItem10"
        Me.StartStopItem.Size = New System.Drawing.Size(359, 40)
        Me.StartStopItem.TextSize = New System.Drawing.Size(0, 0)
        Me.StartStopItem.TextVisible = False
        '
        'GridItem
        '
        Me.GridItem.Control = Me.LogGrid
        Me.GridItem.Location = New System.Drawing.Point(0, 61)
        Me.GridItem.Name = "LayoutControlItem4"
        Me.GridItem.Size = New System.Drawing.Size(717, 243)
        Me.GridItem.TextSize = New System.Drawing.Size(0, 0)
        Me.GridItem.TextVisible = False
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(737, 364)
        Me.Controls.Add(Me.MainLayout)
        Me.IconOptions.Image = Global.synoTro.My.Resources.Resources.export_sql11
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "Form0"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Connector servizio"
        CType(Me.MainLayout, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainLayout.ResumeLayout(False)
        CType(Me.LogGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LogView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutRoot, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ExitItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ConfigItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StartStopItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataSession, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents MainLayout As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutRoot As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents StartStopButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents StartStopItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ExitButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents StatusLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents StatusItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ExitItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents DataSession As DevExpress.Xpo.Session
    Friend WithEvents ConfigButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ConfigItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LogGrid As DevExpress.XtraGrid.GridControl
    Friend WithEvents LogView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents TimeColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents HostColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents DescriptionColumn As DevExpress.XtraGrid.Columns.GridColumn
End Class
