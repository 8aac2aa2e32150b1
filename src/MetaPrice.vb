' Holds one code's buy and sell quote and raises PropertyChanged whenever a bound value actually
' changes. Every settable property goes through SetField, which skips equal values and stamps the
' change time when Buy or Sell changes. HasChanged reads that stamp to flag a price that moved
' within about the last second. The string constructor fills the properties from a
' semicolon-separated record.
Imports System.ComponentModel
Imports System.Runtime.CompilerServices

Public Class MetaPrice
    Implements IDisposable, INotifyPropertyChanged
    Private disposedValue As Boolean = False        ' To detect redundant calls

    Private _Code As String
    Private _OldBuy As Double

    Sub New()
    End Sub

    ''' <summary>
    ''' Expects at least four fields in the order Code;Buy;Sell;LastUpdate. With fewer, indexing
    ''' throws and the empty Catch keeps whatever was set before that point. Data without any
    ''' semicolon leaves every field at its default.
    ''' </summary>
    Sub New(Data As String)
        Try
            If InStr(Data, ";") > 0 Then
                Dim x() = Data.Split(";")
                If Not x(0) Is Nothing Then Me.Code = x(0).Trim()
                If Not x(1) Is Nothing Then Me.Buy = ToNumeric(x(1).Trim())
                If Not x(2) Is Nothing Then Me.Sell = ToNumeric(x(2).Trim())
                ' The trimmed text is converted to Date implicitly, so an unparsable value throws
                ' into the Catch.
                If Not x(3) Is Nothing Then Me.LastUpdate = x(3).Trim()
                Me.OnPropertyChanged()
            End If
        Catch ex As Exception
        End Try
    End Sub

    <Browsable(True)>
    Public Property Code As String
        Get
            Return _Code
        End Get
        Set(value As String)
            SetField(_Code, value, "Code")
        End Set
    End Property

    Private _OldSell As Double

    Private _Buy As Decimal
    <Browsable(True)>
    Public Property Buy As Decimal
        Get
            Return _Buy
        End Get
        Set(value As Decimal)
            SetField(_Buy, value, "Buy")
        End Set
    End Property

    Private _Sell As Decimal
    <Browsable(True)>
    Public Property Sell As Decimal
        Get
            Return _Sell
        End Get
        Set(value As Decimal)
            SetField(_Sell, value, "Sell")
        End Set
    End Property

    ''' <summary>
    ''' Computed in Decimal, then converted: Sell 10.5 and Buy 10.2 give 0.3. It raises no change
    ''' event of its own.
    ''' </summary>
    Public ReadOnly Property Spread As Double
        Get
            Return Convert.ToDouble(Sell - Buy)
        End Get

    End Property

    Private _LastUpdate As Date
    <Browsable(True)>
    Public Property LastUpdate As Date
        Get
            Return _LastUpdate
        End Get
        Set(value As Date)
            SetField(_LastUpdate, value, "LastUpdate")
        End Set
    End Property

    Private _LastChangeDate As Date
    Private _HasChanged As Boolean

    <Browsable(True)>
    Public ReadOnly Property HasChanged As Boolean
        Get
            ' An item whose price never changed still holds the default Date here, so the
            ' difference is far above one second and the result is False.
            Return (DateDiff(DateInterval.Second, _LastChangeDate, Now) < 1)
        End Get

    End Property
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
            End If
        End If
        Me.disposedValue = True
    End Sub

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    Public Event PropertyChanged(sender As Object, e As PropertyChangedEventArgs) Implements INotifyPropertyChanged.PropertyChanged

    Protected Function SetField(Of T)(ByRef field As T, value As T, propertyName As String) As Boolean
        If EqualityComparer(Of T).Default.Equals(field, value) Then Return False
        ' Equal values already returned above, so the stamp marks only real price changes.
        If propertyName = "Buy" Or propertyName = "Sell" Then _LastChangeDate = Now
        field = value
        OnPropertyChanged(propertyName)
        Return True
    End Function

    Protected Overridable Sub OnPropertyChanged(propertyName As String)
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
    End Sub

    ''' <summary>
    ''' Public shortcut that re-raises the Buy notification without changing any value.
    ''' </summary>
    Public Sub OnPropertyChanged()
        OnPropertyChanged("Buy")
    End Sub

End Class
