Namespace FXForms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DILocalOrder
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DILocalOrder))
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl
        Me.CmbParite = New DevExpress.XtraEditors.LookUpEdit
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl
        Me.DateEdit1 = New DevExpress.XtraEditors.DateEdit
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl
        Me.TxtFiyat = New DevExpress.XtraEditors.TextEdit
        Me.TxtMiktar = New DevExpress.XtraEditors.TextEdit
        Me.TxtTutar = New DevExpress.XtraEditors.TextEdit
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl
        Me.TxtAciklama = New DevExpress.XtraEditors.TextEdit
        Me.CmbMusteri = New DevExpress.XtraEditors.LookUpEdit
        Me.CmbIslem = New DevExpress.XtraEditors.ComboBoxEdit
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl
        Me.SimpleButton2 = New DevExpress.XtraEditors.SimpleButton
        Me.BtnSave = New DevExpress.XtraEditors.SimpleButton
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl
        CType(Me.CmbParite.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DateEdit1.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DateEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtFiyat.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtMiktar.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtTutar.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtAciklama.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CmbMusteri.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CmbIslem.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        Me.SuspendLayout()
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(62, 5)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(35, 13)
        Me.LabelControl2.TabIndex = 80
        Me.LabelControl2.Text = "Müşteri"
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(299, 5)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(28, 13)
        Me.LabelControl1.TabIndex = 83
        Me.LabelControl1.Text = "Parite"
        '
        'CmbParite
        '
        Me.CmbParite.EnterMoveNextControl = True
        Me.CmbParite.Location = New System.Drawing.Point(299, 22)
        Me.CmbParite.Name = "CmbParite"
        Me.CmbParite.Properties.AllowFocused = False
        Me.CmbParite.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.CmbParite.Properties.Appearance.Options.UseFont = True
        Me.CmbParite.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer))
        Me.CmbParite.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.White
        Me.CmbParite.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.CmbParite.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.CmbParite.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.CmbParite.Properties.NullText = "<Seciniz>"
        Me.CmbParite.Size = New System.Drawing.Size(107, 20)
        Me.CmbParite.TabIndex = 2
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(405, 5)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(24, 13)
        Me.LabelControl3.TabIndex = 84
        Me.LabelControl3.Text = "Vade"
        '
        'DateEdit1
        '
        Me.DateEdit1.EditValue = Nothing
        Me.DateEdit1.EnterMoveNextControl = True
        Me.DateEdit1.Location = New System.Drawing.Point(405, 22)
        Me.DateEdit1.Name = "DateEdit1"
        Me.DateEdit1.Properties.AllowFocused = False
        Me.DateEdit1.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer))
        Me.DateEdit1.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.White
        Me.DateEdit1.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.DateEdit1.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.DateEdit1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.DateEdit1.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.DateEdit1.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.DateEdit1.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.DateEdit1.Size = New System.Drawing.Size(102, 20)
        Me.DateEdit1.TabIndex = 3
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(506, 5)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(32, 13)
        Me.LabelControl4.TabIndex = 71
        Me.LabelControl4.Text = "Miktar "
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(597, 5)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(24, 13)
        Me.LabelControl5.TabIndex = 87
        Me.LabelControl5.Text = "Fiyat"
        '
        'TxtFiyat
        '
        Me.TxtFiyat.EditValue = 0R
        Me.TxtFiyat.EnterMoveNextControl = True
        Me.TxtFiyat.Location = New System.Drawing.Point(597, 22)
        Me.TxtFiyat.Name = "TxtFiyat"
        Me.TxtFiyat.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.TxtFiyat.Properties.Appearance.Options.UseFont = True
        Me.TxtFiyat.Properties.Appearance.Options.UseTextOptions = True
        Me.TxtFiyat.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.TxtFiyat.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer))
        Me.TxtFiyat.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.White
        Me.TxtFiyat.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.TxtFiyat.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.TxtFiyat.Properties.Mask.EditMask = "n5"
        Me.TxtFiyat.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.TxtFiyat.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.TxtFiyat.Size = New System.Drawing.Size(84, 20)
        Me.TxtFiyat.TabIndex = 5
        '
        'TxtMiktar
        '
        Me.TxtMiktar.EditValue = 0R
        Me.TxtMiktar.EnterMoveNextControl = True
        Me.TxtMiktar.Location = New System.Drawing.Point(506, 22)
        Me.TxtMiktar.Name = "TxtMiktar"
        Me.TxtMiktar.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.TxtMiktar.Properties.Appearance.Options.UseFont = True
        Me.TxtMiktar.Properties.Appearance.Options.UseTextOptions = True
        Me.TxtMiktar.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.TxtMiktar.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer))
        Me.TxtMiktar.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.White
        Me.TxtMiktar.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.TxtMiktar.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.TxtMiktar.Properties.Mask.EditMask = "n2"
        Me.TxtMiktar.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.TxtMiktar.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.TxtMiktar.Size = New System.Drawing.Size(92, 20)
        Me.TxtMiktar.TabIndex = 4
        '
        'TxtTutar
        '
        Me.TxtTutar.EditValue = 0R
        Me.TxtTutar.EnterMoveNextControl = True
        Me.TxtTutar.Location = New System.Drawing.Point(680, 22)
        Me.TxtTutar.Name = "TxtTutar"
        Me.TxtTutar.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.TxtTutar.Properties.Appearance.Options.UseFont = True
        Me.TxtTutar.Properties.Appearance.Options.UseTextOptions = True
        Me.TxtTutar.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.TxtTutar.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer))
        Me.TxtTutar.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.White
        Me.TxtTutar.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.TxtTutar.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.TxtTutar.Properties.Mask.EditMask = "n2"
        Me.TxtTutar.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.TxtTutar.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.TxtTutar.Size = New System.Drawing.Size(107, 20)
        Me.TxtTutar.TabIndex = 6
        '
        'LabelControl6
        '
        Me.LabelControl6.Location = New System.Drawing.Point(680, 5)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(26, 13)
        Me.LabelControl6.TabIndex = 90
        Me.LabelControl6.Text = "Tutar"
        '
        'TxtAciklama
        '
        Me.TxtAciklama.EnterMoveNextControl = True
        Me.TxtAciklama.Location = New System.Drawing.Point(3, 41)
        Me.TxtAciklama.Name = "TxtAciklama"
        Me.TxtAciklama.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer))
        Me.TxtAciklama.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.White
        Me.TxtAciklama.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.TxtAciklama.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.TxtAciklama.Size = New System.Drawing.Size(784, 20)
        Me.TxtAciklama.TabIndex = 7
        '
        'CmbMusteri
        '
        Me.CmbMusteri.EnterMoveNextControl = True
        Me.CmbMusteri.Location = New System.Drawing.Point(62, 22)
        Me.CmbMusteri.Name = "CmbMusteri"
        Me.CmbMusteri.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.CmbMusteri.Properties.Appearance.Options.UseFont = True
        Me.CmbMusteri.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer))
        Me.CmbMusteri.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.White
        Me.CmbMusteri.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.CmbMusteri.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.CmbMusteri.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.CmbMusteri.Properties.NullText = "<Seciniz>"
        Me.CmbMusteri.Size = New System.Drawing.Size(238, 20)
        Me.CmbMusteri.TabIndex = 1
        '
        'CmbIslem
        '
        Me.CmbIslem.EditValue = "ALIS"
        Me.CmbIslem.EnterMoveNextControl = True
        Me.CmbIslem.Location = New System.Drawing.Point(3, 22)
        Me.CmbIslem.Name = "CmbIslem"
        Me.CmbIslem.Properties.AllowFocused = False
        Me.CmbIslem.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.CmbIslem.Properties.Appearance.Options.UseFont = True
        Me.CmbIslem.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer))
        Me.CmbIslem.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.White
        Me.CmbIslem.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.CmbIslem.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.CmbIslem.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.CmbIslem.Properties.Items.AddRange(New Object() {"ALIS", "SATIS"})
        Me.CmbIslem.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.CmbIslem.Size = New System.Drawing.Size(60, 20)
        Me.CmbIslem.TabIndex = 0
        '
        'PanelControl2
        '
        Me.PanelControl2.Controls.Add(Me.SimpleButton2)
        Me.PanelControl2.Controls.Add(Me.BtnSave)
        Me.PanelControl2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl2.Location = New System.Drawing.Point(0, 65)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(796, 34)
        Me.PanelControl2.TabIndex = 8
        '
        'SimpleButton2
        '
        Me.SimpleButton2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SimpleButton2.Image = CType(resources.GetObject("SimpleButton2.Image"), System.Drawing.Image)
        Me.SimpleButton2.Location = New System.Drawing.Point(710, 4)
        Me.SimpleButton2.Name = "SimpleButton2"
        Me.SimpleButton2.Size = New System.Drawing.Size(81, 25)
        Me.SimpleButton2.TabIndex = 1
        Me.SimpleButton2.Text = "&Vazgec"
        '
        'BtnSave
        '
        Me.BtnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnSave.Image = CType(resources.GetObject("BtnSave.Image"), System.Drawing.Image)
        Me.BtnSave.Location = New System.Drawing.Point(623, 4)
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.Size = New System.Drawing.Size(81, 25)
        Me.BtnSave.TabIndex = 0
        Me.BtnSave.Text = "&Kaydet"
        '
        'LabelControl7
        '
        Me.LabelControl7.Location = New System.Drawing.Point(3, 5)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(25, 13)
        Me.LabelControl7.TabIndex = 93
        Me.LabelControl7.Text = "İşlem"
        '
        'DILocalOrder
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(796, 99)
        Me.Controls.Add(Me.LabelControl7)
        Me.Controls.Add(Me.PanelControl2)
        Me.Controls.Add(Me.CmbIslem)
        Me.Controls.Add(Me.CmbMusteri)
        Me.Controls.Add(Me.TxtAciklama)
        Me.Controls.Add(Me.LabelControl6)
        Me.Controls.Add(Me.TxtTutar)
        Me.Controls.Add(Me.TxtMiktar)
        Me.Controls.Add(Me.LabelControl5)
        Me.Controls.Add(Me.TxtFiyat)
        Me.Controls.Add(Me.LabelControl4)
        Me.Controls.Add(Me.DateEdit1)
        Me.Controls.Add(Me.LabelControl3)
        Me.Controls.Add(Me.LabelControl1)
        Me.Controls.Add(Me.CmbParite)
        Me.Controls.Add(Me.LabelControl2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.Name = "DILocalOrder"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Vadeli İşlem"
        CType(Me.CmbParite.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DateEdit1.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DateEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtFiyat.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtMiktar.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtTutar.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtAciklama.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CmbMusteri.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CmbIslem.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents CmbParite As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents DateEdit1 As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents TxtFiyat As DevExpress.XtraEditors.TextEdit
    Friend WithEvents TxtMiktar As DevExpress.XtraEditors.TextEdit
    Friend WithEvents TxtTutar As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents TxtAciklama As DevExpress.XtraEditors.TextEdit
    Friend WithEvents CmbMusteri As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents CmbIslem As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents SimpleButton2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BtnSave As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl7 As DevExpress.XtraEditors.LabelControl
End Class
End Namespace
