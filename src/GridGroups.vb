' Lists price groups with an IsActive toggle that saves the focused group as soon as it changes.
' The view is editable only while the IsActive column has focus. The menu buttons open the group
' dialog, delete through the group itself, or reload the shared group list.
Imports System.Windows.Forms
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Grid

Public Class GridGroups

    Private TogleItem As New RepositoryItemCheckEdit() With {.CheckStyle = CheckStyles.UserDefined, .PictureChecked = My.Resources._True, .PictureUnchecked = My.Resources._False}

    Private Sub GridControl1_DataSourceChanged(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.DataSourceChanged
        If Me.View.Columns.Item("IsActive") IsNot Nothing Then Me.View.Columns.Item("IsActive").ColumnEdit = TogleItem
    End Sub

    Private Sub GridControl1_FocusedColumnChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles MyBase.FocusedColumnChanged
        ' Editing is switched with column focus, so only the IsActive cell can be changed in place
        ' and every other cell stays read-only.
        If e.FocusedColumn.FieldName = "IsActive" Then
            Me.View.OptionsBehavior.Editable = True
        Else
            Me.View.OptionsBehavior.Editable = False
        End If
    End Sub

    Private Sub GridControl1_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles MyBase.CellValueChanged
        ' The focused row is read rather than e.RowHandle, which relies on the edited cell lying
        ' in the focused row.
        Dim c As UI.UIGroup = View.GetFocusedRow
        If Not c.Save Then MessageBox.Show("Bilgiler Kayıt Edilemedi.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub GridProducts_MenuClick(ByVal e As GridControl.MButton) Handles MyBase.MenuClick
        Select Case e
            Case MButton.Add
                Using F As New FXForms.DFGroup(Nothing)
                    F.ShowDialog(Me)
                End Using
            Case MButton.Modify
                Using F As New FXForms.DFGroup(Me.View.GetFocusedRow)
                    F.ShowDialog(Me)
                End Using
            Case MButton.Remove
                Dim c As UI.UIGroup = View.GetFocusedRow
                ' The row leaves the shared list only when Delete returns True. AllowRemove is
                ' raised just around Remove and lowered again right after.
                If c.Delete Then
                    SOLVETOR.Groups.AllowRemove = True
                    SOLVETOR.Groups.Remove(c)
                    SOLVETOR.Groups.AllowRemove = False
                End If
            Case MButton.Refresh
                SOLVETOR.Groups.Read()
                View.RefreshData()
        End Select
    End Sub

End Class
