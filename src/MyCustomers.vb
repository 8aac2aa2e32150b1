' Keeps an in-memory list of customers fetched from the FXData service for Program.AccountId,
' merged by Id so existing objects are updated in place rather than replaced. Read fetches the
' full list, adds or updates each customer, then removes any whose Id the server no longer
' returned.
Imports Trader.FXRemote

Public Class MyCustomers : Inherits List(Of FXCustomer) : Implements IDisposable
    Private IsRead As Boolean
    Public Overloads Sub Add(ByVal Item As FXCustomer)
        Dim MatchId = Function(f As FXCustomer) f.Id = Item.Id
        Dim index = Me.ToList().FindIndex(MatchId)
        If index = -1 Then
            MyBase.Add(Item)
        Else
            Me.Item(index).Update(Item)
        End If
    End Sub

    Public Sub Read()
        ' IsRead stops a second Read from starting while one is in progress; it is cleared at the
        ' end whether or not the fetch succeeded.
        If IsRead = False Then
            IsRead = True
            Try
                Dim List As New List(Of FXCustomer)
                Try
                    Using fx As New FXData
                        fx.AuthHeaderValue = Program.Authentication
                        List.AddRange(fx.GetCustomerList(Program.AccountId))
                    End Using
                Catch ex As Exception
                    ' On a fetch error the message is shown and List stays empty, so the removal
                    ' below empties this collection too.
                    MessageBox.Show("Müşteriler Sunucudan Alınırken Bir Hata Oluştu." + vbCrLf + "(" + ex.Message + ")", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End Try
                For Each Customer In List
                    Add(Customer)
                Next
                RemoveAll(Function(e) Not List.ToList().Exists(Function(N) N.Id = e.Id))
                List = Nothing
            Catch ex As Exception
            End Try
            IsRead = False
        End If
    End Sub

    Private disposedValue As Boolean

    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
            End If
        End If
        Me.disposedValue = True
    End Sub
#Region " IDisposable Support "
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region
End Class
