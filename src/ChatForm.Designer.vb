<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ChatForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ChatForm))
        Me.Grid = New DevExpress.XtraGrid.GridControl()
        Me.View = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.TxtMessage = New DevExpress.XtraEditors.MemoEdit()
        Me.BtnSend = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.View, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.TxtMessage.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Grid
        '
        Me.Grid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Grid.Location = New System.Drawing.Point(0, 0)
        Me.Grid.MainView = Me.View
        Me.Grid.Name = "Grid"
        Me.Grid.Size = New System.Drawing.Size(373, 372)
        Me.Grid.TabIndex = 1
        Me.Grid.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.View})
        '
        'View
        '
        Me.View.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.None
        Me.View.GridControl = Me.Grid
        Me.View.Name = "View"
        Me.View.OptionsBehavior.Editable = False
        Me.View.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.View.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.View.OptionsSelection.EnableAppearanceHideSelection = False
        Me.View.OptionsView.AutoCalcPreviewLineCount = True
        Me.View.OptionsView.ShowColumnHeaders = False
        Me.View.OptionsView.ShowGroupPanel = False
        Me.View.OptionsView.ShowHorizontalLines = DevExpress.Utils.DefaultBoolean.[False]
        Me.View.OptionsView.ShowIndicator = False
        Me.View.OptionsView.ShowPreview = True
        Me.View.OptionsView.ShowPreviewRowLines = DevExpress.Utils.DefaultBoolean.[True]
        Me.View.OptionsView.ShowVerticalLines = DevExpress.Utils.DefaultBoolean.[False]
        Me.View.PreviewFieldName = "Message"
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.TxtMessage)
        Me.PanelControl1.Controls.Add(Me.BtnSend)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl1.Location = New System.Drawing.Point(0, 372)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(373, 50)
        Me.PanelControl1.TabIndex = 2
        '
        'TxtMessage
        '
        Me.TxtMessage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtMessage.EnterMoveNextControl = True
        Me.TxtMessage.Location = New System.Drawing.Point(2, 2)
        Me.TxtMessage.Name = "TxtMessage"
        Me.TxtMessage.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TxtMessage.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.White
        Me.TxtMessage.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.TxtMessage.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.TxtMessage.Size = New System.Drawing.Size(289, 46)
        Me.TxtMessage.TabIndex = 0
        '
        'BtnSend
        '
        Me.BtnSend.Dock = System.Windows.Forms.DockStyle.Right
        Me.BtnSend.Location = New System.Drawing.Point(291, 2)
        Me.BtnSend.Name = "BtnSend"
        Me.BtnSend.ShowFocusRectangle = DevExpress.Utils.DefaultBoolean.[False]
        Me.BtnSend.Size = New System.Drawing.Size(80, 46)
        Me.BtnSend.TabIndex = 1
        Me.BtnSend.Text = "GÖNDER"
        '
        'ChatForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(373, 422)
        Me.Controls.Add(Me.Grid)
        Me.Controls.Add(Me.PanelControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "ChatForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.TopMost = True
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.View, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.TxtMessage.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Grid As DevExpress.XtraGrid.GridControl
    Friend WithEvents View As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents TxtMessage As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents BtnSend As DevExpress.XtraEditors.SimpleButton
End Class
