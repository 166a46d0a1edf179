Imports System.IO
Imports System.Xml.Serialization

''' <summary>
''' Lets the user keep a list of trading accounts in a grid and saves it as XML at filePath. On
''' load, the file is deserialized into lstAccount and bound through BindingSource1. b_save builds a
''' new list from the grid rows, checks each one with chkAccount, and overwrites the file. Ticking
''' the first column logs in and registers the row's certificate through mainForm.AxLormemexOcxApi1,
''' then saves, so the tick stored on disk follows that result. Handlers address columns by index (0
''' check box, 3 password, 4 certificate path, 5 ID number), so the column order must stay fixed.
''' </summary>
Public Class MultiAccount
    ''' <summary>
    ''' Only used at load to bind the grid; saving builds its own list from the grid rows instead.
    ''' </summary>
    Dim lstAccount As List(Of Account)
    ''' <summary>
    ''' Kept in the system folder beside the executable; load reads this path and save overwrites
    ''' it.
    ''' </summary>
    Dim filePath As String = System.Windows.Forms.Application.StartupPath & "\system\multiAccount.xml"

    ''' <summary>
    ''' 載入
    ''' </summary>
    Private Sub MultiAccount_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The serializer is created before the existence check but is only used when the file
        ' exists.
        Dim x As New XmlSerializer(GetType(List(Of Account)))
        Dim fi As New IO.FileInfo(filePath)
        ' With no file yet, an empty list is bound so the user can start adding rows; nothing is
        ' written until save.
        If fi.Exists = False Then
            lstAccount = New List(Of Account)()

            BindingSource1.DataSource = lstAccount
            dgvAccount.DataSource = BindingSource1
            dgvAccount.AllowUserToAddRows = True

        Else
            ' Any read or deserialization error is swallowed, which leaves the grid unbound.
            Try
                Using fs As New System.IO.FileStream(filePath, FileMode.Open, FileAccess.Read)
                    lstAccount = x.Deserialize(fs)

                    BindingSource1.DataSource = lstAccount
                    dgvAccount.DataSource = BindingSource1
                    dgvAccount.AllowUserToAddRows = True

                End Using

            Catch ex As Exception
            End Try

        End If
    End Sub

    ''' <summary>
    ''' Returns True only when all five text columns hold a non-blank value. Otherwise it shows a
    ''' message for the first empty field and returns False. Nulls are checked before trimming, so
    ''' ToString is never called on Nothing. If an exception still occurs it is caught and the
    ''' function returns the default False. The check box and multiple columns are not checked.
    ''' </summary>
    Function chkAccount(ByVal dRow As DataGridViewRow) As Boolean
        Try
            If ((dRow.Cells("branchCompanyCode").Value Is Nothing) _
                Or (dRow.Cells("accountCode").Value Is Nothing) _
                Or (dRow.Cells("voucherPassWord").Value Is Nothing) _
                Or (dRow.Cells("voucherPath").Value Is Nothing) _
                Or (dRow.Cells("idCardNumbers").Value Is Nothing) _
                ) Then
                MsgBox("有欄位尚未填寫!")
                Return False
            End If

            If dRow.Cells("branchCompanyCode").Value.ToString().Trim() = String.Empty Then
                MsgBox("分公司代碼不可為空白!")
                Return False
            End If
            If dRow.Cells("accountCode").Value.ToString.Trim = String.Empty Then
                MsgBox("下單帳號不可為空白!")
                Return False
            End If

            If dRow.Cells("voucherPassWord").Value.ToString().Trim = String.Empty Then
                MsgBox("憑證密碼不可為空白!")
                Return False
            End If

            If dRow.Cells("voucherPath").Value.ToString.Trim = String.Empty Then
                MsgBox("憑證路徑不可為空白!")
                Return False
            End If
            If dRow.Cells("idCardNumbers").Value.ToString.Trim = String.Empty Then
                MsgBox("身分證號不可為空白!")
                Return False
            End If
            Return True

        Catch ex As Exception

        End Try
    End Function

    Private Sub dgvAccount_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvAccount.CellMouseClick
        ' Column 4 holds the certificate path. A click there on a data row (row index -1 is the
        ' header) opens the folder picker instead of typing.
        If e.ColumnIndex = 4 AndAlso e.RowIndex >= 0 Then
            If FolderBrowserDialog1.ShowDialog() = DialogResult.OK Then
                dgvAccount.Item(e.ColumnIndex, dgvAccount.CurrentRow.Index).Value = FolderBrowserDialog1.SelectedPath()
            End If
        End If
    End Sub

    Private Sub b_save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles b_save.Click
        Dim lstA As New List(Of Account)
        ' Count - 2 skips the trailing new-row placeholder added by AllowUserToAddRows. With two
        ' accounts the grid shows three rows, so i runs from 0 to 1.
        For i = 0 To dgvAccount.Rows.Count - 2
            ' One invalid row stops the whole save, and the previous file stays as it was.
            If Not chkAccount(dgvAccount.Rows(i)) Then
                Exit Sub
            End If

            Dim a As New Account
            ' Cells are read by index in column order: check box, branch, account, password, path,
            ' ID number, multiple.
            a.chkBox = dgvAccount.Rows(i).Cells(0).Value
            a.branchCompanyCode = dgvAccount.Rows(i).Cells(1).Value
            a.accountCode = dgvAccount.Rows(i).Cells(2).Value
            a.voucherPassWord = dgvAccount.Rows(i).Cells(3).Value
            a.voucherPath = dgvAccount.Rows(i).Cells(4).Value
            a.idCardNumbers = dgvAccount.Rows(i).Cells(5).Value
            a.multiple = dgvAccount.Rows(i).Cells(6).Value
            lstA.Add(a)
        Next

        ' False means overwrite, so the file holds exactly the rows that passed validation.
        Dim sw As New System.IO.StreamWriter(filePath, False)
        Dim x As New XmlSerializer(GetType(List(Of Account)))
        x.Serialize(sw, lstA)
        sw.Dispose()
    End Sub

    Private Sub dgvAccount_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvAccount.CellClick
        ' Column 0 is the check box. Clicking it on an unticked row tries to register the row's
        ' account before ticking.
        If e.ColumnIndex = 0 AndAlso e.RowIndex >= 0 Then
            If dgvAccount.Rows(e.RowIndex).Cells("chkBox").Value = False Then
                Dim acc As String = String.Empty
                Dim pw As String = String.Empty
                Dim voucherPath As String = String.Empty

                Dim ok As String = String.Empty
                ' The ID number in column 5 is passed as the login account, together with the
                ' certificate password and path.
                acc = dgvAccount.Rows(e.RowIndex).Cells(5).Value
                pw = dgvAccount.Rows(e.RowIndex).Cells(3).Value
                voucherPath = dgvAccount.Rows(e.RowIndex).Cells(4).Value
                ' Login runs only while isLogin is 0. When already logged in, only the certificate
                ' is added.
                If mainForm.AxLormemexOcxApi1.isLogin = 0 Then
                    ok = mainForm.AxLormemexOcxApi1.Login(acc, pw, "")
                    MsgBox(ok)
                    ' Success means the reply text before the first hyphen is OK; for example,
                    ' "OK-..." splits to "OK". Any other reply unticks the row and saves.
                    If ok.Split("-")(0).ToString <> "OK" Then
                        dgvAccount.Rows(e.RowIndex).Cells("chkBox").Value = False
                        b_save.PerformClick()
                        Exit Sub
                    End If
                End If

                ok = String.Empty
                ok = mainForm.AxLormemexOcxApi1.AddUserInfo(acc, pw, voucherPath)

                MsgBox(acc + " " + "憑證狀態：" + ok)
                If ok.Split("-")(0).ToString <> "OK" Then
                    dgvAccount.Rows(e.RowIndex).Cells("chkBox").Value = False
                    b_save.PerformClick()
                    Exit Sub
                End If
                ' The box stays ticked only after both login and certificate registration succeed,
                ' and the save stores that state.
                dgvAccount.Rows(e.RowIndex).Cells("chkBox").Value = True
                b_save.PerformClick()
                Exit Sub
            Else
                ' Clicking a ticked box only unticks it and saves, with no call to the API.
                dgvAccount.Rows(e.RowIndex).Cells("chkBox").Value = False
                b_save.PerformClick()
            End If

        End If
    End Sub

    '離開
    Private Sub b_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles b_Exit.Click
        Me.Close()
    End Sub

    Private Sub dgvAccount_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgvAccount.CellFormatting
        ' Masks the password for display only. "abc1" shows as "****", while the bound value keeps
        ' the real text. Values that are not strings are left as they are.
        If dgvAccount.Columns(e.ColumnIndex).Name.Equals("voucherPassWord") Then
            Dim strNumber As String = TryCast(e.Value, String)
            If strNumber Is Nothing Then
                Return
            End If
            e.Value = New String("*"c, e.Value.ToString().Length)
        End If
    End Sub

End Class
