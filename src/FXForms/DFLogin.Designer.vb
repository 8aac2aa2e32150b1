Namespace FXForms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DFLogin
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DFLogin))
        Me.PictureEdit1 = New DevExpress.XtraEditors.PictureEdit()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.TxtUserName = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.TxtPassword = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.BtnLogin = New DevExpress.XtraEditors.SimpleButton()
        Me.BtnClose = New DevExpress.XtraEditors.SimpleButton()
        Me.ChkRemember = New DevExpress.XtraEditors.CheckEdit()
        Me.BtnCreateAccount = New System.Windows.Forms.LinkLabel()
        Me.BtnForgetPassword = New System.Windows.Forms.LinkLabel()
        Me.TxtServer = New DevExpress.XtraEditors.TextEdit()
        Me.TxtServerName = New DevExpress.XtraEditors.TextEdit()
        Me.ComboBoxEdit1 = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        CType(Me.PictureEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtUserName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtPassword.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ChkRemember.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtServer.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtServerName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ComboBoxEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureEdit1
        '
        Me.PictureEdit1.EditValue = CType(resources.GetObject("PictureEdit1.EditValue"), Object)
        Me.PictureEdit1.Location = New System.Drawing.Point(24, 12)
        Me.PictureEdit1.Name = "PictureEdit1"
        Me.PictureEdit1.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PictureEdit1.Properties.Appearance.Options.UseBackColor = True
        Me.PictureEdit1.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PictureEdit1.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Zoom
        Me.PictureEdit1.Size = New System.Drawing.Size(37, 42)
        Me.PictureEdit1.TabIndex = 0
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(67, 24)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(265, 13)
        Me.LabelControl1.TabIndex = 1
        Me.LabelControl1.Text = "Authorization allows to get access to the trade account"
        '
        'TxtUserName
        '
        Me.TxtUserName.EnterMoveNextControl = True
        Me.TxtUserName.Location = New System.Drawing.Point(120, 71)
        Me.TxtUserName.Name = "TxtUserName"
        Me.TxtUserName.Properties.Mask.EditMask = "\d\d\d\d-\d\d\d"
        Me.TxtUserName.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.TxtUserName.Size = New System.Drawing.Size(131, 20)
        Me.TxtUserName.TabIndex = 2
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(82, 74)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(32, 13)
        Me.LabelControl2.TabIndex = 3
        Me.LabelControl2.Text = "Login :"
        '
        'TxtPassword
        '
        Me.TxtPassword.EnterMoveNextControl = True
        Me.TxtPassword.Location = New System.Drawing.Point(120, 93)
        Me.TxtPassword.Name = "TxtPassword"
        Me.TxtPassword.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtPassword.Properties.UseSystemPasswordChar = True
        Me.TxtPassword.Size = New System.Drawing.Size(131, 20)
        Me.TxtPassword.TabIndex = 4
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(61, 96)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(53, 13)
        Me.LabelControl3.TabIndex = 5
        Me.LabelControl3.Text = "Password :"
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(75, 51)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(39, 13)
        Me.LabelControl4.TabIndex = 6
        Me.LabelControl4.Text = "Server :"
        '
        'LabelControl5
        '
        Me.LabelControl5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelControl5.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl5.LineVisible = True
        Me.LabelControl5.Location = New System.Drawing.Point(1, 156)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(371, 13)
        Me.LabelControl5.TabIndex = 8
        '
        'BtnLogin
        '
        Me.BtnLogin.Location = New System.Drawing.Point(129, 170)
        Me.BtnLogin.Name = "BtnLogin"
        Me.BtnLogin.Size = New System.Drawing.Size(75, 23)
        Me.BtnLogin.TabIndex = 9
        Me.BtnLogin.Text = "Login"
        '
        'BtnClose
        '
        Me.BtnClose.Location = New System.Drawing.Point(210, 170)
        Me.BtnClose.Name = "BtnClose"
        Me.BtnClose.Size = New System.Drawing.Size(75, 23)
        Me.BtnClose.TabIndex = 10
        Me.BtnClose.Text = "Cancel"
        '
        'ChkRemember
        '
        Me.ChkRemember.Location = New System.Drawing.Point(120, 139)
        Me.ChkRemember.Name = "ChkRemember"
        Me.ChkRemember.Properties.Caption = "Remember Me"
        Me.ChkRemember.Size = New System.Drawing.Size(94, 19)
        Me.ChkRemember.TabIndex = 11
        '
        'BtnCreateAccount
        '
        Me.BtnCreateAccount.AutoSize = True
        Me.BtnCreateAccount.Location = New System.Drawing.Point(284, 122)
        Me.BtnCreateAccount.Name = "BtnCreateAccount"
        Me.BtnCreateAccount.Size = New System.Drawing.Size(82, 13)
        Me.BtnCreateAccount.TabIndex = 12
        Me.BtnCreateAccount.TabStop = True
        Me.BtnCreateAccount.Text = "Create Account"
        '
        'BtnForgetPassword
        '
        Me.BtnForgetPassword.AutoSize = True
        Me.BtnForgetPassword.Location = New System.Drawing.Point(284, 142)
        Me.BtnForgetPassword.Name = "BtnForgetPassword"
        Me.BtnForgetPassword.Size = New System.Drawing.Size(88, 13)
        Me.BtnForgetPassword.TabIndex = 13
        Me.BtnForgetPassword.TabStop = True
        Me.BtnForgetPassword.Text = "Forget Password"
        '
        'TxtServer
        '
        Me.TxtServer.EnterMoveNextControl = True
        Me.TxtServer.Location = New System.Drawing.Point(120, 48)
        Me.TxtServer.Name = "TxtServer"
        Me.TxtServer.Properties.Mask.EditMask = "\d\d\d\d\d\d"
        Me.TxtServer.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.TxtServer.Size = New System.Drawing.Size(67, 20)
        Me.TxtServer.TabIndex = 14
        Me.TxtServer.TabStop = False
        '
        'TxtServerName
        '
        Me.TxtServerName.EnterMoveNextControl = True
        Me.TxtServerName.Location = New System.Drawing.Point(187, 48)
        Me.TxtServerName.Name = "TxtServerName"
        Me.TxtServerName.Properties.Mask.EditMask = "\d\d\d\d-\d\d\d"
        Me.TxtServerName.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.TxtServerName.Properties.ReadOnly = True
        Me.TxtServerName.Size = New System.Drawing.Size(177, 20)
        Me.TxtServerName.TabIndex = 15
        Me.TxtServerName.TabStop = False
        '
        'ComboBoxEdit1
        '
        Me.ComboBoxEdit1.EditValue = "Simple"
        Me.ComboBoxEdit1.Location = New System.Drawing.Point(120, 115)
        Me.ComboBoxEdit1.Name = "ComboBoxEdit1"
        Me.ComboBoxEdit1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ComboBoxEdit1.Properties.Items.AddRange(New Object() {"Simple", "Advantec"})
        Me.ComboBoxEdit1.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.ComboBoxEdit1.Size = New System.Drawing.Size(131, 20)
        Me.ComboBoxEdit1.TabIndex = 16
        '
        'LabelControl6
        '
        Me.LabelControl6.Location = New System.Drawing.Point(81, 118)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(33, 13)
        Me.LabelControl6.TabIndex = 17
        Me.LabelControl6.Text = "Mode :"
        '
        'DFLogin
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(376, 199)
        Me.Controls.Add(Me.LabelControl6)
        Me.Controls.Add(Me.ComboBoxEdit1)
        Me.Controls.Add(Me.TxtServerName)
        Me.Controls.Add(Me.TxtServer)
        Me.Controls.Add(Me.BtnForgetPassword)
        Me.Controls.Add(Me.BtnCreateAccount)
        Me.Controls.Add(Me.ChkRemember)
        Me.Controls.Add(Me.BtnClose)
        Me.Controls.Add(Me.BtnLogin)
        Me.Controls.Add(Me.LabelControl5)
        Me.Controls.Add(Me.LabelControl4)
        Me.Controls.Add(Me.LabelControl3)
        Me.Controls.Add(Me.TxtPassword)
        Me.Controls.Add(Me.LabelControl2)
        Me.Controls.Add(Me.TxtUserName)
        Me.Controls.Add(Me.LabelControl1)
        Me.Controls.Add(Me.PictureEdit1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.LookAndFeel.UseDefaultLookAndFeel = False
        Me.Name = "DFLogin"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "TELVORIX Trade Login Form"
        Me.TopMost = True
        CType(Me.PictureEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtUserName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtPassword.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChkRemember.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtServer.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtServerName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ComboBoxEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureEdit1 As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents TxtUserName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents TxtPassword As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents BtnLogin As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BtnClose As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ChkRemember As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents BtnCreateAccount As System.Windows.Forms.LinkLabel
    Friend WithEvents BtnForgetPassword As System.Windows.Forms.LinkLabel
    Friend WithEvents TxtServer As DevExpress.XtraEditors.TextEdit
    Friend WithEvents TxtServerName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ComboBoxEdit1 As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
End Class
End Namespace
