' Plain data row for an open order, with a USD value derived from the current rates.
Namespace UI
Public Class OrderItem
#Region "Properties"
    Public Property ClientId As Integer
    Public Property ClientName As String
    Public Property ParityId As Integer
    Public Property Symbol As String
    Public Property Amount As Double
    Public Property Total As Double
    Public ReadOnly Property TotalUSD As Double
        Get
            Dim r As Double
            ' Amount is valued at CurrencyA's ALIS rate, divided by the USD ALIS rate and made
            ' positive; any failure, such as a ParityId missing from SOLVETOR.Parities, returns 0.
            Try
                Dim parity = SOLVETOR.Parities.ToList().Find(Function(f) f.Id = ParityId)
                r = Math.Abs((Amount * SOLVETOR.GetExchangeRate(parity.CurrencyA, OrderType.ALIS)).Divide(SOLVETOR.GetExchangeRate("USD", OrderType.ALIS)))
            Catch ex As Exception
            End Try
            Return r
        End Get
    End Property

#End Region

End Class
End Namespace
