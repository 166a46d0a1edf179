<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class loginForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(loginForm))
        Me.t_password = New System.Windows.Forms.TextBox()
        Me.t_account = New System.Windows.Forms.TextBox()
        Me.b_login = New System.Windows.Forms.Button()
        Me.b_contact = New System.Windows.Forms.Button()
        Me.b_cancel = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        't_password
        '
        Me.t_password.BackColor = System.Drawing.Color.WhiteSmoke
        Me.t_password.Location = New System.Drawing.Point(144, 275)
        Me.t_password.Name = "t_password"
        Me.t_password.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.t_password.Size = New System.Drawing.Size(164, 22)
        Me.t_password.TabIndex = 11
        '
        't_account
        '
        Me.t_account.BackColor = System.Drawing.Color.WhiteSmoke
        Me.t_account.Location = New System.Drawing.Point(144, 237)
        Me.t_account.Name = "t_account"
        Me.t_account.Size = New System.Drawing.Size(164, 22)
        Me.t_account.TabIndex = 10
        '
        'b_login
        '
        Me.b_login.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.b_login.FlatAppearance.BorderSize = 0
        Me.b_login.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.b_login.ForeColor = System.Drawing.SystemColors.Control
        Me.b_login.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.b_login.Location = New System.Drawing.Point(317, 204)
        Me.b_login.Name = "b_login"
        Me.b_login.Size = New System.Drawing.Size(105, 122)
        Me.b_login.TabIndex = 12
        Me.b_login.UseVisualStyleBackColor = True
        '
        'b_contact
        '
        Me.b_contact.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.b_contact.FlatAppearance.BorderSize = 0
        Me.b_contact.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.b_contact.ForeColor = System.Drawing.SystemColors.Control
        Me.b_contact.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.b_contact.Location = New System.Drawing.Point(525, 204)
        Me.b_contact.Name = "b_contact"
        Me.b_contact.Size = New System.Drawing.Size(112, 122)
        Me.b_contact.TabIndex = 14
        Me.b_contact.UseVisualStyleBackColor = True
        '
        'b_cancel
        '
        Me.b_cancel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.b_cancel.FlatAppearance.BorderSize = 0
        Me.b_cancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.b_cancel.ForeColor = System.Drawing.SystemColors.Control
        Me.b_cancel.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.b_cancel.Location = New System.Drawing.Point(421, 204)
        Me.b_cancel.Name = "b_cancel"
        Me.b_cancel.Size = New System.Drawing.Size(105, 122)
        Me.b_cancel.TabIndex = 13
        Me.b_cancel.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(638, 203)
        Me.PictureBox1.TabIndex = 15
        Me.PictureBox1.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Location = New System.Drawing.Point(0, 203)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(317, 122)
        Me.PictureBox2.TabIndex = 16
        Me.PictureBox2.TabStop = False
        '
        'loginForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(638, 325)
        Me.ControlBox = False
        Me.Controls.Add(Me.t_password)
        Me.Controls.Add(Me.t_account)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.b_login)
        Me.Controls.Add(Me.b_contact)
        Me.Controls.Add(Me.b_cancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "loginForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SoroTrade - 登入"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents t_password As System.Windows.Forms.TextBox
    Friend WithEvents t_account As System.Windows.Forms.TextBox
    Friend WithEvents b_login As System.Windows.Forms.Button
    Friend WithEvents b_contact As System.Windows.Forms.Button
    Friend WithEvents b_cancel As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
End Class
