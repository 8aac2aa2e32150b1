' Wraps a product price grid held in GridControl1, whose events it handles directly. Column focus
' decides what can be edited: the three margin columns get a five-decimal spin editor, and
' IsActive gets a picture toggle. Any committed change saves the focused product at once. The menu
' buttons open the product dialog, delete through the product, or reload the shared product list,
' and adding requires at least one price group.
Imports System.Windows.Forms
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Grid

Public Class GridProducts
    ''' <summary>
    ''' Mask n5 shows five decimal places, and each spin step moves the value by 0.005, e.g. from
    ''' 1.25000 to 1.25500.
    ''' </summary>
    Private ResItem As New RepositoryItemSpinEdit() With {.EditMask = "n5", .Increment = 0.005D}
    Private TogleItem As New RepositoryItemCheckEdit() With {.CheckStyle = CheckStyles.UserDefined, .PictureChecked = My.Resources._True, .PictureUnchecked = My.Resources._False}

    Private Sub GridControl1_DataSourceChanged(ByVal sender As Object, ByVal e As EventArgs) Handles GridControl1.DataSourceChanged
        If Me.GridControl1.View.Columns.Item("IsActive") IsNot Nothing Then Me.GridControl1.View.Columns.Item("IsActive").ColumnEdit = TogleItem
    End Sub

    Public Property NullText() As String
        Get
            Return GridControl1.NullText
        End Get
        Set(ByVal value As String)
            GridControl1.NullText = value
        End Set
    End Property

    Private Sub GridControl1_FocusedColumnChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles GridControl1.FocusedColumnChanged
        ' Editable is cleared first, so moving off an editable column always locks the grid before
        ' the new column is checked.
        Me.GridControl1.View.OptionsBehavior.Editable = False
        If e.FocusedColumn.FieldName = "BuyMarj" Or e.FocusedColumn.FieldName = "SellMarj" Or e.FocusedColumn.FieldName = "Markup" Then
            ' The spin editor is attached each time one of these columns gains focus, not when the
            ' data source changes.
            e.FocusedColumn.ColumnEdit = ResItem
            Me.GridControl1.View.OptionsBehavior.Editable = True
        ElseIf e.FocusedColumn.FieldName = "IsActive" Then
            Me.GridControl1.View.OptionsBehavior.Editable = True
        Else
            Me.GridControl1.View.OptionsBehavior.Editable = False
        End If
    End Sub

    Private Sub GridControl1_CellValueChanged(ByVal sender As Object, ByVal e As CellValueChangedEventArgs) Handles GridControl1.CellValueChanged
        Dim P As UI.UIProduct = GridControl1.View.GetFocusedRow
        If Not P.Save Then MessageBox.Show("Bilgiler Kayıt Edilemedi.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub GridProducts_MenuClick(ByVal e As GridControl.MButton) Handles GridControl1.MenuClick
        Select Case e
            Case GridControl.MButton.Add
                ' With no groups the product dialog is never opened. Answering Yes only creates a
                ' group, and Add must be pressed again.
                If SOLVETOR.Groups.Count = 0 Then
                    If MessageBox.Show("Fiyat Tanımlayabilmeniz için Önce Fiyat Grubu Tanımlamalısınız. Şimdi Tanımlamak İstermisiniz ?", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                        Using F As New FXForms.DFGroup(Nothing)
                            F.ShowDialog(Me)
                        End Using
                    End If
                Else
                    Using df As New FXForms.DFProduct(Nothing)
                        df.ShowDialog(Me)
                    End Using
                End If
            Case GridControl.MButton.Modify
                Using df As New FXForms.DFProduct(GridControl1.View.GetFocusedRow)
                    df.ShowDialog(Me)
                End Using
            Case GridControl.MButton.Remove
                Dim P As UI.UIProduct = GridControl1.View.GetFocusedRow
                ' This follows the same pattern as groups: the product deletes itself, then leaves
                ' the shared list with AllowRemove raised only around Remove.
                If P.Delete Then
                    SOLVETOR.Products.AllowRemove = True
                    SOLVETOR.Products.Remove(P)
                    SOLVETOR.Products.AllowRemove = False
                End If
            Case GridControl.MButton.Refresh
                SOLVETOR.Products.Read()
                GridControl1.View.RefreshData()
        End Select
    End Sub

    Private Sub DateNavigator1_EditDateModified(ByVal sender As Object, ByVal e As EventArgs)

    End Sub
End Class
