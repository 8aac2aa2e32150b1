' A form edits one board item or creates a new one. The constructor fills the pair combo with the
' codes from SOLVETOR.Meta and, when given an item, copies its fields into the editors.
' SaveProduct writes the editors back, adds a new item to SOLVETOR.MyBoard, then saves the board.
Imports Trader.UI

Namespace FXForms
Public Class DFPano

    ''' <summary>
    ''' The item being edited; Nothing means the first save creates one.
    ''' </summary>
    Private WithEvents Product As UIBoardItem

    Public Sub New(Product As UIBoardItem)
        InitializeComponent()

        Me.Product = Product

        CmbParite.Properties.Items.AddRange((From mp In SOLVETOR.Meta Select mp.Code).ToArray)
        ' Preselects the first code, so a new item starts with a pair chosen.
        CmbParite.SelectedIndex = 0

        If Product IsNot Nothing Then
            CmbParite.Text = Product.MetaCode
            TxtCode.Text = Product.Code
            TxtDescription.Text = Product.Description
            TxtFactor.EditValue = Product.Factor
            TxtAFormul.EditValue = Product.BuyMarj
            TxtSFormul.EditValue = Product.SellMarj
        End If
    End Sub

    Public Sub SaveProduct() Handles SimpleButton1.Click
        Try
            If Product IsNot Nothing Then
                Product.MetaCode = CmbParite.Text
                Product.Code = TxtCode.Text
                Product.Description = TxtDescription.Text
                ' Only Factor is converted to a number; the two margins take the editor values as
                ' they are.
                Product.Factor = Utils.ToNumeric(TxtFactor.EditValue)
                Product.BuyMarj = TxtAFormul.EditValue
                Product.SellMarj = TxtSFormul.EditValue
                ' The item is edited in place, so saving the board is enough to store the change.
                SOLVETOR.MyBoard.Save()
            Else
                Product = New UIBoardItem()
                Product.MetaCode = CmbParite.Text
                Product.Code = TxtCode.Text
                Product.Description = TxtDescription.Text
                Product.Factor = Utils.ToNumeric(TxtFactor.EditValue)
                Product.BuyMarj = TxtAFormul.EditValue
                Product.SellMarj = TxtSFormul.EditValue
                ' After this, Product refers to the added item, so a later click takes the edit
                ' branch and adds no duplicate.
                SOLVETOR.MyBoard.Add(Product)
                SOLVETOR.MyBoard.Save()
            End If
        Catch ex As Exception
            ' A new item that failed before it was added is made again on the next click.
            If Not SOLVETOR.MyBoard.Contains(Product) Then Product = Nothing
            MessageBox.Show("Bilgileriniz Kayıt Edilemedi." & vbNewLine & "(" & ex.Message & ")", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub SimpleButton2_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub
End Class
End Namespace
