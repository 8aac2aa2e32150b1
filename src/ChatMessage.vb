' Holds one chat line with change notification for binding, and can send itself over the socket
' and append itself to the terminal's history file. Send issues a Message command and calls Save
' only when the socket send succeeds. Save writes ToString, a five-field semicolon line that
' ChatData.Read splits back, to the same Messages path that ChatData uses. HasFolder creates that
' folder once per process and caches the result.
Imports System.ComponentModel
Public Class ChatMessage
    Implements INotifyPropertyChanged, IDisposable

    Private _TerminalNo As String
    ''' <summary>
    ''' Components that honour BrowsableAttribute leave this out, as they do ClientId, HasFolder and
    ''' FileName.
    ''' </summary>
    <Browsable(False)>
    Public Property TerminalNo As String
        Get
            Return Me._TerminalNo
        End Get
        Set(ByVal value As String)
            SetField(Me._TerminalNo, value, "TerminalNo")
        End Set
    End Property
    Private _ClientId As Integer
    <Browsable(False)>
    Public Property ClientId As Integer
        Get
            Return Me._ClientId
        End Get
        Set(ByVal value As Integer)
            SetField(Me._ClientId, value, "ClientId")
        End Set
    End Property
    Private _SenderName As String
    Public Property SenderName As String
        Get
            Return Me._SenderName
        End Get
        Set(ByVal value As String)
            SetField(Me._SenderName, value, "SenderName")
        End Set
    End Property
    Private _SendDate As Date
    Public Property SendDate As Date
        Get
            Return Me._SendDate
        End Get
        Set(ByVal value As Date)
            SetField(Me._SendDate, value, "SendDate")
        End Set
    End Property
    Private _Message As String
    Public Property Message As String
        Get
            Return Me._Message
        End Get
        Set(ByVal value As String)
            SetField(Me._Message, value, "Message")
        End Set
    End Property
    Public Overrides Function ToString() As String
        ' The field order must match ChatData.Read. Message comes last so that its semicolons
        ' survive the five-part split. SendDate is written in the current culture's format, and
        ' Read converts it back implicitly.
        Return Me.TerminalNo.ToString & ";" & _
               Me.ClientId.ToString & ";" & _
               Me.SenderName.ToString & ";" & _
               Me.SendDate.ToString & ";" & _
               Me.Message.ToString
    End Function
    Private Shared _HasFolder As Boolean
    <Browsable(False)>
    Public Shared ReadOnly Property HasFolder As Boolean
        Get
            ' Once the flag is True it is never reset, so a folder deleted later is not recreated
            ' here.
            If Not _HasFolder Then
                If Not IO.Directory.Exists(UserFolder & "Messages\") Then
                    ' CreateDirectory returns a DirectoryInfo or throws, so a failure surfaces as
                    ' an exception rather than as False.
                    _HasFolder = IO.Directory.CreateDirectory(UserFolder & "Messages\") IsNot Nothing
                Else
                    _HasFolder = True
                End If
            End If
            Return _HasFolder
        End Get
    End Property
    <Browsable(False)>
    Public ReadOnly Property FileName As String
        Get
            ' If guards against a Nothing TerminalNo, and the trim matches ChatData.FileName so
            ' both use one file.
            Return UserFolder & "Messages\" & _
                   If(Me.TerminalNo, "").Trim & ".msg"
        End Get
    End Property
    Function Send() As Boolean
        Using msg As New SocketMessage
            msg.Command = HIK.ASMES.CommandType.Message
            msg.arg = {Program.AccountId, Me.ClientId, Me.Message}
            ' Saved locally only after the socket send succeeds. A failed save still returns
            ' True, since the message went out.
            If msg.Send Then
                Me.Save()
                Return True
            Else
                Return False
            End If
        End Using
    End Function
    Function Save() As Boolean
        If HasFolder Then
            Try
                ' Appends when the file exists and creates it otherwise. If the file appears
                ' between the check and the open, CreateNew throws and Save returns False.
                Using writer As New IO.StreamWriter( _
                    IO.File.Open(FileName, IIf(IO.File.Exists(FileName), _
                                               IO.FileMode.Append, _
                                               IO.FileMode.CreateNew)))
                    writer.WriteLine(Me.ToString)
                End Using
                Return True
            Catch ex As Exception
                Return False
            End Try
        End If
        Return False
    End Function

#Region "fx"
    Public Event PropertyChanged As PropertyChangedEventHandler _
         Implements INotifyPropertyChanged.PropertyChanged
    Protected Function SetField(Of T)(ByRef field As T, ByVal value As T, ByVal propertyName As String) As Boolean
        ' Reports whether the value changed: setting ClientId from 7 to 7 returns False and raises
        ' nothing, while 7 to 8 raises one 'ClientId' event.
        If EqualityComparer(Of T).Default.Equals(field, value) Then Return False

        field = value
        OnPropertyChanged(propertyName)

        Return True
    End Function
    Protected Overridable Sub OnPropertyChanged(propertyName As String)
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
    End Sub
#End Region

#Region "IDisposable Support"
    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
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
