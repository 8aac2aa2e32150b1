''' <summary>
''' Sums positions into one row per currency, ignoring surrounding spaces in currency codes. Add
''' copies the incoming item first, so later merges never change the caller's object, and a new row
''' is relabelled as client 0, "Pozisyon".
''' </summary>
Public Class MyPositions : Inherits BindingList(Of UI.UIPosition)
    Public Sub New(ByVal ISynchronize As System.ComponentModel.ISynchronizeInvoke)
        MyBase.new()
        Me.ISynchronize = ISynchronize
    End Sub

#Region "Create Trans"
    Public Overloads Sub Add(ByVal Itm As UI.UIPosition)
        Dim newItm = New UI.UIPosition
        newItm.Update(Itm)
        Dim MatchItem = Function(f As UI.UIPosition) f.Currency.Trim = newItm.Currency.Trim()
        Dim index = Me.ToList().FindIndex(MatchItem)
        If index <> -1 Then
            Item(index).Credit += newItm.Credit
            Item(index).Debit += newItm.Debit
        Else
            newItm.ClientId = 0
            newItm.ClientName = "Pozisyon"
            MyBase.Add(newItm)
        End If
    End Sub
#End Region

End Class
