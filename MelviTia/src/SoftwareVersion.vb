Imports System.Xml.Serialization
<Serializable()>
Public Class SoftwareVersion
    ''' <summary>
    ''' 檔案路徑
    ''' </summary>
    Public Property FileName As String
    ''' <summary>
    ''' 檔案版本
    ''' </summary>
    Public Property Version As String
End Class
