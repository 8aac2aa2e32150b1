<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ShowProperties
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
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
        Me.pReportProperties = New DevExpress.XtraVerticalGrid.PropertyGridControl()
        Me.CmbSelectedObject = New DevExpress.XtraEditors.ComboBoxEdit()
        CType(Me.pReportProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CmbSelectedObject.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pReportProperties
        '
        Me.pReportProperties.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pReportProperties.Location = New System.Drawing.Point(0, 20)
        Me.pReportProperties.Name = "pReportProperties"
        Me.pReportProperties.OptionsView.ShowRootCategories = False
        Me.pReportProperties.Size = New System.Drawing.Size(513, 528)
        Me.pReportProperties.TabIndex = 6
        '
        'CmbSelectedObject
        '
        Me.CmbSelectedObject.Dock = System.Windows.Forms.DockStyle.Top
        Me.CmbSelectedObject.EnterMoveNextControl = True
        Me.CmbSelectedObject.Location = New System.Drawing.Point(0, 0)
        Me.CmbSelectedObject.Name = "CmbSelectedObject"
        Me.CmbSelectedObject.Properties.AllowFocused = False
        Me.CmbSelectedObject.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer))
        Me.CmbSelectedObject.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.White
        Me.CmbSelectedObject.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.CmbSelectedObject.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.CmbSelectedObject.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.CmbSelectedObject.Properties.NullValuePromptShowForEmptyValue = True
        Me.CmbSelectedObject.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.CmbSelectedObject.Size = New System.Drawing.Size(513, 20)
        Me.CmbSelectedObject.TabIndex = 7
        '
        'ShowGridProperties
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(513, 548)
        Me.Controls.Add(Me.pReportProperties)
        Me.Controls.Add(Me.CmbSelectedObject)
        Me.Name = "ShowGridProperties"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Show Grid Properties"
        CType(Me.pReportProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CmbSelectedObject.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pReportProperties As DevExpress.XtraVerticalGrid.PropertyGridControl
    Friend WithEvents CmbSelectedObject As DevExpress.XtraEditors.ComboBoxEdit
End Class
