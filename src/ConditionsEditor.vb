Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid

''' <summary>
''' Lists a view's format conditions and lets the user add one (column, condition, value, colour)
''' or remove the selected one.
''' </summary>
Public Class ConditionsEditor
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' The grid whose FormatConditions collection this dialog edits in place. Each add or remove
    ''' changes the live view at once.
    ''' </summary>
    Private View As GridView
    Friend LstConditions As New ListBox With {.Location = New Point(10, 10), .Size = New Size(460, 150)}
    Friend CmbColumn As New ComboBox With {.Location = New Point(10, 170), .Width = 120, .DropDownStyle = ComboBoxStyle.DropDownList}
    Friend CmbCondition As New ComboBox With {.Location = New Point(140, 170), .Width = 100, .DropDownStyle = ComboBoxStyle.DropDownList}
    Friend TxtValue As New DevExpress.XtraEditors.TextEdit With {.Location = New Point(250, 170), .Width = 100}
    ''' <summary>
    ''' The button's BackColor doubles as the chosen colour. The colour dialog writes it, BtnAdd
    ''' reads it as the new condition's ForeColor, and it starts as red.
    ''' </summary>
    Friend WithEvents BtnColor As New DevExpress.XtraEditors.SimpleButton With {.Location = New Point(360, 169), .Width = 110, .Text = "Renk", .BackColor = Color.Red}
    Friend WithEvents BtnAdd As New DevExpress.XtraEditors.SimpleButton With {.Location = New Point(10, 205), .Text = "Ekle"}
    Friend WithEvents BtnRemove As New DevExpress.XtraEditors.SimpleButton With {.Location = New Point(100, 205), .Text = "Sil"}

    ''' <summary>
    ''' Builds the form for the view, shows it modally and disposes it on return. The result only
    ''' tells how the dialog closed, because edits are already applied to the view.
    ''' </summary>
    Public Overloads Shared Function ShowDialog(ByVal View As GridView) As DialogResult
        Using f As New ConditionsEditor(View)
            Return f.ShowDialog()
        End Using
    End Function

    Public Sub New(ByVal View As GridView)
        Me.View = View
        Text = "Koşullar"
        ClientSize = New Size(480, 240)
        For Each c As Columns.GridColumn In View.Columns
            CmbColumn.Items.Add(c.FieldName)
        Next
        ' Offers the FormatConditionEnum names and preselects Equal, so BtnAdd's Enum.Parse
        ' receives one of these names.
        CmbCondition.Items.AddRange([Enum].GetNames(GetType(FormatConditionEnum)))
        CmbCondition.SelectedItem = FormatConditionEnum.Equal.ToString
        Controls.AddRange(New Control() {LstConditions, CmbColumn, CmbCondition, TxtValue, BtnColor, BtnAdd, BtnRemove})
        FillList()
    End Sub

    ''' <summary>
    ''' Rebuilds the list in collection order so that list index i is condition i, which BtnRemove
    ''' depends on. Each row is field name, condition and first value, for example "Price Greater
    ''' 100".
    ''' </summary>
    Private Sub FillList()
        LstConditions.Items.Clear()
        For Each s As StyleFormatCondition In View.FormatConditions
            LstConditions.Items.Add(s.Column.FieldName & " " & s.Condition.ToString & " " & CStr(s.Value1))
        Next
    End Sub

    Private Sub BtnColor_Click(sender As Object, e As EventArgs) Handles BtnColor.Click
        Using d As New ColorDialog With {.Color = BtnColor.BackColor}
            If d.ShowDialog(Me) = DialogResult.OK Then BtnColor.BackColor = d.Color
        End Using
    End Sub

    Private Sub BtnAdd_Click(sender As Object, e As EventArgs) Handles BtnAdd.Click
        ' With no column chosen nothing is added. The combo starts with no selection.
        If CmbColumn.SelectedItem Is Nothing Then Exit Sub
        Dim s As New StyleFormatCondition With {.Column = View.Columns(CStr(CmbColumn.SelectedItem)), .Value1 = TxtValue.Text,
            .Condition = [Enum].Parse(GetType(FormatConditionEnum), CStr(CmbCondition.SelectedItem))}
        s.Appearance.ForeColor = BtnColor.BackColor
        View.FormatConditions.Add(s)
        FillList()
    End Sub

    Private Sub BtnRemove_Click(sender As Object, e As EventArgs) Handles BtnRemove.Click
        If LstConditions.SelectedIndex < 0 Then Exit Sub
        ' Removes by the shared index, and FillList then redraws so the indexes stay aligned.
        View.FormatConditions.RemoveAt(LstConditions.SelectedIndex)
        FillList()
    End Sub
End Class
