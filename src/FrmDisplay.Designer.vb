<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmDisplay
  Inherits DevExpress.XtraEditors.XtraForm

  'Form reemplaza a Dispose para limpiar la lista de componentes.
  <System.Diagnostics.DebuggerNonUserCode()>
  Protected Overrides Sub Dispose(ByVal disposing As Boolean)
    If disposing AndAlso components IsNot Nothing Then
      components.Dispose()
    End If
    MyBase.Dispose(disposing)
  End Sub

  'Requerido por el Diseñador de Windows Forms
  Private components As System.ComponentModel.IContainer

  'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
  'Se puede modificar usando el Diseñador de Windows Forms.  
  'No lo modifique con el editor de código.
  <System.Diagnostics.DebuggerStepThrough()>
  Private Sub InitializeComponent()
    Me.Grid = New DevExpress.XtraGrid.GridControl()
    Me.View = New DevExpress.XtraGrid.Views.Grid.GridView()
    CType(Me.Grid, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.View, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'Grid
    '
    Me.Grid.Dock = System.Windows.Forms.DockStyle.Fill
    Me.Grid.Location = New System.Drawing.Point(0, 0)
    Me.Grid.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
    Me.Grid.LookAndFeel.UseDefaultLookAndFeel = False
    Me.Grid.MainView = Me.View
    Me.Grid.Name = "Grid"
    Me.Grid.Size = New System.Drawing.Size(967, 629)
    Me.Grid.TabIndex = 1
    Me.Grid.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.View})
    '
    'View
    '
    Me.View.GridControl = Me.Grid
    Me.View.Name = "View"
    Me.View.OptionsBehavior.Editable = False
    Me.View.OptionsView.ColumnAutoWidth = False
    Me.View.OptionsView.ShowGroupPanel = False
    Me.View.OptionsView.ShowIndicator = False
    '
    'FrmDisplay
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(967, 629)
    Me.Controls.Add(Me.Grid)
    Me.KeyPreview = True
    Me.Name = "FrmDisplay"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    CType(Me.Grid, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.View, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents Grid As DevExpress.XtraGrid.GridControl
  Friend WithEvents View As DevExpress.XtraGrid.Views.Grid.GridView
End Class
