' Shows a grid bound to SOLVETOR.MyBoard and keeps its full layout in an XML file named from
' LayoutName. On showing, the name is set, the data bound and any saved layout restored; F9 saves
' the layout after a Yes answer. F11 toggles a maximized window without a control box, and F7 and
' F8 open windows for the grid view.
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Utils

Imports System.IO
Imports System.Data.SqlClient

Public Class FrmDisplay

  Private Sub FrmDisplay_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
    If e.KeyCode = Keys.F11 Then
      ' The control box doubles as the toggle state: hidden means maximized mode.
      If Me.ControlBox = False Then
        Me.ControlBox = True
        Me.WindowState = FormWindowState.Normal
      Else
        Me.ControlBox = False
        Me.WindowState = FormWindowState.Maximized
      End If
    End If

    If e.KeyCode = Keys.F7 Then
      ConditionsEditor.ShowDialog(View)
    End If
    If e.KeyCode = Keys.F8 Then
      Dim p As New ShowProperties(View)
      p.Show(Me.ParentForm)
    End If
    If e.KeyCode = Keys.F9 Then
      If MessageBox.Show("Layout will be saved.", "", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = Windows.Forms.DialogResult.Yes Then
        SaveLayout()
      End If
    End If

  End Sub

  Private Sub FrmDisplay_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
    ' Set before binding, since assigning DataSource fires DataSourceChanged, whose RestoreLayout
    ' handler does nothing while LayoutName is empty.
    LayoutName = "Display"
    Grid.DataSource = SOLVETOR.MyBoard
    RestoreLayout()
  End Sub

  '------------------------------------------------------------------------------------
  'GRID LAYOUT
  '------------------------------------------------------------------------------------
  Public Property LayoutName() As String = ""
  Public ReadOnly Property FileName() As String
    Get
      If Not String.IsNullOrEmpty(LayoutName) Then
        ' Relative, so "Display" gives LAYOUT\Display.Xml under the current directory.
        Return "LAYOUT\" + LayoutName + ".Xml"
      Else
        Return Nothing
      End If
    End Get
  End Property
  Public Sub SaveLayout()
    If Not String.IsNullOrEmpty(FileName) Then
      ' Creates the folder on first save.
      If Not IO.Directory.Exists(IO.Path.GetDirectoryName(FileName)) Then
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(FileName))
      End If
      View.SaveLayoutToXml(FileName, OptionsLayoutBase.FullLayout)
    End If
  End Sub
  Public Sub RestoreLayout() Handles Grid.DataSourceChanged
    If Not String.IsNullOrEmpty(FileName) Then
      ' Without a saved file the default layout stays.
      If IO.File.Exists(FileName) Then
        View.RestoreLayoutFromXml(FileName, OptionsLayoutBase.FullLayout)
      End If
    End If
  End Sub

End Class
