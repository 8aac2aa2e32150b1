Imports Trader.UI
''' <summary>
''' Keeps one list of UIParity rows that follows UIParity.ToList; each Read merges the current rows
''' in by Id so that existing objects stay in place.
''' </summary>
Public Class ParityData
    Inherits BindingList(Of UIParity)
    Dim sc As New MSScriptControl.ScriptControl
    Public Sub New(ByVal ISynchronize As System.ComponentModel.ISynchronizeInvoke)
        Me.ISynchronize = ISynchronize
    End Sub
    ''' <summary>
    ''' Rows are merged in RowNo order. A row with a known Id updates the existing object, and a new
    ''' Id is appended at the end. Any exception stops the merge where it happens.
    ''' </summary>
    Public Sub Read()
        Try
            Dim Updated = UIParity.ToList().OrderBy(Function(x) x.RowNo).ToList

            For Each Parity As UIParity In Updated
                Parity.OnMetaChanged(Me, Nothing)
                Dim nIndex As Integer = Me.ToList().FindIndex(Function(f) f.Id = Parity.Id)
                If nIndex = -1 Then
                    Me.Add(Parity)
                Else
                    Me(nIndex).Update(Parity)
                End If
            Next
            ' Runs after the merge, dropping each row whose Id is not in the updated set.
            Me.FastRemoveAll(Function(e) Not Updated.ToList().Exists(Function(N) N.Id = e.Id))
            Updated = Nothing

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Returns Nothing when no row has this Id.
    ''' </summary>
    Public Function ItemAt(ByVal ParityId As Integer) As UIParity
        Return Me.ToList().Find(Function(f) f.Id = ParityId)
    End Function

End Class
