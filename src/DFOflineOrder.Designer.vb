<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DFOflineOrder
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
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.LabelControl11 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl10 = New DevExpress.XtraEditors.LabelControl()
        Me.DateEdit1 = New DevExpress.XtraEditors.DateEdit()
        Me.CmbParite = New DevExpress.XtraEditors.LookUpEdit()
        Me.TxtAmount = New DevExpress.XtraEditors.SpinEdit()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.TxtDescription = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.TxtPrice = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.PnlIslem = New DevExpress.XtraEditors.GroupControl()
        Me.LblInformations = New DevExpress.XtraEditors.LabelControl()
        Me.BtnBuy = New DevExpress.XtraEditors.SimpleButton()
        Me.BtnSell = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.DateEdit1.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DateEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CmbParite.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtAmount.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtDescription.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtPrice.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PnlIslem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PnlIslem.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.LabelControl11)
        Me.PanelControl1.Controls.Add(Me.LabelControl5)
        Me.PanelControl1.Controls.Add(Me.LabelControl6)
        Me.PanelControl1.Controls.Add(Me.LabelControl9)
        Me.PanelControl1.Controls.Add(Me.LabelControl10)
        Me.PanelControl1.Controls.Add(Me.DateEdit1)
        Me.PanelControl1.Controls.Add(Me.CmbParite)
        Me.PanelControl1.Controls.Add(Me.TxtAmount)
        Me.PanelControl1.Controls.Add(Me.LabelControl1)
        Me.PanelControl1.Controls.Add(Me.LabelControl7)
        Me.PanelControl1.Controls.Add(Me.TxtDescription)
        Me.PanelControl1.Controls.Add(Me.LabelControl4)
        Me.PanelControl1.Controls.Add(Me.TxtPrice)
        Me.PanelControl1.Controls.Add(Me.LabelControl3)
        Me.PanelControl1.Controls.Add(Me.LabelControl2)
        Me.PanelControl1.Controls.Add(Me.PnlIslem)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(445, 190)
        Me.PanelControl1.TabIndex = 0
        '
        'LabelControl11
        '
        Me.LabelControl11.Location = New System.Drawing.Point(63, 34)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl11.TabIndex = 76
        Me.LabelControl11.Text = ":"
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(63, 81)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl5.TabIndex = 75
        Me.LabelControl5.Text = ":"
        '
        'LabelControl6
        '
        Me.LabelControl6.Location = New System.Drawing.Point(307, 58)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl6.TabIndex = 74
        Me.LabelControl6.Text = ":"
        '
        'LabelControl9
        '
        Me.LabelControl9.Location = New System.Drawing.Point(63, 58)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl9.TabIndex = 73
        Me.LabelControl9.Text = ":"
        '
        'LabelControl10
        '
        Me.LabelControl10.Location = New System.Drawing.Point(63, 12)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl10.TabIndex = 72
        Me.LabelControl10.Text = ":"
        '
        'DateEdit1
        '
        Me.DateEdit1.EditValue = Nothing
        Me.DateEdit1.Location = New System.Drawing.Point(73, 31)
        Me.DateEdit1.Name = "DateEdit1"
        Me.DateEdit1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.DateEdit1.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.DateEdit1.Size = New System.Drawing.Size(362, 20)
        Me.DateEdit1.TabIndex = 1
        '
        'CmbParite
        '
        Me.CmbParite.Location = New System.Drawing.Point(73, 8)
        Me.CmbParite.Name = "CmbParite"
        Me.CmbParite.Properties.AllowFocused = False
        Me.CmbParite.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.CmbParite.Properties.Appearance.Options.UseFont = True
        Me.CmbParite.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.CmbParite.Properties.NullText = "<Seciniz>"
        Me.CmbParite.Size = New System.Drawing.Size(362, 20)
        Me.CmbParite.TabIndex = 0
        '
        'TxtAmount
        '
        Me.TxtAmount.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.TxtAmount.Location = New System.Drawing.Point(73, 54)
        Me.TxtAmount.Name = "TxtAmount"
        Me.TxtAmount.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.TxtAmount.Properties.Appearance.Options.UseFont = True
        Me.TxtAmount.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtAmount.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtAmount.Properties.Mask.EditMask = "n2"
        Me.TxtAmount.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.TxtAmount.Size = New System.Drawing.Size(118, 20)
        Me.TxtAmount.TabIndex = 2
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(14, 34)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(24, 13)
        Me.LabelControl1.TabIndex = 67
        Me.LabelControl1.Text = "Vade"
        '
        'LabelControl7
        '
        Me.LabelControl7.Location = New System.Drawing.Point(14, 81)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(41, 13)
        Me.LabelControl7.TabIndex = 13
        Me.LabelControl7.Text = "Açıklama"
        '
        'TxtDescription
        '
        Me.TxtDescription.Location = New System.Drawing.Point(73, 77)
        Me.TxtDescription.Name = "TxtDescription"
        Me.TxtDescription.Size = New System.Drawing.Size(362, 20)
        Me.TxtDescription.TabIndex = 4
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(258, 58)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(24, 13)
        Me.LabelControl4.TabIndex = 7
        Me.LabelControl4.Text = "Fiyat"
        '
        'TxtPrice
        '
        Me.TxtPrice.EditValue = 0.0R
        Me.TxtPrice.Location = New System.Drawing.Point(317, 54)
        Me.TxtPrice.Name = "TxtPrice"
        Me.TxtPrice.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.TxtPrice.Properties.Appearance.Options.UseFont = True
        Me.TxtPrice.Properties.Appearance.Options.UseTextOptions = True
        Me.TxtPrice.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.TxtPrice.Properties.Mask.EditMask = "n5"
        Me.TxtPrice.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.TxtPrice.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.TxtPrice.Size = New System.Drawing.Size(118, 20)
        Me.TxtPrice.TabIndex = 3
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(14, 58)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(29, 13)
        Me.LabelControl3.TabIndex = 5
        Me.LabelControl3.Text = "Miktar"
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(14, 12)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(28, 13)
        Me.LabelControl2.TabIndex = 2
        Me.LabelControl2.Text = "Parite"
        '
        'PnlIslem
        '
        Me.PnlIslem.Controls.Add(Me.LblInformations)
        Me.PnlIslem.Controls.Add(Me.BtnBuy)
        Me.PnlIslem.Controls.Add(Me.BtnSell)
        Me.PnlIslem.Location = New System.Drawing.Point(14, 102)
        Me.PnlIslem.Name = "PnlIslem"
        Me.PnlIslem.ShowCaption = False
        Me.PnlIslem.Size = New System.Drawing.Size(421, 84)
        Me.PnlIslem.TabIndex = 64
        Me.PnlIslem.Text = "GroupControl2"
        '
        'LblInformations
        '
        Me.LblInformations.Appearance.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.LblInformations.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LblInformations.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.LblInformations.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LblInformations.Dock = System.Windows.Forms.DockStyle.Top
        Me.LblInformations.Location = New System.Drawing.Point(2, 2)
        Me.LblInformations.Name = "LblInformations"
        Me.LblInformations.Size = New System.Drawing.Size(417, 26)
        Me.LblInformations.TabIndex = 59
        Me.LblInformations.Text = "N/A"
        '
        'BtnBuy
        '
        Me.BtnBuy.AllowFocus = False
        Me.BtnBuy.Appearance.BackColor = System.Drawing.Color.YellowGreen
        Me.BtnBuy.Appearance.BackColor2 = System.Drawing.Color.DarkSeaGreen
        Me.BtnBuy.Appearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.BtnBuy.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.BtnBuy.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.BtnBuy.Appearance.Options.UseBackColor = True
        Me.BtnBuy.Appearance.Options.UseBorderColor = True
        Me.BtnBuy.Appearance.Options.UseFont = True
        Me.BtnBuy.Appearance.Options.UseForeColor = True
        Me.BtnBuy.AutoWidthInLayoutControl = True
        Me.BtnBuy.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.Office2003
        Me.BtnBuy.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnBuy.Location = New System.Drawing.Point(59, 43)
        Me.BtnBuy.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.BtnBuy.LookAndFeel.UseDefaultLookAndFeel = False
        Me.BtnBuy.Name = "BtnBuy"
        Me.BtnBuy.Size = New System.Drawing.Size(156, 24)
        Me.BtnBuy.TabIndex = 55
        Me.BtnBuy.Text = "ALIŞ EMRİ"
        '
        'BtnSell
        '
        Me.BtnSell.AllowFocus = False
        Me.BtnSell.Appearance.BackColor = System.Drawing.Color.Tomato
        Me.BtnSell.Appearance.BackColor2 = System.Drawing.Color.IndianRed
        Me.BtnSell.Appearance.BorderColor = System.Drawing.Color.Maroon
        Me.BtnSell.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.BtnSell.Appearance.ForeColor = System.Drawing.Color.White
        Me.BtnSell.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.BtnSell.Appearance.Options.UseBackColor = True
        Me.BtnSell.Appearance.Options.UseBorderColor = True
        Me.BtnSell.Appearance.Options.UseFont = True
        Me.BtnSell.Appearance.Options.UseForeColor = True
        Me.BtnSell.AutoWidthInLayoutControl = True
        Me.BtnSell.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.Office2003
        Me.BtnSell.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnSell.Location = New System.Drawing.Point(244, 43)
        Me.BtnSell.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.BtnSell.LookAndFeel.UseDefaultLookAndFeel = False
        Me.BtnSell.Name = "BtnSell"
        Me.BtnSell.Size = New System.Drawing.Size(156, 24)
        Me.BtnSell.TabIndex = 56
        Me.BtnSell.Text = "SATIŞ EMRİ"
        '
        'DFOflineOrder
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(445, 190)
        Me.Controls.Add(Me.PanelControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "DFOflineOrder"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Offline Emir"
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.PanelControl1.PerformLayout()
        CType(Me.DateEdit1.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DateEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CmbParite.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtAmount.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtDescription.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtPrice.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PnlIslem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PnlIslem.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents TxtAmount As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl7 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents TxtDescription As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents TxtPrice As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents PnlIslem As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LblInformations As DevExpress.XtraEditors.LabelControl
    Friend WithEvents BtnBuy As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BtnSell As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents CmbParite As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents DateEdit1 As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl9 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl10 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl11 As DevExpress.XtraEditors.LabelControl
End Class
