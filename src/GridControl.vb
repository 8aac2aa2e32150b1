' Wraps a DevExpress grid and its view as a reusable control that forwards view events to the host
' form, adds key shortcuts and a right-click menu, and shades cells for inactive or changed rows.
' Menu buttons, Enter and Delete confirmation all surface through a single MenuClick event
' carrying an MButton value. A per-instance timer raises a shared RefreshData event, so every live
' grid repaints its view on the UI thread. Layouts are saved to and restored from an XML file
' named by LayoutName, and restoring runs on each grid data source change.
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid
Imports DevExpress.XtraBars
Imports System.Threading

Public Class GridControl

    ''' <summary>
    ''' First fires after 1000 ms and then every 2000 ms on a thread-pool thread, not the UI thread.
    ''' </summary>
    Private WithEvents timer As System.Threading.Timer
    ''' <summary>
    ''' Cached on each view data source change so that CustomDrawCell does not look up the IsActive
    ''' column for every cell.
    ''' </summary>
    Private HasIsActive As Boolean
    ''' <summary>
    ''' The delegate is kept so that the exact instance added to the global skin event can be
    ''' removed on dispose.
    ''' </summary>
    Private StyleChangedHandler As EventHandler

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        StyleChangedHandler = AddressOf Default_StyleChanged
        ' UserLookAndFeel.Default is static, so this subscription would keep the control reachable
        ' until it is removed in GridControl_Disposed.
        AddHandler DevExpress.LookAndFeel.UserLookAndFeel.Default.StyleChanged, StyleChangedHandler
        RadialMenu1.AddItems(BtnAdd, BtnModify, BtnRemove, BtnRefresh, BtnNewOrder, BtnPayment)
        ' Because RefreshData is shared, a tick from any instance's timer reaches every subscribed
        ' grid. With three open grids, each view refreshes three times per two seconds.
        timer = New Threading.Timer(New TimerCallback(AddressOf RefreshDatasource), Nothing, 1000, 2000)
    End Sub

    ''' <summary>
    ''' Unhooks both static events before disposing the timer, so no later tick or skin change
    ''' reaches a disposed control.
    ''' </summary>
    Private Sub GridControl_Disposed(sender As Object, e As System.EventArgs) Handles Me.Disposed
        RemoveHandler DevExpress.LookAndFeel.UserLookAndFeel.Default.StyleChanged, StyleChangedHandler
        RemoveHandler RefreshData, AddressOf onRefreshData
        timer.Dispose()
        Utils.ClearMemory()
    End Sub

    ''' <summary>
    ''' Reapplies price styling after a skin change and after each Datasource assignment.
    ''' </summary>
    Private Sub Default_StyleChanged()
        Utils.PriceAppearance(View)
    End Sub

    ''' <summary>
    ''' Payload of MenuClick; Modify is also raised by the Enter key.
    ''' </summary>
    Public Enum MButton
        Add
        Modify
        Remove
        Refresh
        NewOrder
        Payment
    End Enum

    Public Event MenuClick(ByVal e As MButton)
    Public Event CustomDrawCell(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs)
    Public Event FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs)
    Public Event FocusedColumnChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs)
    Public Event KeyDownView(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
    Public Event DoubleClickView(ByVal sender As Object, ByVal e As EventArgs)
    Public Event DataSourceChanged(ByVal sender As Object, ByVal e As EventArgs)
    Public Event ValidateRow(ByVal sender As Object, e As DevExpress.XtraGrid.Views.Base.ValidateRowEventArgs)
    Public Event CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs)
    Public Event CustomColumnDisplayText(sender As Object, e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs)

    Private Sub View_CustomColumnDisplayText(sender As Object, e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles View.CustomColumnDisplayText
        RaiseEvent CustomColumnDisplayText(sender, e)
    End Sub

    Private Sub View_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles View.CellValueChanged
        RaiseEvent CellValueChanged(sender, e)
    End Sub

    ''' <summary>
    ''' The event is forwarded before HasIsActive is updated, so handlers of DataSourceChanged still
    ''' see the value for the previous data source.
    ''' </summary>
    Private Sub View_DataSourceChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles View.DataSourceChanged

        RaiseEvent DataSourceChanged(sender, e)
        HasIsActive = Not View.Columns("IsActive") Is Nothing
    End Sub

    Private Sub View_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles View.DoubleClick
        RaiseEvent DoubleClickView(sender, e)
    End Sub

    Private Sub View_FocusedColumnChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles View.FocusedColumnChanged
        RaiseEvent FocusedColumnChanged(sender, e)
    End Sub

    Private Sub View_FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles View.FocusedRowChanged
        RaiseEvent FocusedRowChanged(sender, e)
    End Sub

    ''' <summary>
    ''' Built-in keys are handled first, then KeyDownView is raised for every key, including Enter
    ''' and F7 to F9.
    ''' </summary>
    Private Sub View_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles View.KeyDown
        If e.KeyCode = Keys.Enter Then
            RaiseEvent MenuClick(MButton.Modify)
        End If
        If e.KeyCode = Keys.F7 Then
            ConditionsEditor.ShowDialog(Me.View)
        End If
        If e.KeyCode = Keys.F8 Then
            Dim p As New ShowProperties(Me.View)
            ' Shown modeless and owned by the parent form, so it stays above that form without
            ' blocking it.
            p.Show(Me.ParentForm)
        End If
        If e.KeyCode = Keys.F9 Then
            If MessageBox.Show("Layout will be saved.", "", System.Windows.Forms.MessageBoxButtons.YesNo, MessageBoxIcon.Asterisk) = Windows.Forms.DialogResult.Yes Then
                SaveLayout()
            End If
        End If
        RaiseEvent KeyDownView(sender, e)
    End Sub

    Private Sub View_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles View.MouseDown
        ' Control.MousePosition is in screen coordinates, which is what ShowPopup takes.
        If AllowMenu And e.Button = Windows.Forms.MouseButtons.Right Then
            PopupMenu1.ShowPopup(Control.MousePosition)
        End If
    End Sub

    ''' <summary>
    ''' A user format condition on the column takes precedence. The method returns before any
    ''' shading and before the CustomDrawCell event, so subscribers never see those cells.
    ''' </summary>
    Private Sub View_CustomDrawCell(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles View.CustomDrawCell
        For Each s As DevExpress.XtraGrid.StyleFormatCondition In View.FormatConditions
            ' Conditions not bound to a column do not cause the early return.
            If Not s.Column Is Nothing AndAlso s.Column.FieldName = e.Column.FieldName Then
                Exit Sub
            End If
        Next
        ' Inactive rows get disabled skin colors and strikeout in every column, and the price
        ' highlighting below is skipped.
        If HasIsActive AndAlso Not View.GetRowCellValue(e.RowHandle, "IsActive") Then
            e.Appearance.BackColor = SkinColor(DevExpress.Skins.CommonColors.DisabledControl)
            e.Appearance.ForeColor = SkinColor(DevExpress.Skins.CommonColors.DisabledText)
            e.Appearance.FontStyleDelta = System.Drawing.FontStyle.Strikeout
        Else
            ' For example, an active row whose HasChanged is True draws its Sell cell in the
            ' skin's critical color, while its other columns keep their normal color.
            If e.Column.FieldName = "Buy" Or e.Column.FieldName = "Sell" Or _
                e.Column.FieldName = "BuyPrice" Or e.Column.FieldName = "SellPrice" Then
                If Not View.Columns("HasChanged") Is Nothing AndAlso _
                    View.GetRowCellValue(e.RowHandle, "HasChanged") Then
                    e.Appearance.ForeColor = DevExpress.Skins.CommonColors.GetCriticalColor(DevExpress.LookAndFeel.UserLookAndFeel.Default)
                End If
            End If
        End If
        RaiseEvent CustomDrawCell(sender, e)
    End Sub

    Private Sub View_ValidateRow(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.ValidateRowEventArgs) Handles View.ValidateRow
        RaiseEvent ValidateRow(sender, e)
    End Sub

    Private Sub BtnAdd_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BtnAdd.ItemClick
        RaiseEvent MenuClick(MButton.Add)
    End Sub

    Private Sub BtnModify_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BtnModify.ItemClick
        RaiseEvent MenuClick(MButton.Modify)
    End Sub

    Private Sub BtnRemove_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BtnRemove.ItemClick
        ' Without a focused row there is nothing to remove, so neither the prompt nor MenuClick
        ' happens.
        If View.GetFocusedRow() Is Nothing Then
            Exit Sub
        End If
        ' Only a Yes answer lets the Remove click reach the host.
        If MessageBox.Show("Seçmiş Olduğunuz Kayıt İptal Edilecektir. Onaylıyormusunuz ?", "", System.Windows.Forms.MessageBoxButtons.YesNo, MessageBoxIcon.Asterisk) = Windows.Forms.DialogResult.No Then Exit Sub
        RaiseEvent MenuClick(MButton.Remove)
    End Sub

    Private Sub BtnRefresh_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BtnRefresh.ItemClick
        RaiseEvent MenuClick(MButton.Refresh)
    End Sub

    Private Sub BtnNewOrder_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BtnNewOrder.ItemClick
        RaiseEvent MenuClick(MButton.NewOrder)
    End Sub

    Private Sub BtnPayment_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BtnPayment.ItemClick
        RaiseEvent MenuClick(MButton.Payment)
    End Sub

    Private Shared Event RefreshData()

    ''' <summary>
    ''' Shared, so it can serve as the timer callback without an instance, and any caller can
    ''' trigger a refresh of every subscribed grid.
    ''' </summary>
    Public Shared Sub RefreshDatasource()
        RaiseEvent RefreshData()
    End Sub

    ''' <summary>
    ''' Called on the timer thread, it marshals itself to the UI thread with a blocking Invoke. The
    ''' re-entered call then takes the non-Invoke branch and refreshes the view. Any exception is
    ''' discarded, so a failing refresh does not stop the timer.
    ''' </summary>
    Public Sub onRefreshData() Handles Me.RefreshData
        Try
            ' Without a handle, InvokeRequired cannot tell the timer's thread from the UI thread.
            If Not Me.IsHandleCreated Then Exit Sub
            If Not Me.InvokeRequired Then
                View.RefreshData()
            Else
                Me.Invoke(New MethodInvoker(Sub() onRefreshData()))
            End If
        Catch ex As Exception
        End Try
    End Sub


    Public Property AllowMenu As Boolean

    Public Property Datasource As Object
        Get
            Return Grid.DataSource
        End Get
        Set(ByVal value As Object)
            ' Setting the grid source also fires Grid.DataSourceChanged, which runs RestoreLayout.
            Grid.DataSource = value
            Default_StyleChanged()
        End Set
    End Property

    Public Property NullText As String
    ''' <summary>
    ''' Runs when the view has no rows to draw, and paints NullText centered in the empty area. When
    ''' NullText is empty, nothing is drawn.
    ''' </summary>
    Private Sub CustomDrawEmptyForeground(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CustomDrawEventArgs) Handles View.CustomDrawEmptyForeground

        Try
            If Not String.IsNullOrEmpty(NullText) Then
                Using format As New StringFormat()
                    format.Alignment = StringAlignment.Center
                    format.LineAlignment = StringAlignment.Center
                    e.Graphics.DrawString(NullText, e.Appearance.Font, SystemBrushes.ControlDark, New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height), format)
                End Using
            End If
        Catch ex As Exception
        End Try
    End Sub

    Public Property LayoutName As String = ""

    ''' <summary>
    ''' For example, LayoutName "Orders" gives the temp path plus SolroTo\Orders.Xml. When
    ''' LayoutName is empty, the result is Nothing, which disables both saving and restoring.
    ''' </summary>
    Public ReadOnly Property FileName As String
        Get
            If Not String.IsNullOrEmpty(LayoutName) Then
                Return System.IO.Path.GetTempPath & "SolroTo\" & LayoutName & ".Xml"
            Else
                Return Nothing
            End If
        End Get
    End Property

    Public Sub SaveLayout()
        If Not String.IsNullOrEmpty(FileName) Then
            ' The SolroTo folder may not exist yet under the temp path, so it is created before
            ' the view writes the file.
            If Not System.IO.Directory.Exists(System.IO.Path.GetDirectoryName(FileName)) Then
                System.IO.Directory.CreateDirectory(System.IO.Path.GetDirectoryName(FileName))
            End If
            View.SaveLayoutToXml(FileName, DevExpress.Utils.OptionsLayoutBase.FullLayout)
        End If
    End Sub

    ''' <summary>
    ''' Every new grid data source reapplies the saved layout. When no file exists, the current
    ''' layout is left as is.
    ''' </summary>
    Public Sub RestoreLayout() Handles Grid.DataSourceChanged
        If Not String.IsNullOrEmpty(FileName) Then
            If System.IO.File.Exists(FileName) Then
                View.RestoreLayoutFromXml(FileName, DevExpress.Utils.OptionsLayoutBase.FullLayout)
            End If
        End If
    End Sub

End Class
