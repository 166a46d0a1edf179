Partial Class mainForm
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(mainForm))
        Me.b_accountSetting = New System.Windows.Forms.Button()
        Me.b_smsSetting = New System.Windows.Forms.Button()
        Me.b_advise = New System.Windows.Forms.Button()
        Me.b_about = New System.Windows.Forms.Button()
        Me.b_minimun = New System.Windows.Forms.Button()
        Me.b_maxmun = New System.Windows.Forms.Button()
        Me.b_close = New System.Windows.Forms.Button()
        Me.b_phone = New System.Windows.Forms.Button()
        Me.b_soundSetting = New System.Windows.Forms.Button()
        Me.b_tab1 = New System.Windows.Forms.Button()
        Me.b_tab2 = New System.Windows.Forms.Button()
        Me.b_tab3 = New System.Windows.Forms.Button()
        Me.systemMessage = New System.Windows.Forms.TextBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.DataGridView3 = New System.Windows.Forms.DataGridView()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.b_loginConcords = New System.Windows.Forms.Button()
        Me.runMessage = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.b_MultiAccount = New System.Windows.Forms.Button()
        Me.AutoLoginTimer = New System.Windows.Forms.Timer(Me.components)
        Me.AutoApiLoginTimer = New System.Windows.Forms.Timer(Me.components)
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.AxLormemexOcxApi1 = New AxMeltaZa.AxLormemexOcxApi()
        Me.lblMaxOrder = New System.Windows.Forms.Label()
        Me.lblNowBuy = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblMaxBuy = New System.Windows.Forms.Label()
        Me.PanelMaxBuyIn = New System.Windows.Forms.Panel()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxLormemexOcxApi1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelMaxBuyIn.SuspendLayout()
        Me.SuspendLayout()
        '
        'b_accountSetting
        '
        Me.b_accountSetting.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.b_accountSetting.FlatAppearance.BorderSize = 0
        Me.b_accountSetting.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.b_accountSetting.ForeColor = System.Drawing.SystemColors.Control
        Me.b_accountSetting.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.b_accountSetting.Location = New System.Drawing.Point(311, 6)
        Me.b_accountSetting.Name = "b_accountSetting"
        Me.b_accountSetting.Size = New System.Drawing.Size(80, 97)
        Me.b_accountSetting.TabIndex = 13
        Me.b_accountSetting.UseVisualStyleBackColor = True
        '
        'b_smsSetting
        '
        Me.b_smsSetting.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.b_smsSetting.FlatAppearance.BorderSize = 0
        Me.b_smsSetting.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.b_smsSetting.ForeColor = System.Drawing.SystemColors.Control
        Me.b_smsSetting.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.b_smsSetting.Location = New System.Drawing.Point(391, 6)
        Me.b_smsSetting.Name = "b_smsSetting"
        Me.b_smsSetting.Size = New System.Drawing.Size(80, 97)
        Me.b_smsSetting.TabIndex = 14
        Me.b_smsSetting.UseVisualStyleBackColor = True
        '
        'b_advise
        '
        Me.b_advise.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.b_advise.FlatAppearance.BorderSize = 0
        Me.b_advise.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.b_advise.ForeColor = System.Drawing.SystemColors.Control
        Me.b_advise.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.b_advise.Location = New System.Drawing.Point(471, 6)
        Me.b_advise.Name = "b_advise"
        Me.b_advise.Size = New System.Drawing.Size(80, 97)
        Me.b_advise.TabIndex = 15
        Me.b_advise.UseVisualStyleBackColor = True
        '
        'b_about
        '
        Me.b_about.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.b_about.FlatAppearance.BorderSize = 0
        Me.b_about.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.b_about.ForeColor = System.Drawing.SystemColors.Control
        Me.b_about.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.b_about.Location = New System.Drawing.Point(551, 6)
        Me.b_about.Name = "b_about"
        Me.b_about.Size = New System.Drawing.Size(80, 97)
        Me.b_about.TabIndex = 16
        Me.b_about.UseVisualStyleBackColor = True
        '
        'b_minimun
        '
        Me.b_minimun.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.b_minimun.FlatAppearance.BorderSize = 0
        Me.b_minimun.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.b_minimun.ForeColor = System.Drawing.SystemColors.Control
        Me.b_minimun.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.b_minimun.Location = New System.Drawing.Point(855, 0)
        Me.b_minimun.Name = "b_minimun"
        Me.b_minimun.Size = New System.Drawing.Size(31, 47)
        Me.b_minimun.TabIndex = 17
        Me.b_minimun.UseVisualStyleBackColor = True
        '
        'b_maxmun
        '
        Me.b_maxmun.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.b_maxmun.FlatAppearance.BorderSize = 0
        Me.b_maxmun.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.b_maxmun.ForeColor = System.Drawing.SystemColors.Control
        Me.b_maxmun.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.b_maxmun.Location = New System.Drawing.Point(886, 0)
        Me.b_maxmun.Name = "b_maxmun"
        Me.b_maxmun.Size = New System.Drawing.Size(31, 47)
        Me.b_maxmun.TabIndex = 18
        Me.b_maxmun.UseVisualStyleBackColor = True
        Me.b_maxmun.Visible = False
        '
        'b_close
        '
        Me.b_close.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.b_close.FlatAppearance.BorderSize = 0
        Me.b_close.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.b_close.ForeColor = System.Drawing.SystemColors.Control
        Me.b_close.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.b_close.Location = New System.Drawing.Point(917, 0)
        Me.b_close.Name = "b_close"
        Me.b_close.Size = New System.Drawing.Size(31, 47)
        Me.b_close.TabIndex = 19
        Me.b_close.UseVisualStyleBackColor = True
        '
        'b_phone
        '
        Me.b_phone.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.b_phone.FlatAppearance.BorderSize = 0
        Me.b_phone.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.b_phone.ForeColor = System.Drawing.SystemColors.Control
        Me.b_phone.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.b_phone.Location = New System.Drawing.Point(909, 105)
        Me.b_phone.Name = "b_phone"
        Me.b_phone.Size = New System.Drawing.Size(38, 38)
        Me.b_phone.TabIndex = 20
        Me.ToolTip1.SetToolTip(Me.b_phone, "開啟/關閉簡訊傳送")
        Me.b_phone.UseVisualStyleBackColor = True
        '
        'b_soundSetting
        '
        Me.b_soundSetting.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.b_soundSetting.FlatAppearance.BorderSize = 0
        Me.b_soundSetting.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.b_soundSetting.ForeColor = System.Drawing.SystemColors.Control
        Me.b_soundSetting.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.b_soundSetting.Location = New System.Drawing.Point(909, 143)
        Me.b_soundSetting.Name = "b_soundSetting"
        Me.b_soundSetting.Size = New System.Drawing.Size(38, 38)
        Me.b_soundSetting.TabIndex = 21
        Me.ToolTip1.SetToolTip(Me.b_soundSetting, "開啟/關閉音效提示")
        Me.b_soundSetting.UseVisualStyleBackColor = True
        '
        'b_tab1
        '
        Me.b_tab1.BackgroundImage = CType(resources.GetObject("b_tab1.BackgroundImage"), System.Drawing.Image)
        Me.b_tab1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.b_tab1.FlatAppearance.BorderSize = 0
        Me.b_tab1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.b_tab1.Font = New System.Drawing.Font("標楷體", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.b_tab1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.b_tab1.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.b_tab1.Location = New System.Drawing.Point(71, 113)
        Me.b_tab1.Name = "b_tab1"
        Me.b_tab1.Size = New System.Drawing.Size(197, 39)
        Me.b_tab1.TabIndex = 22
        Me.b_tab1.Text = "系統訊息"
        Me.b_tab1.UseVisualStyleBackColor = True
        '
        'b_tab2
        '
        Me.b_tab2.BackgroundImage = CType(resources.GetObject("b_tab2.BackgroundImage"), System.Drawing.Image)
        Me.b_tab2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.b_tab2.FlatAppearance.BorderSize = 0
        Me.b_tab2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.b_tab2.Font = New System.Drawing.Font("標楷體", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.b_tab2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.b_tab2.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.b_tab2.Location = New System.Drawing.Point(268, 113)
        Me.b_tab2.Name = "b_tab2"
        Me.b_tab2.Size = New System.Drawing.Size(197, 39)
        Me.b_tab2.TabIndex = 23
        Me.b_tab2.Text = "委託回報"
        Me.b_tab2.UseVisualStyleBackColor = True
        '
        'b_tab3
        '
        Me.b_tab3.BackgroundImage = CType(resources.GetObject("b_tab3.BackgroundImage"), System.Drawing.Image)
        Me.b_tab3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.b_tab3.FlatAppearance.BorderSize = 0
        Me.b_tab3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.b_tab3.Font = New System.Drawing.Font("標楷體", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.b_tab3.ForeColor = System.Drawing.Color.DodgerBlue
        Me.b_tab3.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.b_tab3.Location = New System.Drawing.Point(465, 113)
        Me.b_tab3.Name = "b_tab3"
        Me.b_tab3.Size = New System.Drawing.Size(197, 39)
        Me.b_tab3.TabIndex = 24
        Me.b_tab3.Text = "成交回報"
        Me.b_tab3.UseVisualStyleBackColor = True
        '
        'systemMessage
        '
        Me.systemMessage.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.systemMessage.Location = New System.Drawing.Point(75, 156)
        Me.systemMessage.Multiline = True
        Me.systemMessage.Name = "systemMessage"
        Me.systemMessage.ReadOnly = True
        Me.systemMessage.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.systemMessage.Size = New System.Drawing.Size(820, 204)
        Me.systemMessage.TabIndex = 0
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeColumns = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.BackgroundColor = System.Drawing.SystemColors.Control
        Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DataGridView1.Location = New System.Drawing.Point(75, 375)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.RowTemplate.Height = 24
        Me.DataGridView1.Size = New System.Drawing.Size(820, 207)
        Me.DataGridView1.TabIndex = 26
        '
        'DataGridView2
        '
        Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.AllowUserToDeleteRows = False
        Me.DataGridView2.AllowUserToResizeColumns = False
        Me.DataGridView2.AllowUserToResizeRows = False
        Me.DataGridView2.BackgroundColor = System.Drawing.SystemColors.Control
        Me.DataGridView2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DataGridView2.Location = New System.Drawing.Point(75, 156)
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.RowHeadersVisible = False
        Me.DataGridView2.RowTemplate.Height = 24
        Me.DataGridView2.Size = New System.Drawing.Size(820, 204)
        Me.DataGridView2.TabIndex = 27
        '
        'DataGridView3
        '
        Me.DataGridView3.AllowUserToAddRows = False
        Me.DataGridView3.AllowUserToDeleteRows = False
        Me.DataGridView3.AllowUserToResizeColumns = False
        Me.DataGridView3.AllowUserToResizeRows = False
        Me.DataGridView3.BackgroundColor = System.Drawing.SystemColors.Control
        Me.DataGridView3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DataGridView3.Location = New System.Drawing.Point(75, 156)
        Me.DataGridView3.Name = "DataGridView3"
        Me.DataGridView3.RowHeadersVisible = False
        Me.DataGridView3.RowTemplate.Height = 24
        Me.DataGridView3.Size = New System.Drawing.Size(820, 204)
        Me.DataGridView3.TabIndex = 28
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(65, 6)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(166, 97)
        Me.PictureBox1.TabIndex = 29
        Me.PictureBox1.TabStop = False
        '
        'b_loginConcords
        '
        Me.b_loginConcords.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.b_loginConcords.FlatAppearance.BorderSize = 0
        Me.b_loginConcords.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.b_loginConcords.ForeColor = System.Drawing.SystemColors.Control
        Me.b_loginConcords.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.b_loginConcords.Location = New System.Drawing.Point(231, 6)
        Me.b_loginConcords.Name = "b_loginConcords"
        Me.b_loginConcords.Size = New System.Drawing.Size(80, 97)
        Me.b_loginConcords.TabIndex = 30
        Me.b_loginConcords.UseVisualStyleBackColor = True
        '
        'runMessage
        '
        Me.runMessage.AutoSize = True
        Me.runMessage.BackColor = System.Drawing.Color.Transparent
        Me.runMessage.Location = New System.Drawing.Point(710, 79)
        Me.runMessage.Name = "runMessage"
        Me.runMessage.Size = New System.Drawing.Size(149, 12)
        Me.runMessage.TabIndex = 34
        Me.runMessage.Text = "目前沒有訊號，請等待指示"
        Me.runMessage.Visible = False
        '
        'Timer1
        '
        '
        'b_MultiAccount
        '
        Me.b_MultiAccount.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.b_MultiAccount.FlatAppearance.BorderSize = 0
        Me.b_MultiAccount.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.b_MultiAccount.ForeColor = System.Drawing.SystemColors.Control
        Me.b_MultiAccount.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.b_MultiAccount.Location = New System.Drawing.Point(631, 6)
        Me.b_MultiAccount.Name = "b_MultiAccount"
        Me.b_MultiAccount.Size = New System.Drawing.Size(80, 97)
        Me.b_MultiAccount.TabIndex = 36
        Me.b_MultiAccount.UseVisualStyleBackColor = False
        '
        'AutoLoginTimer
        '
        Me.AutoLoginTimer.Interval = 1000
        '
        'AutoApiLoginTimer
        '
        Me.AutoApiLoginTimer.Interval = 1000
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
        Me.NotifyIcon1.Text = "示範期顧系統(會員)"
        Me.NotifyIcon1.Visible = True
        '
        'AxLormemexOcxApi1
        '
        Me.AxLormemexOcxApi1.Enabled = True
        Me.AxLormemexOcxApi1.Location = New System.Drawing.Point(564, 64)
        Me.AxLormemexOcxApi1.Name = "AxLormemexOcxApi1"
        Me.AxLormemexOcxApi1.OcxState = CType(resources.GetObject("AxLormemexOcxApi1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxLormemexOcxApi1.Size = New System.Drawing.Size(100, 50)
        Me.AxLormemexOcxApi1.TabIndex = 35
        '
        'lblMaxOrder
        '
        Me.lblMaxOrder.AutoSize = True
        Me.lblMaxOrder.BackColor = System.Drawing.Color.Transparent
        Me.lblMaxOrder.Font = New System.Drawing.Font("標楷體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.lblMaxOrder.Location = New System.Drawing.Point(10, 7)
        Me.lblMaxOrder.Name = "lblMaxOrder"
        Me.lblMaxOrder.Size = New System.Drawing.Size(120, 16)
        Me.lblMaxOrder.TabIndex = 38
        Me.lblMaxOrder.Text = "下單口數上限："
        '
        'lblNowBuy
        '
        Me.lblNowBuy.BackColor = System.Drawing.Color.Transparent
        Me.lblNowBuy.Font = New System.Drawing.Font("標楷體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.lblNowBuy.Location = New System.Drawing.Point(136, 7)
        Me.lblNowBuy.Name = "lblNowBuy"
        Me.lblNowBuy.Size = New System.Drawing.Size(40, 16)
        Me.lblNowBuy.TabIndex = 39
        Me.lblNowBuy.Text = "0"
        Me.lblNowBuy.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("標楷體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label2.Location = New System.Drawing.Point(182, 7)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(16, 16)
        Me.Label2.TabIndex = 40
        Me.Label2.Text = "/"
        '
        'lblMaxBuy
        '
        Me.lblMaxBuy.BackColor = System.Drawing.Color.Transparent
        Me.lblMaxBuy.Font = New System.Drawing.Font("標楷體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.lblMaxBuy.Location = New System.Drawing.Point(204, 7)
        Me.lblMaxBuy.Name = "lblMaxBuy"
        Me.lblMaxBuy.Size = New System.Drawing.Size(51, 16)
        Me.lblMaxBuy.TabIndex = 41
        Me.lblMaxBuy.Text = "0"
        Me.lblMaxBuy.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PanelMaxBuyIn
        '
        Me.PanelMaxBuyIn.Controls.Add(Me.lblMaxBuy)
        Me.PanelMaxBuyIn.Controls.Add(Me.lblMaxOrder)
        Me.PanelMaxBuyIn.Controls.Add(Me.Label2)
        Me.PanelMaxBuyIn.Controls.Add(Me.lblNowBuy)
        Me.PanelMaxBuyIn.Location = New System.Drawing.Point(631, 588)
        Me.PanelMaxBuyIn.Name = "PanelMaxBuyIn"
        Me.PanelMaxBuyIn.Size = New System.Drawing.Size(264, 30)
        Me.PanelMaxBuyIn.TabIndex = 42
        Me.PanelMaxBuyIn.Visible = False
        '
        'mainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(960, 649)
        Me.Controls.Add(Me.PanelMaxBuyIn)
        Me.Controls.Add(Me.b_MultiAccount)
        Me.Controls.Add(Me.AxLormemexOcxApi1)
        Me.Controls.Add(Me.runMessage)
        Me.Controls.Add(Me.b_loginConcords)
        Me.Controls.Add(Me.systemMessage)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.DataGridView3)
        Me.Controls.Add(Me.DataGridView2)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.b_tab3)
        Me.Controls.Add(Me.b_tab2)
        Me.Controls.Add(Me.b_tab1)
        Me.Controls.Add(Me.b_soundSetting)
        Me.Controls.Add(Me.b_phone)
        Me.Controls.Add(Me.b_close)
        Me.Controls.Add(Me.b_maxmun)
        Me.Controls.Add(Me.b_minimun)
        Me.Controls.Add(Me.b_about)
        Me.Controls.Add(Me.b_advise)
        Me.Controls.Add(Me.b_smsSetting)
        Me.Controls.Add(Me.b_accountSetting)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "mainForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "JaltaTia"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxLormemexOcxApi1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelMaxBuyIn.ResumeLayout(False)
        Me.PanelMaxBuyIn.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents b_accountSetting As System.Windows.Forms.Button
    Friend WithEvents b_smsSetting As System.Windows.Forms.Button
    Friend WithEvents b_advise As System.Windows.Forms.Button
    Friend WithEvents b_about As System.Windows.Forms.Button
End Class
