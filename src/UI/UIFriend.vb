' Holds one friend entry from the remote trading service as a bindable object. Every setter goes
' through SetField, which stores the value and raises PropertyChanged only when the value actually
' differs. Status also raises StatusChanged for listeners that care about that flag alone. The
' shared ToList call fetches the current account's friends using the program's authentication
' header and converts the service objects into instances of this class.
Imports System.ComponentModel
Imports Trader.FXRemote
Namespace UI
Public Class UIFriend : Implements IDisposable, INotifyPropertyChanged

    Public Event StatusChanged(Value As Boolean)

    Public Property ClientId As Integer
    Public Property Terminal As String
    Public Property NickName As String
    Public Property CompanyName As String
    Public Property Mobile As String

    Private _Status As Boolean
    Public Property Status As Boolean
        Get
            Return Me._Status
        End Get
        Set(value As Boolean)
            If Me._Status = value Then Return
            ' StatusChanged fires before the field is stored, so a handler that reads Status still
            ' sees the old value; PropertyChanged follows afterwards from SetField.
            RaiseEvent StatusChanged(value)
            SetField(Me._Status, value, "Status")
        End Set
    End Property

    Private _New As Boolean
    Public Property [New] As Boolean
        Get
            Return Me._New
        End Get
        Set(value As Boolean)
            SetField(Me._New, value, "New")
        End Set
    End Property

    Public Event PropertyChanged(sender As Object, e As System.ComponentModel.PropertyChangedEventArgs) Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' Returns True only when the value changed; assigning an equal value, such as Nothing over
    ''' Nothing, stores nothing and raises no event.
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

    Public Shared Function ToList() As List(Of UIFriend)
        ' If the call throws, the empty Catch lets the function end without a Return, so it yields
        ' Nothing just as a null response does.
        Try
            Using FXData As New FXData
                FXData.AuthHeaderValue = Program.Authentication
                Dim Response As FXFriend() = FXData.GetFriendList(Program.AccountId)
                If Response IsNot Nothing Then
                    Return Response.ConvertList(Of UIFriend)()
                Else
                    Return Nothing
                End If
            End Using
        Catch ex As Exception
        Finally
        End Try
    End Function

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
