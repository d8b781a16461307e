Public Class StartTests
    <Fact>
    Sub FirstUseCreatesTheFoldersAndOpensTheStartScreen()
        Ui.Run(Sub()
                   Dim dev As String = Ui.FreshData()
                   Assert.True(File.Exists(dev & "K2Kakeibo/KakeiboDb/Kakeibo1.k2k"))
                   Assert.True(Directory.Exists(dev & "K2Kakeibo/haikei"))
                   Assert.True(Directory.Exists(dev & "K2Kakeibo_BkUp/AutoBackup_Before"))
                   Assert.Equal(dev & "K2Kakeibo", GetSetting(Reg_Appl, Reg_Key, "Reg_Folder1", ""))
                   Assert.Equal(dev & "K2Kakeibo_BkUp", GetSetting(Reg_Appl, Reg_Key, "Reg_BkUpFolder1", ""))
                   Assert.True(Ui.Forms.開始.Visible)
                   Assert.Equal(dev & "K2Kakeibo", Ui.Forms.開始.Label5.Text)
               End Sub)
    End Sub
End Class

Public Class LoginTests
    ' The next start of a single user without a password goes straight to 開始, after backing up
    ' the data folder to AutoBackup_Before.
    <Fact>
    Sub NextStartOpensTheStartScreen()
        Ui.Run(Sub()
                   Dim dev As String = Ui.FreshData()
                   Ui.Forms.開始.Dispose()
                   Ui.Forms.LoginForm1.Dispose()
                   Directory.Delete(dev & "K2Kakeibo_BkUp/AutoBackup_Before", True)
                   Sw_FirstUse = False ' as at a new start
                   Ui.Forms.LoginForm1.Show()
                   Ui.Pump()
                   Assert.True(Ui.Forms.開始.Visible)
                   Assert.Equal(dev & "K2Kakeibo", Ui.Forms.開始.Label5.Text)
                   Assert.True(File.Exists(dev & "K2Kakeibo_BkUp/AutoBackup_Before/K2Kakeibo/KakeiboDb/Kakeibo1.k2k"))
               End Sub)
    End Sub
End Class

Public Class StartScreenTests
    ' The pictures of haikei are shown in turn; a right click deletes the one shown.
    <Fact>
    Sub PictureShowAndDelete()
        Ui.Run(Sub()
                   Ui.FreshData()
                   Ui.Forms.開始.Dispose()
                   For Each n As String In {"No1.jpg", "No2.jpg"}
                       Using b As New Bitmap(40, 30)
                           b.Save(Fol.Replace("\", "/") & "/" & n, Imaging.ImageFormat.Jpeg)
                       End Using
                   Next
                   Dim f As 開始 = Ui.Forms.開始
                   f.Show()
                   Ui.Pump()
                   Assert.Equal(2, Iss)
                   Assert.Equal(40, f.PictureBox1.Image.Width)
                   Dim shown As String = f.PictureBox1.ImageLocation
                   Ui.Answer(MsgBoxResult.Yes)
                   Ui.Handler(f, "PictureBox1_MouseUp", New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0))
                   Assert.False(File.Exists(shown))
                   Assert.Single(Directory.GetFiles(Fol.Replace("\", "/"), "*.jpg"))
               End Sub)
    End Sub

    <Fact>
    Sub ChangeTitle()
        Ui.Run(Sub()
                   Ui.FreshData()
                   Ui.Answer("わが家")
                   Ui.Forms.開始.MenuItem9.PerformClick()
                   Assert.Equal("わが家", Ui.Forms.開始.Title.Text)
                   Assert.Equal("わが家", GetSetting(Reg_Appl, Reg_Key, "Reg_Title1", ""))
               End Sub)
    End Sub

    ' 使用する装置の変更: the data is copied to the new device and the registry points there.
    <Fact>
    Sub ChangeDevice()
        Ui.Run(Sub()
                   Dim old As String = Ui.FreshData()
                   Ui.Forms.開始.MenuItem15.PerformClick()
                   Dim d As ディレクトリ設定 = Ui.Forms.ディレクトリ設定
                   Dim dev As String = old & "new/"
                   Directory.CreateDirectory(dev)
                   d.ComboBox1.Items.Add(dev) : d.ComboBox1.SelectedItem = dev
                   d.ComboBox2.Items.Add(old) : d.ComboBox2.SelectedItem = old
                   Ui.Answer(MsgBoxResult.Yes)
                   d.Button1.PerformClick()
                   Assert.True(File.Exists(dev & "K2Kakeibo/KakeiboDb/Kakeibo1.k2k"))
                   Assert.Equal(dev & "K2Kakeibo", GetSetting(Reg_Appl, Reg_Key, "Reg_Folder1", ""))
                   Assert.Equal(dev, Reg_Dev)
               End Sub)
    End Sub

    ' A data folder that is not there sends the user to the notice 初期設定依頼.
    <Fact>
    Sub MissingDataFolderShowsTheNotice()
        Ui.Run(Sub()
                   Ui.FreshData()
                   MdbCon.Close() : SwMdbCon = False : Sw_Check_Dir = False
                   Reg_Dev = Reg_Dev & "gone/"
                   Open_Mdb()
                   Assert.False(SwMdbCon)
                   Assert.True(Ui.Forms.初期設定依頼.Visible)
                   Assert.Contains("装置　" & Reg_Dev & " に　K2Kakeibo\ フォルダをコピーするか、", Ui.Forms.初期設定依頼.ListBox1.Items.Cast(Of String))
               End Sub)
    End Sub

    ' 初期設定: every setting is erased.
    <Fact>
    Sub ResetSettings()
        Ui.Run(Sub()
                   Ui.FreshData()
                   Ui.Answer(MsgBoxResult.Yes)
                   Ui.Forms.開始.MenuItem25.PerformClick()
                   Assert.Equal("None", GetSetting(Reg_Appl, Reg_Key, "Reg_Cnt", "None"))
               End Sub)
    End Sub

    ' 終り: the data folder is copied to AutoBackup_After.
    <Fact>
    Sub QuitWithBackup()
        Ui.Run(Sub()
                   Dim dev As String = Ui.FreshData()
                   Ui.Forms.開始.MenuItem11.PerformClick()
                   Assert.True(File.Exists(dev & "K2Kakeibo_BkUp/AutoBackup_After/K2Kakeibo/KakeiboDb/Kakeibo1.k2k"))
               End Sub)
    End Sub

    ' The screens of the main menu open from 開始 and come back to it.
    <Fact>
    Sub MoveBetweenScreens()
        Ui.Run(Sub()
                   Ui.FreshData()
                   Ui.Forms.開始.MenuItem7.PerformClick()
                   Ui.Pump()
                   Assert.True(Ui.Forms.記帳.Visible)
                   Ui.Forms.記帳.MenuItem2.PerformClick()
                   Ui.Pump()
                   Assert.True(Ui.Forms.開始.Visible)
                   Ui.Forms.開始.MenuItem6.PerformClick()
                   Ui.Pump()
                   Assert.True(Ui.Forms.日誌.Visible)
               End Sub)
    End Sub

    ' ヘルプ > 使用方法 hands the manual's address to the browser.
    <Fact>
    Sub HelpOpensTheManual()
        Ui.Run(Sub()
                   Ui.FreshData()
                   Dim log As String = Path.GetTempFileName()
                   Dim browser As String = log & ".sh"
                   File.WriteAllText(browser, "#!/bin/sh" & vbLf & "echo ""$1"" > " & log & vbLf)
                   Shell("chmod +x " & browser, AppWinStyle.Hide, True)
                   Environment.SetEnvironmentVariable("BROWSER", browser)
                   Ui.Forms.開始.MenuItem21.PerformClick()
                   For n As Integer = 1 To 100
                       If File.ReadAllText(log) <> "" Then Exit For
                       Threading.Thread.Sleep(50)
                   Next
                   Assert.Equal(HelpUrl, File.ReadAllText(log).Trim())
               End Sub)
    End Sub
End Class

Public Class UserTests
    ' 利用者登録: a user is added, then deleted with that user's (empty) password.
    <Fact>
    Sub AddAndDeleteUser()
        Ui.Run(Sub()
                   Ui.FreshData()
                   Ui.Forms.開始.MenuItem20.PerformClick()
                   Dim f As 利用者登録 = Ui.Forms.利用者登録
                   Dim t As DataTable = CType(f.DataGrid1.DataSource, DataSet).Tables(0)
                   t.Rows(1).ItemArray = {"hanako", "花子", ""}
                   f.Button1.PerformClick()
                   Assert.Equal("2", GetSetting(Reg_Appl, Reg_Key, "Reg_Cnt", ""))
                   Assert.Equal("hanako", Reg_Name(2))
                   f = Ui.Forms.利用者登録
                   f.Show()
                   t = CType(f.DataGrid1.DataSource, DataSet).Tables(0)
                   f.DataGrid1.CurrentCell = New DataGridCell(1, 0)
                   Ui.Answer(MsgBoxResult.Yes, "")
                   Ui.Handler(f, "DataGrid1_MouseClick", New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0), f.DataGrid1)
                   Assert.Equal("Deleted", t.Rows(1)(0))
                   Ui.Answer(MsgBoxResult.No)
                   f.Button1.PerformClick()
                   Assert.Equal("1", GetSetting(Reg_Appl, Reg_Key, "Reg_Cnt", ""))
               End Sub)
    End Sub
End Class
