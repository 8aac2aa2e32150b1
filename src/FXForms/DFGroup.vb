Namespace FXForms
Public Class DFGroup

    Sub New(ByVal _Group As Trader.UI.UIGroup)

        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Me.Group = _Group
        If Not Me.Group Is Nothing Then
            With Me.Group
                TxtGrupAdi.Text = .Code
                TxtAciklama.Text = .Description
                TxtBuyLimit.Text = .BuyLimit
                TxtSellLimit.Text = .SellLimit
                CheckEdit1.Checked = .IsActive
            End With
        Else
            ' A null group means a new group is being created.
            Me.Group = New Trader.UI.UIGroup()
        End If

    End Sub

    Public Property Group As Trader.UI.UIGroup
    Public Sub Save() Handles SimpleButton1.Click
        With Me.Group
            .AccountId = Program.AccountId
            .Code = TxtGrupAdi.Text
            .Description = TxtAciklama.Text
            .BuyLimit = ToNumeric(TxtBuyLimit.EditValue)
            .SellLimit = ToNumeric(TxtSellLimit.EditValue)
            .IsActive = CheckEdit1.Checked
            If Group.Save Then
                ' Matching by Id decides add versus update, so a group not yet in SOLVETOR.Groups is
                ' appended and an existing one is updated in place.
                Dim IX As Integer = SOLVETOR.Groups.ToList.FindIndex(Function(x) x.Id = Me.Group.Id)
                If IX = -1 Then
                    SOLVETOR.Groups.Add(Me.Group)
                Else
                    SOLVETOR.Groups(IX).Update(Me.Group)
                End If
                ' Set only when Save succeeds, so a failed save keeps the dialog open.
                Me.DialogResult = Windows.Forms.DialogResult.OK
            End If
        End With
    End Sub

    Private Sub SimpleButton2_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub
End Class
End Namespace
