Imports Trader.FXRemote

Namespace FXForms
    ''' <summary>
    ''' New account on the chosen server. The server gives the member its terminal number, which
    ''' is the login name.
    ''' </summary>
    Public Class DFCreateAccount
        Inherits DevExpress.XtraEditors.XtraForm

        ''' <summary>
        ''' Declared without instances. The constructor loop assigns each one by matching its label
        ''' text, so renaming a label in the array needs the same change in the Select Case, or the
        ''' field stays Nothing.
        ''' </summary>
        Friend TxtCompanyName, TxtPerson, TxtNickName, TxtCity, TxtMobile, TxtPhone, TxtPassword As DevExpress.XtraEditors.TextEdit
        Friend WithEvents BtnSave As New DevExpress.XtraEditors.SimpleButton With {.Text = "Kaydet"}
        Friend WithEvents BtnCancel As New DevExpress.XtraEditors.SimpleButton With {.Text = "Vazgec"}

        Public Sub New()
            Text = "Yeni Hesap"
            FormBorderStyle = FormBorderStyle.FixedDialog
            ClientSize = New Size(330, 300)
            ' Rows sit 32 pixels apart and labels drop 3 pixels to line up with the boxes. After
            ' seven rows y is 234, which puts the buttons at 244.
            Dim y As Integer = 10
            For Each f In {"Firma", "Yetkili", "Rumuz", "Şehir", "Cep Tel", "Telefon", "Şifre"}
                Controls.Add(New DevExpress.XtraEditors.LabelControl With {.Text = f, .Location = New Point(10, y + 3)})
                Dim t As New DevExpress.XtraEditors.TextEdit With {.Location = New Point(110, y), .Width = 200}
                Controls.Add(t)
                Select Case f
                    Case "Firma" : TxtCompanyName = t
                    Case "Yetkili" : TxtPerson = t
                    Case "Rumuz" : TxtNickName = t
                    Case "Şehir" : TxtCity = t
                    Case "Cep Tel" : TxtMobile = t
                    Case "Telefon" : TxtPhone = t
                    Case "Şifre" : TxtPassword = t : t.Properties.UseSystemPasswordChar = True
                End Select
                y += 32
            Next
            BtnSave.Location = New Point(110, y + 10)
            BtnCancel.Location = New Point(210, y + 10)
            Controls.AddRange(New Control() {BtnSave, BtnCancel})
        End Sub

        Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
            ' Company and mobile are checked after trimming but the password as typed, so a
            ' password made only of spaces passes.
            If TxtCompanyName.Text.Trim = "" Or TxtMobile.Text.Trim = "" Or TxtPassword.Text = "" Then
                MessageBox.Show("Firma, Cep Tel ve Şifre Girilmelidir.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            Try
                Dim m As New FXMember With {.CompanyName = TxtCompanyName.Text, .Person = TxtPerson.Text, .NickName = TxtNickName.Text,
                    .City = TxtCity.Text, .Mobile = TxtMobile.Text, .Phone = TxtPhone.Text, .Password = TxtPassword.Text}
                Using remote As New FXData
                    ' The program-wide Authentication value goes into the proxy's header field
                    ' before the call, so it is sent with the request.
                    remote.AuthHeaderValue = Authentication
                    m = remote.CreateAccount(m)
                End Using
                ' The server's reply has replaced m. Nothing means no account was made; otherwise
                ' the new Terminal is shown.
                If m Is Nothing Then
                    MessageBox.Show("Hesap Oluşturulamadı.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    MessageBox.Show("Hesabınız Oluşturuldu." & vbNewLine & "TerminalNo : " & m.Terminal, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ' Setting DialogResult closes the form when it was shown with ShowDialog.
                    DialogResult = DialogResult.OK
                End If
            Catch ex As Exception
                ' Network errors and SOAP faults land here. The form stays open so the user can
                ' try again.
                MessageBox.Show("Hesap Oluşturulamadı." & vbNewLine & "(" & ex.Message & ")", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End Try
        End Sub

        Private Sub BtnCancel_Click(sender As Object, e As EventArgs) Handles BtnCancel.Click
            ' Closes the form without contacting the server.
            Close()
        End Sub
    End Class
End Namespace
