Imports System.ComponentModel
Imports DevExpress.XtraBars

''' <summary>
''' Extension methods for controls, BindingList, lists, DevExpress grid views, dates and numbers.
''' </summary>
Module FXExtensions

    ''' <summary>
    ''' Returns every nested control depth-first, each parent before its own children. The result is
    ''' empty, never Nothing, for a form without controls.
    ''' </summary>
    <System.Runtime.CompilerServices.Extension()> _
    Public Function FindAllChildren(ByRef StartingContainer As Form) As List(Of Control)
        Dim ThisControl As Control
        Dim FoundControls As New List(Of Control)

        For Each ThisControl In StartingContainer.Controls
            FoundControls.Add(ThisControl)
            If ThisControl.HasChildren Then
                ' The Control overload returns Nothing for a control without children, but this
                ' call is reached only when HasChildren is True, so AddRange always receives a
                ' list here.
                FoundControls.AddRange(FindAllChildren(ThisControl))
            End If
        Next

        Return FoundControls
    End Function

    ''' <summary>
    ''' Walks the tree in the same depth-first, parent-first order as the Form overload. Unlike that
    ''' overload, it returns Nothing rather than an empty list when the starting control has no
    ''' children.
    ''' </summary>
    <System.Runtime.CompilerServices.Extension()> _
    Public Function FindAllChildren(ByRef StartingContainer As Control) As List(Of Control)
        Dim ThisControl As Control
        Dim FoundControls As New List(Of Control)

        ' Returning Nothing here means every caller must test for it, as FindControl does, before
        ' using the result.
        If StartingContainer.HasChildren = False Then Return Nothing
        For Each ThisControl In StartingContainer.Controls
            FoundControls.Add(ThisControl)
            If ThisControl.HasChildren Then
                FoundControls.AddRange(FindAllChildren(ThisControl))
            End If
        Next

        Return FoundControls
    End Function

    <System.Runtime.CompilerServices.Extension()> _
    Public Function FindControl(ByRef StartingContainer As Control, ByVal ControlName As String) As Control
        ' The search covers every descendant but not StartingContainer itself.
        Dim Children As List(Of Control) = FindAllChildren(StartingContainer)
        If Children Is Nothing Then Return Nothing
        ' List.Find returns the first match in depth-first order, so an outer control wins over a
        ' nested control with the same name. It returns Nothing when no name matches.
        Return Children.Find(Function(c) c.Name = ControlName)
    End Function

    <System.Runtime.CompilerServices.Extension()> _
    Public Function ToSqlDate(ByVal DateValue As DateTime) As String
        ' Only the date part is kept, with year, month and day zero-padded and joined by hyphens.
        ' The time of day is dropped.
        Return DateValue.ToString("yyyy-MM-dd")
    End Function

    <System.Runtime.CompilerServices.Extension()> _
    Public Sub FastRemoveAll(Of T)(ByVal list As BindingList(Of T), ByVal predicate As Func(Of T, Boolean))
        ' The current AllowRemove is saved and then forced to True so RemoveAt is not refused
        ' while removing. The saved value is restored after the loop.
        Dim allowRemove As Boolean = list.AllowRemove
        list.AllowRemove = True
        ' The loop walks backwards so that removing index i only shifts items that have already
        ' been tested.
        For i As Integer = list.Count - 1 To 0 Step -1
            If (predicate.Invoke(list(i))) Then
                list.RemoveAt(i)
            End If
        Next
        list.AllowRemove = allowRemove
    End Sub

    <System.Runtime.CompilerServices.Extension()> _
    Public Function ConvertList(Of TSource, TResult)(ByVal list As List(Of TSource)) As List(Of TResult)
        Dim lista As New List(Of TResult)

        For Each item As TSource In list
            ' TResult needs a public parameterless constructor. GetConstructor returns Nothing
            ' without one, and the Invoke call would then fail. Each item gets a fresh instance
            ' that Update fills by property name.
            Dim converted As TResult = CType(GetType(TResult).GetConstructor(New Type() {}).Invoke(New Object() {}), TResult)
            Update(converted, item)
            lista.Add(converted)
        Next

        Return lista
    End Function

    <System.Runtime.CompilerServices.Extension()> _
    Public Function ConvertList(Of TSource, TResult)(ByVal list As TSource()) As List(Of TResult)
        Dim lista As New List(Of TResult)

        For Each item As TSource In list
            ' This is the same per-item construction and copy as the List overload, but reading
            ' from an array.
            Dim converted As TResult = CType(GetType(TResult).GetConstructor(New Type() {}).Invoke(New Object() {}), TResult)
            Update(converted, item)
            lista.Add(converted)
        Next

        Return lista
    End Function

    <System.Runtime.CompilerServices.Extension()> _
    Public Function ConvertTo(Of TResult)(ByVal Item As Object) As TResult
        Dim converted As TResult = CType(GetType(TResult).GetConstructor(New Type() {}).Invoke(New Object() {}), TResult)
        Try
            ' Only source properties that are themselves writable are copied, so read-only source
            ' properties are skipped even when the target has a settable property of that name.
            For Each p As System.Reflection.PropertyInfo In Item.GetType().GetProperties()
                If p.CanWrite Then
                    For Each n As System.Reflection.PropertyInfo In converted.GetType().GetProperties
                        If n.CanWrite And n.Name = p.Name Then
                            Try
                                ' A failed SetValue, for example from mismatched property types,
                                ' is swallowed. Only that property is skipped, and the outer loop
                                ' continues with the rest.
                                n.SetValue(converted, p.GetValue(Item, Nothing), Nothing)
                            Catch ex As Exception
                            End Try
                            Exit For
                        End If
                    Next
                End If
            Next
        Catch ex As Exception
        End Try
        ' If Item is Nothing, the outer Try swallows the exception and the freshly constructed
        ' object is returned without any copied values.
        Return converted
    End Function

    <System.Runtime.CompilerServices.Extension()> _
    Public Sub Update(ByVal Item As Object, ByVal SourceItem As Object)
        Try
            For Each p As System.Reflection.PropertyInfo In SourceItem.GetType().GetProperties()
                If p.CanWrite Then
                    For Each n As System.Reflection.PropertyInfo In Item.GetType().GetProperties
                        If n.CanWrite And n.Name = p.Name Then
                            Try
                                n.SetValue(Item, p.GetValue(SourceItem, Nothing), Nothing)
                            Catch ex As Exception
                            End Try
                            Exit For
                        End If
                    Next
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub

    <System.Runtime.CompilerServices.Extension()> _
    Public Function IsValid(ByVal myControl As Control) As Boolean
        If myControl Is Nothing Then Return False
        If myControl.IsDisposed Then Return False
        If myControl.Disposing Then Return False
        If myControl.IsHandleCreated() = False Then Return False
        Return True
    End Function

    <System.Runtime.CompilerServices.Extension()> _
    Public Sub HideColumn(ByVal View As DevExpress.XtraGrid.Views.Grid.GridView, ByVal ParamArray ColNames() As String)
        ' Names with no matching column are skipped.
        For Each item As String In ColNames
            If Not View.Columns(item) Is Nothing Then View.Columns(item).Visible = False
        Next
    End Sub

    <System.Runtime.CompilerServices.Extension()> _
    Public Sub SetWitdh(ByVal View As DevExpress.XtraGrid.Views.Grid.GridView, ByVal ColName As String, ByVal Min As Integer, ByVal Max As Integer)
        If Not View.Columns(ColName) Is Nothing Then
            View.Columns(ColName).MaxWidth = Max
            View.Columns(ColName).MinWidth = Min
        End If
    End Sub

    <System.Runtime.CompilerServices.Extension()> _
    Public Sub Format(ByVal View As DevExpress.XtraGrid.Views.Grid.GridView, ByVal ColName As String, ByVal Format As DevExpress.Utils.FormatType, ByVal FormatString As String)
        If Not View.Columns(ColName) Is Nothing Then
            With View.Columns(ColName)
                .DisplayFormat.FormatType = Format
                .DisplayFormat.FormatString = FormatString
            End With
        End If
    End Sub

    <System.Runtime.CompilerServices.Extension()> _
    Public Sub FocusedEndRow(ByVal View As DevExpress.XtraGrid.Views.Grid.GridView)
        ' Scrolls so that the last rows are in view, then focuses the final row. For 20 rows,
        ' TopRowIndex becomes 15 and FocusedRowHandle becomes 19.
        View.TopRowIndex = View.RowCount - 5
        View.FocusedRowHandle = View.RowCount - 1
    End Sub

    <System.Runtime.CompilerServices.Extension()> _
    Public Function ToText(ByVal Value As String) As String
        ' Each underscore becomes a space, so "Unit_Price" becomes "Unit Price".
        Return Replace(Value, "_", " ")
    End Function

    <System.Runtime.CompilerServices.Extension()> _
    Public Function NextWorkDay(ByVal DateValue As DateTime) As Integer
        Dim NextWorkingDay As Integer
        Do
            NextWorkingDay += 1
        Loop Until Weekday(DateAdd(DateInterval.Day, NextWorkingDay, DateValue), FirstDayOfWeek.Monday) < 6
        NextWorkDay = NextWorkingDay
    End Function

    <System.Runtime.CompilerServices.Extension()> _
    Public Function Divide(ByVal Value As Double, ByVal DValue As Double) As Double
        ' A zero divisor yields 0 instead of Infinity or NaN, so 5 / 0 returns 0 and 7.5 / 2.5
        ' returns 3.
        If (Value <> 0 And DValue <> 0) Then Return Value / DValue
        Return 0
    End Function

    ''' <summary>
    ''' Rebuilds the module-level converter array on every call before the threshold loop reads it.
    ''' The recursive call for negative values rebuilds it again.
    ''' </summary>
    Public Function ToReadableByteSizeString(ByVal bytesValue As Long) As String
        ' The shift drops low bits before dividing by 1024. 5242880 in MB: 5242880 >> 10 = 5120,
        ' and 5120 / 1024 = 5.00.
        Dim ToUnitAsString As Func(Of Long, Integer, String) = Function(bytes, shift) ((bytes >> shift) / 1024.0).ToString("n2")
        ' The seven converters run B, KB, MB, GB, TB, PB, EB. The KB converter uses shift 0, so
        ' its value is simply bytes / 1024.
        bytesToUnitConverters = {Function(bytes) bytes.ToString() + " B", _
        Function(bytes) ToUnitAsString(bytes, 0) + " KB", Function(bytes) ToUnitAsString(bytes, 10) + " MB", _
        Function(bytes) ToUnitAsString(bytes, 20) + " GB", Function(bytes) ToUnitAsString(bytes, 30) + " TB", _
        Function(bytes) ToUnitAsString(bytes, 40) + " PB", Function(bytes) ToUnitAsString(bytes, 50) + " EB"}

        If bytesValue < 0 Then
            ' Math.Abs throws OverflowException for Long.MinValue, which has no positive
            ' counterpart.
            Return "-" + ToReadableByteSizeString(Math.Abs(bytesValue))
        End If
        Dim i As Integer = 0
        ' Threshold i pairs with converter i. 1536 is below 1048576, so it becomes 1536 / 1024 =
        ' "1.50 KB".
        Do While i < numberOfBytesInUnit.Length
            If bytesValue < numberOfBytesInUnit(i) Then
                Return bytesToUnitConverters(i).Invoke(bytesValue)
            End If
            i += 1
        Loop
        ' Values of 2^60 and above run past all six thresholds and use the seventh converter, EB.
        Return bytesToUnitConverters(i).Invoke(bytesValue)
    End Function

    ''' <summary>
    ''' This field is filled only by ToReadableByteSizeString and is read only there, after that
    ''' method has assigned it.
    ''' </summary>
    Private bytesToUnitConverters As Func(Of Long, String)()
    ''' <summary>
    ''' Must stay exactly one entry shorter than bytesToUnitConverters.
    ''' </summary>
    Private ReadOnly numberOfBytesInUnit As Long() = {1024, 1048576, 1073741824, 1099511627776, 1125899906842624, 1152921504606846976}

End Module
