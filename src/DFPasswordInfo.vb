Imports DevExpress.XtraEditors
Public Class DFPasswordInfo
    ''' <summary>
    ''' Closes the form without contacting the service.
    ''' </summary>
    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        Try
            ' The FXData client is disposed when the Using block ends, even when an exception is
            ' thrown, and its auth header is set before the lookup call.
            Using _Comp As New FXRemote.FXData
                _Comp.AuthHeaderValue = Program.Authentication
                Dim FXMember As FXRemote.FXMember
                FXMember = _Comp.GetTerminal(Me.TxtTerminalNo.Text)
                If Not FXMember Is Nothing Then
                    ' A returned member with Id 0 is treated as a wrong terminal number.
                    If FXMember.Id = 0 Then
                        MessageBox.Show("Terminal Numarası Hatalı. Lütfen Terminal Numarasını Kontrol Ediniz.", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Else
                        ' Texts the terminal number and password to the member's stored mobile,
                        ' and shows a confirmation only when SendSMS returns True; otherwise
                        ' nothing is shown.
                        If Utils.SendSMS(FXMember.Mobile, "Telvorix FX Giriş Bilgileriniz TerminalNo :" & FXMember.Terminal & " Sifre :" & FXMember.Password) = True Then
                            MessageBox.Show("Kullanıcı Bilgileriniz GSM:" & FXMember.Mobile & " Nolu Telefonu Gönderilmiştir.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)

                        End If


                    End If
                Else
                    ' A Nothing result gets the same connection warning as any exception caught
                    ' below.
                    MessageBox.Show("Lütfen İnternet Bağlantınızı Kontrol Ediniz.", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            End Using

        Catch ex As Exception
            MessageBox.Show("Lütfen İnternet Bağlantınızı Kontrol Ediniz.", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
End Class
