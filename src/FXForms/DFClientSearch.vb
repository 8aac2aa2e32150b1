Imports Trader.FXRemote
Imports Trader.UI
Namespace FXForms
Public Class DFClientSearch
    ''' <summary>
    ''' Terminal record fetched on the client-id page; the pin page fills its fields from it and the
    ''' details page saves from it, so those steps depend on this page having run first.
    ''' </summary>
    Dim Member As FXMember
    ''' <summary>
    ''' Empty until a code is generated; ReSend reads empty as "no code yet" and makes a new one
    ''' instead of resending.
    ''' </summary>
    Dim PinCode As String = ""
    ''' <summary>
    ''' Set only when SendSms reports success, so a failed send leaves the earlier time in place and
    ''' ReSend's 120-second wait still runs from that earlier send.
    ''' </summary>
    Dim PinCodeSendDate As DateTime
    ''' <summary>
    ''' Setting e.Handled to True on a page cancels the move forward, keeping the user on that page
    ''' to correct input.
    ''' </summary>
    Private Sub WizardControl1_NextClick(sender As Object, e As DevExpress.XtraWizard.WizardCommandButtonClickEventArgs) Handles WizardControl1.NextClick
        If e.Page Is WpClientId Then
            Using df As New FXData()
                df.AuthHeaderValue = Authentication
                '---Kendisini Eklemesini Engelle.
                If TxtTerminalNo.Text = Program.Member.Terminal Then
                    MessageBox.Show("Kendinizi Terminal Olarak Ekleyemezsiniz.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    TxtTerminalNo.Text = Nothing
                    e.Handled = True
                    Return
                End If
                '---Daha Önce Eklenmis mi Bir Bakalım
                If df.FindMyClientTerminal(AccountId, TxtTerminalNo.Text) Then
                    MessageBox.Show("Bu Terminal Daha Önceden Eklenmiş. Tekrar Ekleyemezsiniz.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    e.Handled = True : Return
                End If
                '---Member Bilgisini Getir
                Member = df.GetTerminal(TxtTerminalNo.Text).ConvertTo(Of FXMember)()
                ' An Id of 0 from the converted lookup result is treated as "no such terminal".
                If Member.Id = 0 Then
                    MessageBox.Show(TxtTerminalNo.Text & " Numaralı Terminal Yok. Lütfen Tekrar Deneyiniz.", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    e.Handled = True
                Else
                    Dim bytes(3) As Byte
                    Using rng As New System.Security.Cryptography.RNGCryptoServiceProvider()
                        rng.GetBytes(bytes)
                    End Using
                    ' The random unsigned value mod 846398 gives 0 to 846397, so with 132548 added
                    ' the code is always six digits, from 132548 to 978945; for example, 1000000
                    ' mod 846398 = 153602, and adding 132548 gives 286150.
                    PinCode = (132548 + CInt(BitConverter.ToUInt32(bytes, 0) Mod 846398UI)).ToString
                    If df.SendSms(Member.Mobile, Program.Member.CompanyName & " Sizinle Çalışmak İstiyor. Dogrulama Kodunuz :" & PinCode) Then
                        PinCodeSendDate = Now
                    End If
                End If
            End Using
            ' The pin page stays locked until TxtPinCodeChanged sees the typed text equal PinCode;
            ' clearing the box also clears any earlier match.
            WpPinCode.AllowNext = False
            TxtPinCode.Text = Nothing

        End If
        If e.Page Is WpPinCode Then
            '--Bilgileri Doldur
            TxtFirma.Text = Member.CompanyName
            TxtYetkili.Text = Member.Person
            TxtSehir.Text = Member.City
            TxtCepTelefonu.Text = Member.Mobile
            TxtIsTelefonu.Text = Member.Phone
            ' Selects the first price group loaded into the combo on form load, so GroupId has a
            ' value when saving.
            CmbFiyatGrubu.ItemIndex = 0
        End If
        If e.Page Is WpDetails Then
            '-Save Settings
            Dim uic As New UIClient()
            uic.AccountId = AccountId
            uic.ClientId = Member.Id
            uic.Client = Member.CompanyName
            uic.GroupId = CInt(CmbFiyatGrubu.EditValue)
            uic.Teminat = CType(Utils.ToNumeric(CStr(TxtTeminat.EditValue)), Decimal)
            uic.Factor = CType(Utils.ToNumeric(CStr(txtkaldirac.EditValue)), Integer)
            uic.ML = CType(Utils.ToNumeric(TxtML.Text), Decimal)
            uic.MC = CType(Utils.ToNumeric(CStr(TxtMC.EditValue)), Decimal)
            uic.MS = CType(Utils.ToNumeric(CStr(TxtMs.EditValue)), Decimal)
            uic.IsBuy = ChkBuy.Checked
            uic.IsSell = ChkSell.Checked
            uic.CheckOrder = ChkOrder.Checked
            ' Only a successful save adds the client and the friend entry to the shared SOLVETOR
            ' lists; otherwise the wizard stays on the details page.
            If uic.Save() Then

                SOLVETOR.Clients.Add(uic)
                SOLVETOR.Friends.Add(New UIFriend() With {.ClientId = uic.ClientId, .CompanyName = Member.CompanyName, .Mobile = Member.Mobile, .NickName = Member.NickName, .Terminal = Member.Terminal})
            Else
                e.Handled = True
            End If
        End If
    End Sub
    Private Sub ReSend() Handles BtnResend.Click
        If Not String.IsNullOrEmpty(PinCode) Then
            ' Before any successful send, PinCodeSendDate holds DateTime's default value, so the
            ' elapsed seconds are huge and the first resend goes straight through.
            Dim Elapsed As Long = DateDiff(DateInterval.Second, PinCodeSendDate, Now)
            If Elapsed > 120 Then

                Using df As New FXData()
                    df.AuthHeaderValue = Authentication
                    If df.SendSms(Member.Mobile, Program.Member.CompanyName & " Sizinle Çalışmak İstiyor. Dogrulama Kodunuz :" & PinCode) Then
                        PinCodeSendDate = Now
                    End If
                End Using
            Else
                ' Shows the seconds left; for example, 45 seconds after a send it reports 75.
                MessageBox.Show("Tekrar Pin Kodu İstemeniz İçin " & (120 - Elapsed).ToString & " Saniye Beklemelisiniz.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Else
            ' Same six-digit generation as on the client-id page, used when no code exists yet.
            Dim bytes(3) As Byte
            Using rng As New System.Security.Cryptography.RNGCryptoServiceProvider()
                rng.GetBytes(bytes)
            End Using
            PinCode = (132548 + CInt(BitConverter.ToUInt32(bytes, 0) Mod 846398UI)).ToString
            Using df As New FXData()
                df.AuthHeaderValue = Authentication
                If df.SendSms(Member.Mobile, Program.Member.CompanyName & " Sizinle Çalışmak İstiyor. Dogrulama Kodunuz :" & PinCode) Then
                    PinCodeSendDate = Now
                End If
            End Using

        End If
    End Sub

    Private Sub AddClient_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The combo shows each group's Code and returns its Id, which the details page reads
        ' through EditValue.
        Me.CmbFiyatGrubu.Properties.DataSource = From i As UIGroup In SOLVETOR.Groups Select New With {i.Id, i.Code}
        Me.CmbFiyatGrubu.Properties.DisplayMember = "Code"
        Me.CmbFiyatGrubu.Properties.ValueMember = "Id"

    End Sub
    Public Sub TxtPinCodeChanged() Handles TxtPinCode.TextChanged

        ' Runs on every keystroke and enables Next only on an exact string match with the
        ' generated code.
        WpPinCode.AllowNext = (TxtPinCode.Text = PinCode)
    End Sub
End Class
End Namespace
