''' <summary>
''' 更新程式主視窗：顯示後檢查版本，有新版本時以「開始更新」下載。
''' </summary>
Public Class Form1
    Private updater As New AutoUpdater

    Private Sub Form1_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        Application.DoEvents()
        updater.CheckProcessVersion()
    End Sub

    Private Sub btnStart_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnStart.Click
        ' The button is disabled first because the download wait loop pumps messages, and a second
        ' click could otherwise start AutoUpdate again.
        btnStart.Enabled = False
        updater.CheckForUpdates()
    End Sub
End Class
