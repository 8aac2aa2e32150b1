' Keeps an in-memory list of price samples and persists it to one text file per day in the PRICE
' subfolder of CommonFolder. InsertParity samples SOLVETOR.Parities into SOLVETOR.ChartData and
' calls Save after more than ten calls. Read loads today's file on a background thread, and
' Truncate empties the list and deletes that file. The file holds one ChartPriceItem.ToString line
' per item, which the item's string constructor parses back.
Imports System.IO
Imports System.Text
Public Class ChartPriceData
    Inherits List(Of ChartPriceItem)
    Implements IDisposable

    Sub New()
        If Not Directory.Exists(Me.Folder) Then MkDir(Me.Folder)
    End Sub

    ReadOnly Property Folder As String
        Get
            Return CommonFolder & "PRICE\"
        End Get
    End Property

    Function CheckFolder() As Boolean
        If Not Directory.Exists(Me.Folder) Then MkDir(Me.Folder)
        Return Directory.Exists(Me.Folder)
    End Function

    ReadOnly Property FileName As String
        Get
            ' The name is rebuilt from the current date on every read, so after midnight Save and
            ' LoadFromFile move to a new yyyyMMdd.Data file.
            Return Folder & Now.ToString("yyyyMMdd") & ".Data"
        End Get
    End Property

    Public Overloads Sub Add(Item As ChartPriceItem)
        MyBase.Add(Item)
    End Sub
    Dim inserting As Boolean
    Dim TimerTick As Integer
    Sub InsertParity()
        Try
            ' Every call counts, including ones skipped below, so Save is tried on each full pass
            ' once the count passes ten, and the count resets only when Save returns True.
            TimerTick += 1
            ' Reentry guard: a call that arrives while a pass is still running returns without
            ' sampling.
            If inserting Then Exit Sub
            If SOLVETOR.Parities Is Nothing Then Exit Sub

            inserting = True
            For Each Parity As UI.UIParity In SOLVETOR.Parities
                ' Comparing with Nothing tests against the type's default, so a parity whose Buy
                ' or Sell is zero is not recorded.
                If Not Parity.Buy = Nothing And Not Parity.Sell = Nothing Then
                    SOLVETOR.ChartData.Add(New ChartPriceItem() With {.Date = Now, .Symbol = Parity.Code, .Buy = Parity.Buy, .Sell = Parity.Sell})
                End If
            Next
            If TimerTick > 10 Then
                If Me.Save Then TimerTick = 0
            End If
            inserting = False
        Catch ex As Exception
            inserting = False
        End Try
    End Sub

    Sub Read()
        Dim ReadDataThread As New Threading.Thread(AddressOf LoadFromFile)
        ReadDataThread.Start()
    End Sub

    Private Sub LoadFromFile()
        Try
            If CheckFolder() AndAlso File.Exists(Me.FileName) Then
                Dim fileText As String = File.ReadAllText(Me.FileName)
                Dim items = fileText.Split(Environment.NewLine)
                For Each line In items
                    MyBase.Add(New ChartPriceItem(line))
                    ' Leaving here also skips the cleanup filter below.
                    If Closed Then Exit Sub
                Next
            End If
            ' A failed parse leaves Buy, Sell or Symbol at its default, so this drops incomplete
            ' entries such as empty lines.
            Me.RemoveAll(Function(f)
                             Return (f.Buy = Nothing Or f.Sell = Nothing Or String.IsNullOrEmpty(f.Symbol))
                         End Function)
        Catch ex As Exception

        End Try
    End Sub

    Function Truncate() As Boolean
        Truncate = False
        If Me.CheckFolder Then
            Try
                Me.Clear()
                If File.Exists(Me.FileName) Then
                    File.Delete(Me.FileName)
                    ' Returns True only when a file existed and was deleted; the list is cleared
                    ' either way.
                    Truncate = True
                End If
            Catch ex As Exception
                Truncate = False
            End Try
        End If
    End Function

    Function Save() As Boolean
        Try
            If CheckFolder() Then
                Dim Text As New StringBuilder
                For Each Item As ChartPriceItem In Me
                    Text.AppendLine(Item.ToString)
                Next
                ' FileMode.Create replaces the day's file with the whole current list, so each
                ' Save is a full rewrite rather than an append.
                Using writer As New StreamWriter(File.Open(Me.FileName, FileMode.Create))
                    writer.WriteLine(Text.ToString)
                End Using
                Return True
            End If
        Catch ex As Exception
            Return False
        End Try
        Return False
    End Function

#Region " IDisposable Support "

    Private disposedValue As Boolean

    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
            End If
        End If

        Me.disposedValue = True
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)

        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class
