' Shows clients in a grid whose flag columns appear as picture check boxes and are the only
' editable cells. Any cell edit saves the focused client at once. Menu actions open search, info
' and payment forms, or delete and reload clients through SOLVETOR.Clients, then refresh the view.
' F3 and F4 switch CheckOrder for all clients after a confirmation.
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors.Repository
Imports Trader.UI
Public Class GridClients

    ''' <summary>
    ''' F3 turns check order on and F4 turns it off for every client in SOLVETOR.Clients, each only
    ''' after the user answers Yes; No leaves everything unchanged.
    ''' </summary>
    Private Sub GridClients_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles View.KeyDown
        If e.KeyCode = Keys.F3 Then
            If MessageBox.Show("Tüm Clientların Check Order'ı Açılacaktır. Onaylıyor musunuz?", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                SOLVETOR.Clients.SetCheckOrder(True)
            End If
        End If

        If e.KeyCode = Keys.F4 Then
            If MessageBox.Show("Tüm Clientların Check Order'ı Kapatılacaktır. Onaylıyor musunuz?", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                SOLVETOR.Clients.SetCheckOrder(False)
            End If
        End If


    End Sub

    ''' <summary>
    ''' Used by all the ordinary flag columns: checked shows one picture and unchecked the other.
    ''' </summary>
    Private TogleItem As New RepositoryItemCheckEdit With {.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.UserDefined, .PictureChecked = My.Resources._True, .PictureUnchecked = My.Resources._False}

    ''' <summary>
    ''' The pictures are swapped relative to TogleItem, so a blocked client (True) shows the picture
    ''' the other columns use for False.
    ''' </summary>
    Private TogleBlocked As New RepositoryItemCheckEdit With {.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.UserDefined, .PictureChecked = My.Resources._False, .PictureUnchecked = My.Resources._True}
    ''' <summary>
    ''' Runs on load and hides the payment button and the header bar item.
    ''' </summary>
    Public Sub GridInit() Handles Me.Load
        Me.BtnPayment.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        TrHeader.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
    End Sub

    ''' <summary>
    ''' Editors are attached each time the data source changes. Each column is looked up first, so a
    ''' source that lacks one of these fields is skipped rather than raising an error.
    ''' </summary>
    Private Sub GridControl1_DataSourceChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DataSourceChanged
        If Me.View.Columns("IsSell") IsNot Nothing Then
            View.Columns("IsSell").ColumnEdit = TogleItem
        End If
        If Me.View.Columns("IsBuy") IsNot Nothing Then
            View.Columns("IsBuy").ColumnEdit = TogleItem
        End If
        If Me.View.Columns("IsBlocked") IsNot Nothing Then
            View.Columns("IsBlocked").ColumnEdit = TogleBlocked
        End If

        If Me.View.Columns("Trade") IsNot Nothing Then
            View.Columns("Trade").ColumnEdit = TogleItem
        End If


        If Me.View.Columns("CheckOrder") IsNot Nothing Then
            View.Columns("CheckOrder").ColumnEdit = TogleItem
        End If

    End Sub

    Private Sub GridControl1_FocusedColumnChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles Me.FocusedColumnChanged
        ' Editing is switched on only while one of the five flag columns has focus, so every other
        ' cell stays read-only. With no focused column the grid is also read-only.
        If e.FocusedColumn IsNot Nothing AndAlso (e.FocusedColumn.FieldName = "IsSell" Or e.FocusedColumn.FieldName = "IsBuy" Or e.FocusedColumn.FieldName = "CheckOrder" Or e.FocusedColumn.FieldName = "Trade" Or e.FocusedColumn.FieldName = "IsBlocked") Then
            Me.View.OptionsBehavior.Editable = True
        Else
            Me.View.OptionsBehavior.Editable = False
        End If
    End Sub
    Private Sub GridControl1_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles Me.CellValueChanged
        Dim client As UIClient
        ' The change is applied to the focused row's client, which is cast to UIClient and saved
        ' as a whole.
        client = DirectCast(Me.View.GetFocusedRow, Trader.UI.UIClient)

        ' A failed save only shows a message, and nothing here reverts the edited value.
        If Not client.Save Then
            MessageBox.Show("Bilgiler Kayıt Edilemedi.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)

        End If

    End Sub

    Private Sub GridProducts_MenuClick(e As MButton) Handles Me.MenuClick
        Select Case e
            Case MButton.Add
                Using f As New FXForms.DFClientSearch
                    f.ShowDialog(Me)
                    ' RefreshData runs after the dialog closes, so a client added through the
                    ' search form appears.
                    Me.View.RefreshData()
                End Using

            Case MButton.Modify

                Using f As New FXForms.DFClientInfo(DirectCast(Me.View.GetFocusedRow, UIClient))

                    f.ShowDialog(Me)
                    Me.View.RefreshData()
                End Using
            Case MButton.Remove

                Dim client As UIClient
                client = DirectCast(Me.View.GetFocusedRow, UIClient)
                ' The row leaves the grid only after both the delete and the removal from
                ' SOLVETOR.Clients succeed.
                If client.Delete Then
                    If SOLVETOR.Clients.Remove(client) Then Me.View.RefreshData()

                End If
            Case MButton.Refresh
                ' Reloads the client list from its source before the grid is redrawn.
                SOLVETOR.Clients.Read()
                Me.View.RefreshData()
            Case MButton.Payment

                Dim c As UIClient = DirectCast(Me.View.GetFocusedRow, UIClient)
                ' The payment form is shown modeless and is not disposed here. Its account-type
                ' and client boxes are set after Show and then locked, which fixes the payment to
                ' the first account type and the focused client.
                Dim FrmPayment As New FXForms.DILocalPayment
                FrmPayment.Show(Me)
                FrmPayment.CmbHesapTipi.SelectedIndex = 0
                FrmPayment.CmbHesapTipi.Enabled = False

                FrmPayment.CmbMusteri.EditValue = c.ClientId
                FrmPayment.CmbMusteri.Enabled = False

        End Select

    End Sub


End Class
