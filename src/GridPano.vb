' Manages board entries held in the shared MyBoard list. It refreshes the view on load and sends
' each menu button to a modal dialog, a removal or a full reload.
Imports DevExpress.UserSkins
Imports DevExpress.Skins
Imports System.Windows.Forms
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Grid

Public Class GridPano

    Public Sub MeShown() Handles MyBase.Load
        Me.View.RefreshData()
    End Sub

    Private Sub GridProducts_MenuClick(ByVal e As GridControl.MButton) Handles MyBase.MenuClick
        Select Case e
            Case MButton.Add
                Using df As New FXForms.DFPano(Nothing)
                    df.ShowDialog(Me)
                End Using
            Case MButton.Modify
                Using df As New FXForms.DFPano(Me.View.GetFocusedRow)
                    df.ShowDialog(Me)
                End Using
            Case MButton.Remove
                SOLVETOR.MyBoard.AllowRemove = True
                SOLVETOR.MyBoard.Remove(Me.View.GetFocusedRow)
                ' The removal is persisted by saving the whole list, and Save is called while
                ' AllowRemove is still True.
                SOLVETOR.MyBoard.Save()
                SOLVETOR.MyBoard.AllowRemove = False
            Case MButton.Refresh
                ' Read reloads the list before the view redraws from it.
                SOLVETOR.MyBoard.Read()
                Me.View.RefreshData()
        End Select
    End Sub
End Class
