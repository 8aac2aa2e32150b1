Imports DevExpress.XtraEditors
Imports System.ComponentModel
Imports System.Web.Services

Namespace UI
''' <summary>
''' A report row for one transaction: ParityId links it to a live UIParity, ClientId sets Direction
''' against Program.AccountId, and parity changes are passed on to its own listeners.
''' </summary>
Public Class UIReportTransaction
    Implements INotifyPropertyChanged
    Public Event ParityChanged()
    <Browsable(False)>
    Public WithEvents FxParity As UIParity

    Public Property OrderId As Integer
    Public Property TicketNo As Integer

    Public Property TradeDate() As Date
    Public Property Valor() As Date

    Private _Direction As Direction
    ''' <summary>
    ''' Read-only; only the ClientId setter assigns it, so it holds its default until ClientId is
    ''' first set.
    ''' </summary>
    Public ReadOnly Property Direction() As Direction
        Get
            Return _Direction
        End Get
    End Property
    Public Property AccountId As Integer


    'Account Name
    Public Property AccountName() As String

    Public Property ClientName() As String

    Public Property TransType As TransactionType

    Public Property OrderType As OrderType

    Public Property ProductId() As Integer

    Private _ParityId As Integer
    <Browsable(False)>
    Public Property ParityId() As Integer
        Get
            Return _ParityId
        End Get
        Set(ByVal value As Integer)
            If _ParityId = value Then Return

            _ParityId = value
            ' Finds the parity by Id in SOLVETOR.Parities, or sets Nothing when none matches; the
            ' setter itself raises no notification.
            FxParity = SOLVETOR.Parities.ToList.Find(Function(fn As UIParity) fn.Id = _ParityId)
        End Set
    End Property

    Public Property Parity() As String

    Public Property Amount() As Decimal

    <Browsable(False)>
    Private _ClientId As Integer
    <Browsable(False)>
    Public Property ClientId() As Integer
        Get
            Return _ClientId
        End Get
        Set(Value As Integer)

            If _ClientId = Value Then Return

            _ClientId = Value

            ' For example, with Program.AccountId 42, a ClientId of 42 gives Gelen and 7 gives
            ' Giden; the result is recomputed only when ClientId changes.
            If _ClientId = Program.AccountId Then
                _Direction = Trader.Direction.Gelen
            Else
                _Direction = Trader.Direction.Giden
            End If

            OnPropertyChanged("ClientId")

        End Set
    End Property

    <Browsable(False)>
    Public Property Factor() As Decimal
    Public Property Price() As Decimal
    Public Property Total() As Decimal

    Public Property Currency() As String


    Public Property Description() As String

    Private _StatusId As OrderStatus
    Public Property StatusId() As OrderStatus
        Set(ByVal value As OrderStatus)
            If _StatusId = value Then Return

            _StatusId = value
            ' A status change goes through onChanged, so listeners see a "ParityId" notification
            ' rather than "StatusId".
            onChanged()
        End Set
        Get
            Return _StatusId
        End Get
    End Property

    Public Event PropertyChanged( _
       ByVal sender As Object, _
       ByVal e As PropertyChangedEventArgs) _
       Implements INotifyPropertyChanged.PropertyChanged

    <Browsable(False)>
    Public ReadOnly Property HasChanged()
        Get
            ' Returns Object: 0 unless a parity is linked and the status is Tamamlandı, otherwise
            ' the parity's flag. Reading it may clear that flag, and the resulting parity
            ' notification comes back here through onChanged.
            If Not FxParity Is Nothing And StatusId = OrderStatus.Tamamlandı Then
                Return FxParity.HasChanged
            Else
                Return 0
            End If

        End Get
    End Property


    ''' <summary>
    ''' Every parity property change, including Buy, Sell and HasChanged, is passed on as a
    ''' "ParityId" change so bound views refresh the row.
    ''' </summary>
    Public Sub onChanged() Handles FxParity.PropertyChanged
        OnPropertyChanged("ParityId")
    End Sub

    Protected Overridable Sub OnPropertyChanged( _
       ByVal propertyName As String)

        RaiseEvent PropertyChanged(Me, _
         New PropertyChangedEventArgs(propertyName))

    End Sub
    ''' <summary>
    ''' Fetches transaction reports for Program.AccountId from FirstDate, passing the string on
    ''' unchanged; returns Nothing when the service returns none or any exception occurs.
    ''' </summary>
    Public Shared Function ToReport(FirstDate As String) As List(Of UIReportTransaction)
        Try
            Using FxData As New FXRemote.FXData
                FxData.AuthHeaderValue = Program.Authentication
                Dim Tr As FXRemote.FXTransaction() = FxData.GetTransactionReports(Program.AccountId, FirstDate)
                If Not Tr Is Nothing Then
                    Return Tr.ConvertList(Of UIReportTransaction)
                End If
                Return Nothing
            End Using
        Catch ex As Exception
        Finally
        End Try
        Return Nothing
    End Function
End Class
End Namespace
