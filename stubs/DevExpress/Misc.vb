' Stands in for the DevExpress 14.1 utility, look-and-feel, skin, layout, chart,
' scheduler and vertical-grid types that the program uses. Skins, look and feel, charts and
' layout controls draw nothing of their own.
Imports System.ComponentModel

Namespace DevExpress.Utils

    Public Enum DefaultBoolean
        [True] = 0
        [False] = 1
        [Default] = 2
    End Enum

    Public Enum HorzAlignment
        [Default]
        Near
        Center
        Far
    End Enum

    Public Enum VertAlignment
        [Default]
        Top
        Center
        Bottom
    End Enum

    Public Enum WordWrap
        [Default]
        Wrap
        NoWrap
    End Enum

    Public Enum FormatType
        None
        Numeric
        DateTime
        Custom
    End Enum

    Public Class FormatInfo
        Public Property FormatType As FormatType = FormatType.None
        Public Property FormatString As String = ""

        Public Function GetDisplayText(ByVal value As Object) As String
            If value Is Nothing OrElse IsDBNull(value) Then Return ""
            If FormatType <> FormatType.None AndAlso Not String.IsNullOrEmpty(FormatString) AndAlso TypeOf value Is IFormattable Then
                Try
                    If FormatString.Contains("{") Then Return String.Format(FormatString, value)
                    Return DirectCast(value, IFormattable).ToString(FormatString, Nothing)
                Catch ex As FormatException
                End Try
            End If
            Return value.ToString()
        End Function
    End Class

    Public Class TextOptions
        Public Property HAlignment As HorzAlignment
        Public Property VAlignment As VertAlignment
        Public Property WordWrap As WordWrap
    End Class

    Public Class AppearanceOptions
        Public Property UseFont As Boolean
        Public Property UseForeColor As Boolean
        Public Property UseBackColor As Boolean
        Public Property UseBorderColor As Boolean
        Public Property UseTextOptions As Boolean
        Public Property UseImage As Boolean
    End Class

    ''' <summary>Colours and font of a part of a control; Changed lets the owner apply them.</summary>
    Public Class AppearanceObject
        Public Event Changed As EventHandler
        Private _font As Font, _fore As Color = Color.Empty, _back As Color = Color.Empty
        Public Property Options As New AppearanceOptions
        Public Property TextOptions As New TextOptions
        Public Property BackColor2 As Color
        Public Property BorderColor As Color
        Public Property GradientMode As Drawing2D.LinearGradientMode
        Public Property FontStyleDelta As FontStyle
        Public Property Font As Font
            Get
                Return If(_font, Control.DefaultFont)
            End Get
            Set(value As Font)
                _font = value : Options.UseFont = True : RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property
        Public ReadOnly Property HasFont As Boolean
            Get
                Return _font IsNot Nothing
            End Get
        End Property
        Public Property ForeColor As Color
            Get
                Return _fore
            End Get
            Set(value As Color)
                _fore = value : Options.UseForeColor = True : RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property
        Public Property BackColor As Color
            Get
                Return _back
            End Get
            Set(value As Color)
                _back = value : Options.UseBackColor = True : RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        ''' <summary>Applies the set font and colours to a control.</summary>
        Public Sub ApplyTo(ByVal c As Control)
            If _font IsNot Nothing Then c.Font = _font
            If Not _fore.IsEmpty Then c.ForeColor = _fore
            If Not _back.IsEmpty Then
                Try
                    c.BackColor = _back
                Catch ex As ArgumentException
                End Try
            End If
        End Sub
    End Class

    Public Class OptionsLayoutBase
        Public Shared ReadOnly Property FullLayout As New OptionsLayoutBase
    End Class

    ''' <summary>A small borderless form showing a caption while work goes on.</summary>
    Public Class WaitDialogForm
        Inherits Form
        Private ReadOnly _label As New Label With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter}

        Public Sub New()
            Me.New("Loading...")
        End Sub

        Public Sub New(ByVal caption As String)
            FormBorderStyle = FormBorderStyle.FixedSingle
            ControlBox = False
            ShowInTaskbar = False
            StartPosition = FormStartPosition.CenterScreen
            Size = New Size(260, 80)
            Controls.Add(_label)
            Me.Caption = caption
            Show()
            Application.DoEvents()
        End Sub

        Public Property Caption As String
            Get
                Return _label.Text
            End Get
            Set(value As String)
                _label.Text = value
                Text = value
                _label.Refresh()
            End Set
        End Property

    End Class
End Namespace

Namespace DevExpress.Utils.Drawing
    Public Enum ProgressAnimationMode
        [Default]
        Cycle
        PingPong
    End Enum
End Namespace

Namespace DevExpress.LookAndFeel

    Public Enum LookAndFeelStyle
        Flat
        UltraFlat
        Style3D
        Office2003
        Skin
    End Enum

    Public Enum TouchUIMode
        [Default]
        [True]
        [False]
    End Enum

    Public Class UserLookAndFeel
        Private Shared ReadOnly _default As New UserLookAndFeel
        Public Shared ReadOnly Property [Default] As UserLookAndFeel
            Get
                Return _default
            End Get
        End Property

        Public Event StyleChanged As EventHandler
        Private _skin As String = "DevExpress Style"
        Public Property Style As LookAndFeelStyle = LookAndFeelStyle.Skin
        Public Property UseDefaultLookAndFeel As Boolean = True
        Public Property TouchUIMode As TouchUIMode
        Public Property TouchScaleFactor As Single = 1
        Public Property SkinName As String
            Get
                Return _skin
            End Get
            Set(value As String)
                If value <> _skin Then
                    _skin = value
                    RaiseEvent StyleChanged(Me, EventArgs.Empty)
                End If
            End Set
        End Property
        Public ReadOnly Property ActiveLookAndFeel As UserLookAndFeel
            Get
                Return If(UseDefaultLookAndFeel AndAlso Me IsNot _default, _default, Me)
            End Get
        End Property
    End Class
End Namespace

Namespace DevExpress.Skins

    Public Class SkinManager
        ''' <summary>
        ''' Empty here. In DevExpress this call lets the active skin paint the title bars and
        ''' borders of its forms.
        ''' </summary>
        Public Shared Sub EnableFormSkins()
        End Sub
    End Class

    ''' <summary>Names of the common skin colours, and the colours themselves.</summary>
    Public Class CommonColors
        Public Const DisabledText As String = "DisabledText"
        Public Const DisabledControl As String = "DisabledControl"
        Public Const Critical As String = "Critical"
        Public Const Information As String = "Information"
        Public Const Question As String = "Question"

        ''' <summary>
        ''' These return fixed colours whatever look and feel is passed, whereas DevExpress takes
        ''' them from the active skin.
        ''' </summary>
        Public Shared Function GetCriticalColor(ByVal lf As LookAndFeel.UserLookAndFeel) As Color
            Return Color.Red
        End Function
        Public Shared Function GetInformationColor(ByVal lf As LookAndFeel.UserLookAndFeel) As Color
            Return Color.Blue
        End Function
        Public Shared Function GetQuestionColor(ByVal lf As LookAndFeel.UserLookAndFeel) As Color
            Return Color.DarkGreen
        End Function
    End Class

    Public Class Skin
        Public ReadOnly Property Colors As New SkinColors
    End Class

    Public Class SkinColors
        Default Public ReadOnly Property Item(ByVal name As String) As Color
            Get
                Select Case name
                    Case CommonColors.DisabledText : Return SystemColors.GrayText
                    Case CommonColors.DisabledControl : Return SystemColors.Control
                    Case CommonColors.Critical : Return Color.Red
                    Case CommonColors.Information : Return Color.Blue
                    Case CommonColors.Question : Return Color.DarkGreen
                End Select
                Return SystemColors.ControlText
            End Get
        End Property
    End Class

    Public Class CommonSkins
        Private Shared ReadOnly _skin As New Skin
        ''' <summary>
        ''' Every look and feel gets the same shared Skin, and its colours are the fixed ones in
        ''' SkinColors, so changing SkinName never changes them. DevExpress returns the skin
        ''' matching the look and feel.
        ''' </summary>
        Public Shared Function GetSkin(ByVal lf As LookAndFeel.UserLookAndFeel) As Skin
            Return _skin
        End Function
    End Class
End Namespace

Namespace DevExpress.UserSkins
    Public Class BonusSkins
        ''' <summary>
        ''' Empty here, so no extra skins are added. DevExpress registers its bonus skin library
        ''' with this call. SkinName still accepts any string.
        ''' </summary>
        Public Shared Sub Register()
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraCharts
    Public Class ChartControl
        Inherits Control
    End Class
End Namespace

Namespace DevExpress.XtraVerticalGrid
    Public Class PropertyGridOptionsView
        Public Property ShowRootCategories As Boolean = True
    End Class

    Public Class PropertyGridControl
        Inherits PropertyGrid
        Implements System.ComponentModel.ISupportInitialize
        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
        ''' <summary>
        ''' OptionsView and Rows are never read by this control, so setting them changes nothing in
        ''' the displayed grid, unlike DevExpress, where they shape the grid.
        ''' </summary>
        Public ReadOnly Property OptionsView As New PropertyGridOptionsView
        Public ReadOnly Property Rows As New List(Of Object)
    End Class
End Namespace

Namespace DevExpress.XtraScheduler.UI
    Public Class RepositoryItemDuration
        Inherits DevExpress.XtraEditors.Repository.RepositoryItem
        Public Property AllowNullInput As DevExpress.Utils.DefaultBoolean
        Public Property ShowEmptyItem As Boolean
        Public Property ValidateOnEnterKey As Boolean
    End Class
End Namespace

Namespace DevExpress.XtraLayout.Utils
    Public Structure Padding
        Public Left, Right, Top, Bottom As Integer
        Public Sub New(ByVal left As Integer, ByVal right As Integer, ByVal top As Integer, ByVal bottom As Integer)
            Me.Left = left : Me.Right = right : Me.Top = top : Me.Bottom = bottom
        End Sub
    End Structure
End Namespace

Namespace DevExpress.XtraLayout

    Public Enum SizeConstraintsType
        [Default]
        SupportHorzAlignment
        Custom
    End Enum

    Public Class OptionsCustomizationForm
        Public Property DesignTimeCustomizationFormPositionAndSize As Rectangle?
    End Class

    ''' <summary>Holds its controls; the items' rectangles place them.</summary>
    Public Class LayoutControl
        Inherits Panel
        Implements ISupportInitialize
        Public ReadOnly Property OptionsCustomizationForm As New OptionsCustomizationForm
        Private _root As LayoutControlGroup
        Public Property Root As LayoutControlGroup
            Get
                Return _root
            End Get
            Set(value As LayoutControlGroup)
                _root = value
                If value IsNot Nothing Then value.Owner = Me
            End Set
        End Property
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            If _root IsNot Nothing Then _root.Place()
        End Sub
        Protected Overrides Sub OnResize(e As EventArgs)
            MyBase.OnResize(e)
            If _root IsNot Nothing Then _root.Place()
        End Sub
    End Class

    Public MustInherit Class BaseLayoutItem
        Inherits Component
        Implements ISupportInitialize
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
        Public Property Name As String
        Public Property Text As String
        Public Property CustomizationFormText As String
        Public Property Location As Point
        Public Property Size As Size
        Public Property TextVisible As Boolean = True
        Public Property AllowHotTrack As Boolean
    End Class

    Public Class LayoutControlItem
        Inherits BaseLayoutItem
        Public Property Control As Control
        Public Property MinSize As Size
        Public Property MaxSize As Size
        Public Property SizeConstraintsType As SizeConstraintsType
        Public Property TextSize As Size
    End Class

    Public Class SplitterItem
        Inherits BaseLayoutItem
    End Class

    Public Class LayoutItemCollection
        Inherits List(Of BaseLayoutItem)
    End Class

    Public Class LayoutControlGroup
        Inherits BaseLayoutItem
        Friend Owner As LayoutControl
        Public Property EnableIndentsWithoutBorders As DevExpress.Utils.DefaultBoolean
        Public Property GroupBordersVisible As Boolean = True
        Public Property Padding As Utils.Padding
        Public ReadOnly Property Items As New LayoutItemCollection

        ''' <summary>Places each item's control in its rectangle, scaled to the owner's width and height.</summary>
        Friend Sub Place()
            ' Items are only scaled from the root group's design size to the owner's client size.
            ' For example, a 400x300 root in an 800x600 owner maps an item at 10,20 sized 100x30
            ' to 20,40 sized 200x60. Item captions, MinSize, MaxSize, splitters and nested groups
            ' are ignored, although DevExpress lays out all of them.
            If Owner Is Nothing OrElse Size.Width = 0 OrElse Size.Height = 0 Then Exit Sub
            Dim sx As Double = Owner.ClientSize.Width / Size.Width, sy As Double = Owner.ClientSize.Height / Size.Height
            For Each it In Items
                Dim li = TryCast(it, LayoutControlItem)
                If li IsNot Nothing AndAlso li.Control IsNot Nothing Then
                    li.Control.Bounds = New Rectangle(CInt(li.Location.X * sx), CInt(li.Location.Y * sy), CInt(li.Size.Width * sx), CInt(li.Size.Height * sy))
                End If
            Next
        End Sub
    End Class
End Namespace
