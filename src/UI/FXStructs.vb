' Two bindable view models for priced instruments, a product and a provider, each linking to a
' shared parity in SOLVETOR.Parities by ParityId and deriving Buy, Sell and Spread from that
' parity's prices plus per-side margins. Every property setter with a body goes through SetField.
' SetField skips equal values, recomputes the value date when TDay changes, relinks the parity
' when ParityId changes, and then raises PropertyChanged. Because the parity field is declared
' WithEvents, any change on the linked parity raises HasChanged on the owner, so bound views
' refresh. UIProduct also saves and deletes itself through the FXRemote.FXData service, and after
' an update or delete it broadcasts a ProductChanged socket message to the clients of its group.
' Both classes load their lists through that service for Program.AccountId.
Imports System.ComponentModel
Imports Trader.UI
Namespace UI
''' <summary>
''' Each setter feeds PropertyChanged, so a view bound to a list of these shows live values; the
''' Browsable attributes decide which properties controls that honour them will list.
''' </summary>
Public Class UIProduct : Implements IDisposable
    Implements INotifyPropertyChanged

    ''' <summary>
    ''' Starts Valor at the current time, which is also what GetDate gives for TDay 0; setting TDay
    ''' to 0 on a fresh object changes nothing, because SetField ignores equal values.
    ''' </summary>
    Sub New()
        _Valor = Now
    End Sub

#Region "Properties"

    Private _Id As Integer
    <Browsable(False)>
    Public Property Id As Integer
        Get
            Return _Id
        End Get
        Set(ByVal value As Integer)
            SetField(_Id, value, "Id")
        End Set
    End Property
    Private _AccountId As Integer
    <Browsable(False)>
    Public Property AccountId As Integer
        Get
            Return _AccountId
        End Get
        Set(ByVal value As Integer)
            SetField(_AccountId, value, "AccountId")
        End Set
    End Property

    ''' <summary>
    ''' This property is not raised through PropertyChanged, so a binding sees a new label only when
    ''' it re-reads after a TDay change. TDay 0 gives the first label and any other value gives the
    ''' second.
    ''' </summary>
    Public ReadOnly Property ProductType As String
        Get
            Return IIf(TDay = 0, "SPOT FIYAT", "VADELI FIYAT")
        End Get
    End Property

    Private _GroupId As Integer
    <Browsable(False)>
    Public Property GroupId As Integer
        Get
            Return _GroupId
        End Get
        Set(ByVal value As Integer)
            SetField(_GroupId, value, "GroupId")
        End Set
    End Property

    Private _Group As String
    Public Property Group As String
        Get
            Return _Group
        End Get
        Set(ByVal value As String)
            SetField(_Group, value, "Group")
        End Set
    End Property

    ''' <summary>
    ''' _ParityFound and _ActiveParity are set together in SetField when ParityId changes; the price
    ''' getters test the flag before touching the parity.
    ''' </summary>
    Private _ParityFound As Boolean
    ''' <summary>
    ''' Declared WithEvents, so assigning a new parity moves the Refresh handler from the old
    ''' instance to the new one, and assigning Nothing leaves no handler attached.
    ''' </summary>
    Private WithEvents _ActiveParity As UIParity
    <Browsable(False)>
    Public ReadOnly Property ActiveParity As UIParity
        Get
            Return _ActiveParity
        End Get
    End Property
    ''' <summary>
    ''' Writing a new value here is the only path that changes ActiveParity; SetField looks the
    ''' parity up afresh each time.
    ''' </summary>
    Private _ParityId As Integer
    <Browsable(False)>
    Public Property ParityId As Integer
        Get
            Return _ParityId
        End Get
        Set(ByVal value As Integer)
            SetField(_ParityId, value, "ParityId")
        End Set
    End Property
    <Browsable(True)>
    Private _Parity As String
    Public Property Parity As String
        Get
            Return _Parity
        End Get
        Set(ByVal value As String)
            SetField(_Parity, value, "Parity")
        End Set
    End Property
    Private _TDay As Integer
    <Browsable(True)>
    Public Property TDay As Integer
        Get
            Return _TDay
        End Get
        Set(ByVal value As Integer)
            SetField(_TDay, value, "TDay")
        End Set
    End Property
    Private _Valor As Date
    Public ReadOnly Property Valor As Date
        Get
            Return _Valor
        End Get
    End Property
    ''' <summary>
    ''' Reads the linked parity's price, or 0 when no parity matched ParityId.
    ''' </summary>
    <Browsable(False)>
    Public ReadOnly Property BuyPrice As Double
        Get
            If _ParityFound Then
                Return ActiveParity.Buy
            Else
                Return 0.0
            End If
        End Get
    End Property
    <Browsable(False)>
    Public ReadOnly Property SellPrice As Double
        Get
            If _ParityFound Then
                Return ActiveParity.Sell
            Else
                Return 0.0
            End If
        End Get
    End Property
    ''' <summary>
    ''' _Markup holds the last value set; the getter prefers a value derived from the margins when
    ''' they are symmetric.
    ''' </summary>
    Private _Markup As Double
    Public Property Markup As Double
        Get
            ' When both margins have the same size, Markup is their total width: BuyMarj -0.0005
            ' and SellMarj 0.0005 give 0.0010. When they differ, for example after BuyMarj is
            ' edited alone, the stored _Markup is returned. Both margins at 0 yield 0 whatever
            ' _Markup holds.
            If Math.Abs(_BuyMarj) = Math.Abs(_SellMarj) Then
                Return Math.Abs(_BuyMarj) + Math.Abs(_SellMarj)
            Else
                Return _Markup
            End If
        End Get
        Set(ByVal value As Double)
            ' Setting Markup splits it evenly around the price: 0.0010 makes BuyMarj -0.0005 and
            ' SellMarj 0.0005, and each margin setter raises its own notification after Markup's.
            ' An unchanged value leaves the margins alone even if they were edited separately.
            If value <> _Markup Then
                SetField(_Markup, value, "Markup")
                BuyMarj = (_Markup / 2) * -1
                SellMarj = (_Markup / 2)
            End If
        End Set
    End Property
    Private _BuyMarj As Decimal
    Public Property BuyMarj As Decimal
        Get
            Return _BuyMarj
        End Get
        Set(ByVal value As Decimal)
            SetField(_BuyMarj, value, "BuyMarj")
        End Set
    End Property
    Private _SellMarj As Decimal
    Public Property SellMarj As Decimal
        Get
            Return _SellMarj
        End Get
        Set(ByVal value As Decimal)
            SetField(_SellMarj, value, "SellMarj")
        End Set
    End Property
    ''' <summary>
    ''' With no parity, BuyPrice is 0, so Buy equals BuyMarj alone; UIProvider returns 0 in that
    ''' case instead.
    ''' </summary>
    <Browsable(True)>
    Public ReadOnly Property Buy As Decimal
        Get
            Return BuyPrice + _BuyMarj
        End Get
    End Property
    <Browsable(True)>
    Public ReadOnly Property Sell As Decimal
        Get
            Return SellPrice + _SellMarj
        End Get
    End Property
    Public ReadOnly Property Spread As Decimal
        Get
            ' Each margin is already inside Buy and Sell. For example, SellPrice 1.2010, BuyPrice
            ' 1.2000 and margins of ±0.0005 give Sell 1.2015 and Buy 1.1995, so Spread is 0.0020.
            Return Sell - Buy
        End Get
    End Property
    Private _GroupActive As Boolean
    <browsable(false)> Public Property GroupActive As Boolean
        Get
            Return _GroupActive
        End Get
        Set(value As Boolean)
            SetField(_GroupActive, value, "GroupActive")
        End Set
    End Property
    ''' <summary>
    ''' Without a linked parity this returns Nothing, which for a Date is its default value rather
    ''' than an empty one.
    ''' </summary>
    <browsable(true)> Public ReadOnly Property LastUpdate As Date
        Get
            If _ParityFound Then
                Return ActiveParity.LastUpdate
            Else
                Return Nothing
            End If
        End Get
    End Property

    ''' <summary>
    ''' Mirrors the linked parity's flag; Refresh raises this property's notification whenever that
    ''' parity reports any change, so bindings re-read it.
    ''' </summary>
    < _
  Browsable(True) _
      > _
    Public Overridable ReadOnly Property HasChanged() As Boolean
        Get
            If _ParityFound Then
                Return _ActiveParity.HasChanged
            Else
                Return False
            End If
        End Get
    End Property


    Private _IsActive As Boolean
    <Browsable(True)>
    Public Property IsActive As Boolean
        Get
            Return _IsActive
        End Get
        Set(ByVal value As Boolean)
            SetField(_IsActive, value, "IsActive")
        End Set
    End Property

#End Region
#Region "Functions"

    ''' <summary>
    ''' Builds the arguments in a fixed order: the action code, Id, BuyMarj, SellMarj, "1" or "0"
    ''' for IsActive, then the ClientId of every SOLVETOR.Clients entry whose GroupId equals this
    ''' product's. The client ids vary in number and come last, so the fixed fields sit at indexes 0
    ''' to 4. Id 7, zero margins, active, with clients 3 and 9, gives {"U","7","0","0","1","3","9"}.
    ''' </summary>
    Sub SendAllClient(ByVal Parameter As String)
        Dim ret As New List(Of String)
        ret.AddRange({Parameter, Id.ToString, _BuyMarj.ToString, _SellMarj.ToString})
        ret.Add(IIf(_IsActive, "1", "0").ToString)
        ret.AddRange(SOLVETOR.Clients.FindAll(Function(f) f.GroupId = Me.GroupId).Select(Function(f) f.ClientId.ToString).ToArray())
        ' The SocketMessage lives only inside this Using block, so it is disposed as soon as
        ' SendWithThread returns.
        Using f As New SocketMessage
            f.Command = HIK.ASMES.CommandType.ProductChanged
            f.arg = ret.ToArray
            f.SendWithThread()
        End Using
    End Sub

#Region "Object Datas"

    ''' <summary>
    ''' Returns True only when the service hands back a saved product. A duplicate new product, a
    ''' Nothing result or any exception all give False, and exceptions are not reported.
    ''' </summary>
    Public Function Save() As Boolean
        Try
            Using mService As New FXRemote.FXData
                mService.AuthHeaderValue = Program.Authentication
                ' Only a new product (Id 0) is checked for an existing one with the same
                ' AccountId, GroupId, ParityId and TDay; in that case the user is told and nothing
                ' is saved.
                If Id = 0 Then
                    If mService.FindProduct(AccountId, GroupId, ParityId, TDay) Then
                        MessageBox.Show("Bu Fiyat Tanımı Daha Önce Tanımlanmış. Lütfen Listeden Kontrol Ediniz.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Return False
                    End If
                End If
                ' Captured before the save, so the broadcast below depends on whether the product
                ' was new when Save began, not on what the result writes back.
                Dim mNew As Boolean = Id = 0
                Dim mResult As FXRemote.FXProduct = mService.ProductSave(FXExtensions.ConvertTo(Of FXRemote.FXProduct)(Me))
                If Not mResult Is Nothing Then
                    ' Brings this instance in line with what the service returned before clients
                    ' are told.
                    FXExtensions.Update(Me, mResult)
                    ' New products are not broadcast; only updates send "U".
                    If Not mNew Then SendAllClient("U")
                    mResult = Nothing
                    Return True
                Else
                    Return False
                End If
            End Using
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Clients are notified with "R" only when the service reports that the delete succeeded; an
    ''' exception yields False and sends nothing.
    ''' </summary>
    Public Function Delete() As Boolean
        Dim mResult As Boolean = False
        Try
            Using mservice As New FXRemote.FXData
                mservice.AuthHeaderValue = Program.Authentication
                mResult = mservice.ProductDelete(Id)
                If mResult = True Then SendAllClient("R")
            End Using
        Catch ex As Exception
            mResult = False
        End Try
        Return mResult
    End Function

    ''' <summary>
    ''' Returns Nothing both when the service gives no array and when the call throws, so callers
    ''' must test for Nothing and cannot tell the two cases apart.
    ''' </summary>
    Public Shared Function ToList() As List(Of UIProduct)
        Try
            Using mService As New FXRemote.FXData
                mService.AuthHeaderValue = Program.Authentication
                Dim mResult As FXRemote.FXProduct() = mService.GetProductList(Program.AccountId)
                If Not mResult Is Nothing Then
                    Return FXExtensions.ConvertList(Of FXRemote.FXProduct, UIProduct)(mResult)
                Else
                    Return Nothing
                End If
            End Using
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

#End Region

    ''' <summary>
    ''' Runs for any property change on the linked parity, not only price fields, and forwards it as
    ''' a HasChanged notification on this product.
    ''' </summary>
    Public Sub Refresh() Handles _ActiveParity.PropertyChanged
        OnPropertyChanged("HasChanged")
    End Sub

#End Region

#Region "INotifyPropertyChanged Implementation"

    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' Shared write path for every setter with a body. It returns False and raises nothing when the
    ''' value is equal under the type's default comparer. Otherwise it stores the value, runs the
    ''' side effects keyed on the property name, and notifies. The name strings must match these
    ''' checks exactly, or the side effects are skipped.
    ''' </summary>
    Protected Function SetField(Of T)(ByRef field As T, ByVal value As T, ByVal propertyName As String) As Boolean
        If EqualityComparer(Of T).Default.Equals(field, _
                                                 value) Then
            Return False
        End If

        field = value
        ' A new TDay moves the value date forward; see GetDate.
        If propertyName = "TDay" Then _Valor = GetDate()

        If propertyName = "ParityId" Then
            ' The parity is matched by Id in SOLVETOR.Parities. If no match is found, the product
            ' has no active parity.
            Dim i As Integer = SOLVETOR.Parities.ToList().FindIndex(Function(f As UIParity) f.Id = _ParityId)
            If i > -1 Then
                _ParityFound = True
                _ActiveParity = SOLVETOR.Parities(i)
            Else
                _ParityFound = False
                _ActiveParity = Nothing
            End If
        End If
        ' Raised after the parity link is updated, so a handler reacting to ParityId already sees
        ' the new BuyPrice and SellPrice.
        OnPropertyChanged(propertyName)


        Return True
    End Function

    Protected Overridable Sub OnPropertyChanged(ByVal propertyName As String)
        RaiseEvent PropertyChanged(Me, _
                                   New System.ComponentModel.PropertyChangedEventArgs(propertyName))
    End Sub
#End Region

#Region "IDisposable Support"
    Private disposedValue As Boolean

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
            End If
        End If
        Me.disposedValue = True
    End Sub

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region
    ''' <summary>
    ''' Steps forward once per TDay, each step adding the day count NextWorkDay returns for the date
    ''' reached so far. TDay 0 or below skips the loop and returns Now. If every call returned 1,
    ''' TDay 2 would give Now plus 2 days, keeping the time of day.
    ''' </summary>
    Public Function GetDate() As Date
        Dim toAdd As Integer
        For i As Integer = 1 To TDay
            toAdd += NextWorkDay(DateAdd(DateInterval.Day, toAdd, Now))
        Next
        Return DateAdd(DateInterval.Day, toAdd, Now)
    End Function
End Class
''' <summary>
''' Uses the same parity link and SetField flow as UIProduct, with buy and sell limits and flags in
''' place of a markup, and has no save or broadcast of its own.
''' </summary>
Public Class UIProvider : Implements IDisposable
    Implements INotifyPropertyChanged

    ''' <summary>
    ''' Plain auto-property, so changes to it raise no PropertyChanged.
    ''' </summary>
    Public Property Selected As Boolean

    Private _ProductId As Integer
    <Browsable(False)>
    Public Property ProductId As Integer
        Get
            Return _ProductId
        End Get
        Set(ByVal value As Integer)
            SetField(_ProductId, value, "ProductId")
        End Set
    End Property
    Private _ClientId As Integer
    <Browsable(False)>
    Public Property ClientId As Integer
        Get
            Return _ClientId
        End Get
        Set(ByVal value As Integer)
            SetField(_ClientId, value, "ClientId")
        End Set
    End Property

    Private _ProviderId As Integer
    <Browsable(False)>
    Public Property ProviderId As Integer
        Get
            Return _ProviderId
        End Get
        Set(ByVal value As Integer)
            SetField(_ProviderId, value, "ProviderId")
        End Set
    End Property
    ''' <summary>
    ''' Starts at the construction time and is recalculated through GetDate only when TDay actually
    ''' changes.
    ''' </summary>
    Private _Valor As Date
    Public ReadOnly Property Valor As Date
        Get
            Return _Valor
        End Get
    End Property

    Sub New()
        _Valor = Now
    End Sub
    Private _Provider As String
    Public Property Provider As String
        Get
            Return _Provider
        End Get
        Set(ByVal value As String)
            SetField(_Provider, value, "Provider")
        End Set
    End Property
    Private _ParityFound As Boolean
    Private WithEvents _ActiveParity As UIParity
    <Browsable(False)>
    Public ReadOnly Property ActiveParity As UIParity
        Get
            Return _ActiveParity
        End Get
    End Property
    Private _ParityId As Integer
    <Browsable(False)>
    Public Property ParityId As Integer
        Get
            Return _ParityId
        End Get
        Set(ByVal value As Integer)
            SetField(_ParityId, value, "ParityId")
        End Set
    End Property
    Private _Category As String
    Public Property Category As String
        Get
            Return _Category
        End Get
        Set(ByVal value As String)
            SetField(_Category, value, "Category")
        End Set
    End Property
    Private _Parity As String
    Public Property Parity As String
        Get
            Return _Parity
        End Get
        Set(ByVal value As String)
            SetField(_Parity, value, "Parity")
        End Set
    End Property

    Private _TDay As Integer
    <Browsable(False)>
    Public Property TDay As Integer
        Get
            Return _TDay
        End Get
        Set(ByVal value As Integer)
            SetField(_TDay, value, "TDay")
        End Set
    End Property
    Public ReadOnly Property BuyPrice As Double
        Get
            If _ParityFound Then
                Return ActiveParity.Buy
            Else
                Return 0.0
            End If
        End Get
    End Property
    Public ReadOnly Property SellPrice As Double
        Get
            If _ParityFound Then
                Return ActiveParity.Sell
            Else
                Return 0.0
            End If
        End Get
    End Property
    ''' <summary>
    ''' Returns 0 rather than the bare margin when the parity price is 0, including when no parity
    ''' is linked.
    ''' </summary>
    <Browsable(True)>
    Public ReadOnly Property Buy As Decimal
        Get
            If BuyPrice <> 0.0 Then
                Return BuyPrice + _BuyMarj
            Else
                Return 0.0
            End If
        End Get
    End Property
    Public ReadOnly Property Sell As Decimal
        Get
            If SellPrice <> 0.0 Then
                Return SellPrice + _SellMarj
            Else
                Return 0.0
            End If
        End Get
    End Property
    Public ReadOnly Property Spread As Decimal
        Get
            ' Uses the zero-guarded Buy and Sell, so with no prices the result is 0.
            Return Sell - Buy
        End Get
    End Property
    <Browsable(True)>
    Public ReadOnly Property LastUpdate As Date
        Get
            If _ParityFound Then
                Return ActiveParity.LastUpdate
            Else
                Return Nothing
            End If
        End Get
    End Property
    <
     Browsable(True)
    >
    Public Overridable ReadOnly Property HasChanged As Boolean
        Get
            ' Caches the parity's flag in _HasChanged. When the flag has moved, the getter updates
            ' the cache and raises HasChanged itself; a listener that re-reads the property then
            ' finds the two equal, so the notification does not repeat. With no parity, the last
            ' cached value is returned.
            If _ParityFound Then
                If _HasChanged <> _ActiveParity.HasChanged Then
                    _HasChanged = _ActiveParity.HasChanged
                    OnPropertyChanged("HasChanged")
                    Return _HasChanged
                Else
                    Return _HasChanged
                End If
            Else
                Return _HasChanged
            End If
        End Get
    End Property
    ''' <summary>
    ''' Backing cache for HasChanged; it keeps its last value after the parity link is cleared.
    ''' </summary>
    Private _HasChanged As Boolean
    Private _BuyMarj As Decimal
    <Browsable(False)>
    Public Property BuyMarj As Decimal
        Get
            Return _BuyMarj
        End Get
        Set(ByVal value As Decimal)
            SetField(_BuyMarj, value, "BuyMarj")
        End Set
    End Property
    Private _SellMarj As Decimal
    <Browsable(False)>
    Public Property SellMarj As Decimal
        Get
            Return _SellMarj
        End Get
        Set(ByVal value As Decimal)
            SetField(_SellMarj, value, "SellMarj")
        End Set
    End Property
    Private _BuyLimit As Decimal
    <Browsable(False)>
    Public Property BuyLimit As Decimal
        Get
            Return _BuyLimit
        End Get
        Set(ByVal value As Decimal)
            SetField(_BuyLimit, value, "BuyLimit")
        End Set
    End Property
    Private _SellLimit As Decimal
    <Browsable(False)>
    Public Property SellLimit As Decimal
        Get
            Return _SellLimit
        End Get
        Set(ByVal value As Decimal)
            SetField(_SellLimit, value, "SellLimit")
        End Set
    End Property
    Private _IsBuy As Boolean
    <Browsable(False)>
    Public Property IsBuy As Boolean
        Get
            Return _IsBuy
        End Get
        Set(ByVal value As Boolean)
            SetField(_IsBuy, value, "IsBuy")
        End Set
    End Property
    Private _IsSell As Boolean
    <Browsable(False)>
    Public Property IsSell As Boolean
        Get
            Return _IsSell
        End Get
        Set(ByVal value As Boolean)
            SetField(_IsSell, value, "IsSell")
        End Set
    End Property
    Private _Currency As String
    <Browsable(False)>
    Public Property Currency As String
        Get
            Return _Currency
        End Get
        Set(ByVal value As String)
            SetField(_Currency, value, "Currency")
        End Set
    End Property
    Private _IsActive As Boolean
    Public Property IsActive As Boolean
        Get
            Return _IsActive
        End Get
        Set(ByVal value As Boolean)
            SetField(_IsActive, value, "IsActive")
        End Set
    End Property
    Private _IsBlocked As Boolean
    Public Property IsBlocked As Boolean
        Get
            Return _IsBlocked
        End Get
        Set(ByVal value As Boolean)
            SetField(_IsBlocked, value, "IsBlocked")
        End Set
    End Property
    ''' <summary>
    ''' As with UIProduct.ToList, Nothing stands for both an empty service reply and a failed call.
    ''' </summary>
    Public Shared Function ToList() As List(Of UIProvider)
        Try
            Using mService As New FXRemote.FXData
                mService.AuthHeaderValue = Program.Authentication
                Dim mResult As FXRemote.FXProvider() = mService.GetProviders(Program.AccountId)
                If Not mResult Is Nothing Then
                    Return FXExtensions.ConvertList(Of FXRemote.FXProvider, UIProvider)(mResult)
                Else
                    Return Nothing
                End If
            End Using
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

#Region "INotifyPropertyChanged Implementation"
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    Protected Function SetField(Of T)(ByRef field As T, ByVal value As T, ByVal propertyName As String) As Boolean
        If EqualityComparer(Of T).Default.Equals(field, _
                                                 value) Then
            Return False
        End If

        field = value

        ' TDay triggers GetDate here as in UIProduct.
        If propertyName = "TDay" Then _Valor = GetDate()

        If propertyName = "ParityId" Then
            ' With no match, the prices fall back to 0 and LastUpdate to the default date.
            Dim i As Integer = SOLVETOR.Parities.ToList().FindIndex(Function(f As UIParity) f.Id = _ParityId)
            If i > -1 Then
                _ParityFound = True
                _ActiveParity = New UIParity
                ' This replaces the instance created on the line above. The WithEvents handler
                ' ParityChanged ends up bound to the shared SOLVETOR.Parities entry.
                _ActiveParity = SOLVETOR.Parities(i)
            Else
                _ParityFound = False
                _ActiveParity = Nothing
            End If
        End If
        OnPropertyChanged(propertyName)
        Return True
    End Function
    ''' <summary>
    ''' Handler for the linked parity's PropertyChanged. It raises HasChanged, whose getter
    ''' refreshes the cached flag when a binding reads it.
    ''' </summary>
    Public Sub ParityChanged() Handles _ActiveParity.PropertyChanged
        OnPropertyChanged("HasChanged")
    End Sub
    Protected Overridable Sub OnPropertyChanged(ByVal propertyName As String)
        RaiseEvent PropertyChanged(Me, _
                                   New System.ComponentModel.PropertyChangedEventArgs(propertyName))
    End Sub
    ''' <summary>
    ''' Same calculation as UIProduct.GetDate, driven by this provider's TDay.
    ''' </summary>
    Public Function GetDate() As Date
        Dim toAdd As Integer
        For i As Integer = 1 To TDay
            toAdd += NextWorkDay(DateAdd(DateInterval.Day, toAdd, Now))
        Next
        Return DateAdd(DateInterval.Day, toAdd, Now)
    End Function

#End Region

#Region "IDisposable Support"
    Private disposedValue As Boolean

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
            End If
        End If
        Me.disposedValue = True
    End Sub

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region
End Class
End Namespace
