' Holds the TV list returned by the FXData service.
Imports Trader.FXRemote

Public Class MyTvList : Inherits List(Of FXTV) : Implements IDisposable
    Public Sub Read()
        ' Because the list is cleared first, a failed request, whose exception is swallowed,
        ' leaves it empty rather than holding the old entries.
        MyBase.Clear()
        Try
            Using fx As New FXData
                fx.AuthHeaderValue = Program.Authentication
                MyBase.AddRange(fx.GetTVList())
            End Using
        Catch ex As Exception
        End Try
    End Sub

    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        ' Nothing is released here; only the flag is set, so repeated Dispose calls do nothing
        ' more.
        If Not Me.disposedValue Then
            If disposing Then
            End If
        End If
        Me.disposedValue = True
    End Sub

#Region " IDisposable Support "
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class
