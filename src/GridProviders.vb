''' <summary>
''' Providers' spot quotes. New Order, Enter or a double click opens a market order for the focused
''' quote.
''' </summary>
Public Class GridProviders
    Inherits GridControl

    Private Sub GridProviders_MenuClick(ByVal e As MButton) Handles MyBase.MenuClick
        If e <> MButton.Modify AndAlso e <> MButton.NewOrder Then Exit Sub
        Dim p As UI.UIProvider = View.GetFocusedRow
        If p IsNot Nothing Then
            Dim f As New FXForms.DFMarketOrder(p)
            f.Show(Me)
        End If
    End Sub

    Private Sub GridProviders_DoubleClickView(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.DoubleClickView
        GridProviders_MenuClick(MButton.NewOrder)
    End Sub
End Class
