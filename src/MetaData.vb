''' <summary>
''' Keeps one MetaPrice per code, updated from messages raised by Socket.PriceRecived. An AllData
''' message carries many price strings and a Price message carries one. Each string goes through
''' UpdatePrice, which either updates the matching entry in place or appends a new one.
''' </summary>
Public Class MetaData
    Inherits BindingList(Of MetaPrice)
    Sub New(ByVal ISynchronize As ComponentModel.ISynchronizeInvoke)
        Me.ISynchronize = ISynchronize
        AddHandler Socket.PriceRecived, AddressOf PriceRecived
    End Sub
    Dim IsPriceRunning As Boolean = False
    Private Sub PriceRecived(Sock As SocketMessage)
        ' A message that arrives while another is being processed is dropped, and the busy flag is
        ' cleared.
        If Not IsPriceRunning Then
            IsPriceRunning = True
            Try
                Select Case Sock.Command
                    Case HIK.ASMES.CommandType.AllData
                        For Each Item As String In Sock.arg
                            UpdatePrice(New MetaPrice(Item))
                        Next
                    Case HIK.ASMES.CommandType.Price
                        UpdatePrice(New MetaPrice(Sock.arg(0)))
                End Select
            Catch ex As Exception
            Finally
                IsPriceRunning = False
            End Try
        Else
            IsPriceRunning = False
        End If
    End Sub

    Public Sub UpdatePrice(Item As MetaPrice)
        Try
            ' ToList searches a copy of the items; the index still fits this list because the copy
            ' keeps the same order.
            Dim Index = Me.ToList.FindIndex(Function(f) f.Code = Item.Code)
            If Index > -1 Then
                Me(Index).Buy = Item.Buy
                Me(Index).Sell = Item.Sell
                Me(Index).LastUpdate = Item.LastUpdate
                Me(Index).OnPropertyChanged()
            Else
                Me.Add(Item)
            End If
        Catch ex As Exception

        End Try
    End Sub

    Public Function GetPrice(Currency As String) As MetaPrice
        If Me.ToList.Find(Function(f) f.Code = Currency) IsNot Nothing Then
            Return Me.ToList.Find(Function(f) f.Code = Currency)
        Else
            Return Nothing
        End If
    End Function
End Class
