Imports System.ComponentModel
Imports System.Windows.Forms.ListViewItem
Imports DevExpress.XtraEditors
Imports Microsoft.Win32


Namespace UI
''' <summary>
''' Base for bindable price rows: SetField records the prior Buy for the Status arrow and flags
''' HasChanged for about a second after a Buy or Sell change.
''' </summary>
Public Class UiPrice
    Implements IDisposable
    Implements INotifyPropertyChanged
    Private _Code As String
    ''' <summary>
    ''' OldBuy and OldSell hold the value before the latest change and are captured in SetField.
    ''' </summary>
    Private OldBuy As Double
    Private _Buy As Double
    Private OldSell As Double
    Private _Sell As Decimal
    Private _HasChanged As Boolean
    Private _LastUpdate As Date

    Public Shadows Event PropertyChanged( _
       ByVal sender As Object, _
       ByVal e As PropertyChangedEventArgs) _
       Implements INotifyPropertyChanged.PropertyChanged

    <Browsable(True)>
    Public Overridable Property Code() As String
        Get
            Return _Code
        End Get
        Set(ByVal value As String)
            SetField(_Code, value, "Code")
        End Set
    End Property

    <Browsable(True)>
    Public Overridable Property Buy() As Double
        Get
            Return _Buy
        End Get
        Set(ByVal value As Double)
            SetField(_Buy, value, "Buy")
        End Set
    End Property

    <Browsable(True)>
    Public Overridable Property Sell() As Decimal
        Get
            Return _Sell
        End Get
        Set(ByVal value As Decimal)

            SetField(_Sell, value, "Sell")
        End Set
    End Property

    Public ReadOnly Property Spread As Decimal
        Get
            ' Sell is Decimal and Buy is Double, so the subtraction is done in Double and the
            ' result is converted back to Decimal.
            Return Sell - Buy

        End Get
    End Property

    <Browsable(True)>
    Public Overridable ReadOnly Property HasChanged() As Boolean
        Get
            ' The flag clears itself on read once DateDiff reports more than one second since
            ' LastUpdate, and clearing it raises PropertyChanged from inside the getter.
            If _HasChanged AndAlso DateDiff(DateInterval.Second, LastUpdate, Now) > 1 Then
                _HasChanged = False
                OnPropertyChanged("HasChanged")
            End If
            Return _HasChanged

        End Get
    End Property

    Public ReadOnly Property Status As Image
        Get


            ' Only Buy drives the arrow; a change in Sell alone leaves the stable icon.
            If Buy > OldBuy Then
                Return My.Resources.uparrow
            ElseIf Buy < OldBuy Then
                Return My.Resources.DownArrow
            Else
                Return My.Resources.stabil
            End If
        End Get
    End Property

    Public ReadOnly Property LastUpdate As Date
        Get
            Return _LastUpdate
        End Get

    End Property

    Private disposedValue As Boolean

    ''' <summary>
    ''' There are no resources to release; the method only records that disposal happened.
    ''' </summary>
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then

            End If
        End If
        Me.disposedValue = True
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
    ''' <summary>
    ''' Returns False and changes nothing when the value is equal; otherwise stamps the time for Buy
    ''' or Sell, saves the old value, assigns the field and notifies.
    ''' </summary>
    Protected Function SetField(Of T)(ByRef field As T, value As T, _
        propertyName As String) As Boolean
        If EqualityComparer(Of T).Default.Equals(field, value) Then Return False

        If propertyName = "Buy" Or propertyName = "Sell" Then
            _LastUpdate = Now
            _HasChanged = True
        End If

        ' This must run before the field is assigned, because reading Buy here still returns the
        ' previous value that Status compares against.
        If propertyName = "Buy" Then OldBuy = Buy
        If propertyName = "Sell" Then OldSell = Sell

        field = value

        OnPropertyChanged(propertyName)
        Return True
    End Function

    Protected Overridable Sub OnPropertyChanged( _
   ByVal propertyName As String)

        RaiseEvent PropertyChanged(Me, _
         New PropertyChangedEventArgs(propertyName))

    End Sub
End Class


End Namespace
