Imports System.ComponentModel
Imports System.Drawing.Design
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls

Namespace UI
''' <summary>
''' A price row for one currency parity whose Buy and Sell come from the MetaPrice entry with
''' matching MetaCode, each multiplied by Factor.
''' </summary>
Public Class UIParity
    Inherits UiPrice

    Private _Id As Integer
    Private _RowNo As Integer
    Private _LotTick As Integer
    Private _Factor As Decimal
    Private _LotSize As Decimal
    Private _Category As String
    Private _BuyFormula As String
    Private _SellFormula As String
    Private _CurrencyA As String
    Private _CurrencyB As String

    ''' <summary>
    ''' The quote matched by code in SOLVETOR.Meta, or Nothing when no entry has that code.
    ''' </summary>
    Private WithEvents MetaPrice As MetaPrice

    <Browsable(False)>
    Public Property Id() As Integer
        Get
            Return _Id
        End Get
        Set(ByVal value As Integer)
            SetField(_Id, value, "Id")
        End Set
    End Property

    <Browsable(False)>
    Public Property RowNo() As Integer
        Get
            Return _RowNo
        End Get
        Set(ByVal value As Integer)
            SetField(_RowNo, value, "RowNo")
        End Set
    End Property

    Private _MetaCode As String
    <Browsable(False)>
    Public Property MetaCode() As String
        Get
            Return _MetaCode
        End Get
        Set(ByVal value As String)

            ' Unlike the other setters, this one raises no PropertyChanged, and an unchanged code
            ' skips the lookup.
            If _MetaCode = value Then Return
            _MetaCode = value

            ' Only the lookup happens here; Buy and Sell are not recomputed until OnMetaChanged
            ' runs.
            MetaPrice = SOLVETOR.Meta.ToList.Find(Function(f) f.Code = _MetaCode)


        End Set
    End Property

    <Browsable(True)>
    Public Property Category() As String
        Get
            Return _Category
        End Get
        Set(ByVal value As String)
            SetField(_Category, value, "Category")
        End Set
    End Property

    <Browsable(False)>
    Public Property CurrencyA() As String
        Get
            Return _CurrencyA
        End Get
        Set(ByVal value As String)
            SetField(_CurrencyA, value, "CurrencyA")
        End Set
    End Property

    ''' <summary>
    ''' Changing Factor does not rescale Buy and Sell until the next change to SOLVETOR.Meta.
    ''' </summary>
    Public Property Factor() As Decimal
        Get
            Return _Factor
        End Get
        Set(ByVal value As Decimal)
            SetField(_Factor, value, "Factor")
        End Set
    End Property

    Public Property LotSize() As Decimal
        Get
            Return _LotSize
        End Get
        Set(ByVal value As Decimal)
            SetField(_LotSize, value, "LotSize")
        End Set
    End Property

    Public Property LotTick() As Integer
        Get
            Return _LotTick
        End Get
        Set(ByVal value As Integer)
            SetField(_LotTick, value, "LotTick")
        End Set
    End Property

    ''' <summary>
    ''' These auto-properties bypass SetField and raise no change notification.
    ''' </summary>
    Public Property LotMin() As Double
    Public Property LotMax() As Double

    <Browsable(False)>
    Public Property CurrencyB() As String
        Get
            Return _CurrencyB
        End Get
        Set(ByVal value As String)
            SetField(_CurrencyB, value, "CurrencyB")
        End Set
    End Property

    Public Sub New()
        MyBase.New()


        ' Every instance handles every change to the shared SOLVETOR.Meta list.
        AddHandler SOLVETOR.Meta.ListChanged, AddressOf OnMetaChanged
    End Sub

    ''' <summary>
    ''' Re-finds the quote on each list change and rescales it; for example, a meta Buy of 1.25 with
    ''' Factor 2 sets Buy to 2.5, and through SetField this notifies listeners and marks HasChanged
    ''' only when the value differs.
    ''' </summary>
    Friend Sub OnMetaChanged(sender As Object, e As ListChangedEventArgs)
        MetaPrice = SOLVETOR.Meta.ToList.Find(Function(f) f.Code = MetaCode)
        ' When the code is not found, the previous Buy and Sell stay as they are.
        If MetaPrice Is Nothing Then Return
        Buy = MetaPrice.Buy * Factor
        Sell = MetaPrice.Sell * Factor

    End Sub
    ''' <summary>
    ''' Fetches parities from the FXData service using Program.Authentication and converts them;
    ''' returns Nothing when the service returns none or any exception occurs.
    ''' </summary>
    Public Shared Function ToList() As List(Of UIParity)
        Try
            Using FxData As New FXRemote.FXData
                FxData.AuthHeaderValue = Program.Authentication
                Dim Prts As FXRemote.FXParity() = FxData.GetParities()
                If Not Prts Is Nothing Then
                    Return Prts.ConvertList(Of UIParity)
                End If
                Return Nothing
            End Using
        Catch ex As Exception
        Finally
        End Try
        Return Nothing
    End Function
End Class

End Namespace
