<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GridProducts
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GridControl1 = New Trader.GridControl()
        Me.SuspendLayout()
        '
        'GridControl1
        '
        Me.GridControl1.AllowMenu = False
        Me.GridControl1.Datasource = Nothing
        Me.GridControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl1.LayoutName = ""
        Me.GridControl1.Location = New System.Drawing.Point(0, 0)
        Me.GridControl1.Name = "GridControl1"
        Me.GridControl1.Padding = New System.Windows.Forms.Padding(1, 0, 0, 0)
        Me.GridControl1.Size = New System.Drawing.Size(901, 448)
        Me.GridControl1.TabIndex = 0
        '
        'GridProducts
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GridControl1)
        Me.Name = "GridProducts"
        Me.Size = New System.Drawing.Size(901, 448)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GridControl1 As Trader.GridControl
End Class
