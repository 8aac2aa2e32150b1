<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMain
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Form esas¿n dispose etmek için kullanalan
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows Form Tasarımcısı için gerekli
    Private components As System.ComponentModel.IContainer

    'NOT: Aşağıdaki yordam Windows Form Tasarımcısı için gereklidir.
    'Windows Form Tasarımcısı kullanılarak değiştirilebilir.  
    'Kod düzenleyicisini kullanarak değiştirmeyin.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMain))
        Me.RibbonControl = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.RGBSkin = New DevExpress.XtraBars.RibbonGalleryBarItem()
        Me.pPariteler = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem1 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem2 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem6 = New DevExpress.XtraBars.BarButtonItem()
        Me.p_ClientGrupları = New DevExpress.XtraBars.BarButtonItem()
        Me.p_ClientListesi = New DevExpress.XtraBars.BarButtonItem()
        Me.p_Musteriler = New DevExpress.XtraBars.BarButtonItem()
        Me.p_FiyatTanimla = New DevExpress.XtraBars.BarButtonItem()
        Me.BtnPozitions = New DevExpress.XtraBars.BarButtonItem()
        Me.p_BakiyeListesi = New DevExpress.XtraBars.BarButtonItem()
        Me.BarStaticItem1 = New DevExpress.XtraBars.BarStaticItem()
        Me.LblTerminalNo = New DevExpress.XtraBars.BarStaticItem()
        Me.BarStaticItem3 = New DevExpress.XtraBars.BarStaticItem()
        Me.LblProvider = New DevExpress.XtraBars.BarStaticItem()
        Me.BarStaticItem5 = New DevExpress.XtraBars.BarStaticItem()
        Me.BarStaticItem7 = New DevExpress.XtraBars.BarStaticItem()
        Me.LblStatus = New DevExpress.XtraBars.BarStaticItem()
        Me.BarStaticItem2 = New DevExpress.XtraBars.BarStaticItem()
        Me.LblCompany = New DevExpress.XtraBars.BarStaticItem()
        Me.BarStaticItem4 = New DevExpress.XtraBars.BarStaticItem()
        Me.LblNickName = New DevExpress.XtraBars.BarStaticItem()
        Me.BarButtonItem12 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarStaticItem6 = New DevExpress.XtraBars.BarStaticItem()
        Me.LblMemberId = New DevExpress.XtraBars.BarStaticItem()
        Me.TGTrade = New DevExpress.XtraBars.BarToggleSwitchItem()
        Me.BarButtonItem4 = New DevExpress.XtraBars.BarButtonItem()
        Me.p_PanoEkranı = New DevExpress.XtraBars.BarButtonItem()
        Me.p_OfflineEmir = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem13 = New DevExpress.XtraBars.BarButtonItem()
        Me.lblDate = New DevExpress.XtraBars.BarStaticItem()
        Me.p_PanoFiyatTanimlama = New DevExpress.XtraBars.BarButtonItem()
        Me.p_Pariteler = New DevExpress.XtraBars.BarButtonItem()
        Me.LblLicText = New DevExpress.XtraBars.BarStaticItem()
        Me.BarStaticItem8 = New DevExpress.XtraBars.BarStaticItem()
        Me.BarButtonItem17 = New DevExpress.XtraBars.BarButtonItem()
        Me.LblServer = New DevExpress.XtraBars.BarStaticItem()
        Me.BarStaticItem9 = New DevExpress.XtraBars.BarStaticItem()
        Me.p_OpenOrders = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem5 = New DevExpress.XtraBars.BarButtonItem()
        Me.FXTraderRibbonPage = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonPageGroup2 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonPageGroup3 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RepositoryItemSpinEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit()
        Me.RepositoryItemDuration1 = New DevExpress.XtraScheduler.UI.RepositoryItemDuration()
        Me.RepositoryItemToggleSwitch1 = New DevExpress.XtraEditors.Repository.RepositoryItemToggleSwitch()
        Me.RepositoryItemToggleSwitch2 = New DevExpress.XtraEditors.Repository.RepositoryItemToggleSwitch()
        Me.RepositoryItemToggleSwitch3 = New DevExpress.XtraEditors.Repository.RepositoryItemToggleSwitch()
        Me.RepositoryItemToggleSwitch4 = New DevExpress.XtraEditors.Repository.RepositoryItemToggleSwitch()
        Me.RepositoryItemToggleSwitch5 = New DevExpress.XtraEditors.Repository.RepositoryItemToggleSwitch()
        Me.ChkTrade = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.RibbonStatusBar = New DevExpress.XtraBars.Ribbon.RibbonStatusBar()
        Me.XtraUserControl1 = New DevExpress.XtraEditors.XtraUserControl()
        Me.TabMain = New DevExpress.XtraTab.XtraTabControl()
        Me.TBTrader = New DevExpress.XtraTab.XtraTabPage()
        Me.DockManager1 = New DevExpress.XtraBars.Docking.DockManager(Me.components)
        Me.DateTimer = New System.Windows.Forms.Timer(Me.components)
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemSpinEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemDuration1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemToggleSwitch1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemToggleSwitch2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemToggleSwitch3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemToggleSwitch4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemToggleSwitch5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ChkTrade, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TabMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabMain.SuspendLayout()
        Me.TBTrader.SuspendLayout()
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.AllowCustomization = True
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.RibbonControl.ExpandCollapseItem, Me.RGBSkin, Me.pPariteler, Me.BarButtonItem1, Me.BarButtonItem2, Me.BarButtonItem6, Me.p_ClientGrupları, Me.p_ClientListesi, Me.p_FiyatTanimla, Me.BtnPozitions, Me.p_BakiyeListesi, Me.BarStaticItem1, Me.LblTerminalNo, Me.BarStaticItem3, Me.LblProvider, Me.BarStaticItem5, Me.BarStaticItem7, Me.LblStatus, Me.BarStaticItem2, Me.LblCompany, Me.BarStaticItem4, Me.LblNickName, Me.BarButtonItem12, Me.BarStaticItem6, Me.LblMemberId, Me.TGTrade, Me.BarButtonItem4, Me.p_PanoEkranı, Me.p_OfflineEmir, Me.BarButtonItem13, Me.lblDate, Me.p_PanoFiyatTanimlama, Me.p_Pariteler, Me.LblLicText, Me.BarStaticItem8, Me.BarButtonItem17, Me.LblServer, Me.BarStaticItem9, Me.p_OpenOrders, Me.BarButtonItem5, Me.p_Musteriler})
        Me.RibbonControl.Location = New System.Drawing.Point(0, 0)
        Me.RibbonControl.MaxItemId = 101
        Me.RibbonControl.Name = "RibbonControl"
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.FXTraderRibbonPage})
        Me.RibbonControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemSpinEdit1, Me.RepositoryItemDuration1, Me.RepositoryItemToggleSwitch1, Me.RepositoryItemToggleSwitch2, Me.RepositoryItemToggleSwitch3, Me.RepositoryItemToggleSwitch4, Me.RepositoryItemToggleSwitch5, Me.ChkTrade})
        Me.RibbonControl.ShowApplicationButton = DevExpress.Utils.DefaultBoolean.[False]
        Me.RibbonControl.ShowCategoryInCaption = False
        Me.RibbonControl.ShowExpandCollapseButton = DevExpress.Utils.DefaultBoolean.[False]
        Me.RibbonControl.ShowFullScreenButton = DevExpress.Utils.DefaultBoolean.[False]
        Me.RibbonControl.ShowPageHeadersMode = DevExpress.XtraBars.Ribbon.ShowPageHeadersMode.Hide
        Me.RibbonControl.ShowQatLocationSelector = False
        Me.RibbonControl.ShowToolbarCustomizeItem = False
        Me.RibbonControl.Size = New System.Drawing.Size(1270, 123)
        Me.RibbonControl.StatusBar = Me.RibbonStatusBar
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'RGBSkin
        '
        Me.RGBSkin.Caption = "RibbonGalleryBarItem1"
        Me.RGBSkin.Id = 1
        Me.RGBSkin.Name = "RGBSkin"
        '
        'pPariteler
        '
        Me.pPariteler.Caption = "Piyasa Fiyatları"
        Me.pPariteler.Glyph = CType(resources.GetObject("pPariteler.Glyph"), System.Drawing.Image)
        Me.pPariteler.Id = 2
        Me.pPariteler.LargeGlyph = CType(resources.GetObject("pPariteler.LargeGlyph"), System.Drawing.Image)
        Me.pPariteler.LargeWidth = 50
        Me.pPariteler.Name = "pPariteler"
        Me.pPariteler.Tag = "CAPRAZPARITELER"
        '
        'BarButtonItem1
        '
        Me.BarButtonItem1.Caption = "Hazıra Fiyatlar"
        Me.BarButtonItem1.Glyph = CType(resources.GetObject("BarButtonItem1.Glyph"), System.Drawing.Image)
        Me.BarButtonItem1.Id = 3
        Me.BarButtonItem1.Name = "BarButtonItem1"
        Me.BarButtonItem1.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.[Large]
        Me.BarButtonItem1.Tag = "HAZIRAFIYATLAR"
        '
        'BarButtonItem2
        '
        Me.BarButtonItem2.Caption = "Gunlere Fiyatlar"
        Me.BarButtonItem2.Glyph = CType(resources.GetObject("BarButtonItem2.Glyph"), System.Drawing.Image)
        Me.BarButtonItem2.Id = 4
        Me.BarButtonItem2.LargeGlyph = CType(resources.GetObject("BarButtonItem2.LargeGlyph"), System.Drawing.Image)
        Me.BarButtonItem2.Name = "BarButtonItem2"
        Me.BarButtonItem2.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.[Large]
        Me.BarButtonItem2.Tag = "GUNLEREFIYATLAR"
        '
        'BarButtonItem6
        '
        Me.BarButtonItem6.Caption = "Günlük İşlemler"
        Me.BarButtonItem6.Glyph = CType(resources.GetObject("BarButtonItem6.Glyph"), System.Drawing.Image)
        Me.BarButtonItem6.Id = 8
        Me.BarButtonItem6.Name = "BarButtonItem6"
        Me.BarButtonItem6.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.[Large]
        Me.BarButtonItem6.Tag = "ISLEMLER"
        '
        'p_ClientGrupları
        '
        Me.p_ClientGrupları.Caption = "Client Grupları"
        Me.p_ClientGrupları.Glyph = CType(resources.GetObject("p_ClientGrupları.Glyph"), System.Drawing.Image)
        Me.p_ClientGrupları.Id = 9
        Me.p_ClientGrupları.LargeGlyph = CType(resources.GetObject("p_ClientGrupları.LargeGlyph"), System.Drawing.Image)
        Me.p_ClientGrupları.Name = "p_ClientGrupları"
        Me.p_ClientGrupları.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithText
        Me.p_ClientGrupları.Tag = "GROUPS"
        '
        'p_ClientListesi
        '
        Me.p_ClientListesi.Caption = "Client Listesi"
        Me.p_ClientListesi.Glyph = CType(resources.GetObject("p_ClientListesi.Glyph"), System.Drawing.Image)
        Me.p_ClientListesi.Id = 10
        Me.p_ClientListesi.Name = "p_ClientListesi"
        Me.p_ClientListesi.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.[Large]
        Me.p_ClientListesi.Tag = "CLIENTS"
        '
        'p_Musteriler
        '
        Me.p_Musteriler.Caption = "Müşteri Listesi"
        Me.p_Musteriler.Id = 100
        Me.p_Musteriler.Name = "p_Musteriler"
        Me.p_Musteriler.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithText
        Me.p_Musteriler.Tag = "CUSTOMERS"
        '
        'p_FiyatTanimla
        '
        Me.p_FiyatTanimla.Caption = "Fiyat Tanımları"
        Me.p_FiyatTanimla.Glyph = CType(resources.GetObject("p_FiyatTanimla.Glyph"), System.Drawing.Image)
        Me.p_FiyatTanimla.Id = 11
        Me.p_FiyatTanimla.LargeGlyph = CType(resources.GetObject("p_FiyatTanimla.LargeGlyph"), System.Drawing.Image)
        Me.p_FiyatTanimla.Name = "p_FiyatTanimla"
        Me.p_FiyatTanimla.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithText
        Me.p_FiyatTanimla.Tag = "PRODUCTS"
        '
        'BtnPozitions
        '
        Me.BtnPozitions.Caption = "Pozisyon Ekranı"
        Me.BtnPozitions.Glyph = CType(resources.GetObject("BtnPozitions.Glyph"), System.Drawing.Image)
        Me.BtnPozitions.Id = 12
        Me.BtnPozitions.LargeGlyph = CType(resources.GetObject("BtnPozitions.LargeGlyph"), System.Drawing.Image)
        Me.BtnPozitions.Name = "BtnPozitions"
        Me.BtnPozitions.Tag = "POZITIONS"
        '
        'p_BakiyeListesi
        '
        Me.p_BakiyeListesi.Caption = "Bakiye Listesi"
        Me.p_BakiyeListesi.Glyph = CType(resources.GetObject("p_BakiyeListesi.Glyph"), System.Drawing.Image)
        Me.p_BakiyeListesi.Id = 13
        Me.p_BakiyeListesi.Name = "p_BakiyeListesi"
        Me.p_BakiyeListesi.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithText
        Me.p_BakiyeListesi.Tag = "BALANCESHEET"
        '
        'BarStaticItem1
        '
        Me.BarStaticItem1.Caption = "Terminal No :"
        Me.BarStaticItem1.Id = 53
        Me.BarStaticItem1.Name = "BarStaticItem1"
        Me.BarStaticItem1.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'LblTerminalNo
        '
        Me.LblTerminalNo.Caption = "0000-000"
        Me.LblTerminalNo.Id = 54
        Me.LblTerminalNo.ItemAppearance.Normal.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.LblTerminalNo.ItemAppearance.Normal.Options.UseFont = True
        Me.LblTerminalNo.Name = "LblTerminalNo"
        Me.LblTerminalNo.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'BarStaticItem3
        '
        Me.BarStaticItem3.Caption = "Provider:"
        Me.BarStaticItem3.Id = 55
        Me.BarStaticItem3.Name = "BarStaticItem3"
        Me.BarStaticItem3.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'LblProvider
        '
        Me.LblProvider.Caption = "EVET"
        Me.LblProvider.Id = 56
        Me.LblProvider.ItemAppearance.Normal.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.LblProvider.ItemAppearance.Normal.Options.UseFont = True
        Me.LblProvider.Name = "LblProvider"
        Me.LblProvider.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'BarStaticItem5
        '
        Me.BarStaticItem5.Caption = "Trade :"
        Me.BarStaticItem5.Id = 57
        Me.BarStaticItem5.Name = "BarStaticItem5"
        Me.BarStaticItem5.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'BarStaticItem7
        '
        Me.BarStaticItem7.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.BarStaticItem7.Caption = "Server:"
        Me.BarStaticItem7.Id = 59
        Me.BarStaticItem7.Name = "BarStaticItem7"
        Me.BarStaticItem7.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'LblStatus
        '
        Me.LblStatus.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.LblStatus.Caption = "Disconnected"
        Me.LblStatus.Id = 60
        Me.LblStatus.ItemAppearance.Normal.BackColor = System.Drawing.Color.Red
        Me.LblStatus.ItemAppearance.Normal.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.LblStatus.ItemAppearance.Normal.ForeColor = System.Drawing.Color.White
        Me.LblStatus.ItemAppearance.Normal.Options.UseBackColor = True
        Me.LblStatus.ItemAppearance.Normal.Options.UseFont = True
        Me.LblStatus.ItemAppearance.Normal.Options.UseForeColor = True
        Me.LblStatus.Name = "LblStatus"
        Me.LblStatus.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'BarStaticItem2
        '
        Me.BarStaticItem2.Caption = "Company :"
        Me.BarStaticItem2.Id = 70
        Me.BarStaticItem2.Name = "BarStaticItem2"
        Me.BarStaticItem2.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'LblCompany
        '
        Me.LblCompany.Caption = "N/A"
        Me.LblCompany.Id = 71
        Me.LblCompany.ItemAppearance.Normal.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.LblCompany.ItemAppearance.Normal.Options.UseFont = True
        Me.LblCompany.Name = "LblCompany"
        Me.LblCompany.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'BarStaticItem4
        '
        Me.BarStaticItem4.Caption = "Nick Name :"
        Me.BarStaticItem4.Id = 72
        Me.BarStaticItem4.Name = "BarStaticItem4"
        Me.BarStaticItem4.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'LblNickName
        '
        Me.LblNickName.Caption = "N/A"
        Me.LblNickName.Id = 73
        Me.LblNickName.ItemAppearance.Normal.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.LblNickName.ItemAppearance.Normal.Options.UseFont = True
        Me.LblNickName.Name = "LblNickName"
        Me.LblNickName.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'BarButtonItem12
        '
        Me.BarButtonItem12.Caption = "Mesajlasma"
        Me.BarButtonItem12.Glyph = CType(resources.GetObject("BarButtonItem12.Glyph"), System.Drawing.Image)
        Me.BarButtonItem12.Id = 74
        Me.BarButtonItem12.Name = "BarButtonItem12"
        Me.BarButtonItem12.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.[Large]
        Me.BarButtonItem12.Tag = "FRIENDS"
        '
        'BarStaticItem6
        '
        Me.BarStaticItem6.Caption = "Member Id:"
        Me.BarStaticItem6.Id = 75
        Me.BarStaticItem6.Name = "BarStaticItem6"
        Me.BarStaticItem6.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'LblMemberId
        '
        Me.LblMemberId.Caption = "000"
        Me.LblMemberId.Id = 76
        Me.LblMemberId.ItemAppearance.Normal.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.LblMemberId.ItemAppearance.Normal.Options.UseFont = True
        Me.LblMemberId.Name = "LblMemberId"
        Me.LblMemberId.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'TGTrade
        '
        Me.TGTrade.Id = 80
        Me.TGTrade.Name = "TGTrade"
        '
        'BarButtonItem4
        '
        Me.BarButtonItem4.Caption = "Yenile"
        Me.BarButtonItem4.Glyph = CType(resources.GetObject("BarButtonItem4.Glyph"), System.Drawing.Image)
        Me.BarButtonItem4.Id = 84
        Me.BarButtonItem4.LargeGlyph = CType(resources.GetObject("BarButtonItem4.LargeGlyph"), System.Drawing.Image)
        Me.BarButtonItem4.Name = "BarButtonItem4"
        Me.BarButtonItem4.Tag = "REFRESH"
        '
        'p_PanoEkranı
        '
        Me.p_PanoEkranı.Caption = "Pano Ekranı"
        Me.p_PanoEkranı.Glyph = CType(resources.GetObject("p_PanoEkranı.Glyph"), System.Drawing.Image)
        Me.p_PanoEkranı.Id = 85
        Me.p_PanoEkranı.LargeGlyph = CType(resources.GetObject("p_PanoEkranı.LargeGlyph"), System.Drawing.Image)
        Me.p_PanoEkranı.LargeWidth = 50
        Me.p_PanoEkranı.Name = "p_PanoEkranı"
        Me.p_PanoEkranı.Tag = "DISPLAY"
        '
        'p_OfflineEmir
        '
        Me.p_OfflineEmir.Caption = "Offline Emir"
        Me.p_OfflineEmir.Glyph = CType(resources.GetObject("p_OfflineEmir.Glyph"), System.Drawing.Image)
        Me.p_OfflineEmir.Id = 86
        Me.p_OfflineEmir.Name = "p_OfflineEmir"
        Me.p_OfflineEmir.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.[Large]
        Me.p_OfflineEmir.Tag = "OFFLINEORDER"
        '
        'BarButtonItem13
        '
        Me.BarButtonItem13.Caption = "Internet "
        Me.BarButtonItem13.Glyph = CType(resources.GetObject("BarButtonItem13.Glyph"), System.Drawing.Image)
        Me.BarButtonItem13.Id = 87
        Me.BarButtonItem13.Name = "BarButtonItem13"
        Me.BarButtonItem13.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.[Large]
        Me.BarButtonItem13.Tag = "INTERNET"
        '
        'lblDate
        '
        Me.lblDate.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.lblDate.Id = 89
        Me.lblDate.Name = "lblDate"
        Me.lblDate.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'p_PanoFiyatTanimlama
        '
        Me.p_PanoFiyatTanimlama.Caption = "Pano Fiyat Tanımla"
        Me.p_PanoFiyatTanimlama.Glyph = CType(resources.GetObject("p_PanoFiyatTanimlama.Glyph"), System.Drawing.Image)
        Me.p_PanoFiyatTanimlama.Id = 90
        Me.p_PanoFiyatTanimlama.LargeGlyph = CType(resources.GetObject("p_PanoFiyatTanimlama.LargeGlyph"), System.Drawing.Image)
        Me.p_PanoFiyatTanimlama.Name = "p_PanoFiyatTanimlama"
        Me.p_PanoFiyatTanimlama.Tag = "PANO"
        '
        'p_Pariteler
        '
        Me.p_Pariteler.Caption = "Anlık Fiyatlar"
        Me.p_Pariteler.Glyph = CType(resources.GetObject("p_Pariteler.Glyph"), System.Drawing.Image)
        Me.p_Pariteler.Id = 91
        Me.p_Pariteler.Name = "p_Pariteler"
        Me.p_Pariteler.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.[Large]
        Me.p_Pariteler.Tag = "ANLIKFIYATLAR"
        Me.p_Pariteler.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'LblLicText
        '
        Me.LblLicText.Caption = "N/A"
        Me.LblLicText.Id = 93
        Me.LblLicText.ItemAppearance.Normal.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.LblLicText.ItemAppearance.Normal.Options.UseFont = True
        Me.LblLicText.Name = "LblLicText"
        Me.LblLicText.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'BarStaticItem8
        '
        Me.BarStaticItem8.Caption = "License Exp:"
        Me.BarStaticItem8.Id = 94
        Me.BarStaticItem8.Name = "BarStaticItem8"
        Me.BarStaticItem8.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'BarButtonItem17
        '
        Me.BarButtonItem17.Caption = "Islem Raporu"
        Me.BarButtonItem17.Glyph = CType(resources.GetObject("BarButtonItem17.Glyph"), System.Drawing.Image)
        Me.BarButtonItem17.Id = 95
        Me.BarButtonItem17.LargeGlyph = CType(resources.GetObject("BarButtonItem17.LargeGlyph"), System.Drawing.Image)
        Me.BarButtonItem17.Name = "BarButtonItem17"
        '
        'LblServer
        '
        Me.LblServer.Caption = "[DEMO]"
        Me.LblServer.Id = 96
        Me.LblServer.ItemAppearance.Normal.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.LblServer.ItemAppearance.Normal.Options.UseFont = True
        Me.LblServer.Name = "LblServer"
        Me.LblServer.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'BarStaticItem9
        '
        Me.BarStaticItem9.Caption = "Server:"
        Me.BarStaticItem9.Id = 97
        Me.BarStaticItem9.Name = "BarStaticItem9"
        Me.BarStaticItem9.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'p_OpenOrders
        '
        Me.p_OpenOrders.Caption = "Açık   Pozisyonlarım"
        Me.p_OpenOrders.Glyph = CType(resources.GetObject("p_OpenOrders.Glyph"), System.Drawing.Image)
        Me.p_OpenOrders.Id = 98
        Me.p_OpenOrders.Name = "p_OpenOrders"
        Me.p_OpenOrders.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.[Large]
        Me.p_OpenOrders.Tag = "OPENORDERS"
        '
        'BarButtonItem5
        '
        Me.BarButtonItem5.Caption = "Guncellemeleri Denetle"
        Me.BarButtonItem5.Glyph = CType(resources.GetObject("BarButtonItem5.Glyph"), System.Drawing.Image)
        Me.BarButtonItem5.Id = 99
        Me.BarButtonItem5.Name = "BarButtonItem5"
        Me.BarButtonItem5.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.[Large]
        '
        'FXTraderRibbonPage
        '
        Me.FXTraderRibbonPage.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup1, Me.RibbonPageGroup2, Me.RibbonPageGroup3})
        Me.FXTraderRibbonPage.Name = "FXTraderRibbonPage"
        Me.FXTraderRibbonPage.Text = "FXTrader"
        '
        'RibbonPageGroup1
        '
        Me.RibbonPageGroup1.ItemLinks.Add(Me.p_Pariteler)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.pPariteler)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.BarButtonItem1)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.BarButtonItem2)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.BarButtonItem6)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.p_OfflineEmir)
        Me.RibbonPageGroup1.Name = "RibbonPageGroup1"
        Me.RibbonPageGroup1.Text = "Ana Menu"
        '
        'RibbonPageGroup2
        '
        Me.RibbonPageGroup2.ItemLinks.Add(Me.p_ClientListesi)
        Me.RibbonPageGroup2.ItemLinks.Add(Me.p_Musteriler)
        Me.RibbonPageGroup2.ItemLinks.Add(Me.p_OpenOrders)
        Me.RibbonPageGroup2.ItemLinks.Add(Me.BtnPozitions)
        Me.RibbonPageGroup2.ItemLinks.Add(Me.p_PanoEkranı)
        Me.RibbonPageGroup2.ItemLinks.Add(Me.p_PanoFiyatTanimlama)
        Me.RibbonPageGroup2.ItemLinks.Add(Me.p_ClientGrupları)
        Me.RibbonPageGroup2.ItemLinks.Add(Me.p_FiyatTanimla)
        Me.RibbonPageGroup2.ItemLinks.Add(Me.p_BakiyeListesi)
        Me.RibbonPageGroup2.ItemLinks.Add(Me.BarButtonItem17)
        Me.RibbonPageGroup2.Name = "RibbonPageGroup2"
        Me.RibbonPageGroup2.Text = "Hesap Islemleri"
        '
        'RibbonPageGroup3
        '
        Me.RibbonPageGroup3.ItemLinks.Add(Me.BarButtonItem12)
        Me.RibbonPageGroup3.ItemLinks.Add(Me.BarButtonItem4)
        Me.RibbonPageGroup3.ItemLinks.Add(Me.BarButtonItem5)
        Me.RibbonPageGroup3.ItemLinks.Add(Me.RGBSkin)
        Me.RibbonPageGroup3.Name = "RibbonPageGroup3"
        Me.RibbonPageGroup3.Text = "Diger"
        '
        'RepositoryItemSpinEdit1
        '
        Me.RepositoryItemSpinEdit1.AutoHeight = False
        Me.RepositoryItemSpinEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemSpinEdit1.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.RepositoryItemSpinEdit1.MaxValue = New Decimal(New Integer() {200, 0, 0, 0})
        Me.RepositoryItemSpinEdit1.MinValue = New Decimal(New Integer() {10, 0, 0, 0})
        Me.RepositoryItemSpinEdit1.Name = "RepositoryItemSpinEdit1"
        '
        'RepositoryItemDuration1
        '
        Me.RepositoryItemDuration1.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.RepositoryItemDuration1.AutoHeight = False
        Me.RepositoryItemDuration1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemDuration1.Name = "RepositoryItemDuration1"
        Me.RepositoryItemDuration1.NullValuePromptShowForEmptyValue = True
        Me.RepositoryItemDuration1.ShowEmptyItem = True
        Me.RepositoryItemDuration1.ValidateOnEnterKey = True
        '
        'RepositoryItemToggleSwitch1
        '
        Me.RepositoryItemToggleSwitch1.AutoHeight = False
        Me.RepositoryItemToggleSwitch1.Name = "RepositoryItemToggleSwitch1"
        Me.RepositoryItemToggleSwitch1.OffText = "Off"
        Me.RepositoryItemToggleSwitch1.OnText = "On"
        '
        'RepositoryItemToggleSwitch2
        '
        Me.RepositoryItemToggleSwitch2.AutoHeight = False
        Me.RepositoryItemToggleSwitch2.Name = "RepositoryItemToggleSwitch2"
        Me.RepositoryItemToggleSwitch2.OffText = "Off"
        Me.RepositoryItemToggleSwitch2.OnText = "On"
        '
        'RepositoryItemToggleSwitch3
        '
        Me.RepositoryItemToggleSwitch3.Name = "RepositoryItemToggleSwitch3"
        Me.RepositoryItemToggleSwitch3.OffText = "Offline"
        Me.RepositoryItemToggleSwitch3.OnText = "Online"
        '
        'RepositoryItemToggleSwitch4
        '
        Me.RepositoryItemToggleSwitch4.AutoHeight = False
        Me.RepositoryItemToggleSwitch4.Name = "RepositoryItemToggleSwitch4"
        Me.RepositoryItemToggleSwitch4.OffText = "Off"
        Me.RepositoryItemToggleSwitch4.OnText = "On"
        '
        'RepositoryItemToggleSwitch5
        '
        Me.RepositoryItemToggleSwitch5.AutoHeight = False
        Me.RepositoryItemToggleSwitch5.Name = "RepositoryItemToggleSwitch5"
        Me.RepositoryItemToggleSwitch5.OffText = "Off"
        Me.RepositoryItemToggleSwitch5.OnText = "On"
        '
        'ChkTrade
        '
        Me.ChkTrade.AllowFocused = False
        Me.ChkTrade.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ChkTrade.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.ChkTrade.Appearance.Options.UseBackColor = True
        Me.ChkTrade.Appearance.Options.UseFont = True
        Me.ChkTrade.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ChkTrade.AppearanceDisabled.Options.UseFont = True
        Me.ChkTrade.AppearanceFocused.BackColor = System.Drawing.Color.Transparent
        Me.ChkTrade.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ChkTrade.AppearanceFocused.Options.UseBackColor = True
        Me.ChkTrade.AppearanceFocused.Options.UseFont = True
        Me.ChkTrade.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ChkTrade.AppearanceReadOnly.Options.UseFont = True
        Me.ChkTrade.AutoHeight = False
        Me.ChkTrade.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.UserDefined
        Me.ChkTrade.Name = "ChkTrade"
        Me.ChkTrade.PictureChecked = My.Resources.Resources._True
        Me.ChkTrade.PictureUnchecked = My.Resources.Resources._False
        '
        'RibbonStatusBar
        '
        Me.RibbonStatusBar.ItemLinks.Add(Me.BarStaticItem9)
        Me.RibbonStatusBar.ItemLinks.Add(Me.LblServer, True)
        Me.RibbonStatusBar.ItemLinks.Add(Me.BarStaticItem1)
        Me.RibbonStatusBar.ItemLinks.Add(Me.LblTerminalNo)
        Me.RibbonStatusBar.ItemLinks.Add(Me.BarStaticItem6, True)
        Me.RibbonStatusBar.ItemLinks.Add(Me.LblMemberId)
        Me.RibbonStatusBar.ItemLinks.Add(Me.BarStaticItem2, True)
        Me.RibbonStatusBar.ItemLinks.Add(Me.LblCompany)
        Me.RibbonStatusBar.ItemLinks.Add(Me.BarStaticItem4, True)
        Me.RibbonStatusBar.ItemLinks.Add(Me.LblNickName)
        Me.RibbonStatusBar.ItemLinks.Add(Me.BarStaticItem3, True)
        Me.RibbonStatusBar.ItemLinks.Add(Me.LblProvider)
        Me.RibbonStatusBar.ItemLinks.Add(Me.BarStaticItem8, True)
        Me.RibbonStatusBar.ItemLinks.Add(Me.LblLicText)
        Me.RibbonStatusBar.ItemLinks.Add(Me.BarStaticItem5, True)
        Me.RibbonStatusBar.ItemLinks.Add(Me.TGTrade)
        Me.RibbonStatusBar.ItemLinks.Add(Me.BarStaticItem7)
        Me.RibbonStatusBar.ItemLinks.Add(Me.LblStatus, True)
        Me.RibbonStatusBar.ItemLinks.Add(Me.lblDate, True)
        Me.RibbonStatusBar.Location = New System.Drawing.Point(0, 705)
        Me.RibbonStatusBar.Name = "RibbonStatusBar"
        Me.RibbonStatusBar.Ribbon = Me.RibbonControl
        Me.RibbonStatusBar.Size = New System.Drawing.Size(1270, 31)
        '
        'XtraUserControl1
        '
        Me.XtraUserControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XtraUserControl1.Location = New System.Drawing.Point(0, 0)
        Me.XtraUserControl1.Name = "XtraUserControl1"
        Me.XtraUserControl1.Size = New System.Drawing.Size(1264, 554)
        Me.XtraUserControl1.TabIndex = 0
        '
        'TabMain
        '
        Me.TabMain.ClosePageButtonShowMode = DevExpress.XtraTab.ClosePageButtonShowMode.InAllTabPagesAndTabControlHeader
        Me.TabMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabMain.Location = New System.Drawing.Point(0, 123)
        Me.TabMain.Name = "TabMain"
        Me.TabMain.SelectedTabPage = Me.TBTrader
        Me.TabMain.Size = New System.Drawing.Size(1270, 582)
        Me.TabMain.TabIndex = 2
        Me.TabMain.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.TBTrader})
        '
        'TBTrader
        '
        Me.TBTrader.Controls.Add(Me.XtraUserControl1)
        Me.TBTrader.Name = "TBTrader"
        Me.TBTrader.ShowCloseButton = DevExpress.Utils.DefaultBoolean.[False]
        Me.TBTrader.Size = New System.Drawing.Size(1264, 554)
        Me.TBTrader.Text = "FXTrader"
        '
        'DockManager1
        '
        Me.DockManager1.Form = Me.XtraUserControl1
        Me.DockManager1.TopZIndexControls.AddRange(New String() {"DevExpress.XtraBars.BarDockControl", "DevExpress.XtraBars.StandaloneBarDockControl", "System.Windows.Forms.StatusBar", "System.Windows.Forms.MenuStrip", "System.Windows.Forms.StatusStrip", "DevExpress.XtraBars.Ribbon.RibbonStatusBar", "DevExpress.XtraBars.Ribbon.RibbonControl", "DevExpress.XtraBars.Navigation.OfficeNavigationBar", "DevExpress.XtraBars.Navigation.TileNavPane"})
        '
        'DateTimer
        '
        Me.DateTimer.Interval = 1000
        '
        'FrmMain
        '
        Me.AllowFormGlass = DevExpress.Utils.DefaultBoolean.[False]
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1270, 736)
        Me.Controls.Add(Me.TabMain)
        Me.Controls.Add(Me.RibbonStatusBar)
        Me.Controls.Add(Me.RibbonControl)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmMain"
        Me.Ribbon = Me.RibbonControl
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.StatusBar = Me.RibbonStatusBar
        Me.Text = "SOLROTO Trader V1.0"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemSpinEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemDuration1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemToggleSwitch1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemToggleSwitch2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemToggleSwitch3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemToggleSwitch4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemToggleSwitch5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChkTrade, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TabMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabMain.ResumeLayout(False)
        Me.TBTrader.ResumeLayout(False)
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents RibbonControl As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents FXTraderRibbonPage As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents RGBSkin As DevExpress.XtraBars.RibbonGalleryBarItem
    Friend WithEvents pPariteler As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem1 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem2 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem6 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents p_ClientGrupları As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents p_ClientListesi As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents p_Musteriler As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents p_FiyatTanimla As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BtnPozitions As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents p_BakiyeListesi As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroup2 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents TabMain As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents TBTrader As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents XtraUserControl1 As DevExpress.XtraEditors.XtraUserControl
    Friend WithEvents RepositoryItemSpinEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit
    Friend WithEvents RepositoryItemDuration1 As DevExpress.XtraScheduler.UI.RepositoryItemDuration
    Friend WithEvents BarStaticItem1 As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents LblTerminalNo As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents BarStaticItem3 As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents LblProvider As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents BarStaticItem5 As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents BarStaticItem7 As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents LblStatus As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents RepositoryItemToggleSwitch1 As DevExpress.XtraEditors.Repository.RepositoryItemToggleSwitch
    Friend WithEvents RepositoryItemToggleSwitch2 As DevExpress.XtraEditors.Repository.RepositoryItemToggleSwitch
    Friend WithEvents RepositoryItemToggleSwitch3 As DevExpress.XtraEditors.Repository.RepositoryItemToggleSwitch
    Friend WithEvents RepositoryItemToggleSwitch4 As DevExpress.XtraEditors.Repository.RepositoryItemToggleSwitch
    Friend WithEvents RepositoryItemToggleSwitch5 As DevExpress.XtraEditors.Repository.RepositoryItemToggleSwitch
    Friend WithEvents BarStaticItem2 As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents LblCompany As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents BarStaticItem4 As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents LblNickName As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents BarButtonItem12 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarStaticItem6 As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents LblMemberId As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents ChkTrade As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents TGTrade As DevExpress.XtraBars.BarToggleSwitchItem
    Friend WithEvents BarButtonItem4 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents p_PanoEkranı As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents p_OfflineEmir As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents DockManager1 As DevExpress.XtraBars.Docking.DockManager
    Friend WithEvents BarButtonItem13 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroup3 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents DateTimer As System.Windows.Forms.Timer
    Friend WithEvents lblDate As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents p_PanoFiyatTanimlama As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents p_Pariteler As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents LblLicText As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents BarStaticItem8 As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents BarButtonItem17 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents LblServer As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents BarStaticItem9 As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents p_OpenOrders As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem5 As DevExpress.XtraBars.BarButtonItem

End Class
