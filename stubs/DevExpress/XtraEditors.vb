' Stands in for the DevExpress 14.1 editors (XtraEditors): forms, labels, buttons, text,
' check, combo, look-up, date, memo, spin, calc, picture, track bar and progress editors,
' panels and group boxes, and their repository items. Each is built on the nearest WinForms control.
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraEditors.Controls

    Public Enum ButtonPredefines
        Ellipsis
        Combo
        Glyph
        Close
        Plus
        Minus
        OK
        Delete
        Undo
        Redo
        Search
        Clear
        DropDown
        SpinUp
        SpinDown
    End Enum

    Public Enum BorderStyles
        [Default]
        NoBorder
        Simple
        Flat
        HotFlat
        UltraFlat
        Style3D
        Office2003
    End Enum

    Public Enum TextEditStyles
        Standard
        DisableTextEditor
        HideTextEditor
    End Enum

    Public Enum CheckStyles
        Standard
        Radio
        UserDefined
    End Enum

    Public Enum PictureSizeMode
        Clip
        Stretch
        Zoom
        Squeeze
        StretchHorizontal
        StretchVertical
    End Enum

    Public Enum EditValueChangedFiringMode
        [Default]
        Buffered
    End Enum

    Public Enum BestFitMode
        None
        BestFit
        BestFitResizePopup
    End Enum

    Public Class EditorButton
        Public Property Kind As ButtonPredefines
        Public Property Caption As String
        Public Property Visible As Boolean = True
        Public Sub New()
            Kind = ButtonPredefines.Ellipsis
        End Sub
        Public Sub New(ByVal kind As ButtonPredefines)
            Me.Kind = kind
        End Sub
    End Class

    Public Class EditorButtonCollection
        Inherits List(Of EditorButton)
    End Class

    Public Class LookUpColumnInfo
        Public Property FieldName As String
        Public Property Caption As String
        Public Property Width As Integer
        Public Property Visible As Boolean = True
        Public Sub New()
        End Sub
        Public Sub New(ByVal fieldName As String)
            Me.FieldName = fieldName : Caption = fieldName
        End Sub
        Public Sub New(ByVal fieldName As String, ByVal caption As String)
            Me.FieldName = fieldName : Me.Caption = caption
        End Sub
        Public Sub New(ByVal fieldName As String, ByVal caption As String, ByVal width As Integer)
            Me.FieldName = fieldName : Me.Caption = caption : Me.Width = width
        End Sub
    End Class

    Public Class LookUpColumnInfoCollection
        Inherits List(Of LookUpColumnInfo)
        Default Public Overloads ReadOnly Property Item(ByVal fieldName As String) As LookUpColumnInfo
            Get
                Return Find(Function(c) c.FieldName = fieldName)
            End Get
        End Property
    End Class

    ''' <summary>The items of a combo box editor; Changed tells the editor to refill its list.</summary>
    Public Class ComboBoxItemCollection
        Inherits ObjectModel.Collection(Of Object)
        Public Event Changed As EventHandler
        Public Sub AddRange(ByVal items As IEnumerable)
            For Each o In items
                MyBase.InsertItem(Count, o)
            Next
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As Object)
            MyBase.InsertItem(index, item)
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
        Protected Overrides Sub SetItem(index As Integer, item As Object)
            MyBase.SetItem(index, item)
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraEditors.Mask
    Public Enum MaskType
        None
        DateTime
        DateTimeAdvancingCaret
        Numeric
        RegEx
        Regular
        Simple
        Custom
    End Enum

    Public Class MaskProperties
        Public Property EditMask As String = ""
        Public Property MaskType As MaskType = MaskType.None
        Public Property UseMaskAsDisplayFormat As Boolean
        Public Property IgnoreMaskBlank As Boolean = True
        Public Property SaveLiteral As Boolean = True
        Public Property ShowPlaceHolders As Boolean = True
        Public Property PlaceHolder As Char = "_"c
    End Class
End Namespace

Namespace DevExpress.XtraEditors.Repository

    ''' <summary>The settings of an editor; Changed tells the owning editor to apply them.</summary>
    Public Class RepositoryItem
        Inherits Component
        Implements ISupportInitialize

        Public Event Changed As EventHandler
        Private _readOnly As Boolean

        Public Property Name As String
        Public ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property AppearanceFocused As New AppearanceObject
        Public ReadOnly Property AppearanceDisabled As New AppearanceObject
        Public ReadOnly Property AppearanceReadOnly As New AppearanceObject
        Public ReadOnly Property AppearanceDropDown As New AppearanceObject
        Public ReadOnly Property LookAndFeel As New UserLookAndFeel
        Public ReadOnly Property Buttons As New EditorButtonCollection
        ''' <summary>
        ''' Only a Numeric MaskType has any effect here, and only on how TextEdit parses and formats
        ''' its value. No mask limits what can be typed, whereas a DevExpress mask restricts input
        ''' to the pattern.
        ''' </summary>
        Public ReadOnly Property Mask As New Mask.MaskProperties
        Public ReadOnly Property DisplayFormat As New FormatInfo
        Public ReadOnly Property EditFormat As New FormatInfo
        Public Property AllowFocused As Boolean = True
        Public Property AutoHeight As Boolean = True
        Public Property NullText As String = ""
        ''' <summary>
        ''' Nothing here reads NullValuePrompt, so an empty editor stays blank. In DevExpress the
        ''' prompt is drawn in the editor while its value is empty.
        ''' </summary>
        Public Property NullValuePrompt As String = ""
        Public Property NullValuePromptShowForEmptyValue As Boolean
        Public Property EditValueChangedFiringMode As EditValueChangedFiringMode
        Public Property BorderStyle As BorderStyles
        Public Property Tag As Object

        Public Property [ReadOnly] As Boolean
            Get
                Return _readOnly
            End Get
            Set(value As Boolean)
                _readOnly = value : OnChanged()
            End Set
        End Property

        Protected Sub OnChanged()
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            OnChanged()
        End Sub
    End Class

    Public Class RepositoryItemCollection
        Inherits List(Of RepositoryItem)
    End Class

    Public Class RepositoryItemTextEdit
        Inherits RepositoryItem
        Private _casing As CharacterCasing, _pwd As Boolean
        ''' <summary>
        ''' MaxLength, like every setter here that does not call OnChanged, raises no Changed, so
        ''' TextEdit applies it only at the next Changed (a tracked setter or EndInit), and then
        ''' only when above zero. A DevExpress editor applies such a change at once.
        ''' </summary>
        Public Property MaxLength As Integer
        ''' <summary>
        ''' TextEdit never reads PasswordChar, so typed text stays visible. In DevExpress a non-zero
        ''' PasswordChar masks each character.
        ''' </summary>
        Public Property PasswordChar As Char
        Public Property CharacterCasing As CharacterCasing
            Get
                Return _casing
            End Get
            Set(value As CharacterCasing)
                _casing = value : OnChanged()
            End Set
        End Property
        Public Property UseSystemPasswordChar As Boolean
            Get
                Return _pwd
            End Get
            Set(value As Boolean)
                _pwd = value : OnChanged()
            End Set
        End Property
    End Class

    Public Class RepositoryItemButtonEdit
        Inherits RepositoryItemTextEdit
        Private _style As TextEditStyles
        Public Property TextEditStyle As TextEditStyles
            Get
                Return _style
            End Get
            Set(value As TextEditStyles)
                _style = value : OnChanged()
            End Set
        End Property
    End Class

    Public Class RepositoryItemPopupBase
        Inherits RepositoryItemButtonEdit
        Public Property ImmediatePopup As Boolean
        Public Property ShowDropDown As Integer
    End Class

    Public Class RepositoryItemComboBox
        Inherits RepositoryItemPopupBase
        Public ReadOnly Property Items As New ComboBoxItemCollection
    End Class

    Public Class RepositoryItemLookUpEdit
        Inherits RepositoryItemPopupBase
        Private _ds As Object, _display As String = "", _value As String = ""
        ''' <summary>
        ''' LookUpEdit is a plain drop-down list of each row's DisplayMember, so Columns,
        ''' ShowHeader, ShowFooter and BestFitMode change nothing on screen. The DevExpress popup
        ''' shows the rows as a grid of these columns under a header.
        ''' </summary>
        Public ReadOnly Property Columns As New LookUpColumnInfoCollection
        Public Property BestFitMode As BestFitMode
        Public Property ShowHeader As Boolean = True
        Public Property ShowFooter As Boolean = True
        Public Property DataSource As Object
            Get
                Return _ds
            End Get
            Set(value As Object)
                ' A query (as the forms pass) is read once into a list of its own item type.
                Dim t = If(TypeOf value Is IList OrElse TypeOf value Is IListSource OrElse value Is Nothing, Nothing, value.GetType.GetInterfaces.FirstOrDefault(Function(i) i.IsGenericType AndAlso i.GetGenericTypeDefinition Is GetType(IEnumerable(Of ))))
                If t IsNot Nothing Then value = Activator.CreateInstance(GetType(List(Of )).MakeGenericType(t.GetGenericArguments), value)
                _ds = value : OnChanged()
            End Set
        End Property
        Public Property DisplayMember As String
            Get
                Return _display
            End Get
            Set(value As String)
                _display = value : OnChanged()
            End Set
        End Property
        Public Property ValueMember As String
            Get
                Return _value
            End Get
            Set(value As String)
                _value = value : OnChanged()
            End Set
        End Property

        ''' <summary>Makes a column for each browsable property of the list's items.</summary>
        Public Sub PopulateColumns()
            Columns.Clear()
            If _ds Is Nothing Then Exit Sub
            For Each p As PropertyDescriptor In ListBindingHelper.GetListItemProperties(_ds)
                If p.IsBrowsable Then Columns.Add(New LookUpColumnInfo(p.Name, p.DisplayName))
            Next
        End Sub

        ''' <summary>The text shown for a value: its row's DisplayMember, or the value itself.</summary>
        Public Function GetDisplayText(ByVal value As Object) As String
            Dim row = GetRowByValue(value)
            If row Is Nothing Then Return If(value Is Nothing, NullText, value.ToString())
            If String.IsNullOrEmpty(_display) Then Return row.ToString()
            Dim p = TypeDescriptor.GetProperties(row).Find(_display, True)
            Return If(p Is Nothing, row.ToString(), CStr(p.GetValue(row) & ""))
        End Function

        Public Function GetRowByValue(ByVal value As Object) As Object
            Dim list = TryCast(ListBindingHelper.GetList(_ds), IList)
            If list Is Nothing OrElse value Is Nothing Then Return Nothing
            For Each row In list
                Dim v As Object = row
                If Not String.IsNullOrEmpty(_value) Then
                    Dim p = TypeDescriptor.GetProperties(row).Find(_value, True)
                    If p IsNot Nothing Then v = p.GetValue(row)
                End If
                If Object.Equals(v, value) OrElse (v IsNot Nothing AndAlso v.ToString() = value.ToString()) Then Return row
            Next
            Return Nothing
        End Function
    End Class

    Public Class RepositoryItemDateEdit
        Inherits RepositoryItemPopupBase
        Public ReadOnly Property CalendarTimeProperties As New RepositoryItemTextEdit
        ''' <summary>
        ''' DateEdit never passes MinValue or MaxValue to the picker, so any date can be chosen. In
        ''' DevExpress they bound the dates the user can select.
        ''' </summary>
        Public Property MinValue As DateTime
        Public Property MaxValue As DateTime
    End Class

    Public Class RepositoryItemMemoEdit
        Inherits RepositoryItemTextEdit
        Public Property WordWrap As Boolean = True
        Public Property ScrollBars As ScrollBars
    End Class

    Public Class RepositoryItemSpinEdit
        Inherits RepositoryItemButtonEdit
        Private _min As Decimal = Decimal.MinValue, _max As Decimal = Decimal.MaxValue
        ''' <summary>
        ''' SpinEdit ignores IsFloatValue, and its decimal places follow only the mask. In
        ''' DevExpress, False limits the editor to whole numbers.
        ''' </summary>
        Public Property IsFloatValue As Boolean = True
        Public Property EditMask As String
            Get
                Return Mask.EditMask
            End Get
            Set(value As String)
                Mask.EditMask = value : OnChanged()
            End Set
        End Property
        ''' <summary>
        ''' SpinEdit never copies Increment to NumericUpDown, so the step stays 1. In DevExpress the
        ''' spin buttons and arrow keys change the value by Increment.
        ''' </summary>
        Public Property Increment As Decimal = 1
        Public Property MinValue As Decimal
            Get
                Return _min
            End Get
            Set(value As Decimal)
                _min = value : OnChanged()
            End Set
        End Property
        Public Property MaxValue As Decimal
            Get
                Return _max
            End Get
            Set(value As Decimal)
                _max = value : OnChanged()
            End Set
        End Property
    End Class

    Public Class RepositoryItemCalcEdit
        Inherits RepositoryItemPopupBase
        Private _precision As Integer = 2
        Public Property Precision As Integer
            Get
                Return _precision
            End Get
            Set(value As Integer)
                _precision = value : OnChanged()
            End Set
        End Property
    End Class

    Public Class RepositoryItemCheckEdit
        Inherits RepositoryItem
        Private _caption As String = ""
        Public Property CheckStyle As CheckStyles
        Public Property PictureChecked As Image
        Public Property PictureUnchecked As Image
        Public Property GlyphAlignment As HorzAlignment
        Public Property Caption As String
            Get
                Return _caption
            End Get
            Set(value As String)
                _caption = value : OnChanged()
            End Set
        End Property
    End Class

    Public Class RepositoryItemToggleSwitch
        Inherits RepositoryItemCheckEdit
        Public Property OnText As String = "On"
        Public Property OffText As String = "Off"
    End Class

    Public Class RepositoryItemPictureEdit
        Inherits RepositoryItem
        Private _mode As PictureSizeMode
        ''' <summary>
        ''' ShowMenu is never read, so no context menu appears. A DevExpress PictureEdit shows a
        ''' menu with cut, copy, paste, load and save commands when it is True.
        ''' </summary>
        Public Property ShowMenu As Boolean = True
        Public Property SizeMode As PictureSizeMode
            Get
                Return _mode
            End Get
            Set(value As PictureSizeMode)
                _mode = value : OnChanged()
            End Set
        End Property
    End Class

    Public Class RepositoryItemTrackBar
        Inherits RepositoryItem
        Private _min As Integer = 0, _max As Integer = 10, _large As Integer = 5
        Public Property AutoSize As Boolean = True
        Public Property ShowLabels As Boolean
        Public ReadOnly Property LabelAppearance As New AppearanceObject
        Public Property Minimum As Integer
            Get
                Return _min
            End Get
            Set(value As Integer)
                _min = value : OnChanged()
            End Set
        End Property
        Public Property Maximum As Integer
            Get
                Return _max
            End Get
            Set(value As Integer)
                _max = value : OnChanged()
            End Set
        End Property
        Public Property LargeChange As Integer
            Get
                Return _large
            End Get
            Set(value As Integer)
                _large = value : OnChanged()
            End Set
        End Property
    End Class

    Public Class RepositoryItemMarqueeProgressBar
        Inherits RepositoryItem
        Private _paused As Boolean
        Public Property StartColor As Color
        Public Property EndColor As Color
        Public Property ProgressAnimationMode As DevExpress.Utils.Drawing.ProgressAnimationMode
        Public Property Paused As Boolean
            Get
                Return _paused
            End Get
            Set(value As Boolean)
                _paused = value : OnChanged()
            End Set
        End Property
    End Class
End Namespace

Namespace DevExpress.XtraEditors

    Public Enum LabelAutoSizeMode
        [Default]
        None
        Horizontal
        Vertical
    End Enum

    Public Enum FormBorderEffect
        [Default]
        None
        Shadow
        Glow
    End Enum

    Public Class XtraForm
        Inherits Form
        Public ReadOnly Property LookAndFeel As New UserLookAndFeel
        Public ReadOnly Property Appearance As New AppearanceObject
        Public Property FormBorderEffect As FormBorderEffect
        Public Property AllowFormGlass As DefaultBoolean

        ''' <summary>False keeps the user from closing the form with its close button.</summary>
        Public Property CloseBox As Boolean = True

        Protected Overrides Sub OnFormClosing(e As FormClosingEventArgs)
            If Not CloseBox AndAlso e.CloseReason = CloseReason.UserClosing Then e.Cancel = True
            MyBase.OnFormClosing(e)
        End Sub
    End Class

    Public Class XtraUserControl
        Inherits UserControl
        Public ReadOnly Property LookAndFeel As New UserLookAndFeel
        Public ReadOnly Property Appearance As New AppearanceObject
    End Class

    Public Class LabelControl
        Inherits Label
        Private _mode As LabelAutoSizeMode

        Public Sub New()
            AutoSize = True
            AddHandler Appearance.Changed, Sub() Appearance.ApplyTo(Me)
        End Sub

        Public ReadOnly Property Appearance As New AppearanceObject
        Public Property LineVisible As Boolean
        ''' <summary>
        ''' AllowHtmlString is ignored, so tags show as literal text. In DevExpress, True makes the
        ''' label render its supported formatting tags.
        ''' </summary>
        Public Property AllowHtmlString As Boolean
        Public Shadows Property AutoSizeMode As LabelAutoSizeMode
            Get
                Return _mode
            End Get
            Set(value As LabelAutoSizeMode)
                _mode = value
                ' Vertical turns AutoSize off, so the label keeps the size it was given and wraps
                ' the text inside it. In DevExpress, Vertical keeps the width and grows the height
                ' to fit the wrapped text.
                AutoSize = value <> LabelAutoSizeMode.None AndAlso value <> LabelAutoSizeMode.Vertical
            End Set
        End Property
    End Class

    Public Class SimpleButton
        Inherits Button
        Public Sub New()
            AddHandler Appearance.Changed, Sub() Appearance.ApplyTo(Me)
        End Sub
        Public Shadows ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property LookAndFeel As New UserLookAndFeel
        Public Property ButtonStyle As BorderStyles
        Public Property ShowFocusRectangle As DefaultBoolean
        Public Property AutoWidthInLayoutControl As Boolean
        Public Property AllowFocus As Boolean
            Get
                Return GetStyle(ControlStyles.Selectable)
            End Get
            Set(value As Boolean)
                SetStyle(ControlStyles.Selectable, value)
            End Set
        End Property
    End Class

    Public Class PanelControl
        Inherits Panel
        Implements ISupportInitialize
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
        Public Sub New()
            AddHandler Appearance.Changed, Sub() Appearance.ApplyTo(Me)
        End Sub
        Public ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property LookAndFeel As New UserLookAndFeel
        Public Shadows Property BorderStyle As BorderStyles
    End Class

    Public Class GroupControl
        Inherits GroupBox
        Implements ISupportInitialize
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
        Private _showCaption As Boolean = True, _text As String = ""
        Public ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property AppearanceCaption As New AppearanceObject
        Public ReadOnly Property LookAndFeel As New UserLookAndFeel
        Public Property ShowCaption As Boolean
            Get
                Return _showCaption
            End Get
            Set(value As Boolean)
                _showCaption = value
                MyBase.Text = If(value, _text, "")
            End Set
        End Property
        Public Overrides Property Text As String
            Get
                Return _text
            End Get
            Set(value As String)
                _text = value
                MyBase.Text = If(_showCaption, value, "")
            End Set
        End Property
    End Class

    ''' <summary>Editor hooks shared by the editors: Enter moves on, appearance and focus colours.</summary>
    Friend Class EditHelper
        Public Shared Sub Attach(ByVal c As Control, ByVal props As RepositoryItem, ByVal getMove As Func(Of Boolean))
            AddHandler props.Appearance.Changed, Sub() props.Appearance.ApplyTo(c)
            AddHandler c.KeyDown, Sub(s, e)
                                      If e.KeyCode = Keys.Enter AndAlso getMove() AndAlso c.Parent IsNot Nothing Then
                                          c.Parent.SelectNextControl(c, True, True, True, True)
                                      End If
                                  End Sub
        End Sub
    End Class

    Public Class TextEdit
        Inherits TextBox

        Public Event EditValueChanged As EventHandler
        Private ReadOnly _props As RepositoryItemTextEdit

        Public Sub New()
            Me.New(New RepositoryItemTextEdit)
        End Sub

        Protected Sub New(ByVal props As RepositoryItemTextEdit)
            _props = props
            AddHandler _props.Changed, AddressOf ApplyProperties
            EditHelper.Attach(Me, _props, Function() EnterMoveNextControl)
        End Sub

        Public ReadOnly Property Properties As RepositoryItemTextEdit
            Get
                Return _props
            End Get
        End Property

        Public Property EnterMoveNextControl As Boolean
        Public ReadOnly Property LookAndFeel As UserLookAndFeel
            Get
                Return _props.LookAndFeel
            End Get
        End Property

        Protected Overridable Sub ApplyProperties(sender As Object, e As EventArgs)
            [ReadOnly] = _props.ReadOnly
            CharacterCasing = _props.CharacterCasing
            UseSystemPasswordChar = _props.UseSystemPasswordChar
            If _props.MaxLength > 0 Then MaxLength = _props.MaxLength
            Select Case _props.Appearance.TextOptions.HAlignment
                Case HorzAlignment.Center : TextAlign = HorizontalAlignment.Center
                Case HorzAlignment.Far : TextAlign = HorizontalAlignment.Right
            End Select
            If IsNumeric AndAlso _value IsNot Nothing AndAlso Not TypeOf _value Is String Then ShowValue()
        End Sub

        Private _value As Object
        Private _showing As Boolean

        Private ReadOnly Property IsNumeric As Boolean
            Get
                Return _props.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
            End Get
        End Property

        ''' <summary>The value: with a numeric mask a number (the text parsed), otherwise the text.</summary>
        Public Overridable Property EditValue As Object
            Get
                Return _value
            End Get
            Set(value As Object)
                _value = value
                ShowValue()
                RaiseEvent EditValueChanged(Me, EventArgs.Empty)
            End Set
        End Property

        ''' <summary>Shows the value as text, a number through the mask's format (e.g. "n2").</summary>
        Private Sub ShowValue()
            Dim t As String
            If _value Is Nothing OrElse IsDBNull(_value) Then
                t = ""
            ElseIf IsNumeric AndAlso TypeOf _value Is IFormattable AndAlso Not TypeOf _value Is String AndAlso _props.Mask.EditMask <> "" Then
                Try
                    t = DirectCast(_value, IFormattable).ToString(_props.Mask.EditMask, Nothing)
                Catch ex As FormatException
                    t = _value.ToString()
                End Try
            Else
                t = _value.ToString()
            End If
            _showing = True
            Text = t
            _showing = False
        End Sub

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            If Not _showing Then
                If IsNumeric Then
                    Dim d As Decimal
                    If Decimal.TryParse(Text, Globalization.NumberStyles.Any, Globalization.CultureInfo.CurrentCulture, d) Then
                        _value = d
                    Else
                        _value = If(Text.Trim() = "", Nothing, CObj(Text))
                    End If
                Else
                    _value = Text
                End If
            End If
            MyBase.OnTextChanged(e)
            If Not _showing Then RaiseEvent EditValueChanged(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub OnLeave(e As EventArgs)
            If IsNumeric AndAlso _value IsNot Nothing AndAlso Not TypeOf _value Is String Then ShowValue()
            MyBase.OnLeave(e)
        End Sub
    End Class

    Public Class MemoEdit
        Inherits TextEdit
        Public Sub New()
            MyBase.New(New RepositoryItemMemoEdit)
            Multiline = True
            ScrollBars = ScrollBars.Vertical
        End Sub
        Public Shadows ReadOnly Property Properties As RepositoryItemMemoEdit
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemMemoEdit)
            End Get
        End Property
    End Class

    Public Class CheckEdit
        Inherits CheckBox
        Public Event EditValueChanged As EventHandler
        Private ReadOnly _props As RepositoryItemCheckEdit

        Public Sub New()
            Me.New(New RepositoryItemCheckEdit)
        End Sub
        Protected Sub New(ByVal props As RepositoryItemCheckEdit)
            _props = props
            AddHandler _props.Changed, Sub()
                                           Text = _props.Caption
                                           AutoCheck = Not _props.ReadOnly
                                       End Sub
            EditHelper.Attach(Me, _props, Function() EnterMoveNextControl)
        End Sub
        Public ReadOnly Property Properties As RepositoryItemCheckEdit
            Get
                Return _props
            End Get
        End Property
        Public Property EnterMoveNextControl As Boolean
        Public Property EditValue As Object
            Get
                Return Checked
            End Get
            Set(value As Object)
                Checked = value IsNot Nothing AndAlso Not IsDBNull(value) AndAlso CBool(value)
            End Set
        End Property
        Protected Overrides Sub OnCheckedChanged(e As EventArgs)
            MyBase.OnCheckedChanged(e)
            RaiseEvent EditValueChanged(Me, EventArgs.Empty)
        End Sub
    End Class

    ''' <summary>Common base of the combo-like editors: keeps the edit value even before the list is filled.</summary>
    Public MustInherit Class ComboEditBase
        Inherits ComboBox
        Public Event EditValueChanged As EventHandler
        Protected _value As Object
        Protected _filling As Boolean

        Public Property EnterMoveNextControl As Boolean

        Protected Sub RaiseEditValueChanged()
            RaiseEvent EditValueChanged(Me, EventArgs.Empty)
        End Sub
    End Class

    Public Class ComboBoxEdit
        Inherits ComboEditBase
        Private ReadOnly _props As RepositoryItemComboBox

        Public Sub New()
            _props = New RepositoryItemComboBox
            AddHandler _props.Changed, AddressOf ApplyProperties
            AddHandler _props.Items.Changed, AddressOf FillItems
            EditHelper.Attach(Me, _props, Function() EnterMoveNextControl)
        End Sub

        Public ReadOnly Property Properties As RepositoryItemComboBox
            Get
                Return _props
            End Get
        End Property

        Private Sub ApplyProperties(sender As Object, e As EventArgs)
            Dim v = _value
            DropDownStyle = If(_props.TextEditStyle = TextEditStyles.Standard, ComboBoxStyle.DropDown, ComboBoxStyle.DropDownList)
            Enabled = Enabled
            ShowValue(v)
        End Sub

        Private _listing As Boolean

        ''' <summary>Refills the list from Properties.Items, silently keeping the edit value shown.</summary>
        Private Sub FillItems(sender As Object, e As EventArgs)
            _listing = True
            Try
                Items.Clear()
                For Each o In _props.Items
                    Items.Add(o)
                Next
                ShowValue(_value)
            Finally
                _listing = False
            End Try
        End Sub

        Private Sub ShowValue(ByVal v As Object)
            _filling = True
            Dim i = If(v Is Nothing, -1, Items.IndexOf(v))
            If i < 0 AndAlso v IsNot Nothing Then
                For k = 0 To Items.Count - 1
                    If Items(k).ToString() = v.ToString() Then i = k
                Next
            End If
            SelectedIndex = i
            If i < 0 AndAlso DropDownStyle = ComboBoxStyle.DropDown Then Text = If(v Is Nothing, "", v.ToString())
            _filling = False
            _value = v
        End Sub

        Public Property EditValue As Object
            Get
                Return _value
            End Get
            Set(value As Object)
                If Object.Equals(value, _value) Then Exit Property
                ShowValue(value)
                RaiseEditValueChanged()
            End Set
        End Property

        Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
            If _listing Then Exit Sub
            If Not _filling AndAlso SelectedIndex >= 0 Then
                _value = SelectedItem
                RaiseEditValueChanged()
            End If
            MyBase.OnSelectedIndexChanged(e)
        End Sub

        Protected Overrides Sub OnTextUpdate(e As EventArgs)
            MyBase.OnTextUpdate(e)
            If Not _filling AndAlso DropDownStyle = ComboBoxStyle.DropDown Then
                _value = Text
                RaiseEditValueChanged()
            End If
        End Sub
    End Class

    Public Class LookUpEdit
        Inherits ComboEditBase
        Private ReadOnly _props As RepositoryItemLookUpEdit

        Public Sub New()
            _props = New RepositoryItemLookUpEdit
            DropDownStyle = ComboBoxStyle.DropDownList
            AddHandler _props.Changed, AddressOf ApplyProperties
            EditHelper.Attach(Me, _props, Function() EnterMoveNextControl)
        End Sub

        Public ReadOnly Property Properties As RepositoryItemLookUpEdit
            Get
                Return _props
            End Get
        End Property

        Private Sub ApplyProperties(sender As Object, e As EventArgs)
            Dim v = _value
            _filling = True
            Try
                If Not Object.Equals(DataSource, _props.DataSource) OrElse DisplayMember <> _props.DisplayMember OrElse ValueMember <> _props.ValueMember Then
                    DataSource = Nothing
                    If _props.DataSource IsNot Nothing Then
                        DisplayMember = _props.DisplayMember
                        ValueMember = _props.ValueMember
                        DataSource = _props.DataSource
                    End If
                End If
            Catch ex As ArgumentException
            End Try
            _filling = False
            ShowValue(v)
        End Sub

        Private Sub ShowValue(ByVal v As Object)
            _filling = True
            Try
                Dim row = _props.GetRowByValue(v)
                If row Is Nothing OrElse DataSource Is Nothing Then
                    SelectedIndex = -1
                Else
                    SelectedIndex = Items.IndexOf(row)
                End If
            Catch ex As ArgumentException
            End Try
            _filling = False
            _value = v
        End Sub

        Public Property EditValue As Object
            Get
                Return _value
            End Get
            Set(value As Object)
                If Object.Equals(value, _value) Then Exit Property
                ShowValue(value)
                RaiseEditValueChanged()
            End Set
        End Property

        Public Property ItemIndex As Integer
            Get
                Return SelectedIndex
            End Get
            Set(value As Integer)
                SelectedIndex = value
            End Set
        End Property

        Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
            If Not _filling AndAlso SelectedIndex >= 0 Then
                _value = If(String.IsNullOrEmpty(ValueMember), SelectedItem, SelectedValue)
                RaiseEditValueChanged()
            End If
            MyBase.OnSelectedIndexChanged(e)
        End Sub
    End Class

    Public Class DateEdit
        Inherits DateTimePicker
        Public Event EditValueChanged As EventHandler
        Private ReadOnly _props As New RepositoryItemDateEdit
        Private _hasValue As Boolean = True

        Public Sub New()
            Format = DateTimePickerFormat.Short
            EditHelper.Attach(Me, _props, Function() EnterMoveNextControl)
        End Sub
        Public ReadOnly Property Properties As RepositoryItemDateEdit
            Get
                Return _props
            End Get
        End Property
        Public Property EnterMoveNextControl As Boolean
        Public Property DateTime As DateTime
            Get
                Return Value
            End Get
            Set(v As DateTime)
                Value = v
            End Set
        End Property
        Public Property EditValue As Object
            Get
                Return If(_hasValue, CObj(Value), Nothing)
            End Get
            Set(v As Object)
                ' Nothing or DBNull only clears _hasValue. The picker keeps showing the previous
                ' date, and any later change of Value, even one made by code, sets _hasValue
                ' again. A DevExpress DateEdit shows empty text (or NullText) for a null value.
                If v Is Nothing OrElse IsDBNull(v) Then
                    _hasValue = False
                Else
                    _hasValue = True
                    Value = CDate(v)
                End If
            End Set
        End Property
        Protected Overrides Sub OnValueChanged(eventargs As EventArgs)
            _hasValue = True
            MyBase.OnValueChanged(eventargs)
            RaiseEvent EditValueChanged(Me, EventArgs.Empty)
        End Sub
    End Class

    ''' <summary>A number editor on NumericUpDown; decimals come from the mask ("n2") or the precision.</summary>
    Public Class SpinEdit
        Inherits NumericUpDown
        Public Event EditValueChanged As EventHandler
        Private ReadOnly _props As RepositoryItem

        Public Sub New()
            Me.New(New RepositoryItemSpinEdit)
        End Sub
        Protected Sub New(ByVal props As RepositoryItem)
            _props = props
            Minimum = Decimal.MinValue
            Maximum = Decimal.MaxValue
            ThousandsSeparator = True
            AddHandler _props.Changed, AddressOf ApplyProperties
            EditHelper.Attach(Me, _props, Function() EnterMoveNextControl)
        End Sub

        Public ReadOnly Property Properties As RepositoryItemSpinEdit
            Get
                Return TryCast(_props, RepositoryItemSpinEdit)
            End Get
        End Property
        Protected ReadOnly Property BaseProperties As RepositoryItem
            Get
                Return _props
            End Get
        End Property

        Protected Overridable Sub ApplyProperties(sender As Object, e As EventArgs)
            [ReadOnly] = _props.ReadOnly
            Dim m = _props.Mask.EditMask
            If m IsNot Nothing AndAlso m.Length >= 2 AndAlso "nNfF".Contains(m(0)) AndAlso IsNumeric(m.Substring(1)) Then DecimalPlaces = CInt(m.Substring(1))
            Dim s = Properties
            If s IsNot Nothing Then
                Minimum = s.MinValue
                Maximum = s.MaxValue
            End If
        End Sub

        Public Property EnterMoveNextControl As Boolean
        Public Property EditValue As Object
            Get
                Return Value
            End Get
            Set(v As Object)
                If v Is Nothing OrElse IsDBNull(v) Then v = 0D
                Value = Math.Max(Minimum, Math.Min(Maximum, CDec(v)))
            End Set
        End Property
        Protected Overrides Sub OnValueChanged(e As EventArgs)
            MyBase.OnValueChanged(e)
            RaiseEvent EditValueChanged(Me, EventArgs.Empty)
        End Sub
    End Class

    ''' <summary>
    ''' CalcEdit here is a spin box whose DecimalPlaces come from Precision, clamped to 0–10. The
    ''' DevExpress CalcEdit instead drops down a calculator.
    ''' </summary>
    Public Class CalcEdit
        Inherits SpinEdit
        Public Sub New()
            MyBase.New(New RepositoryItemCalcEdit)
        End Sub
        Public Shadows ReadOnly Property Properties As RepositoryItemCalcEdit
            Get
                Return DirectCast(BaseProperties, RepositoryItemCalcEdit)
            End Get
        End Property
        Protected Overrides Sub ApplyProperties(sender As Object, e As EventArgs)
            DecimalPlaces = Math.Max(0, Math.Min(10, Properties.Precision))
            MyBase.ApplyProperties(sender, e)
        End Sub
    End Class

    Public Class PictureEdit
        Inherits PictureBox
        Public Event EditValueChanged As EventHandler
        Private ReadOnly _props As New RepositoryItemPictureEdit
        Private _value As Object

        Public Sub New()
            AddHandler _props.Changed, Sub()
                                           Select Case _props.SizeMode
                                               ' Squeeze maps to Zoom, which also enlarges small
                                               ' images; StretchHorizontal and StretchVertical fall
                                               ' to Normal. In DevExpress, Squeeze shows an image
                                               ' at its own size and shrinks it only when it is
                                               ' larger than the editor.
                                               Case PictureSizeMode.Zoom, PictureSizeMode.Squeeze : SizeMode = PictureBoxSizeMode.Zoom
                                               Case PictureSizeMode.Stretch : SizeMode = PictureBoxSizeMode.StretchImage
                                               Case Else : SizeMode = PictureBoxSizeMode.Normal
                                           End Select
                                           If Not _props.Appearance.BackColor.IsEmpty Then BackColor = _props.Appearance.BackColor
                                       End Sub
        End Sub
        Public ReadOnly Property Properties As RepositoryItemPictureEdit
            Get
                Return _props
            End Get
        End Property
        Public Property EditValue As Object
            Get
                Return _value
            End Get
            Set(v As Object)
                _value = v
                If TypeOf v Is Image Then
                    Image = DirectCast(v, Image)
                ElseIf TypeOf v Is Byte() Then
                    Try
                        Image = Image.FromStream(New IO.MemoryStream(DirectCast(v, Byte())))
                    Catch ex As ArgumentException
                        Image = Nothing
                    End Try
                Else
                    Image = Nothing
                End If
                RaiseEvent EditValueChanged(Me, EventArgs.Empty)
            End Set
        End Property
    End Class

    Public Class TrackBarControl
        Inherits TrackBar
        Public Event EditValueChanged As EventHandler
        Private ReadOnly _props As New RepositoryItemTrackBar

        Public Sub New()
            AddHandler _props.Changed, Sub()
                                           Minimum = _props.Minimum
                                           Maximum = Math.Max(_props.Minimum, _props.Maximum)
                                           LargeChange = _props.LargeChange
                                       End Sub
        End Sub
        Public ReadOnly Property Properties As RepositoryItemTrackBar
            Get
                Return _props
            End Get
        End Property
        Public Property EditValue As Object
            Get
                Return Value
            End Get
            Set(v As Object)
                If v Is Nothing OrElse IsDBNull(v) Then Exit Property
                Value = Math.Max(Minimum, Math.Min(Maximum, CInt(v)))
            End Set
        End Property
        Protected Overrides Sub OnValueChanged(e As EventArgs)
            MyBase.OnValueChanged(e)
            RaiseEvent EditValueChanged(Me, EventArgs.Empty)
        End Sub
    End Class

    Public Class MarqueeProgressBarControl
        Inherits ProgressBar
        Private ReadOnly _props As New RepositoryItemMarqueeProgressBar
        Public Sub New()
            Style = ProgressBarStyle.Marquee
            AddHandler _props.Changed, Sub() MarqueeAnimationSpeed = If(_props.Paused, 0, 100)
        End Sub
        Public ReadOnly Property Properties As RepositoryItemMarqueeProgressBar
            Get
                Return _props
            End Get
        End Property
        Public Property EditValue As Object
    End Class
End Namespace
