' Stands in for the DevExpress 14.1 bars, ribbon, popup menus, radial menu, alerts and
' navigation controls (XtraBars). Items are components raising ItemClick with the item; the
' ribbon and status bar show them on a ToolStrip, popup menus on a ContextMenuStrip; the skin gallery
' is a drop-down of skin names that sets UserLookAndFeel.Default.SkinName.
Imports System.ComponentModel
Imports DevExpress.Utils

Namespace DevExpress.XtraBars

    Public Enum BarItemVisibility
        Always
        Never
        OnlyInCustomizing
        OnlyInRuntime
    End Enum

    Public Enum BarItemLinkAlignment
        [Default]
        Left
        Right
    End Enum

    Public Enum BarItemBorderStyle
        [Default]
        None
        Lowered
        Raised
        [Single]
    End Enum

    Public Class ItemClickEventArgs
        Inherits EventArgs
        Public ReadOnly Property Item As BarItem
        Public ReadOnly Property Link As Object
        Public Sub New(ByVal item As BarItem, ByVal link As Object)
            Me.Item = item : Me.Link = link
        End Sub
    End Class

    Public Delegate Sub ItemClickEventHandler(ByVal sender As Object, ByVal e As ItemClickEventArgs)

    Public Class BarItemAppearance
        Public ReadOnly Property Normal As New AppearanceObject
        Public ReadOnly Property Hovered As New AppearanceObject
        Public ReadOnly Property Pressed As New AppearanceObject
        Public ReadOnly Property Disabled As New AppearanceObject
    End Class

    ''' <summary>A bar command. Its shown links (ToolStrip items) follow Caption, Visibility and Enabled.</summary>
    Public Class BarItem
        Inherits Component
        Public Event ItemClick As ItemClickEventHandler
        Friend Event Changed As EventHandler
        Private _caption As String = "", _visibility As BarItemVisibility, _enabled As Boolean = True, _glyph As Image

        Public Sub New()
            AddHandler ItemAppearance.Normal.Changed, Sub() OnChanged()
        End Sub

        Public Property Id As Integer
        Public Property Name As String
        Public Property Tag As Object
        Public Property LargeGlyph As Image
        Public Property LargeWidth As Integer
        Public Property RibbonStyle As Ribbon.RibbonItemStyles
        Public Property Alignment As BarItemLinkAlignment
        Public Property TextAlignment As StringAlignment
        Public Property Hint As String
        Public Property Manager As BarManager
        Public ReadOnly Property ItemAppearance As New BarItemAppearance
        Public Property BorderStyle As BarItemBorderStyle

        Public Property Caption As String
            Get
                Return _caption
            End Get
            Set(value As String)
                _caption = value : OnChanged()
            End Set
        End Property
        Public Property Glyph As Image
            Get
                Return _glyph
            End Get
            Set(value As Image)
                _glyph = value : OnChanged()
            End Set
        End Property
        Public Property Visibility As BarItemVisibility
            Get
                Return _visibility
            End Get
            Set(value As BarItemVisibility)
                _visibility = value : OnChanged()
            End Set
        End Property
        Public Property Enabled As Boolean
            Get
                Return _enabled
            End Get
            Set(value As Boolean)
                _enabled = value : OnChanged()
            End Set
        End Property

        Protected Sub OnChanged()
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        ''' <summary>Raises ItemClick on the item, then on its manager or ribbon.</summary>
        Friend Overridable Sub OnClick(ByVal link As Object)
            Dim e As New ItemClickEventArgs(Me, link)
            RaiseEvent ItemClick(Me, e)
            If Manager IsNot Nothing Then Manager.RaiseItemClick(e)
        End Sub

        ''' <summary>Makes a ToolStrip item showing this bar item and kept in step with it.</summary>
        Friend Overridable Function CreateLink() As ToolStripItem
            Dim t As ToolStripItem = If(TypeOf Me Is BarStaticItem OrElse TypeOf Me Is BarHeaderItem, New ToolStripStatusLabel(), CType(New ToolStripButton(), ToolStripItem))
            Dim sync As EventHandler = Sub()
                                           t.Text = _caption
                                           t.Image = _glyph
                                           t.Visible = _visibility <> BarItemVisibility.Never AndAlso _visibility <> BarItemVisibility.OnlyInCustomizing
                                           t.Enabled = _enabled
                                           If Alignment = BarItemLinkAlignment.Right Then t.Alignment = ToolStripItemAlignment.Right
                                           Dim a = ItemAppearance.Normal
                                           If Not a.ForeColor.IsEmpty Then t.ForeColor = a.ForeColor
                                           If Not a.BackColor.IsEmpty Then t.BackColor = a.BackColor
                                           If a.HasFont Then t.Font = a.Font
                                       End Sub
            sync(Me, EventArgs.Empty)
            AddHandler Changed, sync
            AddHandler t.Click, Sub() OnClick(t)
            Return t
        End Function
    End Class

    Public Class BarButtonItem
        Inherits BarItem
    End Class

    Public Class BarStaticItem
        Inherits BarItem
        Public Property AutoSize As Integer
        Public Property Width As Integer
    End Class

    Public Class BarHeaderItem
        Inherits BarItem
    End Class

    ''' <summary>The skin gallery: a drop-down of the skin names SkinHelper.InitSkinGallery puts in it;
    ''' choosing one sets UserLookAndFeel.Default.SkinName.</summary>
    Public Class RibbonGalleryBarItem
        Inherits BarItem
        Public ReadOnly Property SkinNames As New List(Of String)

        Friend Overrides Function CreateLink() As ToolStripItem
            Dim b As New ToolStripDropDownButton
            Dim sync As EventHandler = Sub()
                                           b.Text = "Skin: " & DevExpress.LookAndFeel.UserLookAndFeel.Default.SkinName
                                           b.Visible = Visibility <> BarItemVisibility.Never
                                       End Sub
            sync(Me, EventArgs.Empty)
            AddHandler Changed, sync
            AddHandler DevExpress.LookAndFeel.UserLookAndFeel.Default.StyleChanged, sync
            AddHandler b.DropDownOpening, Sub()
                                              b.DropDownItems.Clear()
                                              For Each n In SkinNames
                                                  Dim name = n
                                                  Dim m As New ToolStripMenuItem(name) With {.Checked = name = DevExpress.LookAndFeel.UserLookAndFeel.Default.SkinName}
                                                  AddHandler m.Click, Sub() DevExpress.LookAndFeel.UserLookAndFeel.Default.SkinName = name
                                                  b.DropDownItems.Add(m)
                                              Next
                                          End Sub
            b.DropDownItems.Add("")
            Return b
        End Function
    End Class

    Public Class BarToggleSwitchItem
        Inherits BarItem
        Public Event CheckedChanged As ItemClickEventHandler
        Private _checked As Boolean
        Public Property Checked As Boolean
            Get
                Return _checked
            End Get
            Set(value As Boolean)
                If value = _checked Then Exit Property
                _checked = value
                OnChanged()
                RaiseEvent CheckedChanged(Me, New ItemClickEventArgs(Me, Nothing))
            End Set
        End Property
        Friend Overrides Sub OnClick(link As Object)
            Checked = Not Checked
            MyBase.OnClick(link)
        End Sub
        Friend Overrides Function CreateLink() As ToolStripItem
            Dim b As New ToolStripButton With {.CheckOnClick = False}
            Dim sync As EventHandler = Sub()
                                           b.Text = If(Caption = "", If(_checked, "On", "Off"), Caption)
                                           b.Checked = _checked
                                           b.Visible = Visibility <> BarItemVisibility.Never
                                       End Sub
            sync(Me, EventArgs.Empty)
            AddHandler Changed, sync
            AddHandler b.Click, Sub() OnClick(b)
            Return b
        End Function
    End Class

    Public Class BarItemCollection
        Inherits List(Of BarItem)
    End Class

    Public Class LinkPersistInfo
        Public ReadOnly Property Item As BarItem
        Public Property BeginGroup As Boolean
        Public Sub New()
        End Sub
        Public Sub New(ByVal item As BarItem)
            Me.Item = item
        End Sub
        Public Sub New(ByVal item As BarItem, ByVal beginGroup As Boolean)
            Me.Item = item : Me.BeginGroup = beginGroup
        End Sub
    End Class

    Public Class LinksInfo
        Inherits List(Of LinkPersistInfo)
    End Class

    Public Class BarItemLinkCollection
        Inherits List(Of BarItem)
        ''' <summary>
        ''' The beginGroup argument is ignored here, so no group start is recorded. In DevExpress,
        ''' this overload starts a new link group and returns the created BarItemLink rather than
        ''' the item.
        ''' </summary>
        Public Overloads Function Add(ByVal item As BarItem, ByVal beginGroup As Boolean) As BarItem
            MyBase.Add(item)
            Return item
        End Function
    End Class

    Public Class BarDockControl
        Inherits Control
        Public Sub New()
            TabStop = False
        End Sub
    End Class

    Public Class StandaloneBarDockControl
        Inherits Panel
    End Class

    Public Class BarDockControls
        Inherits List(Of Control)
    End Class

    Public Class BarManager
        Inherits Component
        Implements ISupportInitialize
        Public Event ItemClick As ItemClickEventHandler
        Private ReadOnly _items As New BarItemCollection

        Public Sub New()
        End Sub
        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        Public ReadOnly Property DockControls As New BarDockControls
        Public Property Form As Control
        Public Property MaxItemId As Integer
        Public ReadOnly Property Items As BarItemCollection
            Get
                Return _items
            End Get
        End Property

        Friend Sub RaiseItemClick(ByVal e As ItemClickEventArgs)
            RaiseEvent ItemClick(Me, e)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            For Each i In _items
                If i.Manager Is Nothing Then i.Manager = Me
            Next
        End Sub
    End Class

    ''' <summary>A popup menu shown as a ContextMenuStrip built from its links.</summary>
    Public Class PopupMenu
        Inherits Component
        Implements ISupportInitialize
        Public Sub New()
        End Sub
        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub
        Public Property Name As String
        Public Property Manager As BarManager
        Public ReadOnly Property LinksPersistInfo As New LinksInfo
        Public ReadOnly Property ItemLinks As New BarItemLinkCollection

        Private _shown As ContextMenuStrip

        Public Sub ShowPopup(ByVal p As Point)
            Dim menu As New ContextMenuStrip
            _shown = menu
            For Each l In LinksPersistInfo
                If l.Item Is Nothing Then Continue For
                If l.BeginGroup AndAlso menu.Items.Count > 0 Then menu.Items.Add(New ToolStripSeparator)
                menu.Items.Add(MenuItemFor(l.Item))
            Next
            For Each i In ItemLinks
                menu.Items.Add(MenuItemFor(i))
            Next
            AddHandler menu.Closed, Sub() menu.BeginInvoke(New MethodInvoker(AddressOf menu.Dispose))
            menu.Show(p)
        End Sub

        Private Function MenuItemFor(ByVal item As BarItem) As ToolStripItem
            Dim m As New ToolStripMenuItem(item.Caption, item.Glyph)
            ' Only Never hides an item in this stub's menu, so OnlyInCustomizing items still
            ' appear. In DevExpress, such items show only while the bars are being customized.
            m.Visible = item.Visibility <> BarItemVisibility.Never
            m.Enabled = item.Enabled
            If TypeOf item Is BarHeaderItem Then m.Enabled = False
            AddHandler m.Click, Sub() item.OnClick(m)
            Return m
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraBars.Helpers
    Public Class SkinHelper
        Public Shared ReadOnly SkinNames As String() = {"DevExpress Style", "DevExpress Dark Style", "Office 2013", "Office 2010 Blue", "Office 2010 Black", "Black", "Blue", "Caramel", "Lilian", "Money Twins", "Seven Classic", "Metropolis", "VS2010"}

        Public Shared Sub InitSkinGallery(ByVal item As Object, Optional ByVal useDefaultCustomization As Boolean = False)
            InitSkinGallery(item, useDefaultCustomization, True)
        End Sub
        ''' <summary>
        ''' This stub ignores both flags and fills the gallery from the fixed SkinNames list. It
        ''' does nothing for any item that is not a RibbonGalleryBarItem. DevExpress fills the
        ''' gallery from the registered skins and applies both flags.
        ''' </summary>
        Public Shared Sub InitSkinGallery(ByVal item As Object, ByVal useDefaultCustomization As Boolean, ByVal useSkinCaptions As Boolean)
            Dim g = TryCast(item, RibbonGalleryBarItem)
            If g Is Nothing Then Exit Sub
            g.SkinNames.Clear()
            g.SkinNames.AddRange(SkinNames)
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraBars.Ribbon

    <Flags>
    Public Enum RibbonItemStyles
        [Default] = 0
        Large = 1
        SmallWithText = 2
        SmallWithoutText = 4
        All = 7
    End Enum

    Public Enum ShowPageHeadersMode
        [Default]
        Show
        ShowOnMultiplePages
        Hide
    End Enum

    Public Enum RadialMenuItemAutoSize
        None
        Spring
    End Enum

    Public Class RibbonPageGroup
        Inherits Component
        Public Property Name As String
        Public Property Text As String
        Public Property ShowCaptionButton As Boolean
        Public ReadOnly Property ItemLinks As New BarItemLinkCollection
    End Class

    Public Class RibbonPageGroupCollection
        Inherits List(Of RibbonPageGroup)
    End Class

    Public Class RibbonPage
        Inherits Component
        Public Property Name As String
        Public Property Text As String
        Public ReadOnly Property Groups As New RibbonPageGroupCollection
    End Class

    Public Class RibbonPageCollection
        Inherits List(Of RibbonPage)
    End Class

    Public Class RibbonQuickAccessToolbar
        Public Property ShowCustomizeItem As Boolean = True
        Public ReadOnly Property ItemLinks As New BarItemLinkCollection
    End Class

    ''' <summary>The ribbon as a ToolStrip docked at the top: one button per item link of every page group.</summary>
    Public Class RibbonControl
        Inherits Panel
        Implements ISupportInitialize
        Public Event ItemClick As ItemClickEventHandler
        Private ReadOnly _strip As New ToolStrip With {.Dock = DockStyle.Top, .GripStyle = ToolStripGripStyle.Hidden, .ImageScalingSize = New Size(32, 32), .LayoutStyle = ToolStripLayoutStyle.Flow}
        Private ReadOnly _manager As New BarManager

        Public Sub New()
            Dock = DockStyle.Top
            ' Every item stays on show: the strip wraps its items and the ribbon takes the strip's height.
            AutoSize = True
            AutoSizeMode = AutoSizeMode.GrowAndShrink
            Controls.Add(_strip)
            AddHandler _manager.ItemClick, Sub(s, e) RaiseEvent ItemClick(Me, e)
            ExpandCollapseItem = New BarButtonItem With {.Visibility = BarItemVisibility.Never}
        End Sub

        Public ReadOnly Property ExpandCollapseItem As BarButtonItem
        Public ReadOnly Property Items As BarItemCollection
            Get
                Return _manager.Items
            End Get
        End Property
        Public ReadOnly Property Manager As BarManager
            Get
                Return _manager
            End Get
        End Property
        Public ReadOnly Property Pages As New RibbonPageCollection
        Public ReadOnly Property RepositoryItems As New DevExpress.XtraEditors.Repository.RepositoryItemCollection
        Public ReadOnly Property Toolbar As New RibbonQuickAccessToolbar
        Public Property StatusBar As RibbonStatusBar
        Public Property AllowCustomization As Boolean
        Public Property MaxItemId As Integer
        Public Property ShowApplicationButton As DefaultBoolean
        Public Property ShowCategoryInCaption As Boolean
        Public Property ShowExpandCollapseButton As DefaultBoolean
        Public Property ShowFullScreenButton As DefaultBoolean
        Public Property ShowPageHeadersMode As ShowPageHeadersMode
        Public Property ShowQatLocationSelector As Boolean
        Public Property ShowToolbarCustomizeItem As Boolean

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        ''' <summary>
        ''' This stub builds the strip only here. Items, pages or groups added after EndInit stay
        ''' hidden until EndInit runs again. It also puts the groups of every page side by side on
        ''' one strip, where the DevExpress ribbon shows one page at a time under page tabs and
        ''' updates as links change.
        ''' </summary>
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            For Each i In Items
                i.Manager = _manager
            Next
            _strip.Items.Clear()
            For Each p In Pages
                For Each g In p.Groups
                    If _strip.Items.Count > 0 Then _strip.Items.Add(New ToolStripSeparator)
                    For Each i In g.ItemLinks
                        If i.Manager Is Nothing Then i.Manager = _manager
                        Dim t = i.CreateLink()
                        If TypeOf t Is ToolStripButton AndAlso (i.RibbonStyle And RibbonItemStyles.Large) <> 0 Then
                            t.TextImageRelation = TextImageRelation.ImageAboveText
                            If i.LargeGlyph IsNot Nothing Then t.Image = i.LargeGlyph
                        End If
                        _strip.Items.Add(t)
                    Next
                Next
            Next
        End Sub
    End Class

    Public Class RibbonStatusBar
        Inherits StatusStrip
        Private _ribbon As RibbonControl

        Public Sub New()
            ' The labels wrap onto a second line rather than dropping off the right end.
            LayoutStyle = ToolStripLayoutStyle.Flow
        End Sub
        Public Shadows ReadOnly Property ItemLinks As New StatusLinks(Me)
        Public Property Ribbon As RibbonControl
            Get
                Return _ribbon
            End Get
            Set(value As RibbonControl)
                _ribbon = value
                If value IsNot Nothing Then
                    For Each i In ItemLinks
                        i.Manager = value.Manager
                    Next
                End If
            End Set
        End Property

        Public Class StatusLinks
            Inherits List(Of BarItem)
            Private ReadOnly _owner As RibbonStatusBar
            Friend Sub New(ByVal owner As RibbonStatusBar)
                _owner = owner
            End Sub
            Public Overloads Function Add(ByVal item As BarItem) As BarItem
                Return Add(item, False)
            End Function
            Public Overloads Function Add(ByVal item As BarItem, ByVal beginGroup As Boolean) As BarItem
                MyBase.Add(item)
                If _owner._ribbon IsNot Nothing AndAlso item.Manager Is Nothing Then item.Manager = _owner._ribbon.Manager
                If beginGroup AndAlso _owner.Items.Count > 0 Then _owner.Items.Add(New ToolStripSeparator)
                _owner.Items.Add(item.CreateLink())
                Return item
            End Function
        End Class
    End Class

    Public Class RibbonForm
        Inherits DevExpress.XtraEditors.XtraForm
        Public Property Ribbon As RibbonControl
        Public Property StatusBar As RibbonStatusBar
    End Class

    Public Class RadialMenu
        Inherits Component
        Implements ISupportInitialize
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
        Public Sub New()
        End Sub
        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub
        Public Property Name As String
        Public Property Glyph As Image
        Public Property InnerRadius As Integer
        Public Property ItemAutoSize As RadialMenuItemAutoSize
        Public Property Manager As BarManager
        Public ReadOnly Property ItemLinks As New BarItemLinkCollection
        Public Sub AddItems(ByVal ParamArray items As BarItem())
            ItemLinks.AddRange(items)
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraBars.Navigation
    Public Class TileNavPane
        Inherits Panel
    End Class
    Public Class OfficeNavigationBar
        Inherits Panel
    End Class
End Namespace

Namespace DevExpress.XtraBars.Alerter

    Public Class AlertInfo
        Public Property Caption As String
        Public Property Text As String
        Public Property HotTrackedText As String
        Public Property Image As Image
        Public Property Tag As Object
        Public Sub New(ByVal caption As String, ByVal text As String)
            Me.Caption = caption : Me.Text = text
        End Sub
        Public Sub New(ByVal caption As String, ByVal text As String, ByVal hotTrackedText As String, ByVal image As Image, ByVal tag As Object)
            Me.Caption = caption : Me.Text = text : Me.HotTrackedText = hotTrackedText : Me.Image = image : Me.Tag = tag
        End Sub
    End Class

    ''' <summary>A small window near the screen's bottom right that closes itself after a delay.</summary>
    Public Class AlertForm
        Inherits Form
        Public ReadOnly Property Info As AlertInfo
        Private ReadOnly _timer As New Timer

        Friend Sub New(ByVal info As AlertInfo, ByVal delay As Integer, ByVal onClick As Action(Of AlertForm))
            Me.Info = info
            FormBorderStyle = FormBorderStyle.FixedToolWindow
            ShowInTaskbar = False
            TopMost = True
            StartPosition = FormStartPosition.Manual
            Size = New Size(260, 100)
            Text = info.Caption
            Dim wa = Screen.PrimaryScreen.WorkingArea
            Location = New Point(wa.Right - Width - 8, wa.Bottom - Height - 8)
            Dim pic As New PictureBox With {.Image = info.Image, .Dock = DockStyle.Left, .Width = 40, .SizeMode = PictureBoxSizeMode.Zoom}
            Dim lbl As New Label With {.Text = info.Text, .Dock = DockStyle.Fill, .Cursor = Cursors.Hand}
            Controls.Add(lbl)
            Controls.Add(pic)
            AddHandler lbl.Click, Sub() onClick(Me)
            AddHandler pic.Click, Sub() onClick(Me)
            _timer.Interval = Math.Max(1, delay)
            AddHandler _timer.Tick, Sub() Close()
            _timer.Start()
        End Sub

        Protected Overrides Sub OnFormClosed(e As FormClosedEventArgs)
            _timer.Stop()
            MyBase.OnFormClosed(e)
        End Sub
    End Class

    Public Class AlertClickEventArgs
        Inherits EventArgs
        Public ReadOnly Property AlertForm As AlertForm
        Public ReadOnly Property Info As AlertInfo
        Public Sub New(ByVal form As AlertForm, ByVal info As AlertInfo)
            AlertForm = form : Me.Info = info
        End Sub
    End Class

    Public Delegate Sub AlertClickEventHandler(ByVal sender As Object, ByVal e As AlertClickEventArgs)

    Public Class AlertControl
        Inherits Component
        Public Event AlertClick As AlertClickEventHandler
        Public Property AutoFormDelay As Integer = 7000
        Public ReadOnly Property AlertFormList As New List(Of AlertForm)

        Public Sub Show(ByVal owner As Form, ByVal info As AlertInfo)
            Dim f As New AlertForm(info, AutoFormDelay, Sub(a) RaiseEvent AlertClick(Me, New AlertClickEventArgs(a, a.Info)))
            AlertFormList.Add(f)
            AddHandler f.FormClosed, Sub() AlertFormList.Remove(f)
            f.Show()
        End Sub

        Public Sub Show(ByVal owner As Form, ByVal caption As String, ByVal text As String)
            Show(owner, New AlertInfo(caption, text))
        End Sub

        Public Sub Show(ByVal owner As Form, ByVal caption As String, ByVal text As String, ByVal image As Image)
            Show(owner, New AlertInfo(caption, text, "", image, Nothing))
        End Sub
    End Class
End Namespace
