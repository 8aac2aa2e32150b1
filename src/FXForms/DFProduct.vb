' A dialog edits an existing UIProduct or creates a new one. The constructor binds the price-group
' and parity lookups to SOLVETOR data, and the Shown handler copies the product into the editors,
' or picks the first lookup rows when there is none. The save button writes the editors back into
' the product and calls Save. On success it adds a new product to SOLVETOR.Products and sets
' DialogResult to OK.
Imports DevExpress.XtraEditors.Repository
Imports Trader.UI
Namespace FXForms
Public Class DFProduct
    Private WithEvents Product As UIProduct

    Sub New(Product As UIProduct)
        ' This call is required by the designer.
        InitializeComponent()

        Me.Product = Product
        ' Add any initialization after the InitializeComponent() call.
        With Me.CmbFiyatGrubu.Properties
            ' Each row is an anonymous Id/Code pair, so EditValue holds the Id, which SaveProduct
            ' stores as GroupId.
            .DataSource = From i In SOLVETOR.Groups Select New With {i.Id, i.Code}
            .DisplayMember = "Code"
            .ValueMember = "Id"
        End With

        With Me.CmbParite.Properties
            .DataSource = From i In SOLVETOR.Parities Select New With {i.Id, i.Code}
            .DisplayMember = "Code"
            .ValueMember = "Id"
        End With

    End Sub
    Public Sub SaveProduct() Handles SimpleButton1.Click
        Try
            ' A new product is created on the first save only, so retrying after a failed save
            ' reuses the same instance.
            If Me.Product Is Nothing Then
                Product = New UIProduct
            End If
            ' This is read before Save runs, so the add step below depends on the product's state
            ' before saving.
            Dim isNew As Boolean = Product.Id = 0
            Product.AccountId = Program.AccountId
            Product.ParityId = Me.CmbParite.EditValue
            ' The list index itself is stored as TDay and FormShown restores it as the index, so
            ' the item order of CmbVade must stay fixed.
            Product.TDay = Me.CmbVade.SelectedIndex
            Product.GroupId = Me.CmbFiyatGrubu.EditValue
            Product.BuyMarj = Utils.ToNumeric(Me.TxtAFormul.Text)
            Product.SellMarj = Utils.ToNumeric(TxtSFormul.Text)
            Product.IsActive = Me.CheckEdit1.Checked
            If Not Product.Save() Then
                MessageBox.Show("Bilgileriniz Kayıt Edilemedi.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            If isNew Then
                ' AllowNew is opened only around this one Add and closed again right after it.
                SOLVETOR.Products.AllowNew = True
                SOLVETOR.Products.Add(Product)
                SOLVETOR.Products.AllowNew = False
            End If
            Me.DialogResult = System.Windows.Forms.DialogResult.OK

        Catch ex As Exception
            MessageBox.Show("Bilgileriniz Kayıt Edilemedi." & vbNewLine & "(" & ex.Message & ")", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Public Sub FormShown() Handles Me.Shown
        Try
            ' For an existing product, parity, group and TDay are locked, so only the margins and
            ' the active flag can be changed.
            If (Me.Product IsNot Nothing) Then
                Me.CmbParite.EditValue = Me.Product.ParityId
                Me.CmbVade.SelectedIndex = Me.Product.TDay
                Me.CmbFiyatGrubu.EditValue = Me.Product.GroupId
                Me.CmbParite.Enabled = False
                Me.CmbFiyatGrubu.Enabled = False
                Me.CmbVade.Enabled = False
                Me.TxtAFormul.EditValue = Me.Product.BuyMarj
                Me.TxtSFormul.EditValue = Me.Product.SellMarj
                Me.CheckEdit1.Checked = Product.IsActive
            Else
                Me.CmbFiyatGrubu.ItemIndex = 0
                Me.CmbParite.ItemIndex = 0
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub SimpleButton2_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton2.Click
        ' This closes without saving, and DialogResult is not set to OK.
        Me.Close()
    End Sub
End Class
End Namespace
