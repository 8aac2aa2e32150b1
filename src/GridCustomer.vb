' Drives the customer grid's toolbar. On load it shows the payment, new-order and header items,
' and every menu button is dispatched on the focused row. Add and Modify open a modal customer
' dialog. Remove deletes through the remote data service before dropping the row from the shared
' customer list. Payment and NewOrder open non-modal forms locked to the focused customer.
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors.Repository
Imports Trader.FXForms

Public Class GridCustomer
    Public Sub GridInit() Handles MyBase.Load
        BtnPayment.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
        BtnNewOrder.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
        TrHeader.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
    End Sub

    Private Sub GridProducts_MenuClick(ByVal e As GridControl.MButton) Handles MyBase.MenuClick
        Select Case e
            Case MButton.Add
                ' Add passes Nothing where Modify passes the focused row, and the view is
                ' refreshed only when the dialog returns OK.
                Using f As New FXForms.DFCustomer(Nothing)
                    If f.ShowDialog(Me) = DialogResult.OK Then
                        View.RefreshData()
                    End If
                End Using
            Case MButton.Modify
                Using f As New FXForms.DFCustomer(View.GetFocusedRow)
                    If f.ShowDialog(Me) = DialogResult.OK Then
                        View.RefreshData()
                    End If
                End Using
            Case MButton.Remove
                Try
                    Dim c As FXRemote.FXCustomer = View.GetFocusedRow
                    Using d As New FXRemote.FXData
                        ' The service call carries the program's authentication header. The local
                        ' list and view change only if CustomerDelete returns True, so a refused
                        ' delete leaves the grid untouched.
                        d.AuthHeaderValue = Program.Authentication
                        If d.CustomerDelete(c.Id) Then
                            SOLVETOR.Customers.Remove(c)
                            View.RefreshData()
                        End If
                    End Using
                Catch ex As Exception
                    ' Any exception ends here and the row stays in place, including the one raised
                    ' when nothing is focused and c is Nothing.
                    MessageBox.Show("Müşteri İptal Edilemedi." & vbNewLine & "(" & ex.Message & ")", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End Try
            Case MButton.Refresh
                View.RefreshData()
            Case MButton.Payment
                Dim d As FXRemote.FXCustomer = Me.View.GetFocusedRow
                If d Is Nothing Then Exit Select
                Dim fx As New FXForms.DILocalPayment
                ' The values are set after Show, so they apply once the form's Load has run.
                ' Disabling both combos then freezes account type index 1 and the customer id.
                fx.Show(Me)
                fx.CmbHesapTipi.SelectedIndex = 1
                fx.CmbHesapTipi.Enabled = False
                fx.CmbMusteri.EditValue = d.Id
                fx.CmbMusteri.Enabled = False
            Case MButton.NewOrder
                Dim f As FXRemote.FXCustomer = Me.View.GetFocusedRow
                If f Is Nothing Then Exit Select
                Dim fx As New FXForms.DILocalOrder
                fx.Show(Me)
                fx.CmbMusteri.EditValue = f.Id
                fx.CmbMusteri.Enabled = False
        End Select
    End Sub
End Class
