Namespace FXForms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DFGroup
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DFGroup))
        Me.CheckEdit1 = New DevExpress.XtraEditors.CheckEdit()
        Me.TxtAciklama = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.TxtGrupAdi = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.SimpleButton2 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.TxtBuyLimit = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.TxtSellLimit = New DevExpress.XtraEditors.TextEdit()
        CType(Me.CheckEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtAciklama.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtGrupAdi.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.TxtBuyLimit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtSellLimit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CheckEdit1
        '
        Me.CheckEdit1.EditValue = True
        Me.CheckEdit1.Location = New System.Drawing.Point(88, 105)
        Me.CheckEdit1.Name = "CheckEdit1"
        Me.CheckEdit1.Properties.Caption = "Aktif"
        Me.CheckEdit1.Size = New System.Drawing.Size(248, 19)
        Me.CheckEdit1.TabIndex = 4
        '
        'TxtAciklama
        '
        Me.TxtAciklama.Location = New System.Drawing.Point(88, 31)
        Me.TxtAciklama.Name = "TxtAciklama"
        Me.TxtAciklama.Size = New System.Drawing.Size(323, 20)
        Me.TxtAciklama.TabIndex = 1
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(12, 34)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(41, 13)
        Me.LabelControl2.TabIndex = 19
        Me.LabelControl2.Text = "Acıklama"
        '
        'TxtGrupAdi
        '
        Me.TxtGrupAdi.Location = New System.Drawing.Point(88, 8)
        Me.TxtGrupAdi.Name = "TxtGrupAdi"
        Me.TxtGrupAdi.Size = New System.Drawing.Size(163, 20)
        Me.TxtGrupAdi.TabIndex = 0
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(12, 11)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(41, 13)
        Me.LabelControl1.TabIndex = 17
        Me.LabelControl1.Text = "Grup Adı"
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.SimpleButton2)
        Me.PanelControl1.Controls.Add(Me.SimpleButton1)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl1.Location = New System.Drawing.Point(0, 130)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(448, 38)
        Me.PanelControl1.TabIndex = 3
        '
        'SimpleButton2
        '
        Me.SimpleButton2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SimpleButton2.Image = CType(resources.GetObject("SimpleButton2.Image"), System.Drawing.Image)
        Me.SimpleButton2.Location = New System.Drawing.Point(362, 6)
        Me.SimpleButton2.Name = "SimpleButton2"
        Me.SimpleButton2.Size = New System.Drawing.Size(81, 27)
        Me.SimpleButton2.TabIndex = 1
        Me.SimpleButton2.Text = "&Vazgec"
        '
        'SimpleButton1
        '
        Me.SimpleButton1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SimpleButton1.Image = CType(resources.GetObject("SimpleButton1.Image"), System.Drawing.Image)
        Me.SimpleButton1.Location = New System.Drawing.Point(275, 6)
        Me.SimpleButton1.Name = "SimpleButton1"
        Me.SimpleButton1.Size = New System.Drawing.Size(81, 27)
        Me.SimpleButton1.TabIndex = 0
        Me.SimpleButton1.Text = "&Kaydet"
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(12, 58)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(42, 13)
        Me.LabelControl3.TabIndex = 119
        Me.LabelControl3.Text = "Buy Limit"
        '
        'TxtBuyLimit
        '
        Me.TxtBuyLimit.EditValue = CType(0.00R, Object)
        Me.TxtBuyLimit.EnterMoveNextControl = True
        Me.TxtBuyLimit.Location = New System.Drawing.Point(88, 54)
        Me.TxtBuyLimit.Name = "TxtBuyLimit"
        Me.TxtBuyLimit.Properties.Appearance.Options.UseTextOptions = True
        Me.TxtBuyLimit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.TxtBuyLimit.Properties.AppearanceFocused.BackColor = System.Drawing.Color.Maroon
        Me.TxtBuyLimit.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.White
        Me.TxtBuyLimit.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.TxtBuyLimit.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.TxtBuyLimit.Properties.LookAndFeel.SkinName = "Seven Classic"
        Me.TxtBuyLimit.Properties.Mask.EditMask = "n2"
        Me.TxtBuyLimit.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.TxtBuyLimit.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.TxtBuyLimit.Size = New System.Drawing.Size(163, 20)
        Me.TxtBuyLimit.TabIndex = 2
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(12, 81)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(40, 13)
        Me.LabelControl4.TabIndex = 121
        Me.LabelControl4.Text = "Sell Limit"
        '
        'TxtSellLimit
        '
        Me.TxtSellLimit.EditValue = CType(0.00R, Object)
        Me.TxtSellLimit.EnterMoveNextControl = True
        Me.TxtSellLimit.Location = New System.Drawing.Point(88, 77)
        Me.TxtSellLimit.Name = "TxtSellLimit"
        Me.TxtSellLimit.Properties.Appearance.Options.UseTextOptions = True
        Me.TxtSellLimit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.TxtSellLimit.Properties.AppearanceFocused.BackColor = System.Drawing.Color.Maroon
        Me.TxtSellLimit.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.White
        Me.TxtSellLimit.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.TxtSellLimit.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.TxtSellLimit.Properties.LookAndFeel.SkinName = "Seven Classic"
        Me.TxtSellLimit.Properties.Mask.EditMask = "n2"
        Me.TxtSellLimit.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.TxtSellLimit.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.TxtSellLimit.Size = New System.Drawing.Size(163, 20)
        Me.TxtSellLimit.TabIndex = 3
        '
        'DFGroup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(448, 168)
        Me.Controls.Add(Me.LabelControl4)
        Me.Controls.Add(Me.TxtSellLimit)
        Me.Controls.Add(Me.LabelControl3)
        Me.Controls.Add(Me.TxtBuyLimit)
        Me.Controls.Add(Me.PanelControl1)
        Me.Controls.Add(Me.CheckEdit1)
        Me.Controls.Add(Me.TxtAciklama)
        Me.Controls.Add(Me.LabelControl2)
        Me.Controls.Add(Me.TxtGrupAdi)
        Me.Controls.Add(Me.LabelControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "DFGroup"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Grup Tanımlama Ekranı"
        CType(Me.CheckEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtAciklama.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtGrupAdi.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.TxtBuyLimit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtSellLimit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CheckEdit1 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents TxtAciklama As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents TxtGrupAdi As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents SimpleButton2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents TxtBuyLimit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents TxtSellLimit As DevExpress.XtraEditors.TextEdit
End Class
End Namespace
