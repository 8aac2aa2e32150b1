Namespace FXForms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DFClientInfo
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DFClientInfo))
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.TxtFirma = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl15 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl11 = New DevExpress.XtraEditors.LabelControl()
        Me.TxtIsTelefonu = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl10 = New DevExpress.XtraEditors.LabelControl()
        Me.TxtCepTelefonu = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl()
        Me.TxtSehir = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.TxtYetkili = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.ChkSell = New DevExpress.XtraEditors.CheckEdit()
        Me.ChkBuy = New DevExpress.XtraEditors.CheckEdit()
        Me.TxtMs = New DevExpress.XtraEditors.TextEdit()
        Me.TxtMC = New DevExpress.XtraEditors.TextEdit()
        Me.TxtML = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.txtkaldirac = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.TxtTeminat = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.CmbFiyatGrubu = New DevExpress.XtraEditors.LookUpEdit()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.ChkOrder = New DevExpress.XtraEditors.CheckEdit()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.SimpleButton2 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        Me.ChkBlocked = New DevExpress.XtraEditors.CheckEdit()
        CType(Me.TxtFirma.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtIsTelefonu.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtCepTelefonu.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtSehir.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtYetkili.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ChkSell.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ChkBuy.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtMs.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtMC.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtML.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtkaldirac.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtTeminat.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CmbFiyatGrubu.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.ChkOrder.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        CType(Me.ChkBlocked.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(12, 12)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(62, 13)
        Me.LabelControl1.TabIndex = 126
        Me.LabelControl1.Text = "Firma Unvanı"
        '
        'TxtFirma
        '
        Me.TxtFirma.EditValue = ""
        Me.TxtFirma.Location = New System.Drawing.Point(117, 8)
        Me.TxtFirma.Name = "TxtFirma"
        Me.TxtFirma.Properties.ReadOnly = True
        Me.TxtFirma.Size = New System.Drawing.Size(482, 20)
        Me.TxtFirma.TabIndex = 125
        Me.TxtFirma.TabStop = False
        '
        'LabelControl15
        '
        Me.LabelControl15.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl15.LineVisible = True
        Me.LabelControl15.Location = New System.Drawing.Point(13, 101)
        Me.LabelControl15.Name = "LabelControl15"
        Me.LabelControl15.Size = New System.Drawing.Size(586, 9)
        Me.LabelControl15.TabIndex = 124
        Me.LabelControl15.Text = " "
        '
        'LabelControl11
        '
        Me.LabelControl11.Location = New System.Drawing.Point(331, 82)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Size = New System.Drawing.Size(54, 13)
        Me.LabelControl11.TabIndex = 123
        Me.LabelControl11.Text = "İş Telefonu"
        '
        'TxtIsTelefonu
        '
        Me.TxtIsTelefonu.EditValue = ""
        Me.TxtIsTelefonu.Location = New System.Drawing.Point(411, 79)
        Me.TxtIsTelefonu.Name = "TxtIsTelefonu"
        Me.TxtIsTelefonu.Properties.ReadOnly = True
        Me.TxtIsTelefonu.Size = New System.Drawing.Size(178, 20)
        Me.TxtIsTelefonu.TabIndex = 107
        Me.TxtIsTelefonu.TabStop = False
        '
        'LabelControl10
        '
        Me.LabelControl10.Location = New System.Drawing.Point(12, 80)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Size = New System.Drawing.Size(64, 13)
        Me.LabelControl10.TabIndex = 122
        Me.LabelControl10.Text = "Cep Telefonu"
        '
        'TxtCepTelefonu
        '
        Me.TxtCepTelefonu.EditValue = ""
        Me.TxtCepTelefonu.Location = New System.Drawing.Point(117, 78)
        Me.TxtCepTelefonu.Name = "TxtCepTelefonu"
        Me.TxtCepTelefonu.Properties.ReadOnly = True
        Me.TxtCepTelefonu.Size = New System.Drawing.Size(178, 20)
        Me.TxtCepTelefonu.TabIndex = 105
        Me.TxtCepTelefonu.TabStop = False
        '
        'LabelControl9
        '
        Me.LabelControl9.Location = New System.Drawing.Point(12, 56)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(24, 13)
        Me.LabelControl9.TabIndex = 121
        Me.LabelControl9.Text = "Şehir"
        '
        'TxtSehir
        '
        Me.TxtSehir.EditValue = ""
        Me.TxtSehir.Location = New System.Drawing.Point(117, 55)
        Me.TxtSehir.Name = "TxtSehir"
        Me.TxtSehir.Properties.ReadOnly = True
        Me.TxtSehir.Size = New System.Drawing.Size(178, 20)
        Me.TxtSehir.TabIndex = 104
        Me.TxtSehir.TabStop = False
        '
        'LabelControl8
        '
        Me.LabelControl8.Location = New System.Drawing.Point(12, 33)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(27, 13)
        Me.LabelControl8.TabIndex = 120
        Me.LabelControl8.Text = "Yetkili"
        '
        'TxtYetkili
        '
        Me.TxtYetkili.EditValue = ""
        Me.TxtYetkili.Location = New System.Drawing.Point(117, 32)
        Me.TxtYetkili.Name = "TxtYetkili"
        Me.TxtYetkili.Properties.ReadOnly = True
        Me.TxtYetkili.Size = New System.Drawing.Size(482, 20)
        Me.TxtYetkili.TabIndex = 103
        Me.TxtYetkili.TabStop = False
        '
        'LabelControl7
        '
        Me.LabelControl7.Location = New System.Drawing.Point(331, 168)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(29, 13)
        Me.LabelControl7.TabIndex = 119
        Me.LabelControl7.Text = "İzinler"
        '
        'ChkSell
        '
        Me.ChkSell.Location = New System.Drawing.Point(499, 168)
        Me.ChkSell.Name = "ChkSell"
        Me.ChkSell.Properties.Caption = "Satış Yapabilir"
        Me.ChkSell.Size = New System.Drawing.Size(90, 19)
        Me.ChkSell.TabIndex = 115
        '
        'ChkBuy
        '
        Me.ChkBuy.Location = New System.Drawing.Point(411, 168)
        Me.ChkBuy.Name = "ChkBuy"
        Me.ChkBuy.Properties.Caption = "Alış Yapabilir"
        Me.ChkBuy.Size = New System.Drawing.Size(82, 19)
        Me.ChkBuy.TabIndex = 114
        '
        'TxtMs
        '
        Me.TxtMs.EditValue = 0.0R
        Me.TxtMs.EnterMoveNextControl = True
        Me.TxtMs.Location = New System.Drawing.Point(232, 165)
        Me.TxtMs.Name = "TxtMs"
        Me.TxtMs.Properties.Appearance.Options.UseTextOptions = True
        Me.TxtMs.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.TxtMs.Properties.AppearanceFocused.BackColor = System.Drawing.Color.Maroon
        Me.TxtMs.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.White
        Me.TxtMs.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.TxtMs.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.TxtMs.Properties.LookAndFeel.SkinName = "Seven Classic"
        Me.TxtMs.Properties.Mask.EditMask = "n2"
        Me.TxtMs.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.TxtMs.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.TxtMs.Size = New System.Drawing.Size(63, 20)
        Me.TxtMs.TabIndex = 113
        '
        'TxtMC
        '
        Me.TxtMC.EditValue = 0.0R
        Me.TxtMC.EnterMoveNextControl = True
        Me.TxtMC.Location = New System.Drawing.Point(173, 165)
        Me.TxtMC.Name = "TxtMC"
        Me.TxtMC.Properties.Appearance.Options.UseTextOptions = True
        Me.TxtMC.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.TxtMC.Properties.AppearanceFocused.BackColor = System.Drawing.Color.Maroon
        Me.TxtMC.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.White
        Me.TxtMC.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.TxtMC.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.TxtMC.Properties.LookAndFeel.SkinName = "Seven Classic"
        Me.TxtMC.Properties.Mask.EditMask = "n2"
        Me.TxtMC.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.TxtMC.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.TxtMC.Size = New System.Drawing.Size(56, 20)
        Me.TxtMC.TabIndex = 112
        '
        'TxtML
        '
        Me.TxtML.EditValue = 0.0R
        Me.TxtML.EnterMoveNextControl = True
        Me.TxtML.Location = New System.Drawing.Point(117, 165)
        Me.TxtML.Name = "TxtML"
        Me.TxtML.Properties.Appearance.Options.UseTextOptions = True
        Me.TxtML.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.TxtML.Properties.AppearanceFocused.BackColor = System.Drawing.Color.Maroon
        Me.TxtML.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.White
        Me.TxtML.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.TxtML.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.TxtML.Properties.LookAndFeel.SkinName = "Seven Classic"
        Me.TxtML.Properties.Mask.EditMask = "n2"
        Me.TxtML.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.TxtML.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.TxtML.Size = New System.Drawing.Size(53, 20)
        Me.TxtML.TabIndex = 111
        '
        'LabelControl6
        '
        Me.LabelControl6.Location = New System.Drawing.Point(13, 166)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(50, 13)
        Me.LabelControl6.TabIndex = 118
        Me.LabelControl6.Text = "ML/MC/MS"
        '
        'txtkaldirac
        '
        Me.txtkaldirac.EditValue = 0.0R
        Me.txtkaldirac.EnterMoveNextControl = True
        Me.txtkaldirac.Location = New System.Drawing.Point(117, 142)
        Me.txtkaldirac.Name = "txtkaldirac"
        Me.txtkaldirac.Properties.Appearance.Options.UseTextOptions = True
        Me.txtkaldirac.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtkaldirac.Properties.AppearanceFocused.BackColor = System.Drawing.Color.Maroon
        Me.txtkaldirac.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.White
        Me.txtkaldirac.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtkaldirac.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.txtkaldirac.Properties.LookAndFeel.SkinName = "Seven Classic"
        Me.txtkaldirac.Properties.Mask.EditMask = "f0"
        Me.txtkaldirac.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.txtkaldirac.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.txtkaldirac.Size = New System.Drawing.Size(53, 20)
        Me.txtkaldirac.TabIndex = 110
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(12, 143)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(85, 13)
        Me.LabelControl3.TabIndex = 117
        Me.LabelControl3.Text = "Kaldırac / Teminat"
        '
        'TxtTeminat
        '
        Me.TxtTeminat.EditValue = 0.0R
        Me.TxtTeminat.EnterMoveNextControl = True
        Me.TxtTeminat.Location = New System.Drawing.Point(172, 142)
        Me.TxtTeminat.Name = "TxtTeminat"
        Me.TxtTeminat.Properties.Appearance.Options.UseTextOptions = True
        Me.TxtTeminat.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.TxtTeminat.Properties.AppearanceFocused.BackColor = System.Drawing.Color.Maroon
        Me.TxtTeminat.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.White
        Me.TxtTeminat.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.TxtTeminat.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.TxtTeminat.Properties.LookAndFeel.SkinName = "Seven Classic"
        Me.TxtTeminat.Properties.Mask.EditMask = "n2"
        Me.TxtTeminat.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.TxtTeminat.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.TxtTeminat.Size = New System.Drawing.Size(123, 20)
        Me.TxtTeminat.TabIndex = 109
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(12, 120)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(56, 13)
        Me.LabelControl2.TabIndex = 116
        Me.LabelControl2.Text = "Fiyat Grubu"
        '
        'CmbFiyatGrubu
        '
        Me.CmbFiyatGrubu.EnterMoveNextControl = True
        Me.CmbFiyatGrubu.Location = New System.Drawing.Point(117, 119)
        Me.CmbFiyatGrubu.Name = "CmbFiyatGrubu"
        Me.CmbFiyatGrubu.Properties.AllowFocused = False
        Me.CmbFiyatGrubu.Properties.AppearanceFocused.BackColor = System.Drawing.Color.Maroon
        Me.CmbFiyatGrubu.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.White
        Me.CmbFiyatGrubu.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.CmbFiyatGrubu.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.CmbFiyatGrubu.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.CmbFiyatGrubu.Properties.ImmediatePopup = True
        Me.CmbFiyatGrubu.Properties.NullText = "<Seciniz>"
        Me.CmbFiyatGrubu.Size = New System.Drawing.Size(178, 20)
        Me.CmbFiyatGrubu.TabIndex = 108
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.ChkBlocked)
        Me.PanelControl1.Controls.Add(Me.ChkOrder)
        Me.PanelControl1.Controls.Add(Me.LabelControl1)
        Me.PanelControl1.Controls.Add(Me.ChkSell)
        Me.PanelControl1.Controls.Add(Me.TxtFirma)
        Me.PanelControl1.Controls.Add(Me.ChkBuy)
        Me.PanelControl1.Controls.Add(Me.LabelControl15)
        Me.PanelControl1.Controls.Add(Me.LabelControl7)
        Me.PanelControl1.Controls.Add(Me.CmbFiyatGrubu)
        Me.PanelControl1.Controls.Add(Me.TxtMs)
        Me.PanelControl1.Controls.Add(Me.LabelControl11)
        Me.PanelControl1.Controls.Add(Me.TxtYetkili)
        Me.PanelControl1.Controls.Add(Me.LabelControl2)
        Me.PanelControl1.Controls.Add(Me.TxtMC)
        Me.PanelControl1.Controls.Add(Me.TxtIsTelefonu)
        Me.PanelControl1.Controls.Add(Me.LabelControl8)
        Me.PanelControl1.Controls.Add(Me.TxtTeminat)
        Me.PanelControl1.Controls.Add(Me.TxtML)
        Me.PanelControl1.Controls.Add(Me.LabelControl10)
        Me.PanelControl1.Controls.Add(Me.TxtSehir)
        Me.PanelControl1.Controls.Add(Me.LabelControl3)
        Me.PanelControl1.Controls.Add(Me.LabelControl6)
        Me.PanelControl1.Controls.Add(Me.TxtCepTelefonu)
        Me.PanelControl1.Controls.Add(Me.LabelControl9)
        Me.PanelControl1.Controls.Add(Me.txtkaldirac)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(607, 209)
        Me.PanelControl1.TabIndex = 127
        '
        'ChkOrder
        '
        Me.ChkOrder.Location = New System.Drawing.Point(411, 187)
        Me.ChkOrder.Name = "ChkOrder"
        Me.ChkOrder.Properties.Caption = "Onaya Tabi"
        Me.ChkOrder.Size = New System.Drawing.Size(82, 19)
        Me.ChkOrder.TabIndex = 128
        '
        'PanelControl2
        '
        Me.PanelControl2.Controls.Add(Me.SimpleButton2)
        Me.PanelControl2.Controls.Add(Me.SimpleButton1)
        Me.PanelControl2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl2.Location = New System.Drawing.Point(0, 208)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(607, 34)
        Me.PanelControl2.TabIndex = 128
        '
        'SimpleButton2
        '
        Me.SimpleButton2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SimpleButton2.Image = CType(resources.GetObject("SimpleButton2.Image"), System.Drawing.Image)
        Me.SimpleButton2.Location = New System.Drawing.Point(521, 4)
        Me.SimpleButton2.Name = "SimpleButton2"
        Me.SimpleButton2.Size = New System.Drawing.Size(81, 25)
        Me.SimpleButton2.TabIndex = 1
        Me.SimpleButton2.Text = "&Vazgec"
        '
        'SimpleButton1
        '
        Me.SimpleButton1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SimpleButton1.Image = CType(resources.GetObject("SimpleButton1.Image"), System.Drawing.Image)
        Me.SimpleButton1.Location = New System.Drawing.Point(434, 4)
        Me.SimpleButton1.Name = "SimpleButton1"
        Me.SimpleButton1.Size = New System.Drawing.Size(81, 25)
        Me.SimpleButton1.TabIndex = 0
        Me.SimpleButton1.Text = "&Kaydet"
        '
        'ChkBlocked
        '
        Me.ChkBlocked.Location = New System.Drawing.Point(499, 187)
        Me.ChkBlocked.Name = "ChkBlocked"
        Me.ChkBlocked.Properties.Caption = "Blokla"
        Me.ChkBlocked.Size = New System.Drawing.Size(82, 19)
        Me.ChkBlocked.TabIndex = 129
        '
        'DFClientInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(607, 242)
        Me.Controls.Add(Me.PanelControl2)
        Me.Controls.Add(Me.PanelControl1)
        Me.FormBorderEffect = DevExpress.XtraEditors.FormBorderEffect.Shadow
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "DFClientInfo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Musteri Bilgileri"
        CType(Me.TxtFirma.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtIsTelefonu.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtCepTelefonu.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtSehir.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtYetkili.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChkSell.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChkBuy.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtMs.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtMC.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtML.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtkaldirac.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtTeminat.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CmbFiyatGrubu.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.PanelControl1.PerformLayout()
        CType(Me.ChkOrder.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        CType(Me.ChkBlocked.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents TxtFirma As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl15 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl11 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents TxtIsTelefonu As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl10 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents TxtCepTelefonu As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl9 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents TxtSehir As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl8 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents TxtYetkili As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl7 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ChkSell As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ChkBuy As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents TxtMs As DevExpress.XtraEditors.TextEdit
    Friend WithEvents TxtMC As DevExpress.XtraEditors.TextEdit
    Friend WithEvents TxtML As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtkaldirac As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents TxtTeminat As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents CmbFiyatGrubu As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents SimpleButton2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ChkOrder As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ChkBlocked As DevExpress.XtraEditors.CheckEdit
End Class
End Namespace
