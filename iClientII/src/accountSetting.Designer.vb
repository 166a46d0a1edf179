<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class accountSetting
    Inherits System.Windows.Forms.Form

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(accountSetting))
        Me.b_save = New System.Windows.Forms.Button()
        Me.b_close = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkEnable = New System.Windows.Forms.CheckBox()
        Me.t_concordFirm = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.t_concordAccount = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.b_selectEkey = New System.Windows.Forms.Button()
        Me.t_ekeyPwd = New System.Windows.Forms.TextBox()
        Me.t_ekeyLoc = New System.Windows.Forms.TextBox()
        Me.t_uid = New System.Windows.Forms.TextBox()
        Me.t_uidPassword = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.chkOpenSound = New System.Windows.Forms.CheckBox()
        Me.btnPlay = New System.Windows.Forms.Button()
        Me.rbSound1 = New System.Windows.Forms.RadioButton()
        Me.rbSound2 = New System.Windows.Forms.RadioButton()
        Me.rbSound3 = New System.Windows.Forms.RadioButton()
        Me.txtSoundFilePath = New System.Windows.Forms.TextBox()
        Me.rbSound4 = New System.Windows.Forms.RadioButton()
        Me.btnFileView = New System.Windows.Forms.Button()
        Me.rbSound5 = New System.Windows.Forms.RadioButton()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.chkApiAutoLogin = New System.Windows.Forms.CheckBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.nudApiRetrySec = New System.Windows.Forms.NumericUpDown()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.chkApiRetryLogin = New System.Windows.Forms.CheckBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.nudRetrySec = New System.Windows.Forms.NumericUpDown()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.chkAutoLogin = New System.Windows.Forms.CheckBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.nudApiRetrySec, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudRetrySec, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'b_save
        '
        Me.b_save.BackColor = System.Drawing.Color.Transparent
        Me.b_save.Font = New System.Drawing.Font("標楷體", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.b_save.ForeColor = System.Drawing.Color.DodgerBlue
        Me.b_save.Location = New System.Drawing.Point(13, 374)
        Me.b_save.Name = "b_save"
        Me.b_save.Size = New System.Drawing.Size(93, 34)
        Me.b_save.TabIndex = 0
        Me.b_save.Text = "儲存"
        Me.b_save.UseVisualStyleBackColor = False
        '
        'b_close
        '
        Me.b_close.BackColor = System.Drawing.Color.Transparent
        Me.b_close.Font = New System.Drawing.Font("標楷體", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.b_close.ForeColor = System.Drawing.Color.DodgerBlue
        Me.b_close.Location = New System.Drawing.Point(112, 374)
        Me.b_close.Name = "b_close"
        Me.b_close.Size = New System.Drawing.Size(93, 34)
        Me.b_close.TabIndex = 1
        Me.b_close.Text = "關閉"
        Me.b_close.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.chkEnable)
        Me.GroupBox1.Controls.Add(Me.t_concordFirm)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.t_concordAccount)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Font = New System.Drawing.Font("標楷體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(6, 72)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(210, 145)
        Me.GroupBox1.TabIndex = 20
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "康和帳號設定"
        '
        'chkEnable
        '
        Me.chkEnable.AutoSize = True
        Me.chkEnable.Font = New System.Drawing.Font("標楷體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.chkEnable.Location = New System.Drawing.Point(9, 21)
        Me.chkEnable.Name = "chkEnable"
        Me.chkEnable.Size = New System.Drawing.Size(91, 20)
        Me.chkEnable.TabIndex = 21
        Me.chkEnable.Text = "啟用帳號"
        Me.chkEnable.UseVisualStyleBackColor = True
        '
        't_concordFirm
        '
        Me.t_concordFirm.Location = New System.Drawing.Point(126, 86)
        Me.t_concordFirm.Name = "t_concordFirm"
        Me.t_concordFirm.Size = New System.Drawing.Size(78, 22)
        Me.t_concordFirm.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.t_concordFirm, "如只有一組康和帳號，可不用設定")
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("標楷體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label6.Location = New System.Drawing.Point(6, 87)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(104, 16)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "分公司代號："
        '
        't_concordAccount
        '
        Me.t_concordAccount.Location = New System.Drawing.Point(126, 112)
        Me.t_concordAccount.Name = "t_concordAccount"
        Me.t_concordAccount.Size = New System.Drawing.Size(78, 22)
        Me.t_concordAccount.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.t_concordAccount, "如只有一組康和帳號，可不用設定")
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("標楷體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label1.Location = New System.Drawing.Point(6, 113)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "下單帳號："
        '
        'b_selectEkey
        '
        Me.b_selectEkey.Location = New System.Drawing.Point(182, 249)
        Me.b_selectEkey.Name = "b_selectEkey"
        Me.b_selectEkey.Size = New System.Drawing.Size(34, 23)
        Me.b_selectEkey.TabIndex = 15
        Me.b_selectEkey.Text = "..."
        Me.ToolTip1.SetToolTip(Me.b_selectEkey, "請選擇憑證路徑")
        Me.b_selectEkey.UseVisualStyleBackColor = True
        '
        't_ekeyPwd
        '
        Me.t_ekeyPwd.Location = New System.Drawing.Point(100, 277)
        Me.t_ekeyPwd.Name = "t_ekeyPwd"
        Me.t_ekeyPwd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.t_ekeyPwd.Size = New System.Drawing.Size(116, 22)
        Me.t_ekeyPwd.TabIndex = 17
        '
        't_ekeyLoc
        '
        Me.t_ekeyLoc.Enabled = False
        Me.t_ekeyLoc.Location = New System.Drawing.Point(9, 249)
        Me.t_ekeyLoc.Name = "t_ekeyLoc"
        Me.t_ekeyLoc.ReadOnly = True
        Me.t_ekeyLoc.Size = New System.Drawing.Size(167, 22)
        Me.t_ekeyLoc.TabIndex = 19
        Me.t_ekeyLoc.TabStop = False
        '
        't_uid
        '
        Me.t_uid.Location = New System.Drawing.Point(132, 18)
        Me.t_uid.Name = "t_uid"
        Me.t_uid.Size = New System.Drawing.Size(84, 22)
        Me.t_uid.TabIndex = 10
        '
        't_uidPassword
        '
        Me.t_uidPassword.Location = New System.Drawing.Point(132, 46)
        Me.t_uidPassword.Name = "t_uidPassword"
        Me.t_uidPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.t_uidPassword.Size = New System.Drawing.Size(84, 22)
        Me.t_uidPassword.TabIndex = 12
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("標楷體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label5.Location = New System.Drawing.Point(6, 280)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(88, 16)
        Me.Label5.TabIndex = 16
        Me.Label5.Text = "憑證密碼："
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("標楷體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label4.Location = New System.Drawing.Point(6, 225)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(88, 16)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "憑證路徑："
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("標楷體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label3.Location = New System.Drawing.Point(6, 18)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(120, 16)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "康和身份證號："
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("標楷體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label2.Location = New System.Drawing.Point(6, 47)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(120, 16)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "康和登入密碼："
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.GroupBox1)
        Me.GroupBox2.Controls.Add(Me.b_selectEkey)
        Me.GroupBox2.Controls.Add(Me.t_ekeyPwd)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.t_ekeyLoc)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.t_uid)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.t_uidPassword)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(226, 310)
        Me.GroupBox2.TabIndex = 21
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "API 帳號設定"
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.chkOpenSound)
        Me.GroupBox3.Controls.Add(Me.btnPlay)
        Me.GroupBox3.Controls.Add(Me.rbSound1)
        Me.GroupBox3.Controls.Add(Me.rbSound2)
        Me.GroupBox3.Controls.Add(Me.rbSound3)
        Me.GroupBox3.Controls.Add(Me.txtSoundFilePath)
        Me.GroupBox3.Controls.Add(Me.rbSound4)
        Me.GroupBox3.Controls.Add(Me.btnFileView)
        Me.GroupBox3.Controls.Add(Me.rbSound5)
        Me.GroupBox3.Location = New System.Drawing.Point(244, 12)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(286, 192)
        Me.GroupBox3.TabIndex = 22
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "音效設定"
        '
        'chkOpenSound
        '
        Me.chkOpenSound.AutoSize = True
        Me.chkOpenSound.Font = New System.Drawing.Font("標楷體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.chkOpenSound.Location = New System.Drawing.Point(12, 20)
        Me.chkOpenSound.Name = "chkOpenSound"
        Me.chkOpenSound.Size = New System.Drawing.Size(123, 20)
        Me.chkOpenSound.TabIndex = 23
        Me.chkOpenSound.Text = "預設開啟音效"
        Me.chkOpenSound.UseVisualStyleBackColor = True
        '
        'btnPlay
        '
        Me.btnPlay.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnPlay.Font = New System.Drawing.Font("標楷體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.btnPlay.ForeColor = System.Drawing.Color.DodgerBlue
        Me.btnPlay.Location = New System.Drawing.Point(225, 18)
        Me.btnPlay.Name = "btnPlay"
        Me.btnPlay.Size = New System.Drawing.Size(55, 55)
        Me.btnPlay.TabIndex = 22
        Me.btnPlay.Text = "試聽播放"
        Me.btnPlay.UseVisualStyleBackColor = True
        '
        'rbSound1
        '
        Me.rbSound1.AutoSize = True
        Me.rbSound1.Font = New System.Drawing.Font("標楷體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.rbSound1.Location = New System.Drawing.Point(12, 47)
        Me.rbSound1.Name = "rbSound1"
        Me.rbSound1.Size = New System.Drawing.Size(194, 20)
        Me.rbSound1.TabIndex = 15
        Me.rbSound1.TabStop = True
        Me.rbSound1.Text = "預設音效 ( Asterisk )"
        Me.rbSound1.UseVisualStyleBackColor = True
        '
        'rbSound2
        '
        Me.rbSound2.AutoSize = True
        Me.rbSound2.Font = New System.Drawing.Font("標楷體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.rbSound2.Location = New System.Drawing.Point(12, 69)
        Me.rbSound2.Name = "rbSound2"
        Me.rbSound2.Size = New System.Drawing.Size(162, 20)
        Me.rbSound2.TabIndex = 16
        Me.rbSound2.TabStop = True
        Me.rbSound2.Text = "預設音效 ( Beep )"
        Me.rbSound2.UseVisualStyleBackColor = True
        '
        'rbSound3
        '
        Me.rbSound3.AutoSize = True
        Me.rbSound3.Font = New System.Drawing.Font("標楷體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.rbSound3.Location = New System.Drawing.Point(12, 91)
        Me.rbSound3.Name = "rbSound3"
        Me.rbSound3.Size = New System.Drawing.Size(218, 20)
        Me.rbSound3.TabIndex = 17
        Me.rbSound3.TabStop = True
        Me.rbSound3.Text = "預設音效 ( Exclamation )"
        Me.rbSound3.UseVisualStyleBackColor = True
        '
        'txtSoundFilePath
        '
        Me.txtSoundFilePath.Location = New System.Drawing.Point(27, 161)
        Me.txtSoundFilePath.Name = "txtSoundFilePath"
        Me.txtSoundFilePath.Size = New System.Drawing.Size(213, 22)
        Me.txtSoundFilePath.TabIndex = 21
        '
        'rbSound4
        '
        Me.rbSound4.AutoSize = True
        Me.rbSound4.Font = New System.Drawing.Font("標楷體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.rbSound4.Location = New System.Drawing.Point(12, 113)
        Me.rbSound4.Name = "rbSound4"
        Me.rbSound4.Size = New System.Drawing.Size(162, 20)
        Me.rbSound4.TabIndex = 18
        Me.rbSound4.TabStop = True
        Me.rbSound4.Text = "預設音效 ( Hand )"
        Me.rbSound4.UseVisualStyleBackColor = True
        '
        'btnFileView
        '
        Me.btnFileView.Location = New System.Drawing.Point(246, 159)
        Me.btnFileView.Name = "btnFileView"
        Me.btnFileView.Size = New System.Drawing.Size(34, 23)
        Me.btnFileView.TabIndex = 20
        Me.btnFileView.Text = "..."
        Me.btnFileView.UseVisualStyleBackColor = True
        '
        'rbSound5
        '
        Me.rbSound5.AutoSize = True
        Me.rbSound5.Font = New System.Drawing.Font("標楷體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.rbSound5.Location = New System.Drawing.Point(12, 135)
        Me.rbSound5.Name = "rbSound5"
        Me.rbSound5.Size = New System.Drawing.Size(90, 20)
        Me.rbSound5.TabIndex = 19
        Me.rbSound5.TabStop = True
        Me.rbSound5.Text = "自訂音效"
        Me.rbSound5.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox4.Controls.Add(Me.Label11)
        Me.GroupBox4.Controls.Add(Me.chkApiAutoLogin)
        Me.GroupBox4.Controls.Add(Me.Label9)
        Me.GroupBox4.Controls.Add(Me.nudApiRetrySec)
        Me.GroupBox4.Controls.Add(Me.Label10)
        Me.GroupBox4.Controls.Add(Me.chkApiRetryLogin)
        Me.GroupBox4.Controls.Add(Me.Label8)
        Me.GroupBox4.Controls.Add(Me.nudRetrySec)
        Me.GroupBox4.Controls.Add(Me.Label7)
        Me.GroupBox4.Controls.Add(Me.chkAutoLogin)
        Me.GroupBox4.Location = New System.Drawing.Point(244, 212)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(286, 196)
        Me.GroupBox4.TabIndex = 23
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "自動化設定"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("標楷體", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Blue
        Me.Label11.Location = New System.Drawing.Point(9, 72)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(189, 28)
        Me.Label11.TabIndex = 47
        Me.Label11.Text = "* 啟用系統自動重登機能時，" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  強制登入詢問機能將失效。"
        '
        'chkApiAutoLogin
        '
        Me.chkApiAutoLogin.AutoSize = True
        Me.chkApiAutoLogin.Font = New System.Drawing.Font("標楷體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.chkApiAutoLogin.Location = New System.Drawing.Point(12, 112)
        Me.chkApiAutoLogin.Name = "chkApiAutoLogin"
        Me.chkApiAutoLogin.Size = New System.Drawing.Size(195, 20)
        Me.chkApiAutoLogin.TabIndex = 46
        Me.chkApiAutoLogin.Text = "啟用API啟動時自動登入"
        Me.chkApiAutoLogin.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("標楷體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label9.Location = New System.Drawing.Point(117, 168)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(104, 16)
        Me.Label9.TabIndex = 45
        Me.Label9.Text = "秒重試一次。"
        '
        'nudApiRetrySec
        '
        Me.nudApiRetrySec.Location = New System.Drawing.Point(55, 164)
        Me.nudApiRetrySec.Maximum = New Decimal(New Integer() {3600, 0, 0, 0})
        Me.nudApiRetrySec.Minimum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.nudApiRetrySec.Name = "nudApiRetrySec"
        Me.nudApiRetrySec.Size = New System.Drawing.Size(56, 22)
        Me.nudApiRetrySec.TabIndex = 44
        Me.nudApiRetrySec.Value = New Decimal(New Integer() {30, 0, 0, 0})
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("標楷體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label10.Location = New System.Drawing.Point(9, 168)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(40, 16)
        Me.Label10.TabIndex = 43
        Me.Label10.Text = "每隔"
        '
        'chkApiRetryLogin
        '
        Me.chkApiRetryLogin.AutoSize = True
        Me.chkApiRetryLogin.Font = New System.Drawing.Font("標楷體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.chkApiRetryLogin.Location = New System.Drawing.Point(12, 138)
        Me.chkApiRetryLogin.Name = "chkApiRetryLogin"
        Me.chkApiRetryLogin.Size = New System.Drawing.Size(179, 20)
        Me.chkApiRetryLogin.TabIndex = 42
        Me.chkApiRetryLogin.Text = "啟用API斷線重登機制"
        Me.chkApiRetryLogin.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("標楷體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label8.Location = New System.Drawing.Point(117, 51)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(104, 16)
        Me.Label8.TabIndex = 41
        Me.Label8.Text = "秒重試一次。"
        '
        'nudRetrySec
        '
        Me.nudRetrySec.Location = New System.Drawing.Point(55, 47)
        Me.nudRetrySec.Maximum = New Decimal(New Integer() {3600, 0, 0, 0})
        Me.nudRetrySec.Minimum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.nudRetrySec.Name = "nudRetrySec"
        Me.nudRetrySec.Size = New System.Drawing.Size(56, 22)
        Me.nudRetrySec.TabIndex = 40
        Me.nudRetrySec.Value = New Decimal(New Integer() {60, 0, 0, 0})
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("標楷體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label7.Location = New System.Drawing.Point(9, 51)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(40, 16)
        Me.Label7.TabIndex = 39
        Me.Label7.Text = "每隔"
        '
        'chkAutoLogin
        '
        Me.chkAutoLogin.AutoSize = True
        Me.chkAutoLogin.Font = New System.Drawing.Font("標楷體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.chkAutoLogin.Location = New System.Drawing.Point(12, 21)
        Me.chkAutoLogin.Name = "chkAutoLogin"
        Me.chkAutoLogin.Size = New System.Drawing.Size(155, 20)
        Me.chkAutoLogin.TabIndex = 22
        Me.chkAutoLogin.Text = "啟用系統自動重登"
        Me.chkAutoLogin.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("標楷體", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.DarkRed
        Me.Label12.Location = New System.Drawing.Point(6, 44)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(203, 28)
        Me.Label12.TabIndex = 22
        Me.Label12.Text = "* 單一帳號可不輸入資料但必須" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  勾選啟用帳號"
        '
        'accountSetting
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(541, 417)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.b_save)
        Me.Controls.Add(Me.b_close)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "accountSetting"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "康和帳號設定"
        Me.TopMost = True
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.nudApiRetrySec, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudRetrySec, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents b_save As System.Windows.Forms.Button
    Friend WithEvents b_close As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents t_concordFirm As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents t_concordAccount As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents b_selectEkey As System.Windows.Forms.Button
    Friend WithEvents t_ekeyPwd As System.Windows.Forms.TextBox
    Friend WithEvents t_ekeyLoc As System.Windows.Forms.TextBox
    Friend WithEvents t_uid As System.Windows.Forms.TextBox
    Friend WithEvents t_uidPassword As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents chkOpenSound As System.Windows.Forms.CheckBox
    Friend WithEvents btnPlay As System.Windows.Forms.Button
    Friend WithEvents rbSound1 As System.Windows.Forms.RadioButton
    Friend WithEvents rbSound2 As System.Windows.Forms.RadioButton
    Friend WithEvents rbSound3 As System.Windows.Forms.RadioButton
    Friend WithEvents txtSoundFilePath As System.Windows.Forms.TextBox
    Friend WithEvents rbSound4 As System.Windows.Forms.RadioButton
    Friend WithEvents btnFileView As System.Windows.Forms.Button
    Friend WithEvents rbSound5 As System.Windows.Forms.RadioButton
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents chkEnable As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents chkAutoLogin As System.Windows.Forms.CheckBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents nudRetrySec As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents chkApiAutoLogin As System.Windows.Forms.CheckBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents nudApiRetrySec As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents chkApiRetryLogin As System.Windows.Forms.CheckBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
End Class
