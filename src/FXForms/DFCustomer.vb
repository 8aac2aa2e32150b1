Imports Trader.FXRemote

Namespace FXForms
    ''' <summary>
    ''' Adds a customer (Nothing) or edits the given one, saves it on the server and keeps
    ''' SOLVETOR.Customers in step.
    ''' </summary>
    Public Class DFCustomer
        Inherits DevExpress.XtraEditors.XtraForm

        ''' <summary>
        ''' Either the customer being edited or a fresh one carrying the program's AccountId. It
        ''' supplies the initial field texts and the Id and AccountId for the save, and is never
        ''' changed itself.
        ''' </summary>
        Private Customer As FXCustomer
        Friend TxtCompanyName, TxtPerson, TxtAddres, TxtCity, TxtMobile, TxtPhone, TxtEmail As DevExpress.XtraEditors.TextEdit
        Friend WithEvents BtnSave As New DevExpress.XtraEditors.SimpleButton With {.Text = "Kaydet"}
        ''' <summary>
        ''' Its DialogResult of Cancel closes a modal form without needing a handler.
        ''' </summary>
        Friend WithEvents BtnCancel As New DevExpress.XtraEditors.SimpleButton With {.Text = "Vazgec", .DialogResult = DialogResult.Cancel}

        Public Sub New(ByVal _Customer As FXCustomer)
            ' If replaces a Nothing argument with a new customer, so the rest of the form never
            ' has to check for Nothing.
            Customer = If(_Customer, New FXCustomer With {.AccountId = Program.AccountId})
            Text = "Müşteri"
            FormBorderStyle = FormBorderStyle.FixedDialog
            ClientSize = New Size(330, 300)
            Dim y As Integer = 10
            For Each f In {"Firma", "Yetkili", "Adres", "Şehir", "Cep Tel", "Telefon", "E-Posta"}
                Controls.Add(New DevExpress.XtraEditors.LabelControl With {.Text = f, .Location = New Point(10, y + 3)})
                Dim t As New DevExpress.XtraEditors.TextEdit With {.Location = New Point(110, y), .Width = 200}
                Controls.Add(t)
                Select Case f
                    ' Each box is matched to its field by label text and filled from the customer.
                    ' Renaming a label in the array needs the same change here.
                    Case "Firma" : TxtCompanyName = t : t.Text = Customer.CompanyName
                    Case "Yetkili" : TxtPerson = t : t.Text = Customer.Person
                    Case "Adres" : TxtAddres = t : t.Text = Customer.Addres
                    Case "Şehir" : TxtCity = t : t.Text = Customer.City
                    Case "Cep Tel" : TxtMobile = t : t.Text = Customer.Mobile
                    Case "Telefon" : TxtPhone = t : t.Text = Customer.Phone
                    Case "E-Posta" : TxtEmail = t : t.Text = Customer.Email
                End Select
                y += 32
            Next
            BtnSave.Location = New Point(110, y + 10)
            BtnCancel.Location = New Point(210, y + 10)
            Controls.AddRange(New Control() {BtnSave, BtnCancel})
        End Sub

        Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
            ' Only the company name is required, and it is checked after trimming.
            If TxtCompanyName.Text.Trim = "" Then
                MessageBox.Show("Firma Adı Girilmelidir.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            Try
                ' A new object is built, so the edit reaches the server without touching Customer.
                ' Id and AccountId are carried over and the rest comes from the boxes.
                Dim c As New FXCustomer With {.Id = Customer.Id, .AccountId = Customer.AccountId, .CompanyName = TxtCompanyName.Text, .Person = TxtPerson.Text,
                    .Addres = TxtAddres.Text, .City = TxtCity.Text, .Mobile = TxtMobile.Text, .Phone = TxtPhone.Text, .Email = TxtEmail.Text}
                Using remote As New FXData
                    remote.AuthHeaderValue = Authentication
                    c = remote.CustomerSave(c)
                End Using
                If c Is Nothing Then
                    MessageBox.Show("Müşteri Kayıt Edilemedi.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    ' Only the object the server returned goes into SOLVETOR.Customers, and only
                    ' when the save succeeded.
                    SOLVETOR.Customers.Add(c)
                    DialogResult = DialogResult.OK
                End If
            Catch ex As Exception
                ' A thrown error leaves the list and the form unchanged, so the user can try
                ' again.
                MessageBox.Show("Müşteri Kayıt Edilemedi." & vbNewLine & "(" & ex.Message & ")", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End Try
        End Sub
    End Class
End Namespace
