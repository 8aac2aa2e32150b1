' Shows live price providers in two grids and a daily order list in a third, and keeps all three
' redrawing while the data underneath changes. On load the form subscribes to connection changes,
' connects the socket and sets the title. It then sends a Terminate message for the account and
' binds both provider grids to the same SOLVETOR.Providers collection, split by a TDay filter.
' setLayout then hides, formats and groups columns, and binds the order grid to SOLVETOR.Orders. A
' thread-pool timer refreshes every grid every two seconds through RefreshGrid. ConnectionChanged
' recolours the status label, and the order grid's draw events turn status and order type into
' short codes and colours.
Imports System.Data
Imports System.Threading

Imports HIK.ASMES
Imports DevExpress.XtraEditors
Imports DevExpress.XtraCharts
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.views
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Data

Public Class DFSimpleForm
    ''' <summary>
    ''' Fires first after 2000 ms and then every 2000 ms on a thread-pool thread, never on the UI
    ''' thread, so RefreshGrid must marshal its work.
    ''' </summary>
    Dim timer As New Threading.Timer(Sub(state) RefreshGrid(), Nothing, 2000, 2000)

    ''' <summary>
    ''' Runs once per process, before the first DFSimpleForm is built.
    ''' </summary>
    Shared Sub New()
        DevExpress.Skins.SkinManager.EnableFormSkins()
        ' This turns off the cross-thread check for every control.
        CheckForIllegalCrossThreadCalls = False
        ' Setting this to False leaves DevExpress's own threading-problem detection turned on.
        CurrencyDataController.DisableThreadingProblemsDetection = False
    End Sub

    Public Sub RefreshGrid()
        ' Any error is skipped and execution moves to the next statement, so a failure refreshing
        ' one grid does not stop the others from refreshing.
        On Error Resume Next
        If Not Me.InvokeRequired Then
            GridProviders.Grid.RefreshDataSource()
            Me.GridProvidersT.Grid.RefreshDataSource()
            GirdTransaction1.Grid.RefreshDataSource()
        Else
            ' Invoke is synchronous, so the timer thread waits until the UI thread has finished
            ' the refresh.
            Me.Invoke(New MethodInvoker(AddressOf RefreshGrid))
        End If
    End Sub
    ''' <summary>
    ''' FormLoad calls this once for each provider view. The statements naming GridProviders,
    ''' GridProvidersT or GirdTransaction1 directly therefore run twice, whatever view is passed in.
    ''' </summary>
    Public Sub setLayout(ByVal View As DevExpress.XtraGrid.Views.Grid.GridView)
        ' Each provider tab hides the column that the other tab groups by: Valor here, Category on
        ' the forward tab.
        Me.GridProviders.View.HideColumn("Valor")
        View.HideColumn("Selected", "Provider", "BuyPrice", "SellPrice", "Spread", "HasChanged", "IsActive", "IsBlocked")
        GridProvidersT.View.HideColumn("Category")
        View.Appearance.Row.Font = New Font("Tahoma", 12)
        View.LevelIndent = 0
        ' "T" is the .NET long-time pattern, so only the time of the last update shows. "n4" shows
        ' four decimals with group separators, for example 1234.56789 as 1,234.5679 under en-US.
        View.Format("LastUpdate", DevExpress.Utils.FormatType.DateTime, "T")
        View.Format("Buy", DevExpress.Utils.FormatType.Numeric, "n4")
        View.Format("Sell", DevExpress.Utils.FormatType.Numeric, "n4")
        Me.GridProviders.View.Columns.Item("Category").Group()
        GridProvidersT.View.Columns.Item("Valor").Group()
        Me.GridProviders.View.ExpandAllGroups()
        GridProvidersT.View.ExpandAllGroups()
        ' Transactions
        GirdTransaction1.Datasource = SOLVETOR.Orders
        With GirdTransaction1.View
            ' Sorts the highest OrderId to the top.
            .Columns("OrderId").SortOrder = ColumnSortOrder.Descending
            .Columns("OrderId").Caption = "No"
            ' TradeDate and Currency get captions here but are hidden a few lines down.
            .Columns("TradeDate").Caption = "Tarih"
            .Columns("OrderType").Caption = "Isl."
            .Columns("Amount").Caption = "Miktar"
            .Columns("Price").Caption = "Fiyat"
            .Columns("Total").Caption = "Tutar"
            .Columns("Currency").Caption = "Birim"
            .Columns("OrderType").AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
            .Columns("StatusId").AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
            .Columns("StatusId").Caption = "Drm"
            .HideColumn("Valor", "Currency", "TradeDate", "AccountId", "AccountName", "ClientName", "Description", "Direction", "FxParity", "HasChanged", "ProductId", "TicketNo", "TransType")

            .Format("Amount", DevExpress.Utils.FormatType.Numeric, "n2")
            .Format("Price", DevExpress.Utils.FormatType.Numeric, "n5")
            .Format("Total", DevExpress.Utils.FormatType.Numeric, "n2")
            .SetWitdh("OrderType", 20, 20)

            .OptionsView.ColumnAutoWidth = True
            .ViewCaption = "GUNLUK ISLEM LISTESI"
            .Appearance.Row.Font = New Font("Tahoma", 10)

            ' Best-fit runs after captions, formats and hidden columns are set, so widths are
            ' measured on the final text.
            .BestFitColumns()
        End With
        View.OptionsView.ColumnAutoWidth = True
        View.BestFitColumns()
    End Sub

    Public Sub FormLoad() Handles Me.Load
        ' Subscribed before Connect, so a state change raised during the connection attempt still
        ' reaches the status label.
        AddHandler Socket.ConnectionChanged, AddressOf ConnectionChanged
        ' The wait dialog stays open for the whole load and is disposed at End Using.
        Using o As New DevExpress.Utils.WaitDialogForm
            o.Caption = "Fiyat Sunucusuna Bağlanıyor..."
            Socket.Connect()
            Program.ParentForm = Me
            ' Id.ToString("0000") pads the member number to four digits, for example 7 becomes
            ' 0007.
            Me.Text = Program.Server.Provider & "-" & "[" & Program.Member.CompanyName & "(" & Program.Member.Id.ToString("0000") & ")" & "]"
            Using m As New SocketMessage
                m.Command = HIK.ASMES.CommandType.Terminate
                m.arg = New String() {Program.AccountId}
                m.Send()
            End Using

            Me.GridProviders.Datasource = SOLVETOR.Providers
            ' Both tabs share SOLVETOR.Providers. TDay=0 rows go to the spot tab and any other TDay
            ' goes to the forward tab. Inactive or blocked providers are hidden on both.
            Me.GridProviders.View.ActiveFilterString = "TDay=0 and IsActive='True' and IsBlocked='False'"

            Me.GridProvidersT.Datasource = SOLVETOR.Providers
            Me.GridProvidersT.View.ActiveFilterString = "TDay<>0 and IsActive='True' and IsBlocked='False'"

            ' With the filter panel hidden, the TDay and active/blocked filters cannot be seen or
            ' cleared from the grid.
            GridProvidersT.View.OptionsView.ShowFilterPanelMode = Views.Base.ShowFilterPanelMode.Never
            Me.GridProviders.View.OptionsView.ShowFilterPanelMode = Views.Base.ShowFilterPanelMode.Never
            Me.GridProviders.View.ExpandAllGroups()
            GridProvidersT.View.ExpandAllGroups()
            ' Runs after both data sources are set, because hiding, formatting and grouping need
            ' the bound columns to exist.
            setLayout(GridProvidersT.View)
            setLayout(Me.GridProviders.View)

        End Using

    End Sub
    Dim OldStatus As Boolean
    Public Sub ConnectionChanged(Value As Boolean)
        ' The socket raises this on its own threads; the label is changed on the UI thread.
        If Me.InvokeRequired Then
            ' BeginInvoke does not block the socket thread; the call runs again on the UI thread,
            ' where InvokeRequired is False.
            Me.BeginInvoke(New MethodInvoker(Sub() ConnectionChanged(Value)))
            Return
        End If

        If Value = False Then
            OldStatus = Value
            LblStatus.Text = "Disconnected"
            LblStatus.Appearance.BackColor = Color.Firebrick
            LblStatus.Appearance.BackColor2 = Color.Red
            LblStatus.Appearance.GradientMode = Drawing2D.LinearGradientMode.Vertical
            LblStatus.Appearance.ForeColor = Color.White
            LblStatus.Appearance.BorderColor = Color.Maroon
            LblStatus.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Else
            OldStatus = Value
            LblStatus.Text = "Connected"
            LblStatus.Appearance.BackColor = Color.YellowGreen
            LblStatus.Appearance.BackColor2 = Color.PaleGreen
            LblStatus.Appearance.GradientMode = Drawing2D.LinearGradientMode.Vertical
            LblStatus.Appearance.ForeColor = Color.DarkGreen
            LblStatus.Appearance.BorderColor = Color.Green
            LblStatus.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        End If
    End Sub

    Private Sub ChkTop_CheckedChanged(sender As Object, e As EventArgs) Handles ChkTop.CheckedChanged
        Me.TopMost = ChkTop.Checked
    End Sub

    ''' <summary>
    ''' Closing this form hands shutdown to Program.Close.
    ''' </summary>
    Public Sub FormClose() Handles Me.FormClosed
        Program.Close()
    End Sub
    Private Sub GirdTransaction1_CustomColumnDisplayText(sender As Object, e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles GirdTransaction1.CustomColumnDisplayText
        If e.Column.FieldName = "StatusId" Then
            ' The status is read as an Integer. Values that match no case keep the grid's default
            ' text. Timed-out and rejected orders both show "RED".
            Dim value As Integer = e.Value
            Select Case value
                Case OrderStatus.Bekliyor
                    e.DisplayText = "BEK"
                Case OrderStatus.Reddedildi
                    e.DisplayText = "RED"
                Case OrderStatus.Tamamlandı
                    e.DisplayText = "OK"
                Case OrderStatus.ZamanAsimi
                    e.DisplayText = "RED"
            End Select

        ElseIf e.Column.FieldName = "OrderType" Then
            Dim value As Integer = e.Value
            Select Case value
                Case OrderType.ALIS
                    e.DisplayText = "A"
                Case OrderType.SATIS
                    e.DisplayText = "S"
            End Select
        End If
    End Sub

    Private Sub GirdTransaction1_CustomDrawCell(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles GirdTransaction1.CustomDrawCell
        ' GetRow returns Nothing for handles without a data row, and this check keeps the cast
        ' below from running on them.
        If Not GirdTransaction1.View.GetRow(e.RowHandle) Is Nothing Then
            With CType(GirdTransaction1.View.GetRow(e.RowHandle), UI.UITransaction)
                ' Applies to every cell of the row: buys get a green tint, sells a pink one, and
                ' rejected or timed-out orders are struck through.
                Select Case .OrderType
                    Case OrderType.ALIS
                        e.Appearance.BackColor = Color.Honeydew
                    Case OrderType.SATIS
                        e.Appearance.BackColor = Color.MistyRose
                End Select
                Select Case .StatusId
                    Case OrderStatus.Reddedildi
                        e.Appearance.FontStyleDelta = Drawing.FontStyle.Strikeout
                    Case OrderStatus.ZamanAsimi
                        e.Appearance.FontStyleDelta = Drawing.FontStyle.Strikeout
                End Select
            End With
        End If

        ' Runs after the row-wide block, so for the StatusId cell these colours replace the
        ' buy/sell background. The strikeout set above still applies.
        If e.Column.FieldName = "StatusId" AndAlso Not GirdTransaction1.View.GetRow(e.RowHandle) Is Nothing Then
            With CType(GirdTransaction1.View.GetRow(e.RowHandle), UI.UITransaction)
                Select Case .StatusId
                    Case OrderStatus.Bekliyor
                        e.Appearance.BackColor = Color.Gold
                        e.Appearance.ForeColor = Color.Black
                    Case OrderStatus.ZamanAsimi
                        e.Appearance.BackColor = Color.Red
                        e.Appearance.ForeColor = Color.White
                    Case OrderStatus.Tamamlandı
                        e.Appearance.BackColor = Color.GreenYellow
                        e.Appearance.ForeColor = Color.Black
                    Case OrderStatus.Reddedildi
                        e.Appearance.BackColor = Color.Red
                        e.Appearance.ForeColor = Color.White
                End Select
            End With
        End If

    End Sub


    Private Sub BtnRapor_Click(sender As Object, e As EventArgs) Handles BtnRapor.Click
        Dim X As New DFReport
        ' The report opens modeless and is owned by this form.
        X.Show(Me)
    End Sub
End Class
