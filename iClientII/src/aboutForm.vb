''' <summary>
''' 關於視窗：產品名稱與版本。
''' </summary>
Public Class aboutForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblAbout As New System.Windows.Forms.Label
    Friend WithEvents b_close As New System.Windows.Forms.Button

    Public Sub New()
        Me.Text = "關於"
        ' A fixed dialog border with no maximize or minimize keeps the pixel layout below inside
        ' the 300 by 120 client area.
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.ClientSize = New System.Drawing.Size(300, 120)
        ' The version text comes from loginForm's shared _ver and is read once, when the dialog is
        ' built.
        lblAbout.Text = "示範期顧系統(會員)" & vbCrLf & "版本 " & loginForm._ver
        lblAbout.Location = New System.Drawing.Point(20, 20)
        lblAbout.Size = New System.Drawing.Size(260, 50)
        b_close.Text = "確定"
        b_close.Location = New System.Drawing.Point(110, 80)
        Me.Controls.Add(lblAbout)
        Me.Controls.Add(b_close)
    End Sub

    Private Sub b_close_Click(ByVal sender As Object, ByVal e As EventArgs) Handles b_close.Click
        Me.Close()
    End Sub
End Class
