Namespace FXForms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DILocalPayment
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DILocalPayment))
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.CmbIslem = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.CmbMusteri = New DevExpress.XtraEditors.LookUpEdit()
        Me.TxtAciklama = New DevExpress.XtraEditors.TextEdit()
        Me.TxtMiktar = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.DateEdit1 = New DevExpress.XtraEditors.DateEdit()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.CmbHesapTipi = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.SimpleButton2 = New DevExpress.XtraEditors.SimpleButton()
        Me.BtnSave = New DevExpress.XtraEditors.SimpleButton()
        Me.CmbBirim = New DevExpress.XtraEditors.ComboBoxEdit()
        CType(Me.CmbIslem.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CmbMusteri.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtAciklama.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtMiktar.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DateEdit1.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DateEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CmbHesapTipi.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        CType(Me.CmbBirim.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LabelControl7
        '
        Me.LabelControl7.Location = New System.Drawing.Point(339, 8)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(25, 13)
        Me.LabelControl7.TabIndex = 104
        Me.LabelControl7.Text = "İşlem"
        '
        'CmbIslem
        '
        Me.CmbIslem.EditValue = "GIRIS"
        Me.CmbIslem.EnterMoveNextControl = True
        Me.CmbIslem.Location = New System.Drawing.Point(339, 23)
        Me.CmbIslem.Name = "CmbIslem"
        Me.CmbIslem.Properties.AllowFocused = False
        Me.CmbIslem.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.CmbIslem.Properties.Appearance.Options.UseFont = True
        Me.CmbIslem.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer))
        Me.CmbIslem.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.White
        Me.CmbIslem.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.CmbIslem.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.CmbIslem.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.CmbIslem.Properties.Items.AddRange(New Object() {"GIRIS", "CIKIS"})
        Me.CmbIslem.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.CmbIslem.Size = New System.Drawing.Size(60, 20)
        Me.CmbIslem.TabIndex = 2
        '
        'CmbMusteri
        '
        Me.CmbMusteri.EnterMoveNextControl = True
        Me.CmbMusteri.Location = New System.Drawing.Point(102, 23)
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
        'TxtAciklama
        '
        Me.TxtAciklama.EnterMoveNextControl = True
        Me.TxtAciklama.Location = New System.Drawing.Point(5, 42)
        Me.TxtAciklama.Name = "TxtAciklama"
        Me.TxtAciklama.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer))
        Me.TxtAciklama.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.White
        Me.TxtAciklama.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.TxtAciklama.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.TxtAciklama.Size = New System.Drawing.Size(692, 20)
        Me.TxtAciklama.TabIndex = 6
        '
        'TxtMiktar
        '
        Me.TxtMiktar.EditValue = 0.0R
        Me.TxtMiktar.EnterMoveNextControl = True
        Me.TxtMiktar.Location = New System.Drawing.Point(605, 23)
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
        Me.TxtMiktar.TabIndex = 5
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(605, 8)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(32, 13)
        Me.LabelControl4.TabIndex = 100
        Me.LabelControl4.Text = "Miktar "
        '
        'DateEdit1
        '
        Me.DateEdit1.EditValue = Nothing
        Me.DateEdit1.EnterMoveNextControl = True
        Me.DateEdit1.Location = New System.Drawing.Point(504, 23)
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
        Me.DateEdit1.TabIndex = 4
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(504, 8)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(24, 13)
        Me.LabelControl3.TabIndex = 103
        Me.LabelControl3.Text = "Vade"
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(398, 8)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(28, 13)
        Me.LabelControl1.TabIndex = 102
        Me.LabelControl1.Text = "Parite"
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(109, 8)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(35, 13)
        Me.LabelControl2.TabIndex = 101
        Me.LabelControl2.Text = "Müşteri"
        '
        'CmbHesapTipi
        '
        Me.CmbHesapTipi.EditValue = "CLIENT"
        Me.CmbHesapTipi.EnterMoveNextControl = True
        Me.CmbHesapTipi.Location = New System.Drawing.Point(5, 23)
        Me.CmbHesapTipi.Name = "CmbHesapTipi"
        Me.CmbHesapTipi.Properties.AllowFocused = False
        Me.CmbHesapTipi.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.CmbHesapTipi.Properties.Appearance.Options.UseFont = True
        Me.CmbHesapTipi.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer))
        Me.CmbHesapTipi.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.White
        Me.CmbHesapTipi.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.CmbHesapTipi.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.CmbHesapTipi.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.CmbHesapTipi.Properties.Items.AddRange(New Object() {"CLIENT", "MUSTERI"})
        Me.CmbHesapTipi.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.CmbHesapTipi.Size = New System.Drawing.Size(98, 20)
        Me.CmbHesapTipi.TabIndex = 0
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(5, 8)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(49, 13)
        Me.LabelControl5.TabIndex = 106
        Me.LabelControl5.Text = "Hesap Tipi"
        '
        'PanelControl2
        '
        Me.PanelControl2.Controls.Add(Me.SimpleButton2)
        Me.PanelControl2.Controls.Add(Me.BtnSave)
        Me.PanelControl2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl2.Location = New System.Drawing.Point(0, 66)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(716, 34)
        Me.PanelControl2.TabIndex = 7
        '
        'SimpleButton2
        '
        Me.SimpleButton2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SimpleButton2.Image = CType(resources.GetObject("SimpleButton2.Image"), System.Drawing.Image)
        Me.SimpleButton2.Location = New System.Drawing.Point(630, 4)
        Me.SimpleButton2.Name = "SimpleButton2"
        Me.SimpleButton2.Size = New System.Drawing.Size(81, 25)
        Me.SimpleButton2.TabIndex = 1
        Me.SimpleButton2.Text = "&Vazgec"
        '
        'BtnSave
        '
        Me.BtnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnSave.Image = CType(resources.GetObject("BtnSave.Image"), System.Drawing.Image)
        Me.BtnSave.Location = New System.Drawing.Point(543, 4)
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.Size = New System.Drawing.Size(81, 25)
        Me.BtnSave.TabIndex = 0
        Me.BtnSave.Text = "&Kaydet"
        '
        'CmbBirim
        '
        Me.CmbBirim.EnterMoveNextControl = True
        Me.CmbBirim.Location = New System.Drawing.Point(398, 23)
        Me.CmbBirim.Name = "CmbBirim"
        Me.CmbBirim.Properties.AllowFocused = False
        Me.CmbBirim.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.CmbBirim.Properties.Appearance.Options.UseFont = True
        Me.CmbBirim.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer))
        Me.CmbBirim.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.White
        Me.CmbBirim.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.CmbBirim.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.CmbBirim.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.CmbBirim.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.CmbBirim.Size = New System.Drawing.Size(107, 20)
        Me.CmbBirim.TabIndex = 3
        '
        'DILocalPayment
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(716, 100)
        Me.Controls.Add(Me.TxtAciklama)
        Me.Controls.Add(Me.CmbBirim)
        Me.Controls.Add(Me.PanelControl2)
        Me.Controls.Add(Me.LabelControl5)
        Me.Controls.Add(Me.CmbHesapTipi)
        Me.Controls.Add(Me.LabelControl7)
        Me.Controls.Add(Me.CmbIslem)
        Me.Controls.Add(Me.CmbMusteri)
        Me.Controls.Add(Me.TxtMiktar)
        Me.Controls.Add(Me.LabelControl4)
        Me.Controls.Add(Me.DateEdit1)
        Me.Controls.Add(Me.LabelControl3)
        Me.Controls.Add(Me.LabelControl1)
        Me.Controls.Add(Me.LabelControl2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.Name = "DILocalPayment"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Tahsilat Ekranı"
        CType(Me.CmbIslem.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CmbMusteri.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtAciklama.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtMiktar.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DateEdit1.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DateEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CmbHesapTipi.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        CType(Me.CmbBirim.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabelControl7 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents CmbIslem As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents CmbMusteri As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents TxtAciklama As DevExpress.XtraEditors.TextEdit
    Friend WithEvents TxtMiktar As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents DateEdit1 As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents CmbHesapTipi As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents SimpleButton2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BtnSave As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents CmbBirim As DevExpress.XtraEditors.ComboBoxEdit
End Class
End Namespace
