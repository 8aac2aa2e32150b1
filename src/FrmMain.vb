' Main window of the program: when first shown it connects the socket, restores the saved dock
' layout, fills the status bar from Member, sends a Terminate message carrying AccountId and hides
' provider-only ribbon items for non-provider members. Ribbon clicks map each item's Tag to a
' PanelType and go through ShowPanel, which reuses or creates a dock panel and binds a grid to a
' SOLVETOR collection. A dock panel's ImageIndex holds its PanelType, and that tag links
' ShowPanel, RestoreLayout and the layout XML. FormClose writes that XML and the next FormLoad
' reads it back.
Imports HIK.ASMES
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Docking
Imports DevExpress.XtraTab.ViewInfo
Imports System.Windows.Forms.Form
Imports System.Deployment.Application
Imports DevExpress.Utils

Public Class FrmMain
    ''' <summary>
    ''' The shared constructor runs once, before the first FrmMain exists, so every
    ''' culture-dependent text on this form (the clock label, ExpDate) is formatted with
    ''' Utils.Culture.
    ''' </summary>
    Shared Sub New()
        Application.CurrentCulture = Utils.Culture
    End Sub

    ''' <summary>
    ''' Handles Shown, so all controls exist before captions and visibility are set; the
    ''' WaitDialogForm caption reports each stage and the dialog closes at End Using.
    ''' </summary>
    Public Sub FormLoad() Handles Me.Shown

        LblServer.Caption = Server.DPEServer & ":" & Server.PortNo.ToString

        Using Frm As New WaitDialogForm()
            Frm.Caption = "Fiyat Sunucusuna Bağlanıyor..."
            Socket.Connect()
            ' The handler is attached only after Connect, so a state change during Connect is not
            ' seen by it; the direct call further down shows the current state anyway.
            AddHandler Socket.ConnectionChanged, AddressOf ConnectionChanged

            ' The file exists only after an earlier session saved it in FormClose, so the first
            ' run starts with no panels.
            If IO.File.Exists(PnlLayoutFileName) Then
                Frm.Caption = "Anasayfa Düzeni Yükleniyor"
                RestoreLayout()
            End If

            DateTimer.Start()

            Frm.Caption = "Parametreler Yükleniyor..."
            ConnectionChanged(Socket.IsConnected)
            Program.ParentForm = Me

            Frm.Caption = "Account Bilgileri Alınıyor..."
            If Not Member Is Nothing Then
                LblProvider.Caption = IIf(Member.Provider, "EVET", "HAYIR")
                LblTerminalNo.Caption = Member.Terminal
                TGTrade.Checked = Trade
                LblCompany.Caption = Member.CompanyName
                LblNickName.Caption = Member.NickName
                ' Pads to at least four digits: Id 7 shows "0007", while 12345 stays "12345".
                LblMemberId.Caption = Member.Id.ToString("0000")

                LblLicText.Caption = Member.ExpDate

                Text = Server.Provider & " ONLINE V" & My.Application.Info.Version.ToString & "  -   [" & Member.CompanyName & "]"

                ' Sends a Terminate command whose only argument is AccountId as text; the message
                ' is disposed right after sending.
                Using Msg As New SocketMessage
                    Msg.Command = HIK.ASMES.CommandType.Terminate
                    Msg.arg = {CStr(AccountId)}
                    Msg.Send()
                End Using
            Else
                Program.Close()
            End If

        End Using


        If Not Member.Provider Then
            ' Inside this branch Provider is False, so IIf always yields Never; for providers
            ' _IsProvider is never assigned here and keeps its default value.
            _IsProvider = IIf(Member.Provider = False, BarItemVisibility.Never, BarItemVisibility.Always)
            p_Pariteler.Visibility = _IsProvider
            pPariteler.Visibility = _IsProvider
            p_BakiyeListesi.Visibility = _IsProvider
            p_ClientGrupları.Visibility = _IsProvider
            p_ClientListesi.Visibility = _IsProvider
            p_Musteriler.Visibility = _IsProvider
            p_FiyatTanimla.Visibility = _IsProvider
            p_OfflineEmir.Visibility = _IsProvider
            p_OpenOrders.Visibility = _IsProvider
            p_PanoEkranı.Visibility = _IsProvider
            p_PanoFiyatTanimlama.Visibility = _IsProvider
        End If

    End Sub
    ''' <summary>
    ''' Records the last value passed to ConnectionChanged; it is only written in this class.
    ''' </summary>
    Dim OldStatus As Boolean
    Private _IsProvider As BarItemVisibility

    Public ReadOnly Property IsProvider As BarItemVisibility
        Get
            Return _IsProvider
        End Get
    End Property

    ''' <summary>
    ''' Handles both the socket's ConnectionChanged event and the explicit call at load; True gives
    ''' a green "Connected" label, False a red "Disconnected" one, both drawn with a vertical
    ''' gradient.
    ''' </summary>
    Public Sub ConnectionChanged(Value As Boolean)

        If Value = False Then
            OldStatus = False
            LblStatus.Caption = "Disconnected"
            LblStatus.ItemAppearance.Normal.BackColor = Color.Firebrick
            LblStatus.ItemAppearance.Normal.BackColor2 = Color.Red
            LblStatus.ItemAppearance.Normal.GradientMode = Drawing2D.LinearGradientMode.Vertical
            LblStatus.ItemAppearance.Normal.ForeColor = Color.White
            LblStatus.ItemAppearance.Normal.BorderColor = Color.Maroon
            LblStatus.BorderStyle = BarItemBorderStyle.Lowered
        Else
            OldStatus = True

            LblStatus.Caption = "Connected"
            LblStatus.ItemAppearance.Normal.BackColor = Color.YellowGreen
            LblStatus.ItemAppearance.Normal.BackColor2 = Color.PaleGreen
            LblStatus.ItemAppearance.Normal.GradientMode = Drawing2D.LinearGradientMode.Vertical
            LblStatus.ItemAppearance.Normal.ForeColor = Color.DarkGreen
            LblStatus.ItemAppearance.Normal.BorderColor = Color.Green
            LblStatus.BorderStyle = BarItemBorderStyle.Lowered
        End If
    End Sub

    Public Sub FormClose() Handles Me.FormClosed
        ' Saved before Program.Close so the next FormLoad can restore the panels; each panel's
        ' ImageIndex is stored with the layout and tells RestoreLayout which content to rebuild.
        DockManager1.SaveLayoutToXml(PnlLayoutFileName)
        Program.Close()
    End Sub

    Private Sub _CloseButtonClick(sender As Object, e As EventArgs) Handles TabMain.CloseButtonClick
        Dim Tt As ClosePageButtonEventArgs = TryCast(e, ClosePageButtonEventArgs)
        Dim Page As DevExpress.XtraTab.XtraTabPage = TryCast(Tt.Page, DevExpress.XtraTab.XtraTabPage)

        ' Disposing the page removes it from TabMain together with its child controls.
        Page.Dispose()
    End Sub

    Private Sub TGTrade_CheckedChanged(sender As Object, e As ItemClickEventArgs) Handles TGTrade.CheckedChanged
        ' Keeps Trade in step with the toggle; the assignment in FormLoad also raises this event,
        ' which writes back the same value.
        Trade = TGTrade.Checked
    End Sub

    Public Sub DateTimerTick() Handles DateTimer.Tick
        ' Now is converted to text with the current culture set in the shared constructor.
        lblDate.Caption = Now
    End Sub

    Private Sub MenuSelect(sender As Object, e As ItemClickEventArgs) Handles RibbonControl.ItemClick
        ' Concatenating with "" turns a Nothing Tag into an empty string, so untagged items match
        ' no case and do nothing.
        Select Case "" & e.Item.Tag
            Case "ANLIKFIYATLAR"

                ShowPanel(Nothing, PanelType.ANLIKFIYATLAR)

            Case "CAPRAZPARITELER"

                ShowPanel(Nothing, PanelType.PARITELER)


            Case "HAZIRAFIYATLAR"

                ShowPanel(Nothing, PanelType.SPOTFIYAT)


            Case "GUNLEREFIYATLAR"

                ShowPanel(Nothing, PanelType.GUNLERE)


            Case "CHART"
                ShowPanel(Nothing, PanelType.GRAFIK)

            Case "FRIENDS"

                ShowPanel(Nothing, PanelType.MESSENGER)

            Case "CLIENTS"

                ShowPanel(Nothing, PanelType.CLIENTS)

            Case "CUSTOMERS"
                ShowPanel(Nothing, PanelType.MUSTERILER)

            Case "GROUPS"

                ShowPanel(Nothing, PanelType.GRUPLAR)


            Case "PRODUCTS"

                ShowPanel(Nothing, PanelType.URUNLER)

            Case "ISLEMLER"

                ShowPanel(Nothing, PanelType.ISLEMLER)

            Case "BALANCESHEET"

                ShowPanel(Nothing, PanelType.BAKIYELER)


            Case "POZITIONS"

                ShowPanel(Nothing, PanelType.POZISYON)


            Case "PANO"

                ShowPanel(Nothing, PanelType.PANO)

            Case "REFRESH"

                ' Re-reads SOLVETOR and then refreshes GridControl so it shows the reloaded data.
                SOLVETOR.Read()
                GridControl.RefreshDatasource()

            Case "OFFLINEORDER"
                ' Opens modeless and owned by this form; the DISPLAY form below is shown without
                ' an owner.
                Dim Frm As New DFOflineOrder
                Frm.Show(Me)

            Case "DISPLAY"
                Dim Frm As New FrmDisplay
                Frm.Show()
            Case "LIVETV"
                ShowPanel(Nothing, PanelType.FXTV)
            Case "OPENORDERS"
                ShowPanel(Nothing, PanelType.OPENORDERS)

        End Select

    End Sub

    ''' <summary>
    ''' Reapplies the _IsProvider visibility to the provider items, then answers False for the seven
    ''' panel types listed below.
    ''' </summary>
    Public Function IsAllow(Type As PanelType)
        p_BakiyeListesi.Visibility = _IsProvider
        p_ClientGrupları.Visibility = _IsProvider
        p_ClientListesi.Visibility = _IsProvider
        p_FiyatTanimla.Visibility = _IsProvider
        p_OfflineEmir.Visibility = _IsProvider
        p_PanoEkranı.Visibility = _IsProvider
        p_PanoFiyatTanimlama.Visibility = _IsProvider
        p_Pariteler.Visibility = _IsProvider

        Select Case Type
            Case PanelType.PARITELER
                Return False
            Case PanelType.BAKIYELER
                Return False
            Case PanelType.CLIENTS
                Return False
            Case PanelType.GRUPLAR
                Return False
            Case PanelType.URUNLER
                Return False
            Case PanelType.PANO
                Return False
            Case PanelType.OPENORDERS
                Return False
        End Select

    End Function

    Public ReadOnly Property PnlLayoutFileName As String
        Get
            ' GetTempPath ends with a directory separator, so plain concatenation gives a valid
            ' path; the same file is written in FormClose and read in FormLoad.
            Return IO.Path.GetTempPath & "SolroTo\PanelLayout.xml"
        End Get
    End Property

    ''' <summary>
    ''' Panels are restored first, then each is passed to ShowPanel with its ImageIndex as the type,
    ''' so its grid is rebuilt inside the restored panel instead of in a new one.
    ''' </summary>
    Public Sub RestoreLayout()
        DockManager1.RestoreLayoutFromXml(PnlLayoutFileName)
        For Each Pnl As DockPanel In DockManager1.Panels
            ShowPanel(Pnl, Pnl.ImageIndex)
        Next
    End Sub

    Public Sub ShowPanel(Panel As DockPanel, Type As PanelType)

        ' From the menu (Panel is Nothing), an open panel of the same type is reused: a second
        ' click on PANO finds the panel whose ImageIndex equals PanelType.PANO, calls Show and
        ' returns, so the menu creates at most one panel per type.
        If Panel Is Nothing Then
            For Each Pnl As DockPanel In DockManager1.Panels
                If Not Pnl.ImageIndex = Type Then Continue For
                Pnl.Show()
                Exit Sub
            Next
        End If

        ' No match was found, so a new floating panel is created.
        If Panel Is Nothing Then Panel = DockManager1.AddPanel(DockingStyle.Float)

        ' The enum name becomes the title, for example PanelType.GRUPLAR gives "GRUPLAR"; the
        ' ImageIndex set next is the type tag read by the lookup above and by RestoreLayout.
        Panel.Text = Type.ToString
        Panel.ImageIndex = Type
        Select Case Type
            Case PanelType.PARITELER
                Dim Grid As New GridParity
                Grid.LayoutName = Type.ToString
                Grid.Dock = DockStyle.Fill
                Grid.Datasource = SOLVETOR.Parities
                Grid.View.ExpandAllGroups()
                Panel.Controls.Add(Grid)


            Case PanelType.ANLIKFIYATLAR
                Dim Grid As New GridParity
                Grid.LayoutName = Type.ToString
                Grid.Dock = DockStyle.Fill
                Grid.Datasource = SOLVETOR.Meta
                Grid.View.ExpandAllGroups()
                Panel.Controls.Add(Grid)


            Case PanelType.URUNLER
                Dim Grid As New GridProducts
                Grid.GridControl1.LayoutName = Type.ToString
                Grid.Dock = DockStyle.Fill
                Grid.GridControl1.Datasource = SOLVETOR.Products
                Grid.GridControl1.AllowMenu = True
                Grid.GridControl1.View.ExpandAllGroups()
                Panel.Controls.Add(Grid)
                Grid.NullText = "Henüz Tanımlı Urununuz Yok."

            Case PanelType.GRUPLAR
                Dim Grid As New GridGroups
                Grid.LayoutName = Type.ToString
                Grid.AllowMenu = True
                Grid.Dock = DockStyle.Fill
                Grid.Datasource = SOLVETOR.Groups
                Panel.Controls.Add(Grid)
                Grid.NullText = "Henüz Tanımlı Fiyat Grubunuz Yok."

            ' GUNLERE and SPOTFIYAT share SOLVETOR.Providers and are split by TDay: this one keeps
            ' rows with TDay<>0, the spot panel rows with TDay=0, and both keep only active,
            ' unblocked rows.
            Case PanelType.GUNLERE

                Dim Grid As New GridProviersT
                Grid.LayoutName = Type.ToString
                Grid.Dock = DockStyle.Fill
                Grid.Datasource = SOLVETOR.Providers
                Grid.View.ActiveFilterString = "TDay<>0 and IsActive='True' and IsBlocked='False'"
                ' Hiding the filter panel keeps the fixed filter from being shown or cleared by
                ' the user.
                Grid.View.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
                Grid.View.ExpandAllGroups()
                Panel.Controls.Add(Grid)
                Grid.NullText = "Henüz Providerınız Yok."

            Case PanelType.SPOTFIYAT

                Dim Grid As New GridProviders
                Grid.LayoutName = Type.ToString
                Grid.Dock = DockStyle.Fill
                Grid.Datasource = SOLVETOR.Providers
                Grid.View.ActiveFilterString = "TDay=0 and IsActive='True' and IsBlocked='False'"
                Grid.View.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
                Grid.View.ExpandAllGroups()
                Panel.Controls.Add(Grid)
                Grid.NullText = "Henüz Providerınız Yok."

            Case PanelType.GRAFIK
                ' The chart is added with no data bound to it.
                Dim Grid As New DevExpress.XtraCharts.ChartControl
                Grid.Dock = DockStyle.Fill
                Panel.Controls.Add(Grid)
            Case PanelType.CLIENTS
                Dim Grid As New GridClients
                Grid.LayoutName = Type.ToString
                Grid.AllowMenu = True
                Grid.Dock = DockStyle.Fill
                Grid.Datasource = SOLVETOR.Clients
                Panel.Controls.Add(Grid)
                Grid.NullText = "Henüz Tanımlı Clientınız Yok."
            Case PanelType.MUSTERILER
                Dim Grid As New GridCustomer
                Grid.LayoutName = Type.ToString
                Grid.AllowMenu = True
                Grid.Dock = DockStyle.Fill
                Grid.Datasource = SOLVETOR.Customers
                Panel.Controls.Add(Grid)
            Case PanelType.MESSENGER

                Dim Grid As New GridFriends
                Grid.LayoutName = Type.ToString
                Grid.AllowMenu = True
                Grid.Dock = DockStyle.Fill
                Grid.Datasource = SOLVETOR.Friends
                Panel.Controls.Add(Grid)
                Grid.NullText = "Henüz Hiç Arkadaşınız Yok :("

            Case PanelType.ISLEMLER

                Dim Grid As New GirdTransaction
                Grid.LayoutName = Type.ToString
                Grid.Dock = DockStyle.Fill
                Grid.Datasource = SOLVETOR.Orders
                Grid.View.ExpandAllGroups()
                Panel.Controls.Add(Grid)
                Grid.NullText = "İşlem Listeniz Boş"
            Case PanelType.BAKIYELER
                Dim Grid As New GridControl
                Grid.LayoutName = Type.ToString
                Grid.Dock = DockStyle.Fill
                Grid.Datasource = SOLVETOR.BalanceSheet
                Panel.Controls.Add(Grid)
            Case PanelType.POZISYON
                Dim Grid As New GridControl
                Grid.LayoutName = Type.ToString
                Grid.Dock = DockStyle.Fill
                Grid.Datasource = SOLVETOR.Pozitions
                Panel.Controls.Add(Grid)
            Case PanelType.PANO
                Dim Grid As New GridPano
                Grid.LayoutName = Type.ToString
                Grid.AllowMenu = True
                Grid.Dock = DockStyle.Fill
                Grid.Datasource = SOLVETOR.MyBoard
                Panel.Controls.Add(Grid)
                Grid.NullText = "Henüz Tanımlı Pano Fiyatınız Yok."

            Case PanelType.OPENORDERS
                ' Non-providers leave before any grid is added and before the ClosedPanel handler
                ' is attached; a panel created here stays empty with the title "OPENORDERS".
                If Member.Provider = False Then Exit Sub

                Dim Grid As New GirdTransaction
                Grid.LayoutName = Type.ToString
                Panel.Text = "AÇIK POZİSYONLAR"
                Grid.Dock = DockStyle.Fill
                Grid.Datasource = SOLVETOR.OpenOrders
                Grid.View.ExpandAllGroups()
                Panel.Controls.Add(Grid)
                Grid.NullText = "İşlem Listeniz Boş"

        End Select
        ' Attached both for new panels and for panels restored by RestoreLayout; a closed panel is
        ' disposed, so the next menu click builds a fresh one.
        AddHandler Panel.ClosedPanel, AddressOf ClosePanel

    End Sub

    Public Sub ClosePanel(sender As Object, e As EventArgs)
        Try
            ' Late-bound Dispose on the closed panel; any exception it raises is ignored.
            sender.Dispose()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub BarButtonItem17_ItemClick(sender As Object, e As ItemClickEventArgs) Handles BarButtonItem17.ItemClick
        ' The report form is shown modeless and owned by this form.
        Dim Frm As New DFReport
        Frm.Show(Me)
    End Sub

    Private Sub BarButtonItem5_ItemClick(sender As Object, e As ItemClickEventArgs) Handles BarButtonItem5.ItemClick
        Try

            Using auth As New FXRemote.FXData
                auth.AuthHeaderValue = Authentication
                Dim ServerVersion As String = auth.GetVersion
                If (Version.Parse(ServerVersion).CompareTo(My.Application.Info.Version) = 1) Then RunUpdate(ServerVersion) Else MessageBox.Show("Programınız En Güncel Versiyondur.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)

            End Using
        Catch ex As Exception

            ' A failed service call or an unparsable version string ends here and is shown as a
            ' message box.
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
