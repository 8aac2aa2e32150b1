' Holds one price sample of time, symbol, buy and sell, and raises PropertyChanged through
' SetField only when a property's value really changes. ToString writes the fields as a
' semicolon-separated line, and the string constructor reads such a line back; this is the format
' ChartPriceData stores on disk.
Imports System.ComponentModel
Imports System.Math
Public Class ChartPriceItem
    Implements INotifyPropertyChanged
    Implements IDisposable

    Sub New()

    End Sub

    Sub New(Value As String)
        Dim items() As String = Value.Split(";")
        Try
            ' Fields are filled in order and any exception is swallowed, so a malformed line keeps
            ' the fields set before the failure and leaves the rest at their defaults; for
            ' example, a two-part line sets Date and Symbol but leaves Buy and Sell at zero.
            Me.Date = items(0)
            Me.Symbol = items(1)
            Me.Buy = ToNumeric(items(2))
            Me.Sell = ToNumeric(items(3))

        Catch ex As Exception

        End Try
    End Sub

    ReadOnly Property Time As DateTime
        Get
            ' Keeps only hour and minute: 14:37:52 is formatted as "14:37" and parsed back onto
            ' the current day's date.
            Return Convert.ToDateTime(Me.Date.ToString("HH:mm"))
        End Get
    End Property

    Public Property [Date] As DateTime
        Get
            Return _Date
        End Get
        Set(value As DateTime)
            SetField(_Date, value, "Date")
        End Set
    End Property
    Dim _Date As DateTime
    Private _Symbol As String

    Public Property Symbol As String
        Get
            Return _Symbol
        End Get
        Set(value As String)
            SetField(_Symbol, value, "Symbol")
        End Set
    End Property

    Private _Buy As Double

    <Browsable(True)>
    Public Overridable Property Buy As Double
        Get
            Return _Buy
        End Get
        Set(ByVal value As Double)
            SetField(_Buy, value, "Buy")
        End Set
    End Property

    Private _Sell As Decimal

    <Browsable(True)>
    Public Overridable Property Sell As Decimal
        Get
            Return _Sell
        End Get
        Set(ByVal value As Decimal)
            SetField(_Sell, value, "Sell")
        End Set
    End Property

    ReadOnly Property Spread As Decimal
        Get
            ' Example: Sell 1.23456 and Buy 1.234 differ by 0.00056, which rounds to 0.0006.
            Return Round(Me.Sell - Me.Buy, 4)
        End Get
    End Property

    Public Overrides Function ToString() As String
        Return Me.Date.ToString & ";" &
               Me.Symbol & ";" &
               Me.Buy.ToString.Replace(",", ".") & ";" &
               Me.Sell.ToString.Replace(",", ".")
    End Function

    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    Protected Function SetField(Of T)(ByRef field As T, ByVal value As T, ByVal propertyName As String) As Boolean
        ' Assigning an equal value raises no event and returns False.
        If EqualityComparer(Of T).Default.Equals(field, value) Then Return False
        field = value
        OnPropertyChanged(propertyName)
        Return True
    End Function

    Protected Overridable Sub OnPropertyChanged(ByVal propertyName As String)
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
    End Sub

#Region " IDisposable Support "

    Private disposedValue As Boolean

    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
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
#End Region
End Class
