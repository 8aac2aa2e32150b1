''' <summary>
''' Transaction report: the account's transactions from a start date, read through
''' UIReportTransaction.ToReport.
''' </summary>
Public Class DFReport
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Starts at today, which is the date the Shown load uses.
    ''' </summary>
    Friend WithEvents TxtFirstDate As New DevExpress.XtraEditors.DateEdit With {.Location = New Point(90, 10), .Width = 150, .EditValue = Today}
    Friend WithEvents BtnShow As New DevExpress.XtraEditors.SimpleButton With {.Location = New Point(250, 9), .Text = "Listele"}
    Friend WithEvents Grid As New GridControl With {.Location = New Point(0, 40), .Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right, .LayoutName = "Report", .NullText = "Kayıt Bulunamadı."}

    Public Sub New()
        Text = "İşlem Raporu"
        ClientSize = New Size(900, 500)
        Grid.Size = New Size(900, 460)
        Controls.Add(New DevExpress.XtraEditors.LabelControl With {.Location = New Point(10, 13), .Text = "Başlangıç"})
        Controls.AddRange(New Control() {TxtFirstDate, BtnShow, Grid})
    End Sub

    ''' <summary>
    ''' Runs for both the button and the form's Shown event, so the grid fills on first display with
    ''' today's date. The date goes out as year, month and day joined by hyphens, and the returned
    ''' data replaces the grid's source.
    ''' </summary>
    Private Sub BtnShow_Click(sender As Object, e As EventArgs) Handles BtnShow.Click, Me.Shown
        Grid.Datasource = UI.UIReportTransaction.ToReport(CDate(TxtFirstDate.EditValue).ToString("yyyy-MM-dd"))
    End Sub
End Class
