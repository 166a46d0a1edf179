<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MultiAccount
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
    '請勿使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MultiAccount))
        Me.dgvAccount = New System.Windows.Forms.DataGridView()
        Me.chkBox = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.branchCompanyCode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.accountCode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.voucherPassWord = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idCardNumbers = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.multiple = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.voucherPath = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ds = New System.Data.DataSet()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.BindingSource1 = New System.Windows.Forms.BindingSource(Me.components)
        Me.b_save = New System.Windows.Forms.Button()
        Me.b_Exit = New System.Windows.Forms.Button()
        CType(Me.dgvAccount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ds, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvAccount
        '
        Me.dgvAccount.AllowUserToAddRows = False
        Me.dgvAccount.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvAccount.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.chkBox, Me.branchCompanyCode, Me.accountCode, Me.voucherPassWord, Me.voucherPath, Me.idCardNumbers, Me.multiple})
        Me.dgvAccount.Location = New System.Drawing.Point(14, 52)
        Me.dgvAccount.Name = "dgvAccount"
        Me.dgvAccount.RowTemplate.Height = 24
        Me.dgvAccount.Size = New System.Drawing.Size(827, 234)
        Me.dgvAccount.TabIndex = 0
        '
        'chkBox
        '
        Me.chkBox.DataPropertyName = "chkBox"
        Me.chkBox.HeaderText = "啟用帳號"
        Me.chkBox.IndeterminateValue = "false"
        Me.chkBox.Name = "chkBox"
        '
        'branchCompanyCode
        '
        Me.branchCompanyCode.DataPropertyName = "branchCompanyCode"
        Me.branchCompanyCode.HeaderText = "分公司代碼"
        Me.branchCompanyCode.MaxInputLength = 7
        Me.branchCompanyCode.Name = "branchCompanyCode"
        '
        'accountCode
        '
        Me.accountCode.DataPropertyName = "accountCode"
        Me.accountCode.HeaderText = "下單帳號"
        Me.accountCode.MaxInputLength = 7
        Me.accountCode.Name = "accountCode"
        '
        'voucherPassWord
        '
        Me.voucherPassWord.DataPropertyName = "voucherPassWord"
        Me.voucherPassWord.HeaderText = "憑證密碼"
        Me.voucherPassWord.MaxInputLength = 20
        Me.voucherPassWord.Name = "voucherPassWord"
        '
        'idCardNumbers
        '
        Me.idCardNumbers.DataPropertyName = "idCardNumbers"
        Me.idCardNumbers.HeaderText = "身分證號碼"
        Me.idCardNumbers.MaxInputLength = 10
        Me.idCardNumbers.Name = "idCardNumbers"
        '
        'multiple
        '
        Me.multiple.DataPropertyName = "multiple"
        Me.multiple.HeaderText = "倍數"
        Me.multiple.MaxInputLength = 2
        Me.multiple.Name = "multiple"
        '
        'voucherPath
        '
        Me.voucherPath.DataPropertyName = "voucherPath"
        Me.voucherPath.HeaderText = "憑證路徑"
        Me.voucherPath.Name = "voucherPath"
        Me.voucherPath.Width = 180
        '
        'ds
        '
        Me.ds.DataSetName = "NewDataSet"
        '
        'b_save
        '
        Me.b_save.BackColor = System.Drawing.Color.Transparent
        Me.b_save.Font = New System.Drawing.Font("標楷體", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.b_save.ForeColor = System.Drawing.Color.DodgerBlue
        Me.b_save.Location = New System.Drawing.Point(14, 12)
        Me.b_save.Name = "b_save"
        Me.b_save.Size = New System.Drawing.Size(93, 34)
        Me.b_save.TabIndex = 22
        Me.b_save.Text = "儲存"
        Me.b_save.UseVisualStyleBackColor = False
        '
        'b_Exit
        '
        Me.b_Exit.BackColor = System.Drawing.Color.Transparent
        Me.b_Exit.Font = New System.Drawing.Font("標楷體", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.b_Exit.ForeColor = System.Drawing.Color.DodgerBlue
        Me.b_Exit.Location = New System.Drawing.Point(113, 12)
        Me.b_Exit.Name = "b_Exit"
        Me.b_Exit.Size = New System.Drawing.Size(93, 34)
        Me.b_Exit.TabIndex = 37
        Me.b_Exit.Text = "離開"
        Me.b_Exit.UseVisualStyleBackColor = False
        '
        'MultiAccount
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(850, 297)
        Me.Controls.Add(Me.b_Exit)
        Me.Controls.Add(Me.b_save)
        Me.Controls.Add(Me.dgvAccount)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "MultiAccount"
        Me.Text = "多帳號"
        CType(Me.dgvAccount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ds, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvAccount As System.Windows.Forms.DataGridView
    Friend WithEvents ds As System.Data.DataSet
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents chkBox As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents branchCompanyCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents accountCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents voucherPassWord As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idCardNumbers As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents multiple As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents voucherPath As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BindingSource1 As System.Windows.Forms.BindingSource
    Friend WithEvents b_save As System.Windows.Forms.Button
    Friend WithEvents b_Exit As System.Windows.Forms.Button
End Class
