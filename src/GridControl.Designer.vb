<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GridControl
    Inherits System.Windows.Forms.UserControl

    'UserControl, bileşenlerin temizlenmesini veren geçersiz kılma metodunu bırakır.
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

    'Windows Form Tasarımcısı tarafından gerekli
    Private components As System.ComponentModel.IContainer

    'NOT: Aşağıdaki yordam Windows Form Tasarımcısı için gereklidir
    'Windows Form Tasarımcısı kullanılarak değiştirilebilir.  
    'Kodlama düzenleyicisini kullanarak değiştirmeyin.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(GridControl))
        Me.Grid = New DevExpress.XtraGrid.GridControl()
        Me.View = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.PopupMenu1 = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.TrHeader = New DevExpress.XtraBars.BarHeaderItem()
        Me.BtnNewOrder = New DevExpress.XtraBars.BarButtonItem()
        Me.BtnPayment = New DevExpress.XtraBars.BarButtonItem()
        Me.BarHeaderItem2 = New DevExpress.XtraBars.BarHeaderItem()
        Me.BtnAdd = New DevExpress.XtraBars.BarButtonItem()
        Me.BtnModify = New DevExpress.XtraBars.BarButtonItem()
        Me.BtnRemove = New DevExpress.XtraBars.BarButtonItem()
        Me.BtnRefresh = New DevExpress.XtraBars.BarButtonItem()
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.BarStaticItem1 = New DevExpress.XtraBars.BarStaticItem()
        Me.RadialMenu1 = New DevExpress.XtraBars.Ribbon.RadialMenu(Me.components)
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.View, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PopupMenu1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadialMenu1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Grid
        '
        Me.Grid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Grid.Location = New System.Drawing.Point(0, 0)
        Me.Grid.MainView = Me.View
        Me.Grid.Name = "Grid"
        Me.Grid.Size = New System.Drawing.Size(523, 301)
        Me.Grid.TabIndex = 0
        Me.Grid.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.View})
        '
        'View
        '
        Me.View.GridControl = Me.Grid
        Me.View.GroupFormat = "{1}"
        Me.View.Name = "View"
        Me.View.OptionsBehavior.Editable = False
        Me.View.OptionsView.ColumnAutoWidth = False
        Me.View.OptionsView.ShowGroupPanel = False
        Me.View.OptionsView.ShowIndicator = False
        '
        'PopupMenu1
        '
        Me.PopupMenu1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.TrHeader), New DevExpress.XtraBars.LinkPersistInfo(Me.BtnNewOrder), New DevExpress.XtraBars.LinkPersistInfo(Me.BtnPayment), New DevExpress.XtraBars.LinkPersistInfo(Me.BarHeaderItem2), New DevExpress.XtraBars.LinkPersistInfo(Me.BtnAdd), New DevExpress.XtraBars.LinkPersistInfo(Me.BtnModify), New DevExpress.XtraBars.LinkPersistInfo(Me.BtnRemove), New DevExpress.XtraBars.LinkPersistInfo(Me.BtnRefresh)})
        Me.PopupMenu1.Manager = Me.BarManager1
        Me.PopupMenu1.Name = "PopupMenu1"
        '
        'TrHeader
        '
        Me.TrHeader.Caption = "Transaction"
        Me.TrHeader.Id = 6
        Me.TrHeader.Name = "TrHeader"
        Me.TrHeader.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'BtnNewOrder
        '
        Me.BtnNewOrder.Caption = "New Order"
        Me.BtnNewOrder.Glyph = CType(resources.GetObject("BtnNewOrder.Glyph"), System.Drawing.Image)
        Me.BtnNewOrder.Id = 4
        Me.BtnNewOrder.LargeGlyph = CType(resources.GetObject("BtnNewOrder.LargeGlyph"), System.Drawing.Image)
        Me.BtnNewOrder.Name = "BtnNewOrder"
        Me.BtnNewOrder.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'BtnPayment
        '
        Me.BtnPayment.Caption = "Payment"
        Me.BtnPayment.Glyph = CType(resources.GetObject("BtnPayment.Glyph"), System.Drawing.Image)
        Me.BtnPayment.Id = 5
        Me.BtnPayment.Name = "BtnPayment"
        Me.BtnPayment.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'BarHeaderItem2
        '
        Me.BarHeaderItem2.Caption = "Menu"
        Me.BarHeaderItem2.Id = 8
        Me.BarHeaderItem2.Name = "BarHeaderItem2"
        '
        'BtnAdd
        '
        Me.BtnAdd.Caption = "Add Item"
        Me.BtnAdd.Glyph = CType(resources.GetObject("BtnAdd.Glyph"), System.Drawing.Image)
        Me.BtnAdd.Id = 0
        Me.BtnAdd.LargeGlyph = CType(resources.GetObject("BtnAdd.LargeGlyph"), System.Drawing.Image)
        Me.BtnAdd.Name = "BtnAdd"
        '
        'BtnModify
        '
        Me.BtnModify.Caption = "Modify Item"
        Me.BtnModify.Glyph = CType(resources.GetObject("BtnModify.Glyph"), System.Drawing.Image)
        Me.BtnModify.Id = 1
        Me.BtnModify.LargeGlyph = CType(resources.GetObject("BtnModify.LargeGlyph"), System.Drawing.Image)
        Me.BtnModify.Name = "BtnModify"
        '
        'BtnRemove
        '
        Me.BtnRemove.Caption = "Remove Item"
        Me.BtnRemove.Glyph = CType(resources.GetObject("BtnRemove.Glyph"), System.Drawing.Image)
        Me.BtnRemove.Id = 2
        Me.BtnRemove.LargeGlyph = CType(resources.GetObject("BtnRemove.LargeGlyph"), System.Drawing.Image)
        Me.BtnRemove.Name = "BtnRemove"
        '
        'BtnRefresh
        '
        Me.BtnRefresh.Caption = "Refresh"
        Me.BtnRefresh.Glyph = CType(resources.GetObject("BtnRefresh.Glyph"), System.Drawing.Image)
        Me.BtnRefresh.Id = 3
        Me.BtnRefresh.LargeGlyph = CType(resources.GetObject("BtnRefresh.LargeGlyph"), System.Drawing.Image)
        Me.BtnRefresh.Name = "BtnRefresh"
        '
        'BarManager1
        '
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight)
        Me.BarManager1.Form = Me
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.BtnAdd, Me.BtnModify, Me.BtnRemove, Me.BtnRefresh, Me.BtnNewOrder, Me.BtnPayment, Me.TrHeader, Me.BarStaticItem1, Me.BarHeaderItem2})
        Me.BarManager1.MaxItemId = 15
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Size = New System.Drawing.Size(523, 0)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 301)
        Me.barDockControlBottom.Size = New System.Drawing.Size(523, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 301)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(523, 0)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 301)
        '
        'BarStaticItem1
        '
        Me.BarStaticItem1.Caption = "Menu"
        Me.BarStaticItem1.Id = 7
        Me.BarStaticItem1.Name = "BarStaticItem1"
        Me.BarStaticItem1.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'RadialMenu1
        '
        Me.RadialMenu1.Glyph = CType(resources.GetObject("RadialMenu1.Glyph"), System.Drawing.Image)
        Me.RadialMenu1.InnerRadius = 30
        Me.RadialMenu1.ItemAutoSize = DevExpress.XtraBars.Ribbon.RadialMenuItemAutoSize.Spring
        Me.RadialMenu1.Manager = Me.BarManager1
        Me.RadialMenu1.Name = "RadialMenu1"
        '
        'GridControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Grid)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Name = "GridControl"
        Me.Size = New System.Drawing.Size(523, 301)
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.View, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PopupMenu1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadialMenu1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Grid As DevExpress.XtraGrid.GridControl
    Friend WithEvents View As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents PopupMenu1 As DevExpress.XtraBars.PopupMenu
    Friend WithEvents BtnAdd As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BtnModify As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BtnRemove As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BtnRefresh As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BtnNewOrder As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BtnPayment As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents TrHeader As DevExpress.XtraBars.BarHeaderItem
    Friend WithEvents BarHeaderItem2 As DevExpress.XtraBars.BarHeaderItem
    Friend WithEvents BarStaticItem1 As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents RadialMenu1 As DevExpress.XtraBars.Ribbon.RadialMenu
End Class
