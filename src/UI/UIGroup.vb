' Represents a price group of the current account, with buy and sell limits and an active flag, as
' a bindable object whose setters raise PropertyChanged through SetField only on real changes.
' Save and Delete push the group to the remote service under the program's authentication header.
' After a successful update or delete, SendAllClient broadcasts a GroupChanged socket message
' naming every client assigned to the group. ToList loads the account's groups from the same
' service.
Imports System.ComponentModel
Imports Trader.FXRemote
Namespace UI
Public Class UIGroup : Implements IDisposable, INotifyPropertyChanged
    Private _Id As Integer
    Private _AccountId As Integer
    Private _Code As String
    Private _Description As String
    Private _BuyLimit As Double
    Private _SellLimit As Double
    Private _IsActive As Boolean

    ''' <summary>
    ''' Browsable(False) keeps Id and AccountId out of property grids and out of grid columns
    ''' generated according to BrowsableAttribute, while Code and Description are marked to be
    ''' shown.
    ''' </summary>
    <Browsable(False)>
    Public Property Id As Integer
        Get
            Return _Id
        End Get
        Set(value As Integer)
            SetField(_Id, value, "Id")
        End Set
    End Property

    <Browsable(False)>
    Public Property AccountId As Integer
        Get
            Return _AccountId
        End Get
        Set(value As Integer)
            SetField(_AccountId, value, "AccountId")
        End Set
    End Property

    <Browsable(True)>
    Public Property Code As String
        Get
            Return _Code
        End Get
        Set(value As String)
            SetField(_Code, value, "Code")
        End Set
    End Property

    <Browsable(True)>
    Public Property Description As String
        Get
            Return _Description
        End Get
        Set(value As String)
            SetField(_Description, value, "Description")
        End Set
    End Property

    Public Property BuyLimit As Double
        Get
            Return _BuyLimit
        End Get
        Set(value As Double)
            SetField(_BuyLimit, value, "BuyLimit")
        End Set
    End Property

    Public Property SellLimit As Double
        Get
            Return _SellLimit
        End Get
        Set(value As Double)
            SetField(_SellLimit, value, "SellLimit")
        End Set
    End Property

    Public Property IsActive As Boolean
        Get
            Return _IsActive
        End Get
        Set(value As Boolean)
            SetField(_IsActive, value, "IsActive")
        End Set
    End Property

    ''' <summary>
    ''' Message arguments by position: Parameter, AccountId, BuyLimit, SellLimit, "1"/"0" for
    ''' IsActive, then the Id of every client in SOLVETOR.Clients whose GroupId matches. Example: "G",
    ''' account 7, limits 1.5 and 2, active, clients 3 and 9 give {"G","7","1.5","2","1","3","9"}.
    ''' With no matching clients only the first five are sent.
    ''' </summary>
    Public Sub SendAllClient(ByVal Parameter As String)
        Dim l As New List(Of String)
        ' Double.ToString follows the current culture, so the decimal separator in the sent limits
        ' depends on the machine's settings.
        l.AddRange(New String() {Parameter, Program.AccountId.ToString, BuyLimit.ToString, SellLimit.ToString})
        ' IIf returns Object, hence the ToString to get a String.
        l.Add(IIf(IsActive, "1", "0").ToString)
        ' Matching uses this object's Id, and clients are listed in the order they sit in
        ' SOLVETOR.Clients.
        l.AddRange(SOLVETOR.Clients.FindAll(Function(f) f.GroupId = Id).Select(Function(c) c.ClientId.ToString).ToArray)
        Using CMessage As New SocketMessage
            CMessage.Command = HIK.ASMES.CommandType.GroupChanged
            CMessage.arg = l.ToArray
            CMessage.SendWithThread()
        End Using
    End Sub

    Public Function Save() As Boolean
        Try
            Using FXData As New FXData
                FXData.AuthHeaderValue = Program.Authentication
                ' Captured before the service call and before Update, so the decision reflects the
                ' state as sent: Id 0 means an insert, and inserts are not broadcast.
                Dim Insert As Boolean = Id = 0
                Dim Response As FXGroup = FXData.GroupSave(Me.ConvertTo(Of FXGroup)())
                If Response IsNot Nothing Then
                    If Not Insert Then
                        ' The broadcast reads this object's own fields, before Update applies the
                        ' service's reply.
                        SendAllClient("G")
                    End If
                    Me.Update(Response)
                    Response = Nothing
                    Return True
                Else
                    Return False
                End If
            End Using
        Catch ex As Exception
            ' Any exception is reported only as False; the caller gets no detail.
            Return False
        End Try
    End Function

    Public Function Delete() As Boolean
        Dim Response As Boolean = False
        Try
            Using FXData As New FXData
                FXData.AuthHeaderValue = Program.Authentication
                ' A positive count blocks deletion: the user sees an information message
                ' containing that count, and GroupDelete is never called.
                Dim UsedOrders As Integer = FXData.GroupInUse(Id)
                If UsedOrders > 0 Then
                    MessageBox.Show("Bu Gruba ait " & UsedOrders.ToString.Trim() & " Adet Fiyat Tanımlı. İptal Edemezsiniz.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return False
                End If
                Response = FXData.GroupDelete(Id)
                If Response Then
                    ' The removal notice carries the same arguments as a change notice, only with
                    ' "R" as the first one, so clients still holding this GroupId are named in it.
                    SendAllClient("R")
                End If
            End Using
        Catch ex As Exception
            ' Exceptions, including any from GroupInUse, turn into False, and no message is shown
            ' in that case.
            Response = False
        End Try
        Return Response
    End Function

    ''' <summary>
    ''' Returns Nothing both for a null response and on any exception, so callers must test for
    ''' Nothing rather than for an empty list.
    ''' </summary>
    Public Shared Function ToList() As List(Of UIGroup)
        Try
            Using FXData As New FXData
                FXData.AuthHeaderValue = Program.Authentication
                Dim Response As FXGroup() = FXData.GetGroupList(Program.AccountId)
                If Response IsNot Nothing Then
                    Return Response.ConvertList(Of UIGroup)()
                Else
                    Return Nothing
                End If
            End Using
        Catch ex As Exception
            Return Nothing
        Finally
        End Try
    End Function

    Public Event PropertyChanged(sender As Object, e As System.ComponentModel.PropertyChangedEventArgs) Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' Stores the value and raises PropertyChanged only when the default equality comparer sees a
    ''' difference, returning whether it did.
    ''' </summary>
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
            ' Nothing is released here; the flag is set whether or not disposing is True.
            If disposing Then

            End If
        End If
        Me.disposedValue = True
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
