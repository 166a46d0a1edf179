Imports System.Xml.Serialization
<Serializable()>
Public Class UpdateInfo
    ''' <summary>
    ''' 更新檔日期
    ''' </summary>
    Public Property VersionDate As String
    ''' <summary>
    ''' 下載路徑
    ''' </summary>
    Public Property DownloadString As String
    ''' <summary>
    ''' 執行檔啟動路徑
    ''' </summary>
    Public Property StartupPath As String
    ''' <summary>
    ''' 應用程式檔案清單
    ''' </summary>
    Public Property LstSoftwareVerstion As New List(Of SoftwareVersion)

End Class
