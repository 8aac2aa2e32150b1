' Shared helpers used across the program: number parsing and a culture that formats with '.' for
' decimals and ',' for grouping, a time-based reference string, skin-aware colors for grid price
' columns, sound cues, SMS through a remote service, setting the machine clock through a Win32
' call, and starting an updater. The members hold no shared state. Each one reads the current
' time, skin or resources at the moment it is called. ChangeDate depends on SYSTEMTIME keeping the
' layout that SetLocalTime reads.
Imports System.Globalization
Imports DevExpress.Skins
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid
Imports DevExpress.Utils
Imports DevExpress.LookAndFeel

Public Class Utils

    ''' <summary>
    ''' Field order and Short widths match the Win32 SYSTEMTIME layout the kernel call reads by
    ''' reference, so reordering or resizing fields would set a wrong clock.
    ''' </summary>
    Private Structure SYSTEMTIME
        Public year As Short
        Public month As Short
        Public dayOfWeek As Short
        Public day As Short
        Public hour As Short
        Public minute As Short
        Public second As Short
        Public milliseconds As Short
    End Structure

    ''' <summary>
    ''' Sets the machine clock from the structure, read as local time rather than UTC.
    ''' </summary>
    <System.Runtime.InteropServices.DllImport("Kernel32.dll")> _
    Private Shared Function SetLocalTime(ByRef time As SYSTEMTIME) As Boolean
    End Function

    Public Shared Function ToNumeric(ByVal Value As String) As Double
        ' Val always reads '.' as the decimal point, whatever the culture. "1,5" gives 1.5, and
        ' text without digits gives 0. Beside a '.', a ',' groups thousands: "1,000.50" gives 1000.5.
        If InStr(Value, ".") > 0 Then Value = Replace(Value, ",", "")
        Return Val(Replace(Value, ",", "."))
    End Function

    Public Shared ReadOnly Property Culture() As CultureInfo
        Get
            ' A new instance is built on each read, so a caller may change it without touching
            ' others; Turkish culture rules stay while separators are forced, so 1234.5 with "N2"
            ' gives "1,234.50".
            Dim NewCulture As New CultureInfo("tr-TR")

            With NewCulture.NumberFormat
                .CurrencyDecimalSeparator = "."
                .CurrencyGroupSeparator = ","
                .NumberDecimalSeparator = "."
                .NumberGroupSeparator = ","
                .PercentDecimalSeparator = "."
                .PercentGroupSeparator = ","
            End With

            Return NewCulture
        End Get
    End Property

    ''' <summary>
    ''' Strips ':' and spaces from the culture's long time string, then appends milliseconds
    ''' unpadded: 14:05:09 and 7 ms gives "1405097"; the same time on another day repeats a value.
    ''' </summary>
    Public Shared Function RefNo() As String
        Dim Value As String
        Value = Replace(Replace(Now.ToLongTimeString, ":", ""), " ", "")
        Return Value + Now.Millisecond.ToString
    End Function

    Public Shared ReadOnly Property SkinColor(ByVal CommonColor As String) As Color
        Get
            ' Looks the name up in the active skin's common colors on every read, so the result
            ' follows skin changes.
            Return CommonSkins.GetSkin(UserLookAndFeel.Default.ActiveLookAndFeel).Colors(CommonColor)
        End Get
    End Property

    Public Shared Sub PriceAppearance(ByVal View As DevExpress.XtraGrid.Views.Grid.GridView)
        Try
            ' Each column is colored only if the view has it, so views without price columns are
            ' left as they are.
            If Not View.Columns("Price") Is Nothing Then View.Columns("Price").AppearanceCell.ForeColor = CommonColors.GetInformationColor(UserLookAndFeel.Default)
            If Not View.Columns("Spread") Is Nothing Then View.Columns("Spread").AppearanceCell.ForeColor = CommonColors.GetQuestionColor(UserLookAndFeel.Default)
            If Not View.Columns("BuyPrice") Is Nothing Then View.Columns("BuyPrice").AppearanceCell.ForeColor = CommonColors.GetInformationColor(UserLookAndFeel.Default)
            If Not View.Columns("SellPrice") Is Nothing Then View.Columns("SellPrice").AppearanceCell.ForeColor = CommonColors.GetInformationColor(UserLookAndFeel.Default)
            ' A format condition on BuyPrice, SellPrice, Buy or Sell makes the method return
            ' before Buy and Sell get fixed colors, so that conditional formatting stays visible.
            For Each item As StyleFormatCondition In View.FormatConditions
                If item.Column IsNot Nothing AndAlso (item.Column.FieldName = "BuyPrice" Or item.Column.FieldName = "SellPrice" Or item.Column.FieldName = "Buy" Or item.Column.FieldName = "Sell") Then
                    Exit Sub
                End If
            Next
            If Not View.Columns("Buy") Is Nothing Then View.Columns("Buy").AppearanceCell.ForeColor = CommonColors.GetInformationColor(UserLookAndFeel.Default)
            If Not View.Columns("Sell") Is Nothing Then View.Columns("Sell").AppearanceCell.ForeColor = CommonColors.GetInformationColor(UserLookAndFeel.Default)
        Catch ex As Exception
        End Try
    End Sub

    Public Shared Sub ClearMemory()
        ' Objects released by the finalizers that run here are reclaimed only at a later
        ' collection.
        GC.Collect()
        GC.WaitForPendingFinalizers()
    End Sub

    Public Shared Function SendSMS(ByVal Number As String, ByVal Message As String) As Boolean
        ' The client is disposed when the call returns, and the header from Program.Authentication
        ' must be set before the request goes out.
        Using R As New FXRemote.FXData()
            R.AuthHeaderValue = Program.Authentication
            Return R.SendSms(Number, Message)
        End Using
    End Function

    Public Shared Sub PlaySound(ByVal Sound As SoundType)
        Try
            ' Background mode returns at once, and a new sound stops the one playing; Error plays
            ' the timeout resource, and other values play nothing.
            Select Case Sound
                Case SoundType.Ok
                    My.Computer.Audio.Play(My.Resources.ok, AudioPlayMode.Background)
                Case SoundType.NewMessage
                    My.Computer.Audio.Play(My.Resources.NewMessage, AudioPlayMode.Background)
                Case SoundType.Error
                    My.Computer.Audio.Play(My.Resources.timeout, AudioPlayMode.Background)
                Case SoundType.NewOrder
                    My.Computer.Audio.Play(My.Resources.NewOrder, AudioPlayMode.Background)
            End Select
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Changing the clock needs the system-time privilege.
    ''' </summary>
    Public Shared Sub ChangeDate(ByVal NewDate As Date)
        Dim time As SYSTEMTIME
        time.year = NewDate.Year
        time.month = NewDate.Month
        time.dayOfWeek = NewDate.DayOfWeek
        time.day = NewDate.Day
        time.hour = NewDate.Hour
        time.minute = NewDate.Minute
        time.second = NewDate.Second
        time.milliseconds = NewDate.Millisecond
        SetLocalTime(time)
    End Sub

    Public Shared Sub RunUpdate(ByVal version As String)
        ' The wait dialog stays up during a two-second pause, and the version becomes the
        ' updater's only argument after its quoted path.
        Using W As New WaitDialogForm("Güncelleştirmeler Denetleniyor...")
            System.Threading.Thread.Sleep(2000)
            ' The updater beside the program starts without waiting, and End then stops this
            ' process, so the caller never regains control.
            Shell("""" & My.Application.Info.DirectoryPath & "\liveupdate.exe"" " + version, AppWinStyle.NormalFocus, False)
            End
        End Using
    End Sub

End Class
