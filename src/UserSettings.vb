Imports DevExpress.LookAndFeel
Public Class UserSettings
    ''' <summary>
    ''' Every value is stored in the Login section of settings.ini.
    ''' </summary>
    Dim settings As New IniFiles("settings.ini")

    ''' <summary>
    ''' Program.Member must be set, because the skin, terminal and password are first copied into
    ''' Program.Setting.
    ''' </summary>
    Public Sub Save()
        Program.Setting.SkinName = UserLookAndFeel.Default.SkinName
        Program.Setting.LastUserName = Program.Member.Terminal
        Program.Setting.LastPassword = Program.Member.Password

        settings.WriteStr("Login", "UserName", LastUserName)
        ' The password is written encrypted only when Remember is true. Otherwise an empty value
        ' is stored.
        settings.WriteStr("Login", "Password", If(Remember, Crypto.Encrypt(LastPassword), ""))
        settings.WriteStr("Login", "Server", ServerID)
        settings.WriteStr("Login", "SkinName", SkinName)
        settings.WriteStr("Login", "Remember", Remember.ToString)
        settings.WriteStr("Login", "Trade", Program.Trade.ToString)
    End Sub

    ''' <summary>
    ''' Missing keys fall back to the given defaults. Boolean.Parse throws if a Remember or Trade
    ''' value is not True or False.
    ''' </summary>
    Public Sub Read()
        LastUserName = settings.GetStr("Login", "UserName", "")
        LastPassword = Crypto.Decrypt(settings.GetStr("Login", "Password", ""))
        SkinName = settings.GetStr("Login", "SkinName", "")
        ServerID = settings.GetStr("Login", "Server", "")
        Remember = Boolean.Parse(settings.GetStr("Login", "Remember", "False"))
        Program.Trade = Boolean.Parse(settings.GetStr("Login", "Trade", "False"))
    End Sub

    Public Property SkinName As String
    Public Property LastUserName As String
    Public Property LastPassword As String
    Public Property ServerID As String
    Public Property Remember As Boolean

End Class
