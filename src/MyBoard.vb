' Loads board items from Display.dat when the list is constructed, one item per non-blank line,
' and writes them back with Save. Each line becomes a UI.UIBoardItem through its string
' constructor and is written back with its ToString, so those two must round-trip.
Imports System.Text
Imports System.IO

Public Class MyBoard : Inherits BindingList(Of UI.UIBoardItem)
    Public Sub New(ByVal ISynchronize As System.ComponentModel.ISynchronizeInvoke)
        MyBase.new()
        Me.ISynchronize = ISynchronize
        Read()
    End Sub
    Public ReadOnly Property FileName As String
        Get
            Return "Display.dat"
        End Get
    End Property

    Public Sub Read()
        Me.Clear()
        If File.Exists(FileName) Then
            Dim str As String = IO.File.ReadAllText(FileName)
            ' Each piece is trimmed below, which removes any leftover line-break characters; blank
            ' pieces, including the one after the final newline Save writes, are skipped.
            Dim r() As String = str.Split(Environment.NewLine)
            For Each itm In r
                If Not String.IsNullOrEmpty(itm.Trim) Then
                    Me.Add(New UI.UIBoardItem(itm.Trim))
                End If
            Next
        End If
    End Sub

    Public Function Save() As Boolean
        Try
            Dim sb As New StringBuilder
            For Each itm In Me
                sb.AppendLine(itm.ToString)
            Next
            ' FileMode.Create truncates an existing file; any failure is reported by returning
            ' False rather than thrown.
            Using sw As New StreamWriter(File.Open(Me.FileName, FileMode.Create))
                sw.WriteLine(sb.ToString)
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
End Class
