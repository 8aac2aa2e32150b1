' Stands in for the DevExpress 14.1 docking library (XtraBars.Docking): a dock manager whose
' panels are floating forms, with a layout file keeping each panel's Text, ImageIndex and bounds.
' Also the tab control (XtraTab, on TabControl) and the wizard (XtraWizard: pages and buttons).
Imports System.ComponentModel
Imports System.Xml.Linq

Namespace DevExpress.XtraBars.Docking

    Public Enum DockingStyle
        Float
        Top
        Bottom
        Left
        Right
        Fill
    End Enum

    Public Class DockPanelEventArgs
        Inherits EventArgs
        Public ReadOnly Property Panel As DockPanel
        Public Sub New(ByVal panel As DockPanel)
            Me.Panel = panel
        End Sub
    End Class

    Public Delegate Sub DockPanelEventHandler(ByVal sender As Object, ByVal e As DockPanelEventArgs)

    ''' <summary>A floating panel: a tool window owned by the manager's form.</summary>
    Public Class DockPanel
        Inherits Form
        Public Event ClosedPanel As DockPanelEventHandler
        Public Property ImageIndex As Integer = -1
        Public Property ID As Guid = Guid.NewGuid()
        Friend Manager As DockManager

        Public Sub New()
            FormBorderStyle = FormBorderStyle.SizableToolWindow
            ShowInTaskbar = False
            StartPosition = FormStartPosition.Manual
            Size = New Size(500, 350)
        End Sub

        Public Shadows Sub Show()
            If Manager IsNot Nothing AndAlso Owner Is Nothing Then
                Dim f = Manager.OwnerForm
                If f IsNot Nothing AndAlso f IsNot Me Then Owner = f
            End If
            MyBase.Show()
            Activate()
        End Sub

        Public Property FloatLocation As Point
            Get
                Return Location
            End Get
            Set(value As Point)
                Location = value
            End Set
        End Property

        Public Property FloatSize As Size
            Get
                Return Size
            End Get
            Set(value As Size)
                Size = value
            End Set
        End Property

        ''' <summary>Set when the panel closes because its owner form closes: it then stays in the
        ''' manager's list so the owner's closing code can still save it in the layout.</summary>
        Friend OwnerClosing As Boolean
        Friend SavedBounds As Rectangle

        Protected Overrides Sub OnFormClosing(e As FormClosingEventArgs)
            MyBase.OnFormClosing(e)
            If e.Cancel Then Exit Sub
            OwnerClosing = e.CloseReason = CloseReason.FormOwnerClosing
            SavedBounds = If(WindowState = FormWindowState.Normal, Bounds, RestoreBounds)
        End Sub

        Protected Overrides Sub OnFormClosed(e As FormClosedEventArgs)
            MyBase.OnFormClosed(e)
            RaiseEvent ClosedPanel(Me, New DockPanelEventArgs(Me))
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing AndAlso Manager IsNot Nothing AndAlso Not OwnerClosing Then
                Manager.Panels.Remove(Me)
                Manager = Nothing
            End If
            MyBase.Dispose(disposing)
        End Sub
    End Class

    Public Class DockPanelCollection
        Inherits List(Of DockPanel)
    End Class

    Public Class DockManager
        Inherits Component
        Implements ISupportInitialize

        Public Sub New()
        End Sub
        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        Public Property Form As Control
        Public ReadOnly Property TopZIndexControls As New List(Of String)
        Public ReadOnly Property Panels As New DockPanelCollection

        Friend ReadOnly Property OwnerForm As Form
            Get
                If Form Is Nothing Then Return Nothing
                Return If(TryCast(Form, Form), Form.FindForm())
            End Get
        End Property

        ''' <summary>
        ''' The style argument is ignored here, so every panel opens as a floating tool window
        ''' beside the owner form. DevExpress instead docks a panel added with Top, Bottom, Left,
        ''' Right or Fill to that side of the form.
        ''' </summary>
        Public Function AddPanel(ByVal style As DockingStyle) As DockPanel
            Dim p As New DockPanel With {.Manager = Me}
            Dim f = OwnerForm
            If f IsNot Nothing Then p.Location = New Point(f.Left + 40 + 20 * (Panels.Count Mod 10), f.Top + 120 + 20 * (Panels.Count Mod 10))
            Panels.Add(p)
            p.Show()
            Return p
        End Function

        ''' <summary>Writes each panel's Text, ImageIndex and bounds.</summary>
        Public Sub SaveLayoutToXml(ByVal fileName As String)
            ' Only Text, ImageIndex and bounds are written. Dock state and panel ID are not kept,
            ' whereas a DevExpress layout file also records the docking structure and the ID of
            ' each panel.
            Dim dir = IO.Path.GetDirectoryName(fileName)
            If dir <> "" AndAlso Not IO.Directory.Exists(dir) Then IO.Directory.CreateDirectory(dir)
            Dim root As New XElement("DockLayout")
            For Each p In Panels
                Dim b = If(p.IsDisposed OrElse Not p.Visible, p.SavedBounds, If(p.WindowState = FormWindowState.Normal, p.Bounds, p.RestoreBounds))
                root.Add(New XElement("Panel", New XAttribute("Text", p.Text), New XAttribute("ImageIndex", p.ImageIndex),
                                      New XAttribute("X", b.X), New XAttribute("Y", b.Y), New XAttribute("Width", b.Width), New XAttribute("Height", b.Height)))
            Next
            root.Save(fileName)
        End Sub

        ''' <summary>Closes the current panels and makes one floating panel per saved entry.</summary>
        Public Sub RestoreLayoutFromXml(ByVal fileName As String)
            ' DevExpress applies a saved layout to the existing panels, matching them by ID. This
            ' stub instead closes and disposes every current panel and creates new empty ones.
            ' Controls placed in the old panels, and any references held to those panels, end up
            ' disposed.
            If Not IO.File.Exists(fileName) Then Exit Sub
            Dim root = XElement.Load(fileName)
            For Each p In Panels.ToList()
                p.Close()
                p.Dispose()
            Next
            Panels.Clear()
            For Each x In root.Elements("Panel")
                Dim p As New DockPanel With {.Manager = Me}
                p.Text = CStr(x.@Text)
                p.ImageIndex = CInt(x.@ImageIndex)
                p.Bounds = New Rectangle(CInt(x.@X), CInt(x.@Y), CInt(x.@Width), CInt(x.@Height))
                Panels.Add(p)
                p.Show()
            Next
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraTab
    Public Enum ClosePageButtonShowMode
        [Default]
        InActiveTabPageHeader
        InAllTabPageHeaders
        InTabControlHeader
        InAllTabPagesAndTabControlHeader
        InActiveTabPageAndTabControlHeader
        InActiveTabPageHeaderAndOnMouseHover
    End Enum

    Public Class XtraTabPage
        Inherits TabPage
        Public Property ShowCloseButton As DevExpress.Utils.DefaultBoolean = DevExpress.Utils.DefaultBoolean.Default
        ''' <summary>
        ''' PageVisible has no effect here, so the tab stays shown. In DevExpress, setting it to
        ''' False hides the page's tab.
        ''' </summary>
        Public Property PageVisible As Boolean = True
    End Class

    ''' <summary>Tabs on a TabControl; a middle click or double click on a tab raises CloseButtonClick.</summary>
    Public Class XtraTabControl
        Inherits TabControl
        Implements System.ComponentModel.ISupportInitialize
        Public Event CloseButtonClick As EventHandler
        ''' <summary>
        ''' No close button is drawn on any tab in any mode. The mode only decides whether a middle
        ''' click or double click raises CloseButtonClick, and Default never raises it. DevExpress
        ''' draws real close buttons in the tab headers for the non-default modes.
        ''' </summary>
        Public Property ClosePageButtonShowMode As ClosePageButtonShowMode
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel

        Public Property SelectedTabPage As XtraTabPage
            Get
                Return TryCast(SelectedTab, XtraTabPage)
            End Get
            Set(value As XtraTabPage)
                SelectedTab = value
            End Set
        End Property

        Private Function PageAt(ByVal p As Point) As TabPage
            For i = 0 To TabCount - 1
                If GetTabRect(i).Contains(p) Then Return TabPages(i)
            Next
            Return Nothing
        End Function

        Private Sub TryClose(ByVal p As Point)
            If ClosePageButtonShowMode = ClosePageButtonShowMode.Default Then Exit Sub
            Dim page = TryCast(PageAt(p), XtraTabPage)
            If page Is Nothing OrElse page.ShowCloseButton = DevExpress.Utils.DefaultBoolean.False Then Exit Sub
            RaiseEvent CloseButtonClick(Me, New ViewInfo.ClosePageButtonEventArgs(page, page))
        End Sub

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            If e.Button = MouseButtons.Middle Then TryClose(e.Location)
        End Sub

        Protected Overrides Sub OnMouseDoubleClick(e As MouseEventArgs)
            MyBase.OnMouseDoubleClick(e)
            TryClose(e.Location)
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraTab.ViewInfo
    Public Class ClosePageButtonEventArgs
        Inherits EventArgs
        Public ReadOnly Property Page As Object
        Public ReadOnly Property PrevPage As Object
        Public Sub New(ByVal prevPage As Object, ByVal page As Object)
            Me.PrevPage = prevPage : Me.Page = page
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraWizard

    Public Class BaseWizardPage
        Inherits Panel
        Private _allowNext As Boolean = True
        Friend Event AllowChanged As EventHandler
        Public Property AllowBack As Boolean = True
        Public Property AllowCancel As Boolean = True
        Public Property AllowFinish As Boolean = True
        Public Property AllowNext As Boolean
            Get
                Return _allowNext
            End Get
            Set(value As Boolean)
                _allowNext = value
                RaiseEvent AllowChanged(Me, EventArgs.Empty)
            End Set
        End Property
        Public Shadows Property Text As String
    End Class

    Public Class WizardPage
        Inherits BaseWizardPage
        Public Property DescriptionText As String
    End Class

    Public Class WelcomeWizardPage
        Inherits BaseWizardPage
        Public Property IntroductionText As String
        Public Property ProceedText As String
    End Class

    Public Class CompletionWizardPage
        Inherits BaseWizardPage
        Public Property FinishText As String
        Public Property ProceedText As String
    End Class

    Public Class WizardCommandButtonClickEventArgs
        Inherits EventArgs
        Public ReadOnly Property Page As BaseWizardPage
        Public Property Handled As Boolean
        Public Sub New(ByVal page As BaseWizardPage)
            Me.Page = page
        End Sub
    End Class

    Public Delegate Sub WizardCommandButtonClickEventHandler(ByVal sender As Object, ByVal e As WizardCommandButtonClickEventArgs)

    Public Class WizardPageCollection
        Inherits List(Of BaseWizardPage)
    End Class

    ''' <summary>Shows one page at a time, a header with its texts and Back/Next/Cancel/Finish buttons.</summary>
    Public Class WizardControl
        Inherits Control
        Implements ISupportInitialize
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
        Public Event NextClick As WizardCommandButtonClickEventHandler
        Public Event PrevClick As WizardCommandButtonClickEventHandler
        Public Event CancelClick As CancelEventHandler
        Public Event FinishClick As CancelEventHandler
        Public Event SelectedPageChanged As EventHandler

        Private ReadOnly _header As New Label With {.Dock = DockStyle.Top, .Height = 48, .BackColor = SystemColors.Window}
        Private ReadOnly _bar As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 36, .FlowDirection = FlowDirection.RightToLeft}
        Private ReadOnly _back As New Button With {.Text = "< Back"}, _next As New Button With {.Text = "Next >"}, _cancel As New Button With {.Text = "Cancel"}
        Private _selected As BaseWizardPage

        Public ReadOnly Property Pages As New WizardPageCollection

        Public Sub New()
            Controls.Add(_header)
            Controls.Add(_bar)
            ' There is no separate Finish button. On the last page the Next button is relabelled
            ' Finish and raises FinishClick, whereas DevExpress shows its own Finish button next
            ' to Next.
            _bar.Controls.AddRange(New Control() {_cancel, _next, _back})
            AddHandler _next.Click, Sub() GoNext()
            AddHandler _back.Click, Sub() GoBack()
            AddHandler _cancel.Click, Sub()
                                          Dim e As New CancelEventArgs
                                          RaiseEvent CancelClick(Me, e)
                                          If Not e.Cancel AndAlso FindForm() IsNot Nothing Then FindForm().Close()
                                      End Sub
        End Sub

        Public Property SelectedPage As BaseWizardPage
            Get
                Return _selected
            End Get
            Set(value As BaseWizardPage)
                If _selected IsNot Nothing Then RemoveHandler _selected.AllowChanged, AddressOf UpdateButtons
                _selected = value
                For Each p In Pages
                    p.Visible = p Is value
                Next
                If value IsNot Nothing Then
                    AddHandler value.AllowChanged, AddressOf UpdateButtons
                    value.Dock = DockStyle.Fill
                    value.BringToFront()
                    Dim desc As String = ""
                    If TypeOf value Is WizardPage Then desc = DirectCast(value, WizardPage).DescriptionText
                    If TypeOf value Is WelcomeWizardPage Then desc = DirectCast(value, WelcomeWizardPage).IntroductionText
                    If TypeOf value Is CompletionWizardPage Then desc = DirectCast(value, CompletionWizardPage).FinishText
                    _header.Text = value.Text & vbNewLine & desc
                End If
                UpdateButtons(Me, EventArgs.Empty)
                RaiseEvent SelectedPageChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Private Sub UpdateButtons(sender As Object, e As EventArgs)
            If _selected Is Nothing Then Exit Sub
            Dim last = Pages.IndexOf(_selected) = Pages.Count - 1
            _back.Enabled = _selected.AllowBack AndAlso Pages.IndexOf(_selected) > 0
            _next.Enabled = If(last, _selected.AllowFinish, _selected.AllowNext)
            _next.Text = If(last, "Finish", "Next >")
            _cancel.Enabled = _selected.AllowCancel
        End Sub

        Private Sub GoNext()
            Dim i = Pages.IndexOf(_selected)
            If i = Pages.Count - 1 Then
                Dim c As New CancelEventArgs
                RaiseEvent FinishClick(Me, c)
                If Not c.Cancel AndAlso FindForm() IsNot Nothing Then FindForm().Close()
                Exit Sub
            End If
            Dim e As New WizardCommandButtonClickEventArgs(_selected)
            RaiseEvent NextClick(Me, e)
            If Not e.Handled AndAlso i + 1 < Pages.Count Then SelectedPage = Pages(i + 1)
        End Sub

        Private Sub GoBack()
            Dim i = Pages.IndexOf(_selected)
            Dim e As New WizardCommandButtonClickEventArgs(_selected)
            RaiseEvent PrevClick(Me, e)
            If Not e.Handled AndAlso i > 0 Then SelectedPage = Pages(i - 1)
        End Sub

        Protected Overrides Sub OnCreateControl()
            MyBase.OnCreateControl()
            If _selected Is Nothing AndAlso Pages.Count > 0 Then SelectedPage = Pages(0)
        End Sub
    End Class
End Namespace
