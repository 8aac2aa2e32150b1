' Shows a property grid for a GridView and lets the user switch it between the view itself and any
' of its columns, chosen by field name from a combo box.
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Layout
Imports DevExpress.XtraGrid.Views.BandedGrid


Public Class ShowProperties

    Private _View As Object
    Public Sub New(View As GridView)
        ' Bu çağrı Windows Form Tasarımcısı için gereklidir.
        InitializeComponent()
        ' InitializeComponent() çağrısından sonra işlem ekleyin.
        _View = View
        pReportProperties.SelectedObject = _View
        ' Entry 0 is always the view. Setting SelectedIndex to 0 below raises SelectedIndexChanged
        ' and so runs ObjChanged once.
        Me.CmbSelectedObject.Properties.Items.Add("View")
        For Each f As DevExpress.XtraGrid.Columns.GridColumn In View.Columns
            Me.CmbSelectedObject.Properties.Items.Add(f.FieldName)
        Next
        Me.CmbSelectedObject.SelectedIndex = 0
    End Sub

    Public ReadOnly Property View As GridView
        Get
            Return _View
        End Get
    End Property

    Public Sub ObjChanged() Handles CmbSelectedObject.SelectedIndexChanged
        Try
            ' Rows are cleared before each switch so the grid rebuilds for the newly selected
            ' object.
            pReportProperties.Rows.Clear()
            If CmbSelectedObject.Text = "View" Then
                pReportProperties.SelectedObject = Me.View
            Else
                pReportProperties.SelectedObject = Me.View.Columns.Item(CmbSelectedObject.Text)
            End If
        Catch ex As Exception

        End Try
    End Sub

End Class
