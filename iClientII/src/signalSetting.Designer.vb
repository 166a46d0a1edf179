<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class signalSetting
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(signalSetting))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.b_close = New System.Windows.Forms.Button()
        Me.b_save = New System.Windows.Forms.Button()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.NumericUpDown2 = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.c_FITX = New System.Windows.Forms.CheckBox()
        Me.c_FIMTX = New System.Windows.Forms.CheckBox()
        Me.c_Other = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.c_Option = New System.Windows.Forms.CheckBox()
        Me.t_turnStrike = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.c_turnOption = New System.Windows.Forms.CheckBox()
        Me.RadioButton4 = New System.Windows.Forms.RadioButton()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.chkMaxBuyIn = New System.Windows.Forms.CheckBox()
        Me.nudMaxBuyIn = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.nudTipMsgSec = New System.Windows.Forms.NumericUpDown()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.chkShowTipMsg = New System.Windows.Forms.CheckBox()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.nudMaxBuyIn, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.nudTipMsgSec, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("標楷體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label1.Location = New System.Drawing.Point(80, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120, 16)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "下單倍數設定："
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.Location = New System.Drawing.Point(200, 18)
        Me.NumericUpDown1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Size = New System.Drawing.Size(56, 22)
        Me.NumericUpDown1.TabIndex = 17
        Me.NumericUpDown1.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("標楷體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label2.Location = New System.Drawing.Point(80, 52)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(120, 16)
        Me.Label2.TabIndex = 18
        Me.Label2.Text = "送單方式設定："
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"ROD", "IOC", "FOK"})
        Me.ComboBox1.Location = New System.Drawing.Point(316, 50)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(56, 20)
        Me.ComboBox1.TabIndex = 19
        Me.ComboBox1.Text = "ROD"
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox1.Font = New System.Drawing.Font("標楷體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.CheckBox1.Location = New System.Drawing.Point(83, 111)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(139, 20)
        Me.CheckBox1.TabIndex = 20
        Me.CheckBox1.Text = "啟動免確認送單"
        Me.CheckBox1.UseVisualStyleBackColor = False
        '
        'b_close
        '
        Me.b_close.BackColor = System.Drawing.Color.Transparent
        Me.b_close.Font = New System.Drawing.Font("標楷體", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.b_close.ForeColor = System.Drawing.Color.DodgerBlue
        Me.b_close.Location = New System.Drawing.Point(294, 380)
        Me.b_close.Name = "b_close"
        Me.b_close.Size = New System.Drawing.Size(93, 34)
        Me.b_close.TabIndex = 22
        Me.b_close.Text = "關閉"
        Me.b_close.UseVisualStyleBackColor = False
        '
        'b_save
        '
        Me.b_save.BackColor = System.Drawing.Color.Transparent
        Me.b_save.Font = New System.Drawing.Font("標楷體", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.b_save.ForeColor = System.Drawing.Color.DodgerBlue
        Me.b_save.Location = New System.Drawing.Point(122, 380)
        Me.b_save.Name = "b_save"
        Me.b_save.Size = New System.Drawing.Size(93, 34)
        Me.b_save.TabIndex = 21
        Me.b_save.Text = "儲存"
        Me.b_save.UseVisualStyleBackColor = False
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.BackColor = System.Drawing.Color.Transparent
        Me.RadioButton1.Location = New System.Drawing.Point(253, 53)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(47, 16)
        Me.RadioButton1.TabIndex = 23
        Me.RadioButton1.Text = "限價"
        Me.RadioButton1.UseVisualStyleBackColor = False
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.BackColor = System.Drawing.Color.Transparent
        Me.RadioButton2.Checked = True
        Me.RadioButton2.Location = New System.Drawing.Point(200, 52)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(47, 16)
        Me.RadioButton2.TabIndex = 24
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "市價"
        Me.RadioButton2.UseVisualStyleBackColor = False
        '
        'NumericUpDown2
        '
        Me.NumericUpDown2.Location = New System.Drawing.Point(233, 79)
        Me.NumericUpDown2.Name = "NumericUpDown2"
        Me.NumericUpDown2.Size = New System.Drawing.Size(38, 22)
        Me.NumericUpDown2.TabIndex = 26
        Me.NumericUpDown2.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("標楷體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label4.Location = New System.Drawing.Point(80, 82)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(152, 16)
        Me.Label4.TabIndex = 25
        Me.Label4.Text = "限價滑價點數設定："
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("標楷體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label5.Location = New System.Drawing.Point(277, 82)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(48, 16)
        Me.Label5.TabIndex = 27
        Me.Label5.Text = "Ticks"
        '
        'c_FITX
        '
        Me.c_FITX.AutoSize = True
        Me.c_FITX.BackColor = System.Drawing.Color.Transparent
        Me.c_FITX.Font = New System.Drawing.Font("標楷體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.c_FITX.Location = New System.Drawing.Point(203, 144)
        Me.c_FITX.Name = "c_FITX"
        Me.c_FITX.Size = New System.Drawing.Size(59, 20)
        Me.c_FITX.TabIndex = 28
        Me.c_FITX.Text = "大台"
        Me.c_FITX.UseVisualStyleBackColor = False
        '
        'c_FIMTX
        '
        Me.c_FIMTX.AutoSize = True
        Me.c_FIMTX.BackColor = System.Drawing.Color.Transparent
        Me.c_FIMTX.Font = New System.Drawing.Font("標楷體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.c_FIMTX.Location = New System.Drawing.Point(268, 144)
        Me.c_FIMTX.Name = "c_FIMTX"
        Me.c_FIMTX.Size = New System.Drawing.Size(59, 20)
        Me.c_FIMTX.TabIndex = 29
        Me.c_FIMTX.Text = "小台"
        Me.c_FIMTX.UseVisualStyleBackColor = False
        '
        'c_Other
        '
        Me.c_Other.AutoSize = True
        Me.c_Other.BackColor = System.Drawing.Color.Transparent
        Me.c_Other.Font = New System.Drawing.Font("標楷體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.c_Other.Location = New System.Drawing.Point(407, 144)
        Me.c_Other.Name = "c_Other"
        Me.c_Other.Size = New System.Drawing.Size(59, 20)
        Me.c_Other.TabIndex = 30
        Me.c_Other.Text = "其它"
        Me.c_Other.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("標楷體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label6.Location = New System.Drawing.Point(80, 146)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(120, 16)
        Me.Label6.TabIndex = 31
        Me.Label6.Text = "跟單商品選擇："
        '
        'c_Option
        '
        Me.c_Option.AutoSize = True
        Me.c_Option.BackColor = System.Drawing.Color.Transparent
        Me.c_Option.Font = New System.Drawing.Font("標楷體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.c_Option.Location = New System.Drawing.Point(331, 144)
        Me.c_Option.Name = "c_Option"
        Me.c_Option.Size = New System.Drawing.Size(75, 20)
        Me.c_Option.TabIndex = 32
        Me.c_Option.Text = "選擇權"
        Me.c_Option.UseVisualStyleBackColor = False
        '
        't_turnStrike
        '
        Me.t_turnStrike.Location = New System.Drawing.Point(258, 76)
        Me.t_turnStrike.Name = "t_turnStrike"
        Me.t_turnStrike.Size = New System.Drawing.Size(46, 22)
        Me.t_turnStrike.TabIndex = 34
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.c_turnOption)
        Me.GroupBox1.Controls.Add(Me.RadioButton4)
        Me.GroupBox1.Controls.Add(Me.RadioButton3)
        Me.GroupBox1.Controls.Add(Me.t_turnStrike)
        Me.GroupBox1.Location = New System.Drawing.Point(13, 170)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(497, 108)
        Me.GroupBox1.TabIndex = 35
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "大小台商品轉選擇權"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.ForeColor = System.Drawing.Color.Red
        Me.Label7.Location = New System.Drawing.Point(16, 18)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(472, 48)
        Me.Label7.TabIndex = 36
        Me.Label7.Text = "警語: 此功能為特殊功能,勾選使用前請先了解規則--" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  1.轉換送單將一律採市價單送出" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  2.如選擇Call - 接收大(小)台買單訊號，將送買單；接收" & _
            "大(小)台賣單訊號，將送賣單" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "     如選擇Put  - 接收大(小)台買單訊號，將改送賣單；接收大(小)台賣單訊號，將改送買單"
        '
        'c_turnOption
        '
        Me.c_turnOption.AutoSize = True
        Me.c_turnOption.Location = New System.Drawing.Point(78, 81)
        Me.c_turnOption.Name = "c_turnOption"
        Me.c_turnOption.Size = New System.Drawing.Size(180, 16)
        Me.c_turnOption.TabIndex = 37
        Me.c_turnOption.Text = "期貨商品轉選擇權，履約價："
        Me.c_turnOption.UseVisualStyleBackColor = True
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Location = New System.Drawing.Point(366, 80)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(38, 16)
        Me.RadioButton4.TabIndex = 36
        Me.RadioButton4.TabStop = True
        Me.RadioButton4.Text = "Put"
        Me.RadioButton4.UseVisualStyleBackColor = True
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Location = New System.Drawing.Point(318, 80)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(42, 16)
        Me.RadioButton3.TabIndex = 35
        Me.RadioButton3.TabStop = True
        Me.RadioButton3.Text = "Call"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'chkMaxBuyIn
        '
        Me.chkMaxBuyIn.AutoSize = True
        Me.chkMaxBuyIn.BackColor = System.Drawing.Color.Transparent
        Me.chkMaxBuyIn.Font = New System.Drawing.Font("標楷體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.chkMaxBuyIn.Location = New System.Drawing.Point(16, 21)
        Me.chkMaxBuyIn.Name = "chkMaxBuyIn"
        Me.chkMaxBuyIn.Size = New System.Drawing.Size(187, 20)
        Me.chkMaxBuyIn.TabIndex = 36
        Me.chkMaxBuyIn.Text = "啟動每日下單口數上限"
        Me.chkMaxBuyIn.UseVisualStyleBackColor = False
        '
        'nudMaxBuyIn
        '
        Me.nudMaxBuyIn.Location = New System.Drawing.Point(133, 50)
        Me.nudMaxBuyIn.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.nudMaxBuyIn.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudMaxBuyIn.Name = "nudMaxBuyIn"
        Me.nudMaxBuyIn.Size = New System.Drawing.Size(56, 22)
        Me.nudMaxBuyIn.TabIndex = 38
        Me.nudMaxBuyIn.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("標楷體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label3.Location = New System.Drawing.Point(13, 54)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(120, 16)
        Me.Label3.TabIndex = 37
        Me.Label3.Text = "下單口數上限："
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.chkMaxBuyIn)
        Me.GroupBox2.Controls.Add(Me.nudMaxBuyIn)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 284)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(235, 86)
        Me.GroupBox2.TabIndex = 39
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "限制性設定"
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.nudTipMsgSec)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.chkShowTipMsg)
        Me.GroupBox3.Location = New System.Drawing.Point(253, 284)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(257, 86)
        Me.GroupBox3.TabIndex = 40
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "輔助選項"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("標楷體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label9.Location = New System.Drawing.Point(170, 54)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(24, 16)
        Me.Label9.TabIndex = 42
        Me.Label9.Text = "秒"
        '
        'nudTipMsgSec
        '
        Me.nudTipMsgSec.Location = New System.Drawing.Point(122, 50)
        Me.nudTipMsgSec.Maximum = New Decimal(New Integer() {600, 0, 0, 0})
        Me.nudTipMsgSec.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudTipMsgSec.Name = "nudTipMsgSec"
        Me.nudTipMsgSec.Size = New System.Drawing.Size(42, 22)
        Me.nudTipMsgSec.TabIndex = 41
        Me.nudTipMsgSec.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("標楷體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label8.Location = New System.Drawing.Point(12, 54)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(104, 16)
        Me.Label8.TabIndex = 40
        Me.Label8.Text = "顯示時間持續"
        '
        'chkShowTipMsg
        '
        Me.chkShowTipMsg.AutoSize = True
        Me.chkShowTipMsg.BackColor = System.Drawing.Color.Transparent
        Me.chkShowTipMsg.Font = New System.Drawing.Font("標楷體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.chkShowTipMsg.Location = New System.Drawing.Point(15, 21)
        Me.chkShowTipMsg.Name = "chkShowTipMsg"
        Me.chkShowTipMsg.Size = New System.Drawing.Size(139, 20)
        Me.chkShowTipMsg.TabIndex = 39
        Me.chkShowTipMsg.Text = "啟動訊息小視窗"
        Me.chkShowTipMsg.UseVisualStyleBackColor = False
        '
        'signalSetting
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(523, 426)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.c_Option)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.c_Other)
        Me.Controls.Add(Me.c_FIMTX)
        Me.Controls.Add(Me.c_FITX)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.NumericUpDown2)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.RadioButton2)
        Me.Controls.Add(Me.RadioButton1)
        Me.Controls.Add(Me.b_close)
        Me.Controls.Add(Me.b_save)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.NumericUpDown1)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "signalSetting"
        Me.Text = "signalSetting"
        Me.TopMost = True
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.nudMaxBuyIn, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.nudTipMsgSec, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents b_close As System.Windows.Forms.Button
    Friend WithEvents b_save As System.Windows.Forms.Button
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents NumericUpDown2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents c_FITX As System.Windows.Forms.CheckBox
    Friend WithEvents c_FIMTX As System.Windows.Forms.CheckBox
    Friend WithEvents c_Other As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents c_Option As System.Windows.Forms.CheckBox
    Friend WithEvents t_turnStrike As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents c_turnOption As System.Windows.Forms.CheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents chkMaxBuyIn As System.Windows.Forms.CheckBox
    Friend WithEvents nudMaxBuyIn As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents chkShowTipMsg As System.Windows.Forms.CheckBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents nudTipMsgSec As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label8 As System.Windows.Forms.Label
End Class
