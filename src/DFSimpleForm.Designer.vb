<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DFSimpleForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DFSimpleForm))
        Me.XtraTabControl1 = New DevExpress.XtraTab.XtraTabControl()
        Me.XtraTabPage1 = New DevExpress.XtraTab.XtraTabPage()
        Me.GridProviders = New Trader.GridProviders()
        Me.XtraTabPage2 = New DevExpress.XtraTab.XtraTabPage()
        Me.GridProvidersT = New Trader.GridProviersT()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.BtnRapor = New DevExpress.XtraEditors.SimpleButton()
        Me.ChkTop = New DevExpress.XtraEditors.CheckEdit()
        Me.LblStatus = New DevExpress.XtraEditors.LabelControl()
        Me.GirdTransaction1 = New Trader.GirdTransaction()
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LytIslem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SplitterItem1 = New DevExpress.XtraLayout.SplitterItem()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabControl1.SuspendLayout()
        Me.XtraTabPage1.SuspendLayout()
        Me.XtraTabPage2.SuspendLayout()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.ChkTop.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LytIslem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitterItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'XtraTabControl1
        '
        Me.XtraTabControl1.Location = New System.Drawing.Point(2, 2)
        Me.XtraTabControl1.Name = "XtraTabControl1"
        Me.XtraTabControl1.SelectedTabPage = Me.XtraTabPage1
        Me.XtraTabControl1.Size = New System.Drawing.Size(447, 344)
        Me.XtraTabControl1.TabIndex = 0
        Me.XtraTabControl1.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.XtraTabPage1, Me.XtraTabPage2})
        '
        'XtraTabPage1
        '
        Me.XtraTabPage1.Controls.Add(Me.GridProviders)
        Me.XtraTabPage1.Name = "XtraTabPage1"
        Me.XtraTabPage1.Size = New System.Drawing.Size(445, 319)
        Me.XtraTabPage1.Text = "Hazıra Fiyatlar"
        '
        'GridProviders
        '
        Me.GridProviders.AllowMenu = False
        Me.GridProviders.Datasource = Nothing
        Me.GridProviders.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridProviders.LayoutName = "SimpleForm"
        Me.GridProviders.Location = New System.Drawing.Point(0, 0)
        Me.GridProviders.Margin = New System.Windows.Forms.Padding(4)
        Me.GridProviders.Name = "GridProviders"
        Me.GridProviders.NullText = Nothing
        Me.GridProviders.Size = New System.Drawing.Size(445, 319)
        Me.GridProviders.TabIndex = 0
        '
        'XtraTabPage2
        '
        Me.XtraTabPage2.Controls.Add(Me.GridProvidersT)
        Me.XtraTabPage2.Name = "XtraTabPage2"
        Me.XtraTabPage2.Size = New System.Drawing.Size(441, 316)
        Me.XtraTabPage2.Text = "Gunlere Fiyatlar"
        '
        'GridProvidersT
        '
        Me.GridProvidersT.AllowMenu = False
        Me.GridProvidersT.Datasource = Nothing
        Me.GridProvidersT.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridProvidersT.LayoutName = ""
        Me.GridProvidersT.Location = New System.Drawing.Point(0, 0)
        Me.GridProvidersT.Margin = New System.Windows.Forms.Padding(4)
        Me.GridProvidersT.Name = "GridProvidersT"
        Me.GridProvidersT.NullText = Nothing
        Me.GridProvidersT.Size = New System.Drawing.Size(441, 316)
        Me.GridProvidersT.TabIndex = 0
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.BtnRapor)
        Me.PanelControl1.Controls.Add(Me.ChkTop)
        Me.PanelControl1.Controls.Add(Me.LblStatus)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl1.Location = New System.Drawing.Point(0, 638)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(451, 29)
        Me.PanelControl1.TabIndex = 1
        '
        'BtnRapor
        '
        Me.BtnRapor.AllowFocus = False
        Me.BtnRapor.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.UltraFlat
        Me.BtnRapor.Image = CType(resources.GetObject("BtnRapor.Image"), System.Drawing.Image)
        Me.BtnRapor.Location = New System.Drawing.Point(114, 4)
        Me.BtnRapor.Name = "BtnRapor"
        Me.BtnRapor.Size = New System.Drawing.Size(75, 23)
        Me.BtnRapor.TabIndex = 2
        Me.BtnRapor.Text = "Rapor"
        '
        'ChkTop
        '
        Me.ChkTop.Location = New System.Drawing.Point(5, 5)
        Me.ChkTop.Name = "ChkTop"
        Me.ChkTop.Properties.AllowFocused = False
        Me.ChkTop.Properties.Caption = "Herzaman Uste"
        Me.ChkTop.Size = New System.Drawing.Size(103, 19)
        Me.ChkTop.TabIndex = 1
        '
        'LblStatus
        '
        Me.LblStatus.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.LblStatus.Appearance.ForeColor = System.Drawing.Color.White
        Me.LblStatus.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LblStatus.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LblStatus.Dock = System.Windows.Forms.DockStyle.Right
        Me.LblStatus.Location = New System.Drawing.Point(334, 2)
        Me.LblStatus.Name = "LblStatus"
        Me.LblStatus.Size = New System.Drawing.Size(115, 25)
        Me.LblStatus.TabIndex = 0
        Me.LblStatus.Text = "Disconnected..."
        '
        'GirdTransaction1
        '
        Me.GirdTransaction1.AllowMenu = False
        Me.GirdTransaction1.Datasource = Nothing
        Me.GirdTransaction1.LayoutName = ""
        Me.GirdTransaction1.Location = New System.Drawing.Point(2, 362)
        Me.GirdTransaction1.Margin = New System.Windows.Forms.Padding(4)
        Me.GirdTransaction1.Name = "GirdTransaction1"
        Me.GirdTransaction1.NullText = Nothing
        Me.GirdTransaction1.Size = New System.Drawing.Size(447, 274)
        Me.GirdTransaction1.TabIndex = 2
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.XtraTabControl1)
        Me.LayoutControl1.Controls.Add(Me.GirdTransaction1)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Nullable(Of System.Drawing.Rectangle)(New System.Drawing.Rectangle(826, 411, 250, 350))
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(451, 638)
        Me.LayoutControl1.TabIndex = 3
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LytIslem, Me.SplitterItem1})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(451, 638)
        Me.LayoutControlGroup1.Text = "Root"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.XtraTabControl1
        Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.MinSize = New System.Drawing.Size(104, 24)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(451, 348)
        Me.LayoutControlItem1.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem1.Text = "LayoutControlItem1"
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextVisible = False
        '
        'LytIslem
        '
        Me.LytIslem.Control = Me.GirdTransaction1
        Me.LytIslem.CustomizationFormText = "LayoutControlItem2"
        Me.LytIslem.Location = New System.Drawing.Point(0, 360)
        Me.LytIslem.Name = "LytIslem"
        Me.LytIslem.Size = New System.Drawing.Size(451, 278)
        Me.LytIslem.Text = "LytIslem"
        Me.LytIslem.TextSize = New System.Drawing.Size(0, 0)
        Me.LytIslem.TextVisible = False
        '
        'SplitterItem1
        '
        Me.SplitterItem1.AllowHotTrack = True
        Me.SplitterItem1.CustomizationFormText = "SplitterItem1"
        Me.SplitterItem1.Location = New System.Drawing.Point(0, 348)
        Me.SplitterItem1.Name = "SplitterItem1"
        Me.SplitterItem1.Size = New System.Drawing.Size(451, 12)
        '
        'DFSimpleForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(451, 667)
        Me.Controls.Add(Me.LayoutControl1)
        Me.Controls.Add(Me.PanelControl1)
        Me.FormBorderEffect = DevExpress.XtraEditors.FormBorderEffect.Shadow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.LookAndFeel.SkinName = "Office 2013 Dark Gray"
        Me.LookAndFeel.UseDefaultLookAndFeel = False
        Me.MaximizeBox = False
        Me.Name = "DFSimpleForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "DFSimpleForm"
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabControl1.ResumeLayout(False)
        Me.XtraTabPage1.ResumeLayout(False)
        Me.XtraTabPage2.ResumeLayout(False)
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.ChkTop.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LytIslem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitterItem1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents XtraTabControl1 As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents XtraTabPage1 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents XtraTabPage2 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents GirdTransaction1 As Trader.GirdTransaction
    Friend WithEvents LblStatus As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GridProviders As Trader.GridProviders
    Friend WithEvents GridProvidersT As Trader.GridProviersT
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LytIslem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ChkTop As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents SplitterItem1 As DevExpress.XtraLayout.SplitterItem
    Friend WithEvents BtnRapor As DevExpress.XtraEditors.SimpleButton
End Class
