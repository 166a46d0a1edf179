''' <summary>
''' An extra trading account: one row of MultiAccount's grid and of system\multiAccount.xml. multiple scales the
''' expert's lots for this account.
''' </summary>
Public Class Account
    Public Property chkBox As Boolean
    Public Property branchCompanyCode As String
    Public Property accountCode As String
    Public Property voucherPassWord As String
    Public Property voucherPath As String
    Public Property idCardNumbers As String
    Public Property multiple As Integer
    ''' <summary>1 once the account's certificate is registered with the API; a field, so the grid shows no column for it.</summary>
    Public Login As Integer
End Class
