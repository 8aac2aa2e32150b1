Namespace FXForms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DFProduct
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DFProduct))
        Me.CheckEdit1 = New DevExpress.XtraEditors.CheckEdit()
        Me.TxtSFormul = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.TxtAFormul = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.CmbParite = New DevExpress.XtraEditors.LookUpEdit()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.CmbFiyatGrubu = New DevExpress.XtraEditors.LookUpEdit()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.CmbVade = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.SimpleButton2 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.CheckEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtSFormul.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtAFormul.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CmbParite.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CmbFiyatGrubu.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CmbVade.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'CheckEdit1
        '
        Me.CheckEdit1.EditValue = True
        Me.CheckEdit1.Location = New System.Drawing.Point(88, 73)
        Me.CheckEdit1.Name = "CheckEdit1"
        Me.CheckEdit1.Properties.Caption = "Aktif"
        Me.CheckEdit1.Size = New System.Drawing.Size(248, 19)
        Me.CheckEdit1.TabIndex = 5
        '
        'TxtSFormul
        '
        Me.TxtSFormul.Location = New System.Drawing.Point(348, 50)
        Me.TxtSFormul.Name = "TxtSFormul"
        Me.TxtSFormul.Properties.Mask.EditMask = "n5"
        Me.TxtSFormul.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.TxtSFormul.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.TxtSFormul.Size = New System.Drawing.Size(157, 20)
        Me.TxtSFormul.TabIndex = 4
        '
        'LabelControl7
        '
        Me.LabelControl7.Location = New System.Drawing.Point(272, 54)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(58, 13)
        Me.LabelControl7.TabIndex = 85
        Me.LabelControl7.Text = "Satış Formul"
        '
        'TxtAFormul
        '
        Me.TxtAFormul.Location = New System.Drawing.Point(88, 50)
        Me.TxtAFormul.Name = "TxtAFormul"
        Me.TxtAFormul.Properties.Mask.EditMask = "n5"
        Me.TxtAFormul.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.TxtAFormul.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.TxtAFormul.Size = New System.Drawing.Size(157, 20)
        Me.TxtAFormul.TabIndex = 3
        '
        'LabelControl6
        '
        Me.LabelControl6.Location = New System.Drawing.Point(12, 54)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(51, 13)
        Me.LabelControl6.TabIndex = 83
        Me.LabelControl6.Text = "Alış Formul"
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(12, 7)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(28, 13)
        Me.LabelControl2.TabIndex = 78
        Me.LabelControl2.Text = "Parite"
        '
        'CmbParite
        '
        Me.CmbParite.Location = New System.Drawing.Point(88, 4)
        Me.CmbParite.Name = "CmbParite"
        Me.CmbParite.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.CmbParite.Properties.Appearance.Options.UseFont = True
        Me.CmbParite.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.CmbParite.Properties.NullText = "<Seciniz>"
        Me.CmbParite.Size = New System.Drawing.Size(157, 20)
        Me.CmbParite.TabIndex = 0
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(12, 30)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(56, 13)
        Me.LabelControl1.TabIndex = 76
        Me.LabelControl1.Text = "Fiyat Grubu"
        '
        'CmbFiyatGrubu
        '
        Me.CmbFiyatGrubu.Location = New System.Drawing.Point(88, 27)
        Me.CmbFiyatGrubu.Name = "CmbFiyatGrubu"
        Me.CmbFiyatGrubu.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.CmbFiyatGrubu.Properties.NullText = "<Seciniz>"
        Me.CmbFiyatGrubu.Size = New System.Drawing.Size(157, 20)
        Me.CmbFiyatGrubu.TabIndex = 1
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(272, 30)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(24, 13)
        Me.LabelControl4.TabIndex = 74
        Me.LabelControl4.Text = "Vade"
        '
        'CmbVade
        '
        Me.CmbVade.EditValue = "SPOT"
        Me.CmbVade.Location = New System.Drawing.Point(348, 27)
        Me.CmbVade.Name = "CmbVade"
        Me.CmbVade.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.CmbVade.Properties.Items.AddRange(New Object() {"SPOT", "T1", "T2", "T3", "T4", "T5", "T6", "T7", "T8", "T9", "T10", "T11", "T12", "T13", "T14", "T15", "T16", "T17", "T18", "T19", "T20", "T21", "T22", "T23", "T24", "T25", "T26", "T27", "T28", "T29", "T30"})
        Me.CmbVade.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.CmbVade.Size = New System.Drawing.Size(157, 20)
        Me.CmbVade.TabIndex = 2
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.SimpleButton2)
        Me.PanelControl1.Controls.Add(Me.SimpleButton1)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl1.Location = New System.Drawing.Point(0, 102)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(510, 34)
        Me.PanelControl1.TabIndex = 6
        '
        'SimpleButton2
        '
        Me.SimpleButton2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SimpleButton2.Image = CType(resources.GetObject("SimpleButton2.Image"), System.Drawing.Image)
        Me.SimpleButton2.Location = New System.Drawing.Point(424, 4)
        Me.SimpleButton2.Name = "SimpleButton2"
        Me.SimpleButton2.Size = New System.Drawing.Size(81, 25)
        Me.SimpleButton2.TabIndex = 1
        Me.SimpleButton2.Text = "&Vazgec"
        '
        'SimpleButton1
        '
        Me.SimpleButton1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SimpleButton1.Image = CType(resources.GetObject("SimpleButton1.Image"), System.Drawing.Image)
        Me.SimpleButton1.Location = New System.Drawing.Point(337, 4)
        Me.SimpleButton1.Name = "SimpleButton1"
        Me.SimpleButton1.Size = New System.Drawing.Size(81, 25)
        Me.SimpleButton1.TabIndex = 0
        Me.SimpleButton1.Text = "&Kaydet"
        '
        'DFProduct
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(510, 136)
        Me.Controls.Add(Me.CheckEdit1)
        Me.Controls.Add(Me.TxtSFormul)
        Me.Controls.Add(Me.LabelControl7)
        Me.Controls.Add(Me.TxtAFormul)
        Me.Controls.Add(Me.LabelControl6)
        Me.Controls.Add(Me.LabelControl2)
        Me.Controls.Add(Me.CmbParite)
        Me.Controls.Add(Me.LabelControl1)
        Me.Controls.Add(Me.CmbFiyatGrubu)
        Me.Controls.Add(Me.LabelControl4)
        Me.Controls.Add(Me.CmbVade)
        Me.Controls.Add(Me.PanelControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "DFProduct"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "URUN TANIMLAMA"
        CType(Me.CheckEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtSFormul.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtAFormul.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CmbParite.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CmbFiyatGrubu.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CmbVade.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CheckEdit1 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents TxtSFormul As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl7 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents TxtAFormul As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents CmbParite As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents CmbFiyatGrubu As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents CmbVade As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents SimpleButton2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton1 As DevExpress.XtraEditors.SimpleButton
End Class
End Namespace
