''' <summary>
''' The day's transactions (UITransaction rows) and the open positions (OrderItem rows).
''' </summary>
Public Class GirdTransaction
    Inherits GridControl
End Class
