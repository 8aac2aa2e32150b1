' Links a configured board row to a live price from SOLVETOR.Meta, found by matching MetaCode
' against each MetaPrice's Code, and derives its own Buy and Sell by scaling that price with
' Factor and adding the margins. A row is built from a six-field semicolon line, and ToString
' writes the same layout back. Every property write goes through SetField, which stores the value,
' recalculates or retries the lookup, and raises PropertyChanged. Price ticks come in through the
' WithEvents Parity field into PriceChanged. A row that is not yet linked waits on
' SOLVETOR.Meta.ListChanged until Dispose removes that handler.
Imports System.Collections.Generic
Imports System.Drawing.Design
Imports System.Linq
Imports System.ComponentModel

Namespace UI
Public Class UIBoardItem
      Implements IDisposable, INotifyPropertyChanged

#Region "Properties"

    ''' <summary>
    ''' Because the field is WithEvents, assigning it moves the PriceChanged handler from the old
    ''' MetaPrice to the new one, and setting it to Nothing detaches the handler.
    ''' </summary>
    Private WithEvents Parity As MetaPrice

    <Browsable(True)>
    Public Overridable Property MetaCode As String
        Get
            Return _MetaCode
        End Get
        Set(value As String)
            ' SetField recalculates with the previously linked Parity, if there is one. The lookup
            ' then rebinds to the new code and PriceChanged recalculates again. If no entry
            ' matches, Find yields Nothing, and Buy and Sell keep their last values.
            SetField(_MetaCode, value, "MetaCode")
            Parity = SOLVETOR.Meta.ToList.Find(Function(f) f.Code = _MetaCode)
            PriceChanged()
        End Set
    End Property

    <Browsable(True)>
    Public Overridable Property Code As String
        Get
            Return _Code
        End Get
        Set(value As String)
            SetField(_Code, value, "Code")
        End Set
    End Property

    <Browsable(True)>
    Public Overridable Property Description As String
        Get
            Return _Description
        End Get
        Set(value As String)
            SetField(_Description, value, "Description")
        End Set
    End Property

    <Browsable(True)>
    Public Overridable Property Factor As Double
        Get
            Return _Factor
        End Get
        Set(value As Double)
            SetField(_Factor, value, "Factor")
        End Set
    End Property

    <Browsable(True)>
    Public Overridable Property BuyMarj As Double
        Get
            Return _BuyMarj
        End Get
        Set(value As Double)
            SetField(_BuyMarj, value, "BuyMarj")
        End Set
    End Property

    <Browsable(True)>
    Public Overridable Property SellMarj As Decimal
        Get
            Return _SellMarj
        End Get
        Set(value As Decimal)
            SetField(_SellMarj, value, "SellMarj")
        End Set
    End Property

    Public ReadOnly Property Buy As Double
        Get
            Return _Buy
        End Get
    End Property

    Public ReadOnly Property Sell As Double
        Get
            Return _Sell
        End Get
    End Property

    Public ReadOnly Property HasChanged As Boolean
        Get
            Return _HasChanged
        End Get
    End Property


    Public ReadOnly Property LastUpdate As Date
        Get
            Return _LastUpdate
        End Get
    End Property

    Private _MetaCode, _Code, _Description As String
    Private _Factor, _BuyMarj As Double
    Private _SellMarj As Decimal
    Private _Buy, _Sell As Double
    Private _HasChanged As Boolean
    Private _LastUpdate As Date

#End Region

#Region "Constructors"

    ''' <summary>
    ''' This constructor does not subscribe to ListChanged, so the row links only when a property
    ''' set finds a match.
    ''' </summary>
    Public Sub New()

    End Sub

    Public Sub New(Item As String)
        AddHandler SOLVETOR.Meta.ListChanged, AddressOf OnMetaChanged
        ' Only MetaCode is trimmed. A line such as "EURUSD ;E1;Euro;10;0.05;0.02" fills all six
        ' fields, while any other field count leaves every property at its default, with the
        ' handler still attached.
        Dim Arr = Item.Split(";"c)
        If Arr.Length = 6 Then
            MetaCode = Arr(0).Trim
            Code = Arr(1)
            Description = Arr(2)
            Factor = Utils.ToNumeric(Arr(3))
            BuyMarj = Utils.ToNumeric(Arr(4))
            SellMarj = Utils.ToNumeric(Arr(5))
        End If
    End Sub

#End Region

#Region "Overrides"

    Public Overrides Function ToString() As String
        ' When MetaCode, Code or Description is empty, no Return runs and the function yields
        ' Nothing.
        If Not String.IsNullOrEmpty(MetaCode) And Not String.IsNullOrEmpty(Code) And Not String.IsNullOrEmpty(Description) Then
            Return (MetaCode & ";" & Code & ";" & Description & ";" & Factor.ToString & ";" & BuyMarj.ToString & ";" & SellMarj.ToString)
        End If
    End Function


#End Region

#Region "Parity Fired"

    ' An item read before the feed brought its code is linked when the code arrives.
    Private Sub OnMetaChanged(sender As Object, e As ListChangedEventArgs)
        ' Once linked, later list changes are ignored, and price updates arrive through
        ' Parity.PropertyChanged instead.
        If Parity IsNot Nothing Then Return
        Parity = SOLVETOR.Meta.ToList.Find(Function(f) f.Code = MetaCode)
        PriceChanged()
    End Sub

    Public Sub PriceChanged() Handles Parity.PropertyChanged
        If Parity IsNot Nothing Then
            ' For example, Parity.Buy 1.1, Factor 10 and BuyMarj 0.05 give a Buy of 11.05. Sell is
            ' computed the same way, with the Decimal SellMarj widened into the Double sum.
            _Buy = Parity.Buy * Factor + BuyMarj
            _Sell = Parity.Sell * Factor + SellMarj
            _HasChanged = Parity.HasChanged
            _LastUpdate = Parity.LastUpdate
            ' This one notification covers all four values assigned above.
            OnPropertyChanged("HasChanged")
        End If
    End Sub

#End Region

#Region "Dispose"

    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                RemoveHandler SOLVETOR.Meta.ListChanged, AddressOf OnMetaChanged
                Parity = Nothing
            End If
        End If
        ' The flag is set on both paths, so a repeated Dispose skips the unhook.
        Me.disposedValue = True
    End Sub

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

#End Region

    Public Event PropertyChanged(sender As Object, e As System.ComponentModel.PropertyChangedEventArgs) Implements INotifyPropertyChanged.PropertyChanged

    Protected Function SetField(Of T)(ByRef field As T, ByVal value As T, propertyName As String) As Boolean

        ' An unchanged value returns False without recalculating or raising an event.
        If EqualityComparer(Of T).Default.Equals(field, value) Then
            Return False
        Else

            field = value
            ' The field is already written at this point, so a new Factor or margin affects Buy
            ' and Sell at once. In the Else branch the lookup only links the row, and the first
            ' prices are computed on the next price event.
            If Parity IsNot Nothing Then
                _Buy = Parity.Buy * Factor + BuyMarj
                _Sell = Parity.Sell * Factor + SellMarj
                _HasChanged = Parity.HasChanged
                _LastUpdate = Parity.LastUpdate
            Else
                Parity = SOLVETOR.Meta.ToList.Find(Function(f) f.Code = MetaCode)
            End If

            OnPropertyChanged(propertyName)
            Return True
        End If
    End Function

    Protected Overridable Sub OnPropertyChanged(propertyName As String)
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
    End Sub

End Class
End Namespace
