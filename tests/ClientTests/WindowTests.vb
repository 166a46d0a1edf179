Imports iClientII.My

''' <summary>The settings dialogs and the main window's own controls, opened from mainForm's buttons as a user does.</summary>
Public MustInherit Class DialogFixture
    Inherits SessionFixture

    ''' <summary>Clicks a button whose handler may block (a modal dialog or a message box) without waiting for it.</summary>
    Protected Shared Sub Press(ByVal button As Button)
        Run(Sub() button.BeginInvoke(New Action(AddressOf button.PerformClick)))
    End Sub

    ''' <summary>Opens a dialog from its mainForm button and returns it once it shows.</summary>
    Protected Shared Function OpenDialog(Of T As Form)(ByVal button As Button, ByVal dialog As Func(Of T)) As T
        Press(button)
        Dim form = Read(dialog)
        WaitFor(Function() form.Visible)
        Return form
    End Function

    ''' <summary>Presses a dialog's save button and closes its 儲存成功 box.</summary>
    Protected Shared Sub Save(ByVal button As Button)
        Press(button)
        Assert.Equal("儲存成功", WaitForMessageBox())
    End Sub

    Protected Shared Function Saved(ByVal file As String) As String
        Return IO.File.ReadAllText(StartupFile("system", file))
    End Function
End Class

''' <summary>
''' The account dialog saves the API account with encrypted passwords and the sound choice, and shows them again;
''' a cancelled file pick keeps the sound file.
''' </summary>
Public Class AccountSettingTests
    Inherits DialogFixture

    <Fact>
    Public Sub AccountSettingsRoundTrip()
        Dim main = Open("demo", "demo123")
        Dim dialog = OpenDialog(main.b_accountSetting, Function() MyProject.Forms.accountSetting)
        Run(Sub()
                dialog.t_uid.Text = "a123456789"
                dialog.t_uidPassword.Text = "pass1234"
                dialog.t_ekeyPwd.Text = "ekey5678"
                dialog.rbSound3.Checked = True
                dialog.chkOpenSound.Checked = True
            End Sub)
        Save(dialog.b_save)
        Assert.Contains("<uid>A123456789</uid>", Saved("accountSetting.xml"))
        Assert.DoesNotContain("pass1234", Saved("accountSetting.xml"))
        Assert.Equal(2, Read(Function() main.soundSetInfo.SoundSet))
        Run(Sub() dialog.b_close.PerformClick())

        dialog = OpenDialog(main.b_accountSetting, Function() MyProject.Forms.accountSetting)
        WaitFor(Function() dialog.t_uidPassword.Text = "pass1234" AndAlso dialog.t_ekeyPwd.Text = "ekey5678" AndAlso dialog.rbSound3.Checked)
        Dim notWav = StartupFile("system", "sound.mp3")
        File.WriteAllText(notWav, "")
        Run(Sub()
                dialog.rbSound5.Checked = True
                dialog.txtSoundFilePath.Text = notWav
            End Sub)
        Press(dialog.btnFileView)
        CancelFileDialog()
        Press(dialog.btnPlay)
        Assert.Equal("檔案格式錯誤!", WaitForMessageBox())
    End Sub
End Class

''' <summary>The signal dialog saves the order settings and the daily lot limit, which mainForm then shows.</summary>
Public Class SignalSettingTests
    Inherits DialogFixture

    <Fact>
    Public Sub SignalSettingsRoundTripAndShowTheLimit()
        Dim main = Open("demo", "demo123")
        Dim dialog = OpenDialog(main.b_advise, Function() MyProject.Forms.signalSetting)
        Run(Sub()
                dialog.NumericUpDown1.Value = 3
                dialog.chkMaxBuyIn.Checked = True
                dialog.nudMaxBuyIn.Value = 7
                dialog.c_FIMTX.Checked = False
            End Sub)
        Save(dialog.b_save)
        WaitFor(Function() main.PanelMaxBuyIn.Visible AndAlso main.lblMaxBuy.Text = "7")
        Assert.Contains("<FIMTX>0</FIMTX>", Saved("orderSetting.xml"))
        WaitFor(Function() dialog.IsDisposed)

        dialog = OpenDialog(main.b_advise, Function() MyProject.Forms.signalSetting)
        WaitFor(Function() dialog.NumericUpDown1.Value = 3 AndAlso dialog.nudMaxBuyIn.Value = 7 AndAlso Not dialog.c_FIMTX.Checked)
    End Sub
End Class

''' <summary>The SMS dialog saves the SMS and mail settings with encrypted passwords and shows them again.</summary>
Public Class SmsSettingTests
    Inherits DialogFixture

    <Fact>
    Public Sub SmsSettingsRoundTrip()
        Dim main = Open("demo", "demo123")
        Dim dialog = OpenDialog(main.b_smsSetting, Function() MyProject.Forms.smsSettingForm)
        Run(Sub()
                dialog.CheckBox1.Checked = True
                dialog.smsAccount.Text = "signal"
                dialog.smsPasswd.Text = "sms1234"
                dialog.smsPhone.Text = "0912345678"
            End Sub)
        Save(dialog.saveGmail)
        Assert.Contains("<smsFlag>1</smsFlag>", Saved("smsSetting.xml"))
        Assert.DoesNotContain("sms1234", Saved("smsSetting.xml"))
        WaitFor(Function() dialog.IsDisposed)

        dialog = OpenDialog(main.b_smsSetting, Function() MyProject.Forms.smsSettingForm)
        WaitFor(Function() dialog.CheckBox1.Checked AndAlso dialog.smsPasswd.Text = "sms1234" AndAlso dialog.smsPhone.Text = "0912345678")
    End Sub
End Class

''' <summary>Tabs, the blinking label, the about window, writeErr's file, and closing with its three files.</summary>
Public Class WindowTests
    Inherits DialogFixture

    <Fact>
    Public Sub WindowControlsAndClosing()
        Directory.CreateDirectory(StartupFile("system"))
        File.WriteAllText(StartupFile("system", "setting.txt"), "1,0")
        File.Delete(StartupFile("system", "SoundSet.txt"))
        Dim today = Date.Now.Year & "-" & Date.Now.Month & "-" & Date.Now.Day & ".txt"
        Dim main = LogIn()
        WaitFor(Function() main.runMessage.Visible)
        WaitFor(Function() Not main.runMessage.Visible)

        Run(Sub() main.b_tab2.PerformClick())
        Assert.True(Read(Function() main.DataGridView2.Visible AndAlso Not main.DataGridView3.Visible AndAlso Not main.systemMessage.Visible))
        Run(Sub() main.b_tab3.PerformClick())
        Assert.True(Read(Function() main.DataGridView3.Visible AndAlso Not main.DataGridView2.Visible))
        Run(Sub() main.b_tab1.PerformClick())
        Assert.True(Read(Function() main.systemMessage.Visible))

        Run(Sub() main.b_about.PerformClick())
        Assert.True(Read(Function() MyProject.Forms.aboutForm.Visible))
        Run(Sub() MyProject.Forms.aboutForm.b_close.PerformClick())

        Run(Sub() main.writeErr("測試錯誤"))
        Assert.Contains("測試錯誤", File.ReadAllText(StartupFile("systemLog", today)))

        Run(Sub()
                main.b_phone.PerformClick()
                main.b_soundSetting.PerformClick()
                main.b_close.PerformClick()
            End Sub)
        Assert.Equal("0,1", Saved("setting.txt").Trim())
        Assert.True(File.Exists(StartupFile("system", "Loc.txt")))
        Assert.Contains("登入成功", File.ReadAllText(StartupFile("log", today)))
    End Sub
End Class
