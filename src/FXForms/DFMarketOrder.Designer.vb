Namespace FXForms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DFMarketOrder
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
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl
        Me.TrackBarControl1 = New DevExpress.XtraEditors.TrackBarControl
        Me.txt7 = New DevExpress.XtraEditors.SimpleButton
        Me.txt6 = New DevExpress.XtraEditors.SimpleButton
        Me.txt5 = New DevExpress.XtraEditors.SimpleButton
        Me.txt4 = New DevExpress.XtraEditors.SimpleButton
        Me.txt3 = New DevExpress.XtraEditors.SimpleButton
        Me.txt2 = New DevExpress.XtraEditors.SimpleButton
        Me.txt1 = New DevExpress.XtraEditors.SimpleButton
        Me.txtmarj = New DevExpress.XtraEditors.CalcEdit
        Me.LabelControl11 = New DevExpress.XtraEditors.LabelControl
        Me.CmbVade = New DevExpress.XtraEditors.ComboBoxEdit
        Me.TxtAmount = New DevExpress.XtraEditors.CalcEdit
        Me.TxtVade = New DevExpress.XtraEditors.TextEdit
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl
        Me.TxtParite = New DevExpress.XtraEditors.TextEdit
        Me.TxtProvider = New DevExpress.XtraEditors.TextEdit
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl
        Me.TxtDescription = New DevExpress.XtraEditors.TextEdit
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl
        Me.TxtSellPrice = New DevExpress.XtraEditors.TextEdit
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl
        Me.TxtBuyPrice = New DevExpress.XtraEditors.TextEdit
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl
        Me.PnlIslem = New DevExpress.XtraEditors.GroupControl
        Me.LblInformations = New DevExpress.XtraEditors.LabelControl
        Me.MarqueeProgressBarControl1 = New DevExpress.XtraEditors.MarqueeProgressBarControl
        Me.BtnBuy = New DevExpress.XtraEditors.SimpleButton
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl
        Me.BtnSell = New DevExpress.XtraEditors.SimpleButton
        Me.PnlBilgi = New DevExpress.XtraEditors.GroupControl
        Me.LblMessage = New DevExpress.XtraEditors.LabelControl
        Me.PicInfo = New DevExpress.XtraEditors.PictureEdit
        Me.BtnKapat = New DevExpress.XtraEditors.SimpleButton
        Me.TextEdit1 = New DevExpress.XtraEditors.TextEdit
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.TrackBarControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBarControl1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtmarj.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CmbVade.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtAmount.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtVade.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtParite.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtProvider.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtDescription.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtSellPrice.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtBuyPrice.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PnlIslem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PnlIslem.SuspendLayout()
        CType(Me.MarqueeProgressBarControl1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PnlBilgi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PnlBilgi.SuspendLayout()
        CType(Me.PicInfo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.TrackBarControl1)
        Me.PanelControl1.Controls.Add(Me.txt7)
        Me.PanelControl1.Controls.Add(Me.txt6)
        Me.PanelControl1.Controls.Add(Me.txt5)
        Me.PanelControl1.Controls.Add(Me.txt4)
        Me.PanelControl1.Controls.Add(Me.txt3)
        Me.PanelControl1.Controls.Add(Me.txt2)
        Me.PanelControl1.Controls.Add(Me.txt1)
        Me.PanelControl1.Controls.Add(Me.txtmarj)
        Me.PanelControl1.Controls.Add(Me.LabelControl11)
        Me.PanelControl1.Controls.Add(Me.CmbVade)
        Me.PanelControl1.Controls.Add(Me.TxtAmount)
        Me.PanelControl1.Controls.Add(Me.TxtVade)
        Me.PanelControl1.Controls.Add(Me.LabelControl1)
        Me.PanelControl1.Controls.Add(Me.TxtParite)
        Me.PanelControl1.Controls.Add(Me.TxtProvider)
        Me.PanelControl1.Controls.Add(Me.LabelControl7)
        Me.PanelControl1.Controls.Add(Me.TxtDescription)
        Me.PanelControl1.Controls.Add(Me.LabelControl6)
        Me.PanelControl1.Controls.Add(Me.LabelControl5)
        Me.PanelControl1.Controls.Add(Me.TxtSellPrice)
        Me.PanelControl1.Controls.Add(Me.LabelControl4)
        Me.PanelControl1.Controls.Add(Me.TxtBuyPrice)
        Me.PanelControl1.Controls.Add(Me.LabelControl3)
        Me.PanelControl1.Controls.Add(Me.LabelControl2)
        Me.PanelControl1.Controls.Add(Me.PnlIslem)
        Me.PanelControl1.Controls.Add(Me.PnlBilgi)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(479, 337)
        Me.PanelControl1.TabIndex = 0
        '
        'TrackBarControl1
        '
        Me.TrackBarControl1.EditValue = 1
        Me.TrackBarControl1.Location = New System.Drawing.Point(107, 126)
        Me.TrackBarControl1.Name = "TrackBarControl1"
        Me.TrackBarControl1.Properties.AutoSize = False
        Me.TrackBarControl1.Properties.LabelAppearance.Options.UseTextOptions = True
        Me.TrackBarControl1.Properties.LabelAppearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.TrackBarControl1.Properties.LargeChange = 1
        Me.TrackBarControl1.Properties.Maximum = 50
        Me.TrackBarControl1.Properties.Minimum = 1
        Me.TrackBarControl1.Properties.ShowLabels = True
        Me.TrackBarControl1.Size = New System.Drawing.Size(366, 23)
        Me.TrackBarControl1.TabIndex = 83
        Me.TrackBarControl1.Value = 1
        '
        'txt7
        '
        Me.txt7.AllowFocus = False
        Me.txt7.Appearance.BackColor = System.Drawing.Color.Red
        Me.txt7.Appearance.BackColor2 = System.Drawing.Color.Maroon
        Me.txt7.Appearance.BorderColor = System.Drawing.Color.Maroon
        Me.txt7.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.txt7.Appearance.ForeColor = System.Drawing.Color.White
        Me.txt7.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.txt7.Appearance.Options.UseBackColor = True
        Me.txt7.Appearance.Options.UseBorderColor = True
        Me.txt7.Appearance.Options.UseFont = True
        Me.txt7.Appearance.Options.UseForeColor = True
        Me.txt7.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.Office2003
        Me.txt7.Location = New System.Drawing.Point(414, 101)
        Me.txt7.Name = "txt7"
        Me.txt7.Size = New System.Drawing.Size(56, 23)
        Me.txt7.TabIndex = 82
        Me.txt7.TabStop = False
        Me.txt7.Text = "500,000"
        '
        'txt6
        '
        Me.txt6.AllowFocus = False
        Me.txt6.Appearance.BackColor = System.Drawing.Color.Red
        Me.txt6.Appearance.BackColor2 = System.Drawing.Color.IndianRed
        Me.txt6.Appearance.BorderColor = System.Drawing.Color.Maroon
        Me.txt6.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.txt6.Appearance.ForeColor = System.Drawing.Color.White
        Me.txt6.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.txt6.Appearance.Options.UseBackColor = True
        Me.txt6.Appearance.Options.UseBorderColor = True
        Me.txt6.Appearance.Options.UseFont = True
        Me.txt6.Appearance.Options.UseForeColor = True
        Me.txt6.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.Office2003
        Me.txt6.Location = New System.Drawing.Point(363, 101)
        Me.txt6.Name = "txt6"
        Me.txt6.Size = New System.Drawing.Size(52, 23)
        Me.txt6.TabIndex = 81
        Me.txt6.TabStop = False
        Me.txt6.Text = "200,000"
        '
        'txt5
        '
        Me.txt5.AllowFocus = False
        Me.txt5.Appearance.BackColor = System.Drawing.Color.Red
        Me.txt5.Appearance.BackColor2 = System.Drawing.Color.Salmon
        Me.txt5.Appearance.BorderColor = System.Drawing.Color.Maroon
        Me.txt5.Appearance.ForeColor = System.Drawing.Color.White
        Me.txt5.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.txt5.Appearance.Options.UseBackColor = True
        Me.txt5.Appearance.Options.UseBorderColor = True
        Me.txt5.Appearance.Options.UseForeColor = True
        Me.txt5.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.Office2003
        Me.txt5.Location = New System.Drawing.Point(312, 101)
        Me.txt5.Name = "txt5"
        Me.txt5.Size = New System.Drawing.Size(52, 23)
        Me.txt5.TabIndex = 80
        Me.txt5.TabStop = False
        Me.txt5.Text = "100,000"
        '
        'txt4
        '
        Me.txt4.AllowFocus = False
        Me.txt4.Appearance.BackColor = System.Drawing.Color.Gold
        Me.txt4.Appearance.BackColor2 = System.Drawing.Color.DarkOrange
        Me.txt4.Appearance.BorderColor = System.Drawing.Color.Maroon
        Me.txt4.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.txt4.Appearance.Options.UseBackColor = True
        Me.txt4.Appearance.Options.UseBorderColor = True
        Me.txt4.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.Office2003
        Me.txt4.Location = New System.Drawing.Point(261, 101)
        Me.txt4.Name = "txt4"
        Me.txt4.Size = New System.Drawing.Size(52, 23)
        Me.txt4.TabIndex = 79
        Me.txt4.TabStop = False
        Me.txt4.Text = "50,000"
        '
        'txt3
        '
        Me.txt3.AllowFocus = False
        Me.txt3.Appearance.BackColor = System.Drawing.Color.Gold
        Me.txt3.Appearance.BackColor2 = System.Drawing.Color.Orange
        Me.txt3.Appearance.BorderColor = System.Drawing.Color.Maroon
        Me.txt3.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.txt3.Appearance.Options.UseBackColor = True
        Me.txt3.Appearance.Options.UseBorderColor = True
        Me.txt3.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.Office2003
        Me.txt3.Location = New System.Drawing.Point(210, 101)
        Me.txt3.Name = "txt3"
        Me.txt3.Size = New System.Drawing.Size(52, 23)
        Me.txt3.TabIndex = 78
        Me.txt3.TabStop = False
        Me.txt3.Text = "20,000"
        '
        'txt2
        '
        Me.txt2.AllowFocus = False
        Me.txt2.Appearance.BackColor = System.Drawing.Color.Yellow
        Me.txt2.Appearance.BackColor2 = System.Drawing.Color.Orange
        Me.txt2.Appearance.BorderColor = System.Drawing.Color.Maroon
        Me.txt2.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.txt2.Appearance.Options.UseBackColor = True
        Me.txt2.Appearance.Options.UseBorderColor = True
        Me.txt2.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.Office2003
        Me.txt2.Location = New System.Drawing.Point(159, 101)
        Me.txt2.Name = "txt2"
        Me.txt2.Size = New System.Drawing.Size(52, 23)
        Me.txt2.TabIndex = 77
        Me.txt2.TabStop = False
        Me.txt2.Text = "10,000"
        '
        'txt1
        '
        Me.txt1.AllowFocus = False
        Me.txt1.Appearance.BackColor = System.Drawing.Color.Yellow
        Me.txt1.Appearance.BackColor2 = System.Drawing.Color.Gold
        Me.txt1.Appearance.BorderColor = System.Drawing.Color.Maroon
        Me.txt1.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.txt1.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.txt1.Appearance.Options.UseBackColor = True
        Me.txt1.Appearance.Options.UseBorderColor = True
        Me.txt1.Appearance.Options.UseFont = True
        Me.txt1.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.Office2003
        Me.txt1.Location = New System.Drawing.Point(108, 101)
        Me.txt1.Name = "txt1"
        Me.txt1.Size = New System.Drawing.Size(52, 23)
        Me.txt1.TabIndex = 76
        Me.txt1.TabStop = False
        Me.txt1.Text = "5,000"
        '
        'txtmarj
        '
        Me.txtmarj.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtmarj.Location = New System.Drawing.Point(352, 75)
        Me.txtmarj.Name = "txtmarj"
        Me.txtmarj.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.txtmarj.Properties.Appearance.Options.UseFont = True
        Me.txtmarj.Properties.AutoHeight = False
        Me.txtmarj.Properties.LookAndFeel.TouchScaleFactor = 3.0!
        Me.txtmarj.Properties.LookAndFeel.TouchUIMode = DevExpress.LookAndFeel.TouchUIMode.[True]
        Me.txtmarj.Properties.Mask.EditMask = "n5"
        Me.txtmarj.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.txtmarj.Properties.Precision = 4
        Me.txtmarj.Size = New System.Drawing.Size(118, 24)
        Me.txtmarj.TabIndex = 74
        '
        'LabelControl11
        '
        Me.LabelControl11.Location = New System.Drawing.Point(318, 81)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Size = New System.Drawing.Size(28, 13)
        Me.LabelControl11.TabIndex = 75
        Me.LabelControl11.Text = "Marj :"
        '
        'CmbVade
        '
        Me.CmbVade.EditValue = "SPOT"
        Me.CmbVade.Location = New System.Drawing.Point(108, 53)
        Me.CmbVade.Name = "CmbVade"
        Me.CmbVade.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.CmbVade.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.CmbVade.Size = New System.Drawing.Size(118, 20)
        Me.CmbVade.TabIndex = 0
        '
        'TxtAmount
        '
        Me.TxtAmount.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.TxtAmount.Location = New System.Drawing.Point(108, 75)
        Me.TxtAmount.Name = "TxtAmount"
        Me.TxtAmount.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.TxtAmount.Properties.Appearance.Options.UseFont = True
        Me.TxtAmount.Properties.AutoHeight = False
        Me.TxtAmount.Properties.LookAndFeel.TouchScaleFactor = 3.0!
        Me.TxtAmount.Properties.LookAndFeel.TouchUIMode = DevExpress.LookAndFeel.TouchUIMode.[True]
        Me.TxtAmount.Properties.Mask.EditMask = "n0"
        Me.TxtAmount.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.TxtAmount.Size = New System.Drawing.Size(118, 24)
        Me.TxtAmount.TabIndex = 1
        '
        'TxtVade
        '
        Me.TxtVade.Location = New System.Drawing.Point(225, 53)
        Me.TxtVade.Name = "TxtVade"
        Me.TxtVade.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.TxtVade.Properties.Appearance.Options.UseFont = True
        Me.TxtVade.Properties.ReadOnly = True
        Me.TxtVade.Size = New System.Drawing.Size(244, 20)
        Me.TxtVade.TabIndex = 68
        Me.TxtVade.TabStop = False
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(70, 56)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(28, 13)
        Me.LabelControl1.TabIndex = 67
        Me.LabelControl1.Text = "Vade:"
        '
        'TxtParite
        '
        Me.TxtParite.Location = New System.Drawing.Point(108, 28)
        Me.TxtParite.Name = "TxtParite"
        Me.TxtParite.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.TxtParite.Properties.Appearance.Options.UseFont = True
        Me.TxtParite.Properties.ReadOnly = True
        Me.TxtParite.Size = New System.Drawing.Size(362, 22)
        Me.TxtParite.TabIndex = 66
        Me.TxtParite.TabStop = False
        '
        'TxtProvider
        '
        Me.TxtProvider.Location = New System.Drawing.Point(108, 5)
        Me.TxtProvider.Name = "TxtProvider"
        Me.TxtProvider.Properties.ReadOnly = True
        Me.TxtProvider.Size = New System.Drawing.Size(362, 20)
        Me.TxtProvider.TabIndex = 65
        Me.TxtProvider.TabStop = False
        '
        'LabelControl7
        '
        Me.LabelControl7.Location = New System.Drawing.Point(55, 181)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(48, 13)
        Me.LabelControl7.TabIndex = 13
        Me.LabelControl7.Text = "Açıklama :"
        '
        'TxtDescription
        '
        Me.TxtDescription.Location = New System.Drawing.Point(108, 176)
        Me.TxtDescription.Name = "TxtDescription"
        Me.TxtDescription.Size = New System.Drawing.Size(362, 20)
        Me.TxtDescription.TabIndex = 2
        '
        'LabelControl6
        '
        Me.LabelControl6.Location = New System.Drawing.Point(65, 8)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(33, 13)
        Me.LabelControl6.TabIndex = 10
        Me.LabelControl6.Text = "Firma :"
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(287, 158)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(59, 13)
        Me.LabelControl5.TabIndex = 9
        Me.LabelControl5.Text = "Satış Fiyatı :"
        '
        'TxtSellPrice
        '
        Me.TxtSellPrice.EditValue = ""
        Me.TxtSellPrice.Location = New System.Drawing.Point(352, 154)
        Me.TxtSellPrice.Name = "TxtSellPrice"
        Me.TxtSellPrice.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.TxtSellPrice.Properties.Appearance.Options.UseFont = True
        Me.TxtSellPrice.Properties.Appearance.Options.UseTextOptions = True
        Me.TxtSellPrice.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.TxtSellPrice.Properties.Mask.EditMask = "n5"
        Me.TxtSellPrice.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.TxtSellPrice.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.TxtSellPrice.Properties.ReadOnly = True
        Me.TxtSellPrice.Size = New System.Drawing.Size(118, 20)
        Me.TxtSellPrice.TabIndex = 8
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(51, 158)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(52, 13)
        Me.LabelControl4.TabIndex = 7
        Me.LabelControl4.Text = "Alış Fiyatı :"
        '
        'TxtBuyPrice
        '
        Me.TxtBuyPrice.EditValue = ""
        Me.TxtBuyPrice.Location = New System.Drawing.Point(108, 154)
        Me.TxtBuyPrice.Name = "TxtBuyPrice"
        Me.TxtBuyPrice.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.TxtBuyPrice.Properties.Appearance.Options.UseFont = True
        Me.TxtBuyPrice.Properties.Appearance.Options.UseTextOptions = True
        Me.TxtBuyPrice.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.TxtBuyPrice.Properties.Mask.EditMask = "n5"
        Me.TxtBuyPrice.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.TxtBuyPrice.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.TxtBuyPrice.Properties.ReadOnly = True
        Me.TxtBuyPrice.Size = New System.Drawing.Size(118, 20)
        Me.TxtBuyPrice.TabIndex = 6
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(62, 81)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(36, 13)
        Me.LabelControl3.TabIndex = 5
        Me.LabelControl3.Text = "Miktar :"
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(63, 32)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(35, 13)
        Me.LabelControl2.TabIndex = 2
        Me.LabelControl2.Text = "Parite :"
        '
        'PnlIslem
        '
        Me.PnlIslem.Controls.Add(Me.LblInformations)
        Me.PnlIslem.Controls.Add(Me.MarqueeProgressBarControl1)
        Me.PnlIslem.Controls.Add(Me.BtnBuy)
        Me.PnlIslem.Controls.Add(Me.LabelControl8)
        Me.PnlIslem.Controls.Add(Me.BtnSell)
        Me.PnlIslem.Location = New System.Drawing.Point(59, 202)
        Me.PnlIslem.Name = "PnlIslem"
        Me.PnlIslem.ShowCaption = False
        Me.PnlIslem.Size = New System.Drawing.Size(414, 132)
        Me.PnlIslem.TabIndex = 64
        Me.PnlIslem.Text = "GroupControl2"
        '
        'LblInformations
        '
        Me.LblInformations.Appearance.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.LblInformations.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LblInformations.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.LblInformations.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LblInformations.Dock = System.Windows.Forms.DockStyle.Top
        Me.LblInformations.Location = New System.Drawing.Point(2, 2)
        Me.LblInformations.Name = "LblInformations"
        Me.LblInformations.Size = New System.Drawing.Size(410, 26)
        Me.LblInformations.TabIndex = 59
        Me.LblInformations.Text = "N/A"
        '
        'MarqueeProgressBarControl1
        '
        Me.MarqueeProgressBarControl1.EditValue = 0
        Me.MarqueeProgressBarControl1.Location = New System.Drawing.Point(24, 105)
        Me.MarqueeProgressBarControl1.Name = "MarqueeProgressBarControl1"
        Me.MarqueeProgressBarControl1.Properties.EndColor = System.Drawing.Color.Maroon
        Me.MarqueeProgressBarControl1.Properties.ProgressAnimationMode = DevExpress.Utils.Drawing.ProgressAnimationMode.PingPong
        Me.MarqueeProgressBarControl1.Properties.StartColor = System.Drawing.Color.Red
        Me.MarqueeProgressBarControl1.Size = New System.Drawing.Size(362, 23)
        Me.MarqueeProgressBarControl1.TabIndex = 60
        Me.MarqueeProgressBarControl1.Visible = False
        '
        'BtnBuy
        '
        Me.BtnBuy.AllowFocus = False
        Me.BtnBuy.Appearance.BackColor = System.Drawing.Color.YellowGreen
        Me.BtnBuy.Appearance.BackColor2 = System.Drawing.Color.DarkSeaGreen
        Me.BtnBuy.Appearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.BtnBuy.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.BtnBuy.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.BtnBuy.Appearance.Options.UseBackColor = True
        Me.BtnBuy.Appearance.Options.UseBorderColor = True
        Me.BtnBuy.Appearance.Options.UseFont = True
        Me.BtnBuy.Appearance.Options.UseForeColor = True
        Me.BtnBuy.AutoWidthInLayoutControl = True
        Me.BtnBuy.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.Office2003
        Me.BtnBuy.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnBuy.Location = New System.Drawing.Point(230, 40)
        Me.BtnBuy.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.BtnBuy.LookAndFeel.UseDefaultLookAndFeel = False
        Me.BtnBuy.Name = "BtnBuy"
        Me.BtnBuy.Size = New System.Drawing.Size(156, 24)
        Me.BtnBuy.TabIndex = 55
        Me.BtnBuy.Text = "ALIŞ EMRİ"
        '
        'LabelControl8
        '
        Me.LabelControl8.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelControl8.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.LabelControl8.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl8.Location = New System.Drawing.Point(24, 69)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(362, 34)
        Me.LabelControl8.TabIndex = 58
        Me.LabelControl8.Text = "Dikkat ! İşlem piyasa koşullarına göre gerçekleştirilecektir, fiyat farkı önemli ol" & _
            "abilir."
        '
        'BtnSell
        '
        Me.BtnSell.AllowFocus = False
        Me.BtnSell.Appearance.BackColor = System.Drawing.Color.Tomato
        Me.BtnSell.Appearance.BackColor2 = System.Drawing.Color.IndianRed
        Me.BtnSell.Appearance.BorderColor = System.Drawing.Color.Maroon
        Me.BtnSell.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.BtnSell.Appearance.ForeColor = System.Drawing.Color.White
        Me.BtnSell.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.BtnSell.Appearance.Options.UseBackColor = True
        Me.BtnSell.Appearance.Options.UseBorderColor = True
        Me.BtnSell.Appearance.Options.UseFont = True
        Me.BtnSell.Appearance.Options.UseForeColor = True
        Me.BtnSell.AutoWidthInLayoutControl = True
        Me.BtnSell.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.Office2003
        Me.BtnSell.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnSell.Location = New System.Drawing.Point(24, 40)
        Me.BtnSell.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.BtnSell.LookAndFeel.UseDefaultLookAndFeel = False
        Me.BtnSell.Name = "BtnSell"
        Me.BtnSell.Size = New System.Drawing.Size(156, 24)
        Me.BtnSell.TabIndex = 56
        Me.BtnSell.Text = "SATIŞ EMRİ"
        '
        'PnlBilgi
        '
        Me.PnlBilgi.Controls.Add(Me.LblMessage)
        Me.PnlBilgi.Controls.Add(Me.PicInfo)
        Me.PnlBilgi.Controls.Add(Me.BtnKapat)
        Me.PnlBilgi.Location = New System.Drawing.Point(59, 202)
        Me.PnlBilgi.Name = "PnlBilgi"
        Me.PnlBilgi.ShowCaption = False
        Me.PnlBilgi.Size = New System.Drawing.Size(414, 132)
        Me.PnlBilgi.TabIndex = 69
        Me.PnlBilgi.Text = "GroupControl2"
        Me.PnlBilgi.Visible = False
        '
        'LblMessage
        '
        Me.LblMessage.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblMessage.Appearance.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.LblMessage.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LblMessage.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.LblMessage.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LblMessage.Location = New System.Drawing.Point(80, 2)
        Me.LblMessage.Name = "LblMessage"
        Me.LblMessage.Size = New System.Drawing.Size(329, 99)
        Me.LblMessage.TabIndex = 59
        Me.LblMessage.Text = "İşleminiz Başarıyla Kayıt Edilmiştir."
        '
        'PicInfo
        '
        Me.PicInfo.EditValue = Global.Trader.My.Resources.Resources.InfoBig
        Me.PicInfo.Location = New System.Drawing.Point(5, 7)
        Me.PicInfo.Name = "PicInfo"
        Me.PicInfo.Properties.AllowFocused = False
        Me.PicInfo.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PicInfo.Properties.Appearance.Options.UseBackColor = True
        Me.PicInfo.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PicInfo.Properties.ShowMenu = False
        Me.PicInfo.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Zoom
        Me.PicInfo.Size = New System.Drawing.Size(69, 80)
        Me.PicInfo.TabIndex = 61
        '
        'BtnKapat
        '
        Me.BtnKapat.AllowFocus = False
        Me.BtnKapat.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnKapat.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.BtnKapat.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnKapat.Location = New System.Drawing.Point(303, 103)
        Me.BtnKapat.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.BtnKapat.Name = "BtnKapat"
        Me.BtnKapat.Size = New System.Drawing.Size(106, 24)
        Me.BtnKapat.TabIndex = 60
        Me.BtnKapat.Text = "KAPAT"
        '
        'TextEdit1
        '
        Me.TextEdit1.Location = New System.Drawing.Point(108, 15)
        Me.TextEdit1.Name = "TextEdit1"
        Me.TextEdit1.Properties.ReadOnly = True
        Me.TextEdit1.Size = New System.Drawing.Size(362, 20)
        Me.TextEdit1.TabIndex = 65
        '
        'DFMarketOrder
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(479, 337)
        Me.Controls.Add(Me.PanelControl1)
        Me.FormBorderEffect = DevExpress.XtraEditors.FormBorderEffect.Shadow
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "DFMarketOrder"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Emir"
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.PanelControl1.PerformLayout()
        CType(Me.TrackBarControl1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBarControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtmarj.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CmbVade.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtAmount.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtVade.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtParite.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtProvider.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtDescription.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtSellPrice.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtBuyPrice.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PnlIslem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PnlIslem.ResumeLayout(False)
        CType(Me.MarqueeProgressBarControl1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PnlBilgi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PnlBilgi.ResumeLayout(False)
        CType(Me.PicInfo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents LabelControl7 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents TxtSellPrice As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents TxtBuyPrice As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LblInformations As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl8 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents BtnBuy As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BtnSell As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents PnlIslem As DevExpress.XtraEditors.GroupControl
    Friend WithEvents TxtParite As DevExpress.XtraEditors.TextEdit
    Friend WithEvents TxtProvider As DevExpress.XtraEditors.TextEdit
    Friend WithEvents TextEdit1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents TxtVade As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents TxtAmount As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents MarqueeProgressBarControl1 As DevExpress.XtraEditors.MarqueeProgressBarControl
    Friend WithEvents PnlBilgi As DevExpress.XtraEditors.GroupControl
    Friend WithEvents BtnKapat As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LblMessage As DevExpress.XtraEditors.LabelControl
    Friend WithEvents PicInfo As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents TxtDescription As DevExpress.XtraEditors.TextEdit
    Friend WithEvents CmbVade As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents txtmarj As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents LabelControl11 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txt7 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents txt6 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents txt5 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents txt4 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents txt3 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents txt2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents txt1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents TrackBarControl1 As DevExpress.XtraEditors.TrackBarControl
End Class
End Namespace
