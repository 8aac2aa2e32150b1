''' <summary>
''' Keeps one terminal's chat history as a bindable list. The constructor loads the terminal's .msg
''' file from the Messages folder, then attaches to Socket.MessageRecived so that incoming messages
''' with a matching TerminalNo are appended. File lines use the semicolon format that
''' ChatMessage.Save writes, and Truncate empties both the list and the file. Dispose detaches the
''' socket handler; until then the list keeps receiving.
''' </summary>
Public Class ChatData
    Inherits BindingList(Of ChatMessage)
    Implements IDisposable

    Private _TerminalNo As String
    Sub New(ByVal TerminalNo As String, ByVal ISynchronize As System.ComponentModel.ISynchronizeInvoke)
        Me.ISynchronize = ISynchronize
        Me._TerminalNo = TerminalNo
        If Not System.IO.Directory.Exists(Folder) Then MkDir(Folder)
        If System.IO.Directory.Exists(Folder) Then
            ' Loading before the handler is attached puts the saved history ahead of any live
            ' message.
            Read()
        End If
        AddHandler Socket.MessageRecived, AddressOf ReciveMessage
    End Sub
    Public ReadOnly Property Folder As String
        Get
            Return UserFolder & "Messages\"
        End Get
    End Property
    Public ReadOnly Property FileName As String
        Get
            Return Folder & _
                   Me._TerminalNo.Trim & ".msg"
        End Get
    End Property
    Function CheckFolder() As Boolean
        If Not System.IO.Directory.Exists(Folder) Then MkDir(Folder)
        Return System.IO.Directory.Exists(Folder)
    End Function
    Public Sub Read()
        If Me.CheckFolder Then
            If IO.File.Exists(Me.FileName) Then
                Dim Text As String = System.IO.File.ReadAllText(Me.FileName)
                For Each Line As String In Text.Split(Environment.NewLine)
                    If Not String.IsNullOrEmpty(Line.Trim) Then
                        Try
                            Dim chat As New ChatMessage
                            ' The split is capped at five parts so that semicolons stay in the
                            ' message: 'T1;7;Ali;<date>;hi;there' gives Message 'hi;there'.
                            Dim mstr() As String = Line.Split(New Char() {";"c}, 5)
                            If mstr.Length = 5 Then
                                chat.TerminalNo = mstr(0).Trim
                                chat.ClientId = ToNumeric(mstr(1))
                                chat.SenderName = mstr(2).Trim
                                ' This is an implicit conversion to Date. Text that does not
                                ' convert throws, and the empty Catch drops that line.
                                chat.SendDate = mstr(3).Trim
                                chat.Message = mstr(4).Trim
                            End If
                            Me.Add(chat)
                        Catch ex As Exception
                        End Try
                    End If
                Next
            End If
        End If
    End Sub
    ''' <summary>
    ''' Clears the list even when there is no file, but returns True only when a file was actually
    ''' deleted.
    ''' </summary>
    Function Truncate() As Boolean
        If Me.CheckFolder Then
            Dim Result As Boolean = False
            Try
                Me.Clear()
                If System.IO.File.Exists(Me.FileName) Then
                    System.IO.File.Delete(Me.FileName)
                    Result = True
                End If
            Catch ex As Exception
                Result = False
            End Try
            Return Result
        Else
            Return False
        End If
    End Function
    Sub ReciveMessage(ByVal msg As ChatMessage)
        ' The comparison is exact while FileName trims, so padding on either side stops a match.
        If msg.TerminalNo = Me._TerminalNo Then
            Me.Add(msg)
        End If
    End Sub

#Region "IDisposable Support"
    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
    Protected Shadows Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
            End If
        End If
        Me.disposedValue = True
    End Sub

    Public Shadows Sub Dispose() Implements IDisposable.Dispose
        RemoveHandler Socket.MessageRecived, AddressOf ReciveMessage
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class
