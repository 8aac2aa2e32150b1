' Presents a friends list. The status and unread-message columns render as picture check boxes,
' rows flagged New are drawn in the skin's critical color, and a double-click opens a chat window
' for the focused row.
Imports System.Windows.Forms
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Skins
Imports DevExpress.LookAndFeel

Public Class GridFriends

    Private Status As New RepositoryItemCheckEdit() With {.CheckStyle = CheckStyles.UserDefined, .PictureChecked = My.Resources.status_online_icon, .PictureUnchecked = My.Resources.status_offline_icon}
    Private Message As New RepositoryItemCheckEdit() With {.CheckStyle = CheckStyles.UserDefined, .PictureChecked = My.Resources.Message, .PictureUnchecked = My.Resources.MessageEmpty}

    Private Sub GridFriends_CustomDrawCell(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles MyBase.CustomDrawCell
        ' This runs for each cell, so every cell of a New row gets the color, not just one column;
        ' handles with no row object are skipped.
        Dim q As UI.UIFriend = Me.View.GetRow(e.RowHandle)
        If q IsNot Nothing Then
            If q.[New] Then
                e.Appearance.ForeColor = CommonColors.GetCriticalColor(UserLookAndFeel.Default)
            End If
        End If
    End Sub

    Private Sub GridControl1_DataSourceChanged(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.DataSourceChanged
        ' Editors are reattached on each data source change, and only to the columns the new
        ' source exposes.
        If Me.View.Columns.Item("Status") IsNot Nothing Then Me.View.Columns.Item("Status").ColumnEdit = Status
        If Me.View.Columns.Item("New") IsNot Nothing Then Me.View.Columns.Item("New").ColumnEdit = Message
    End Sub

    Private Sub GridFriends_DoubleClickView(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.DoubleClickView
        Dim f As New ChatForm(Me.View.GetFocusedRow)
        f.Show(Me)
    End Sub

End Class
