Imports System.ComponentModel
Namespace UI
''' <summary>
''' Credit, Debit and Currency are stored. NET and NETUSD are computed on every read.
''' </summary>
Public Class UIPosition : Implements IDisposable, INotifyPropertyChanged
    Private _ClientId As Integer
    Private _ClientName As String
    Private _Currency As String
    Private _Credit As Double
    Private _Debit As Double

    Public Property ClientId As Integer
        Get
            Return _ClientId
        End Get
        Set(value As Integer)
            SetField(_ClientId, value, "ClientId")
        End Set
    End Property

    Public Property ClientName As String
        Get
            Return _ClientName
        End Get
        Set(value As String)
            SetField(_ClientName, value, "ClientName")
        End Set
    End Property

    Public Property Currency As String
        Get
            Return _Currency
        End Get
        Set(value As String)
            SetField(_Currency, value, "Currency")
        End Set
    End Property

    Public Property Credit As Double
        Get
            Return _Credit
        End Get
        Set(value As Double)
            SetField(_Credit, value, "Credit")
        End Set
    End Property

    Public Property Debit As Double
        Get
            Return _Debit
        End Get
        Set(value As Double)
            SetField(_Debit, value, "Debit")
        End Set
    End Property

    ''' <summary>
    ''' Example: Credit 1000, Debit 250 give 750. No PropertyChanged is raised for NET or NETUSD, so
    ''' a bound view that changes Credit or Debit must refresh them itself.
    ''' </summary>
    Public ReadOnly Property NET As Double
        Get
            Return Me.Credit - Me.Debit
        End Get
    End Property

    Public ReadOnly Property NETUSD As Double
        Get
            ' The position is valued at this currency's ALIS rate, then divided by the USD ALIS
            ' rate to express it in dollars. Example: NET 750, currency rate 35, USD rate 30 give
            ' 750 × 35 / 30 = 875. Rates are read from SOLVETOR on each access, so the value moves with
            ' the rates.
            Dim TV As Double = Me.NET * SOLVETOR.GetExchangeRate(Me.Currency, OrderType.ALIS)
            Return TV.Divide(SOLVETOR.GetExchangeRate("USD", OrderType.ALIS))
        End Get
    End Property

    Public Event PropertyChanged(sender As Object, e As System.ComponentModel.PropertyChangedEventArgs) Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

    Protected Function SetField(Of T)(ByRef field As T, ByVal value As T, ByVal propertyName As String) As Boolean
        If EqualityComparer(Of T).[Default].Equals(field, value) Then
            Return False
        End If

        field = value
        Me.OnPropertyChanged(propertyName)
        Return True
    End Function

    Protected Overridable Sub OnPropertyChanged(ByVal propertyName As String)
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
    End Sub

    ' IDisposable

    Private disposedValue As Boolean

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        ' To detect redundant calls
        If Not disposedValue Then
            If disposing Then

            End If
        End If
        disposedValue = True
    End Sub

#Region " IDisposable Support "
    ' Do not change or add Overridable to these methods.
    ' Put cleanup code in Dispose(ByVal disposing As Boolean) above.
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class
End Namespace
