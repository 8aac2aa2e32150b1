''' <summary>
''' Keeps two bindable lists, products and groups, in step with their source lists. Read copies the
''' source, adds items whose Id is not yet present, and calls Update on the existing item when the
''' Id matches, so bound views keep the same objects. It then removes every item whose Id is no
''' longer in the copy. Matching scans the whole list for each source item. The constructors store
''' the given ISynchronizeInvoke in ISynchronize. FindMarj maps an order type to a margin of a
''' product and returns it as Double.
''' </summary>
Public Class MyProducts
    Inherits BindingList(Of UI.UIProduct)

    Public Sub New(ISynchronize As System.ComponentModel.ISynchronizeInvoke)
        Me.ISynchronize = ISynchronize
    End Sub

    Public Sub Read()
        Dim index As Integer = 0
        Dim tmp As New List(Of UI.UIProduct)
        tmp.AddRange(UI.UIProduct.ToList)

        For Each P In tmp
            index = Me.ToList.FindIndex(Function(f As UI.UIProduct) f.Id = P.Id)
            If index = -1 Then
                Add(P)
            Else
                Me(index).Update(P)
            End If
        Next
        Me.FastRemoveAll(Function(N) Not tmp.ToList.Exists(Function(f) f.Id = N.Id))

        tmp = Nothing
    End Sub

    ''' <summary>
    ''' Looks the product up in SOLVETOR.Products, not in this list. An unknown ProductId gives 0,
    ''' ALIS uses SellMarj, and every other order type uses BuyMarj.
    ''' </summary>
    Public Function FindMarj(ordertype As OrderType, ProductId As Integer) As Double
        Dim product As UI.UIProduct = SOLVETOR.Products.ToList.Find(Function(f As UI.UIProduct) f.Id = ProductId)

        If product Is Nothing Then Return 0

        If ordertype = OrderType.ALIS Then
            Return Convert.ToDouble(product.SellMarj)
        Else
            Return Convert.ToDouble(product.BuyMarj)
        End If
    End Function

End Class


Public Class MyGroups
    Inherits BindingList(Of UI.UIGroup)

    Public Sub New(ISynchronize As System.ComponentModel.ISynchronizeInvoke)
        Me.ISynchronize = ISynchronize
    End Sub

    Public Sub Read()
        Dim index As Integer = 0
        Dim tmp As New List(Of UI.UIGroup)
        tmp.AddRange(UI.UIGroup.ToList)

        For Each grp In tmp
            index = Me.ToList.FindIndex(Function(f As UI.UIGroup) f.Id = grp.Id)
            If index = -1 Then
                Add(grp)
            Else
                Me(index).Update(grp)
            End If
        Next
        Me.FastRemoveAll(Function(N) Not tmp.ToList.Exists(Function(f) f.Id = N.Id))

        tmp = Nothing
    End Sub

End Class
