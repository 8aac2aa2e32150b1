Imports System.IO
Imports Trader

''' <summary>The login window's jobs against the stand-in server.</summary>
<Collection("Program")>
Public Class LoginTests
    ''' <summary>Opens the login window as the program does, then types a server code and leaves the field.</summary>
    Private Shared Function Open(ByVal code As String) As FXForms.DFLogin
        ' Clearing the server list makes the new window load its servers again instead of reusing
        ' what an earlier test left in Program.
        Program.Servers.Clear()
        Dim f As New FXForms.DFLogin
        f.Show()
        ' The condition is never true, so WaitFor only uses up its 300 time limit, which gives the
        ' form's start-up work time to run before the field is set.
        Pump.WaitFor(Function() False, 300)
        f.TxtServer.Text = code
        ' Setting Text is not enough for these tests: the server code is looked up when the field
        ' is left, so each code change below is also followed by Pump.Leave.
        Pump.Leave(f.TxtServer)
        Return f
    End Function

    <Fact>
    Public Sub ServerCodeShowsItsProviderOrNotFound()
        Using s As New StandIn, f = Open("1001")
            Assert.Equal("Demo FX", f.TxtServerName.Text)
            ' A known server code turns on all three account buttons, and an unknown one below
            ' turns all of them off again.
            Assert.True(f.BtnLogin.Enabled And f.BtnCreateAccount.Enabled And f.BtnForgetPassword.Enabled)
            f.TxtServer.Text = "9999"
            Pump.Leave(f.TxtServer)
            Assert.StartsWith("Sunucu Bulunamadı", Pump.LastMessage)
            Assert.False(f.BtnLogin.Enabled Or f.BtnCreateAccount.Enabled Or f.BtnForgetPassword.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub LoginChecksPasswordTerminalAndLicence()
        Using s As New StandIn, f = Open("1001")
            ' A wrong password comes first, then an unknown terminal, and only then the correct
            ' pair, so each refusal message is checked on its own.
            f.TxtUserName.Text = "5002" : f.TxtPassword.Text = "0000" : f.BtnLogin.PerformClick()
            Assert.Equal("Kullanıcı Adı veya Şifre Hatalı!", Pump.LastMessage)
            f.TxtUserName.Text = "9999" : f.BtnLogin.PerformClick()
            Assert.Equal("Kullanıcı Bulunamadı", Pump.LastMessage)
            f.TxtUserName.Text = "5002" : f.TxtPassword.Text = "5678" : f.BtnLogin.PerformClick()
            Assert.StartsWith("Lisans Süreniz Doldu", Pump.LastMessage)
            ' Only the correct pair reaches the licence check: the member is loaded as Id 2 and
            ' the program is closed once the licence is refused.
            Assert.Equal(2, Program.Member.Id)
            Assert.True(Program.Closed)
        End Using
    End Sub

    <Fact>
    Public Sub RememberedLoginFillsTheNextStart()
        Using s As New StandIn
            Using f = Open("1001")
                f.ChkRemember.Checked = True
                f.TxtUserName.Text = "5002" : f.TxtPassword.Text = "5678" : f.BtnLogin.PerformClick()
            End Using
            ' The settings file must not hold the password as plain text, yet the next start below
            ' still fills the password field with it.
            Assert.DoesNotContain("5678", File.ReadAllText(Path.Combine(Path.GetTempPath, "SolroTo", "settings.ini")))
            ' A new UserSettings drops the values held in memory, so what the second window shows
            ' can only come from the file written at login.
            Program.Setting = New UserSettings
            Program.Servers.Clear()
            Using f As New FXForms.DFLogin
                f.Show()
                Assert.True(Pump.WaitFor(Function() f.TxtServerName.Text = "Demo FX"))
                ' Server code, terminal and password all come back from the remembered login
                ' without anything being typed.
                Assert.Equal({"1001", "5002", "5678"}, {f.TxtServer.Text, f.TxtUserName.Text, f.TxtPassword.Text})
                Assert.True(f.ChkRemember.Checked)
            End Using
            ' With Remember off, the password is not kept for the next start.
            Using f = Open("1001")
                f.ChkRemember.Checked = False
                f.TxtUserName.Text = "5002" : f.TxtPassword.Text = "5678" : f.BtnLogin.PerformClick()
            End Using
            ' Reading into a new UserSettings checks what the file holds after a login made with
            ' Remember off.
            Program.Setting = New UserSettings
            Program.Setting.Read()
            Assert.True(String.IsNullOrEmpty(Program.Setting.LastPassword))
        End Using
    End Sub

    <Fact>
    Public Sub PasswordReminderSendsTheSms()
        ' The reminder window works against the server picked by the open login window.
        Using s As New StandIn, f = Open("1001"), p As New DFPasswordInfo
            p.Show()
            p.TxtTerminalNo.Text = "5002" : p.SimpleButton1.PerformClick()
            Assert.StartsWith("Kullanıcı Bilgileriniz GSM:05550000002", Pump.LastMessage)
            ' The reminder goes out as an SMS line in StandIn's text that carries both the
            ' terminal number and its password.
            Assert.True(Pump.WaitFor(Function() s.Text.Contains("SMS 05550000002:") And s.Text.Contains("TerminalNo :5002 Sifre :5678")))
            p.TxtTerminalNo.Text = "9999" : p.SimpleButton1.PerformClick()
            Assert.StartsWith("Terminal Numarası Hatalı", Pump.LastMessage)
        End Using
    End Sub

    <Fact>
    Public Sub NewAccountIsSavedWithItsTerminal()
        ' The new account gets terminal 5003, the next number after the two sample members 5001
        ' and 5002.
        Using s As New StandIn, f = Open("1001"), a As New FXForms.DFCreateAccount
            a.Show()
            a.TxtCompanyName.Text = "Yeni Doviz" : a.TxtMobile.Text = "05550000003" : a.TxtPassword.Text = "4321"
            a.BtnSave.PerformClick()
            Assert.EndsWith("TerminalNo : 5003", Pump.LastMessage)
            Assert.Contains("<Terminal>5003</Terminal>", File.ReadAllText(s.DataFile))
        End Using
    End Sub

    <Fact>
    Public Sub UpdateCheckSaysUpToDate()
        Using s As New StandIn, f As New FrmMain
            ' Message boxes are answered automatically, so the update check's message can't block
            ' the test.
            Pump.AnswerMessageBoxes()
            Pump.Click(f.BarButtonItem5)
            Assert.Equal("Programınız En Güncel Versiyondur.", Pump.LastMessage)
        End Using
    End Sub
End Class
