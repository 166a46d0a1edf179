Public NotInheritable Class Intra

    ''' <summary>
    ''' With the pattern "{0}.{1:00}" and version 2.5, Version shows "2.05"; text without format
    ''' items is left as it was.
    ''' </summary>
    Private Sub SplashScreen1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '將組件資訊套用至啟動畫面。

        If My.Application.Info.Title <> "" Then
        End If
        '格式 Version 文字必須填入主要和次要格式項目，
        '例如 {0}。{1:00}，才能使用組件主要和
        '次要格式設定版本資訊。
        Version.Text = System.String.Format(Version.Text, My.Application.Info.Version.Major, My.Application.Info.Version.Minor)

        ' Copyright 資訊位於版本資訊內的著作權。
        Copyright.Text = My.Application.Info.Copyright


    End Sub

End Class
