' Login form that gates access to the rest of the program. Its shared constructor sets the thread
' and application culture, registers skins and, unless the command line is exactly "/NoUpdate",
' asks the server for its version and calls RunUpdate when that version is newer; any failure
' there is silently ignored. On load the login links stay disabled while the server list is
' fetched. On show, saved settings are restored and the server ID is validated, which re-enables
' the links. A successful login checks the license and blocked state, then hides this form and
' opens a main form modally.
Imports DevExpress.XtraBars.Helpers
Imports Trader.FXRemote

Namespace FXForms
Public Class DFLogin

    Private _FoundServer As Boolean

    Shared Sub New()

        Threading.Thread.CurrentThread.CurrentCulture = Culture
        Threading.Thread.CurrentThread.CurrentUICulture = Culture
        Windows.Forms.Application.CurrentCulture = Culture

        DevExpress.UserSkins.BonusSkins.Register()
        DevExpress.Skins.SkinManager.EnableFormSkins()

        Try

            If Microsoft.VisualBasic.Command <> "/NoUpdate" Then

                Using sv As New FXData()

                    sv.AuthHeaderValue = Authentication

                    Dim ver As String = sv.GetVersion()

                    ' CompareTo gives 1 only when the server's version is newer than the running
                    ' one, so an equal or older version skips the update. A version string that
                    ' cannot be parsed throws and is swallowed by the empty Catch.
                    If Version.Parse(ver).CompareTo(My.Application.Info.Version) = 1 Then

                        RunUpdate(ver)

                    End If

                End Using

            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Setting this also enables or disables the login button and both links together, so they can
    ''' never be used before a server has been matched.
    ''' </summary>
    Private Property FoundServer As Boolean
        Get
            Return _FoundServer
        End Get
        Set(value As Boolean)
            _FoundServer = value
            BtnLogin.Enabled = value
            BtnCreateAccount.Enabled = value
            BtnForgetPassword.Enabled = value
        End Set
    End Property

    Public Sub FormLoad() Handles MyBase.Load
        FoundServer = False

        SkinHelper.InitSkinGallery(FrmMain.RGBSkin, True)
        SOLVETOR.ChartData.Read()
        Me.Text = "Telvorix FXTrader Login V" & My.Application.Info.Version.ToString
        GetServers()

    End Sub

    Sub GetServers()
        Try

            Using remote As New FXRemote.FXData

                remote.AuthHeaderValue = Authentication

                ' Fills the shared Servers list that ServerValidate later searches by Id.
                Servers.AddRange(FXExtensions.ConvertList(Of FXRemote.FXDB, FXRemote.FXDB)(remote.GETALLDB))

            End Using

        Catch ex As Exception
            ' Without the server list nothing else can work, so the message is shown and End
            ' terminates the whole process.
            MessageBox.Show("Internet Bağlantınızı Kontrol Ediniz.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End
        End Try

    End Sub


    Public Sub FormShown() Handles MyBase.Shown
        Setting.Read()
        Try

            TxtServer.Text = Setting.ServerID
            TxtUserName.Text = Setting.LastUserName
            ChkRemember.Checked = Setting.Remember
            ' The saved password is filled in only when Remember is on, and focus then moves to
            ' the login button.
            If Setting.Remember Then
                TxtPassword.Text = Setting.LastPassword
                BtnLogin.Focus()
            End If
            ServerValidate()
        Catch ex As Exception

        End Try
    End Sub

    Sub BeniHatirla() Handles ChkRemember.CheckedChanged
        Setting.Remember = ChkRemember.Checked
    End Sub

    Private Sub BtnCreateNewAccount_Click(sender As Object, e As EventArgs) Handles BtnCreateAccount.LinkClicked
        If FoundServer Then
            Using Form As New DFCreateAccount
                Form.ShowDialog(Me)
            End Using
        End If
    End Sub

    Private Sub BtnLogin_Click(sender As Object, e As EventArgs) Handles BtnLogin.Click

        ' Or evaluates both sides, which is harmless here because checking Server for Nothing
        ' cannot throw.
        If Not FoundServer Or Server Is Nothing Then
            MessageBox.Show("Sunucu Ayarlarında Problem Var. Lütfen Destek Alınız.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        Using remote As New FXRemote.FXData

            ' The shared Authentication object is given the selected database before it is
            ' attached to the proxy, so the Login call and later calls go against that database.
            Authentication.DBName = Server.DBName
            remote.AuthHeaderValue = Authentication

            remote.ChangeDB(Server.DBName)

            Dim res As FXRemote.FXMember = remote.Login(TxtUserName.Text, TxtPassword.Text)

            ' Two failure cases: a null result and a member whose Id is 0. Each keeps the form
            ' open and returns focus to the user name.
            If res Is Nothing Then
                MessageBox.Show("Kullanıcı Adı veya Şifre Hatalı!", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                TxtUserName.Focus()
                Exit Sub
            End If

            If res.Id = 0 Then
                MessageBox.Show("Kullanıcı Bulunamadı", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                TxtUserName.Focus()
                Exit Sub

            End If

            Member = res
            Setting.ServerID = TxtServer.Text
            Dim sunucuzamani As DateTime = remote.GetDate
            ' The fetched time is compared to local Now, and ChangeDate receives a second, fresh
            ' GetDate result.
            If sunucuzamani <> Now() Then
                ChangeDate(remote.GetDate)
            End If

            ' Whole days until expiry. If ExpDate is 10 days after server time, sure is 10 and the
            ' warning is shown; at 30 or more nothing is shown; at 0 or less the program closes.
            Dim sure As Integer = DateDiff(DateInterval.Day, sunucuzamani, Member.ExpDate)

            If sure < 30 And sure > 0 Then
                MessageBox.Show("Program Lisanınz " & sure.ToString.Trim & " Gün Sonra Sona Erecektir. Lütfen ALRETEC ile İletişime Geçiniz." & vbCrLf & "Tel:+(90)(212) 555 00 00 / GSM:+(90)(533) 555 00 01 " & vbCrLf & "Web:www.vendor.example / Email : info@vendor.example", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ElseIf sure <= 0 Then
                MessageBox.Show("Lisans Süreniz Doldu. Lütfen ALRETEC ile İletişime Geçerek Lisansınızı Yenileyiniz." & vbCrLf & "Tel:+(90)(212) 555 00 00 / GSM:+(90)(533) 555 00 01 " & vbCrLf & "Web:www.vendor.example / Email : info@vendor.example", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Program.Close()
                Exit Sub
            End If

            If Member.Blocked Then
                MessageBox.Show("Kullanıcınız Pasif Edilmiştir. Lütfen ALRETEC ile iletişime geçiniz." & vbCrLf & "Tel:+(90)(212) 555 00 00 / GSM:+(90)(533) 555 00 01 " & vbCrLf & "Web:www.vendor.example / Email : info@vendor.example", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Program.Close()
                Exit Sub
            End If

            SOLVETOR.RetriveData()

            Hide()

            DevExpress.LookAndFeel.UserLookAndFeel.Default.SkinName = Program.Setting.SkinName
            ' Index 0 opens the simple form; any other index opens the full main form. ShowDialog
            ' blocks while this form stays hidden, so the Using block stays open until that form
            ' closes.
            If ComboBoxEdit1.SelectedIndex = 0 Then
                DFSimpleForm.ShowDialog()
            Else
                FrmMain.ShowDialog()
            End If
        End Using

    End Sub

    Private Sub BtnClose_Click(sender As Object, e As EventArgs) Handles BtnClose.Click
        Program.Close()
    End Sub

    Private Sub BtnForget_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles BtnForgetPassword.LinkClicked
        If FoundServer Then
            Using Form As New DFPasswordInfo
                Form.ShowDialog(Me)
            End Using
        End If
    End Sub

    Private Sub TxtServer_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtServer.EditValueChanged

    End Sub

    Private Sub ServerValidate() Handles TxtServer.Validated

        ' Matches the entered text against each server's Id. On a match, the ID is stored in
        ' settings, the provider is shown, and FoundServer enables the login controls.
        If Program.Servers.Find(Function(f) f.Id = TxtServer.Text) IsNot Nothing Then
            Dim sr As FXRemote.FXDB = Program.Servers.Find(Function(f) f.Id = TxtServer.Text)
            Program.Setting.ServerID = sr.Id

            TxtServerName.Text = sr.Provider
            FoundServer = True

            Using remote As New FXData()

                remote.AuthHeaderValue = Authentication
                remote.AuthHeaderValue.DBName = Server.DBName
                remote.ChangeDB(Trader.Program.Server.DBName)

            End Using

            sr = Nothing

        Else

            ' An unknown ID clears the provider name and disables the login controls again.
            FoundServer = False
            TxtServerName.Text = Nothing
            MessageBox.Show("Sunucu Bulunamadı. Lütfen Tekrar Deneyiniz.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)

        End If

    End Sub
End Class
End Namespace
