Namespace FXForms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DFClientSearch
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DFClientSearch))
        Me.WizardControl1 = New DevExpress.XtraWizard.WizardControl()
        Me.WpClientId = New DevExpress.XtraWizard.WizardPage()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.PictureEdit1 = New DevExpress.XtraEditors.PictureEdit()
        Me.TxtTerminalNo = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.WpComplated = New DevExpress.XtraWizard.CompletionWizardPage()
        Me.WpDetails = New DevExpress.XtraWizard.WizardPage()
        Me.ChkOrder = New DevExpress.XtraEditors.CheckEdit()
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
        Me.WpWelcome = New DevExpress.XtraWizard.WelcomeWizardPage()
        Me.WpPinCode = New DevExpress.XtraWizard.WizardPage()
        Me.BtnResend = New DevExpress.XtraEditors.SimpleButton()
        Me.LabelControl12 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl13 = New DevExpress.XtraEditors.LabelControl()
        Me.TxtPinCode = New DevExpress.XtraEditors.TextEdit()
        Me.PictureEdit2 = New DevExpress.XtraEditors.PictureEdit()
        CType(Me.WizardControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.WizardControl1.SuspendLayout()
        Me.WpClientId.SuspendLayout()
        CType(Me.PictureEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtTerminalNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.WpDetails.SuspendLayout()
        CType(Me.ChkOrder.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.WpPinCode.SuspendLayout()
        CType(Me.TxtPinCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureEdit2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'WizardControl1
        '
        Me.WizardControl1.Controls.Add(Me.WpClientId)
        Me.WizardControl1.Controls.Add(Me.WpComplated)
        Me.WizardControl1.Controls.Add(Me.WpDetails)
        Me.WizardControl1.Controls.Add(Me.WpWelcome)
        Me.WizardControl1.Controls.Add(Me.WpPinCode)
        Me.WizardControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WizardControl1.Location = New System.Drawing.Point(0, 0)
        Me.WizardControl1.Name = "WizardControl1"
        Me.WizardControl1.Pages.AddRange(New DevExpress.XtraWizard.BaseWizardPage() {Me.WpWelcome, Me.WpClientId, Me.WpPinCode, Me.WpDetails, Me.WpComplated})
        Me.WizardControl1.Size = New System.Drawing.Size(737, 389)
        Me.WizardControl1.Text = ""
        '
        'WpClientId
        '
        Me.WpClientId.Controls.Add(Me.LabelControl5)
        Me.WpClientId.Controls.Add(Me.PictureEdit1)
        Me.WpClientId.Controls.Add(Me.TxtTerminalNo)
        Me.WpClientId.Controls.Add(Me.LabelControl4)
        Me.WpClientId.DescriptionText = "Lütfen Eklemek İstediğiniz Client'ın Kimlik ID Numarasını Giriniz."
        Me.WpClientId.Name = "WpClientId"
        Me.WpClientId.Size = New System.Drawing.Size(705, 244)
        Me.WpClientId.Text = "Müşteri Ekleme Ekranı"
        '
        'LabelControl5
        '
        Me.LabelControl5.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.LabelControl5.Location = New System.Drawing.Point(233, 74)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(252, 16)
        Me.LabelControl5.TabIndex = 9
        Me.LabelControl5.Text = "Lütfen Client Terminal  Numarsını Giriniz"
        '
        'PictureEdit1
        '
        Me.PictureEdit1.EditValue = CType(resources.GetObject("PictureEdit1.EditValue"), Object)
        Me.PictureEdit1.Location = New System.Drawing.Point(170, 87)
        Me.PictureEdit1.Name = "PictureEdit1"
        Me.PictureEdit1.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PictureEdit1.Properties.Appearance.Options.UseBackColor = True
        Me.PictureEdit1.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PictureEdit1.Size = New System.Drawing.Size(47, 40)
        Me.PictureEdit1.TabIndex = 8
        '
        'TxtTerminalNo
        '
        Me.TxtTerminalNo.Location = New System.Drawing.Point(220, 96)
        Me.TxtTerminalNo.Name = "TxtTerminalNo"
        Me.TxtTerminalNo.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.TxtTerminalNo.Properties.Appearance.Options.UseFont = True
        Me.TxtTerminalNo.Properties.Appearance.Options.UseTextOptions = True
        Me.TxtTerminalNo.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.TxtTerminalNo.Properties.Mask.EditMask = "\d\d\d\d-\d\d\d"
        Me.TxtTerminalNo.Properties.Mask.IgnoreMaskBlank = False
        Me.TxtTerminalNo.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.TxtTerminalNo.Size = New System.Drawing.Size(294, 26)
        Me.TxtTerminalNo.TabIndex = 7
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(233, 128)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(220, 13)
        Me.LabelControl4.TabIndex = 0
        Me.LabelControl4.Text = "Terminal No Ekranın Sol Alt Köşesinde Yazar..."
        '
        'WpComplated
        '
        Me.WpComplated.AllowBack = False
        Me.WpComplated.AllowCancel = False
        Me.WpComplated.AllowNext = False
        Me.WpComplated.Name = "WpComplated"
        Me.WpComplated.Size = New System.Drawing.Size(520, 256)
        '
        'WpDetails
        '
        Me.WpDetails.Controls.Add(Me.ChkOrder)
        Me.WpDetails.Controls.Add(Me.LabelControl1)
        Me.WpDetails.Controls.Add(Me.TxtFirma)
        Me.WpDetails.Controls.Add(Me.LabelControl15)
        Me.WpDetails.Controls.Add(Me.LabelControl11)
        Me.WpDetails.Controls.Add(Me.TxtIsTelefonu)
        Me.WpDetails.Controls.Add(Me.LabelControl10)
        Me.WpDetails.Controls.Add(Me.TxtCepTelefonu)
        Me.WpDetails.Controls.Add(Me.LabelControl9)
        Me.WpDetails.Controls.Add(Me.TxtSehir)
        Me.WpDetails.Controls.Add(Me.LabelControl8)
        Me.WpDetails.Controls.Add(Me.TxtYetkili)
        Me.WpDetails.Controls.Add(Me.LabelControl7)
        Me.WpDetails.Controls.Add(Me.ChkSell)
        Me.WpDetails.Controls.Add(Me.ChkBuy)
        Me.WpDetails.Controls.Add(Me.TxtMs)
        Me.WpDetails.Controls.Add(Me.TxtMC)
        Me.WpDetails.Controls.Add(Me.TxtML)
        Me.WpDetails.Controls.Add(Me.LabelControl6)
        Me.WpDetails.Controls.Add(Me.txtkaldirac)
        Me.WpDetails.Controls.Add(Me.LabelControl3)
        Me.WpDetails.Controls.Add(Me.TxtTeminat)
        Me.WpDetails.Controls.Add(Me.LabelControl2)
        Me.WpDetails.Controls.Add(Me.CmbFiyatGrubu)
        Me.WpDetails.Name = "WpDetails"
        Me.WpDetails.Size = New System.Drawing.Size(705, 244)
        '
        'ChkOrder
        '
        Me.ChkOrder.Location = New System.Drawing.Point(466, 202)
        Me.ChkOrder.Name = "ChkOrder"
        Me.ChkOrder.Properties.Caption = "Emirleri Onaya Tabi"
        Me.ChkOrder.Size = New System.Drawing.Size(178, 19)
        Me.ChkOrder.TabIndex = 127
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(67, 21)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(62, 13)
        Me.LabelControl1.TabIndex = 126
        Me.LabelControl1.Text = "Firma Unvanı"
        '
        'TxtFirma
        '
        Me.TxtFirma.EditValue = ""
        Me.TxtFirma.Location = New System.Drawing.Point(172, 17)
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
        Me.LabelControl15.Location = New System.Drawing.Point(68, 110)
        Me.LabelControl15.Name = "LabelControl15"
        Me.LabelControl15.Size = New System.Drawing.Size(586, 9)
        Me.LabelControl15.TabIndex = 124
        Me.LabelControl15.Text = " "
        '
        'LabelControl11
        '
        Me.LabelControl11.Location = New System.Drawing.Point(386, 91)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Size = New System.Drawing.Size(54, 13)
        Me.LabelControl11.TabIndex = 123
        Me.LabelControl11.Text = "İş Telefonu"
        '
        'TxtIsTelefonu
        '
        Me.TxtIsTelefonu.EditValue = ""
        Me.TxtIsTelefonu.Location = New System.Drawing.Point(466, 88)
        Me.TxtIsTelefonu.Name = "TxtIsTelefonu"
        Me.TxtIsTelefonu.Properties.ReadOnly = True
        Me.TxtIsTelefonu.Size = New System.Drawing.Size(178, 20)
        Me.TxtIsTelefonu.TabIndex = 107
        Me.TxtIsTelefonu.TabStop = False
        '
        'LabelControl10
        '
        Me.LabelControl10.Location = New System.Drawing.Point(67, 89)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Size = New System.Drawing.Size(64, 13)
        Me.LabelControl10.TabIndex = 122
        Me.LabelControl10.Text = "Cep Telefonu"
        '
        'TxtCepTelefonu
        '
        Me.TxtCepTelefonu.EditValue = ""
        Me.TxtCepTelefonu.Location = New System.Drawing.Point(172, 87)
        Me.TxtCepTelefonu.Name = "TxtCepTelefonu"
        Me.TxtCepTelefonu.Properties.ReadOnly = True
        Me.TxtCepTelefonu.Size = New System.Drawing.Size(178, 20)
        Me.TxtCepTelefonu.TabIndex = 105
        Me.TxtCepTelefonu.TabStop = False
        '
        'LabelControl9
        '
        Me.LabelControl9.Location = New System.Drawing.Point(67, 65)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(24, 13)
        Me.LabelControl9.TabIndex = 121
        Me.LabelControl9.Text = "Şehir"
        '
        'TxtSehir
        '
        Me.TxtSehir.EditValue = ""
        Me.TxtSehir.Location = New System.Drawing.Point(172, 64)
        Me.TxtSehir.Name = "TxtSehir"
        Me.TxtSehir.Properties.ReadOnly = True
        Me.TxtSehir.Size = New System.Drawing.Size(178, 20)
        Me.TxtSehir.TabIndex = 104
        Me.TxtSehir.TabStop = False
        '
        'LabelControl8
        '
        Me.LabelControl8.Location = New System.Drawing.Point(67, 42)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(27, 13)
        Me.LabelControl8.TabIndex = 120
        Me.LabelControl8.Text = "Yetkili"
        '
        'TxtYetkili
        '
        Me.TxtYetkili.EditValue = ""
        Me.TxtYetkili.Location = New System.Drawing.Point(172, 41)
        Me.TxtYetkili.Name = "TxtYetkili"
        Me.TxtYetkili.Properties.ReadOnly = True
        Me.TxtYetkili.Size = New System.Drawing.Size(482, 20)
        Me.TxtYetkili.TabIndex = 103
        Me.TxtYetkili.TabStop = False
        '
        'LabelControl7
        '
        Me.LabelControl7.Location = New System.Drawing.Point(386, 177)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(29, 13)
        Me.LabelControl7.TabIndex = 119
        Me.LabelControl7.Text = "İzinler"
        '
        'ChkSell
        '
        Me.ChkSell.Location = New System.Drawing.Point(554, 177)
        Me.ChkSell.Name = "ChkSell"
        Me.ChkSell.Properties.Caption = "Satış Yapabilir"
        Me.ChkSell.Size = New System.Drawing.Size(90, 19)
        Me.ChkSell.TabIndex = 115
        '
        'ChkBuy
        '
        Me.ChkBuy.Location = New System.Drawing.Point(466, 177)
        Me.ChkBuy.Name = "ChkBuy"
        Me.ChkBuy.Properties.Caption = "Alış Yapabilir"
        Me.ChkBuy.Size = New System.Drawing.Size(82, 19)
        Me.ChkBuy.TabIndex = 114
        '
        'TxtMs
        '
        Me.TxtMs.EditValue = 0.0R
        Me.TxtMs.EnterMoveNextControl = True
        Me.TxtMs.Location = New System.Drawing.Point(287, 174)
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
        Me.TxtMC.Location = New System.Drawing.Point(228, 174)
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
        Me.TxtML.Location = New System.Drawing.Point(172, 174)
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
        Me.LabelControl6.Location = New System.Drawing.Point(68, 175)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(50, 13)
        Me.LabelControl6.TabIndex = 118
        Me.LabelControl6.Text = "ML/MC/MS"
        '
        'txtkaldirac
        '
        Me.txtkaldirac.EditValue = 0.0R
        Me.txtkaldirac.EnterMoveNextControl = True
        Me.txtkaldirac.Location = New System.Drawing.Point(172, 151)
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
        Me.LabelControl3.Location = New System.Drawing.Point(67, 152)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(85, 13)
        Me.LabelControl3.TabIndex = 117
        Me.LabelControl3.Text = "Kaldırac / Teminat"
        '
        'TxtTeminat
        '
        Me.TxtTeminat.EditValue = 0.0R
        Me.TxtTeminat.EnterMoveNextControl = True
        Me.TxtTeminat.Location = New System.Drawing.Point(227, 151)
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
        Me.LabelControl2.Location = New System.Drawing.Point(67, 129)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(56, 13)
        Me.LabelControl2.TabIndex = 116
        Me.LabelControl2.Text = "Fiyat Grubu"
        '
        'CmbFiyatGrubu
        '
        Me.CmbFiyatGrubu.EnterMoveNextControl = True
        Me.CmbFiyatGrubu.Location = New System.Drawing.Point(172, 128)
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
        'WpWelcome
        '
        Me.WpWelcome.IntroductionText = resources.GetString("WpWelcome.IntroductionText")
        Me.WpWelcome.Name = "WpWelcome"
        Me.WpWelcome.ProceedText = ""
        Me.WpWelcome.Size = New System.Drawing.Size(520, 256)
        Me.WpWelcome.Text = "Yeni Müşteri Arama"
        '
        'WpPinCode
        '
        Me.WpPinCode.Controls.Add(Me.BtnResend)
        Me.WpPinCode.Controls.Add(Me.LabelControl12)
        Me.WpPinCode.Controls.Add(Me.LabelControl13)
        Me.WpPinCode.Controls.Add(Me.TxtPinCode)
        Me.WpPinCode.Controls.Add(Me.PictureEdit2)
        Me.WpPinCode.DescriptionText = "Müşterinize Doğrulama Kodu Gönderilmiştir. Lütfen Doğrulama Kodunu Müşterinizi A" & _
    "rayarak Öğreniniz."
        Me.WpPinCode.Name = "WpPinCode"
        Me.WpPinCode.Size = New System.Drawing.Size(705, 244)
        Me.WpPinCode.Text = "Müşteri Ekleme Ekranı"
        '
        'BtnResend
        '
        Me.BtnResend.Location = New System.Drawing.Point(527, 109)
        Me.BtnResend.Name = "BtnResend"
        Me.BtnResend.Size = New System.Drawing.Size(82, 26)
        Me.BtnResend.TabIndex = 13
        Me.BtnResend.Text = "Tekrar Gönder"
        '
        'LabelControl12
        '
        Me.LabelControl12.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.LabelControl12.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl12.Location = New System.Drawing.Point(227, 141)
        Me.LabelControl12.Name = "LabelControl12"
        Me.LabelControl12.Size = New System.Drawing.Size(372, 30)
        Me.LabelControl12.TabIndex = 12
        Me.LabelControl12.Text = "Doğrulama Mesajlarının Müşterinize Ulaşması Operatör Yoğunluğundan Dolayı  120 Sn" & _
    ". Dakika kadar Sürebilir."
        '
        'LabelControl13
        '
        Me.LabelControl13.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.LabelControl13.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.LabelControl13.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl13.Location = New System.Drawing.Point(227, 73)
        Me.LabelControl13.Name = "LabelControl13"
        Me.LabelControl13.Size = New System.Drawing.Size(318, 30)
        Me.LabelControl13.TabIndex = 11
        Me.LabelControl13.Text = "Müşterinizin Cep Telefonuna Gönderilen Doğrulama Kodunu Giriniz."
        '
        'TxtPinCode
        '
        Me.TxtPinCode.Location = New System.Drawing.Point(227, 109)
        Me.TxtPinCode.Name = "TxtPinCode"
        Me.TxtPinCode.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.TxtPinCode.Properties.Appearance.Options.UseFont = True
        Me.TxtPinCode.Properties.Appearance.Options.UseTextOptions = True
        Me.TxtPinCode.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.TxtPinCode.Properties.Mask.EditMask = "\d\d\d\d\d\d"
        Me.TxtPinCode.Properties.Mask.IgnoreMaskBlank = False
        Me.TxtPinCode.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.TxtPinCode.Size = New System.Drawing.Size(294, 26)
        Me.TxtPinCode.TabIndex = 10
        '
        'PictureEdit2
        '
        Me.PictureEdit2.EditValue = CType(resources.GetObject("PictureEdit2.EditValue"), Object)
        Me.PictureEdit2.Location = New System.Drawing.Point(161, 85)
        Me.PictureEdit2.Name = "PictureEdit2"
        Me.PictureEdit2.Properties.AllowFocused = False
        Me.PictureEdit2.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PictureEdit2.Properties.Appearance.Options.UseBackColor = True
        Me.PictureEdit2.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PictureEdit2.Properties.ShowMenu = False
        Me.PictureEdit2.Size = New System.Drawing.Size(60, 72)
        Me.PictureEdit2.TabIndex = 9
        '
        'DFClientSearch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(737, 389)
        Me.Controls.Add(Me.WizardControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "DFClientSearch"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "MUSTERI TANIMLAMA EKRANI"
        CType(Me.WizardControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.WizardControl1.ResumeLayout(False)
        Me.WpClientId.ResumeLayout(False)
        Me.WpClientId.PerformLayout()
        CType(Me.PictureEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtTerminalNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.WpDetails.ResumeLayout(False)
        Me.WpDetails.PerformLayout()
        CType(Me.ChkOrder.Properties, System.ComponentModel.ISupportInitialize).EndInit()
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
        Me.WpPinCode.ResumeLayout(False)
        CType(Me.TxtPinCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureEdit2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents WizardControl1 As DevExpress.XtraWizard.WizardControl
    Friend WithEvents WpClientId As DevExpress.XtraWizard.WizardPage
    Friend WithEvents WpComplated As DevExpress.XtraWizard.CompletionWizardPage
    Friend WithEvents WpDetails As DevExpress.XtraWizard.WizardPage
    Friend WithEvents WpWelcome As DevExpress.XtraWizard.WelcomeWizardPage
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
    Friend WithEvents ChkOrder As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents PictureEdit1 As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents TxtTerminalNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents WpPinCode As DevExpress.XtraWizard.WizardPage
    Friend WithEvents LabelControl12 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl13 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents TxtPinCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents PictureEdit2 As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents BtnResend As DevExpress.XtraEditors.SimpleButton
End Class
End Namespace
