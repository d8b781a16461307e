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

Public Class FirstUseTests
    ' After 初期設定 (reset), the next first use on a device gets the template database: no folder
    ' left beside the program is offered for copying (its default answer, Yes, copied an empty one).
    <Fact>
    Sub FirstUseAfterAResetStartsWithTheTemplateDatabase()
        Ui.Run(Sub()
                   If Directory.Exists("K2Kakeibo") Then Directory.Delete("K2Kakeibo", True)
                   Ui.FreshData()
                   Ui.Answer(MsgBoxResult.Yes)
                   Ui.Forms.開始.MenuItem25.PerformClick()
                   Ui.Pump()
                   Dim dev As String = Ui.FreshData() ' the next start's first use
                   Assert.DoesNotContain(Ui.Shown, Function(m) m.StartsWith("今まで使っていたデータがあります"))
                   Assert.True(File.Exists(dev & "K2Kakeibo/KakeiboDb/Kakeibo1.k2k"))
                   Assert.True(Ui.Forms.開始.Visible)
               End Sub)
    End Sub

    ' A device that Mono lists without a trailing "/" (a mount point) gets one, so the data folder
    ' is made on it, not beside it. The mount point is made by a bind mount where the test may mount.
    <Fact>
    Sub DeviceWithoutTrailingSlashHoldsTheDataFolder()
        Ui.Run(Sub()
                   Dim old As String = Ui.FreshData()
                   Dim mnt As String = old & "usb"
                   Directory.CreateDirectory(mnt)
                   Directory.CreateDirectory(old & "disk")
                   Shell("mount --bind " & old & "disk " & mnt, AppWinStyle.Hide, True)
                   Dim mounted As Boolean = File.ReadAllText("/proc/mounts").Contains(" " & mnt & " ")
                   Try
                       Ui.Forms.開始.MenuItem15.PerformClick()
                       Dim d As ディレクトリ設定 = Ui.Forms.ディレクトリ設定
                       Assert.All(d.ComboBox1.Items.Cast(Of String), Sub(i) Assert.EndsWith("/", i))
                       If Not mounted Then Return
                       d.ComboBox1.SelectedItem = mnt & "/"
                       d.ComboBox2.Items.Add(old) : d.ComboBox2.SelectedItem = old
                       Ui.Answer(MsgBoxResult.Yes)
                       d.Button1.PerformClick()
                       Assert.True(File.Exists(mnt & "/K2Kakeibo/KakeiboDb/Kakeibo1.k2k"))
                       Assert.Equal(mnt & "/", Reg_Dev)
                   Finally
                       MdbCon.Close() : SwMdbCon = False
                       If mounted Then Shell("umount " & mnt, AppWinStyle.Hide, True)
                   End Try
               End Sub)
    End Sub

    ' Settings of the old version are read (devices from "Device"), and Reg_Del removes "Device".
    <Fact>
    Sub OldVersionSettingsAreRead()
        Ui.Run(Sub()
                   Dim dev As String = Ui.FreshData()
                   DeleteSetting(Reg_Appl)
                   SaveSetting(Reg_Appl, Reg_Key, "Version", Old_Version_No & "@わが家@Yob1")
                   SaveSetting(Reg_Appl, Reg_Key, "Device", dev & "@" & dev & "b/@d@b@chu")
                   Reg_Dev = "" : Reg_Get()
                   Assert.Equal(dev, Reg_Dev)
                   Assert.Equal(dev & "b/", BackUp_Dev)
                   Reg_Del()
                   Assert.Equal("None", GetSetting(Reg_Appl, Reg_Key, "Device", "None"))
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
                   Ui.Forms.LoginForm1.Activate() ' as Application.Run does with its main form
                   Ui.PumpUntil(Function() Form.ActiveForm Is Ui.Forms.開始 AndAlso Ui.ScreenRoom(Ui.Forms.LoginForm1).IsEmpty)
                   Assert.True(Ui.Forms.開始.Visible)
                   Assert.Equal(Size.Empty, Ui.ScreenRoom(Ui.Forms.LoginForm1)) ' the sign-in window takes no room on the screen
                   Assert.Equal(dev & "K2Kakeibo", Ui.Forms.開始.Label5.Text)
                   Assert.True(File.Exists(dev & "K2Kakeibo_BkUp/AutoBackup_Before/K2Kakeibo/KakeiboDb/Kakeibo1.k2k"))
               End Sub)
    End Sub

    ' After a start through LoginForm1, the first return to 開始 reloads it, as later ones do: a
    ' picture put in haikei meanwhile is shown. Each screen is made active as the user's click
    ' would make it, since the window manager gives no focus to windows that no click asked for.
    <Fact>
    Sub FirstReturnAfterAStartReloadsTheStartScreen()
        Ui.Run(Sub()
                   Ui.FreshData()
                   Ui.Forms.開始.Dispose()
                   Ui.Forms.LoginForm1.Dispose()
                   Sw_FirstUse = False
                   Ui.Forms.LoginForm1.Show()
                   Ui.Forms.LoginForm1.Activate() ' as Application.Run does with its main form
                   Ui.PumpUntil(Function() Form.ActiveForm Is Ui.Forms.開始)
                   Ui.Pump()
                   Using b As New Bitmap(40, 30)
                       b.Save(Fol.Replace("\", "/") & "/No1.jpg", Imaging.ImageFormat.Jpeg)
                   End Using
                   Ui.Forms.開始.MenuItem13.PerformClick()
                   Ui.Forms.画像取込.Activate()
                   Ui.PumpUntil(Function() Form.ActiveForm Is Ui.Forms.画像取込)
                   Ui.Forms.画像取込.Button2.PerformClick()
                   Ui.Forms.開始.Activate()
                   Ui.PumpUntil(Function() Iss = 1)
                   Assert.Equal(1, Iss)
               End Sub)
    End Sub

    ' A start with the data folder gone, answered "not connected": the program ends (My.Application's
    ' run returns) as its message says, without going on to 開始 (and its notice 初期設定依頼).
    <Fact>
    Sub MissingDataFolderAtStartEnds()
        Ui.Run(Sub()
                   Dim dev As String = Ui.FreshData()
                   For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                       f.Dispose()
                   Next
                   Ui.Forms.開始 = Nothing
                   MdbCon.Close() : SwMdbCon = False : Sw_Check_Dir = False : Sw_FirstUse = False
                   Directory.Move(dev & "K2Kakeibo", dev & "moved")
                   Ui.Answer(MsgBoxResult.No)
                   WindowsApplication1.My.MyProject.Application.Run(New String() {})
                   Ui.Pump()
                   Assert.Contains("搭載を確認してやり直してください 一旦終了します", Ui.Shown)
                   Assert.Null(Ui.Forms.m_開始)
               End Sub)
    End Sub

    ' The same start answered "connected", "not anew" and "reset": the settings are erased and the
    ' program ends without 開始.
    <Fact>
    Sub MissingDataFolderAtStartResetEnds()
        Ui.Run(Sub()
                   Dim dev As String = Ui.FreshData()
                   Ui.Forms.開始 = Nothing : Ui.Forms.LoginForm1.Dispose()
                   MdbCon.Close() : SwMdbCon = False : Sw_Check_Dir = False : Sw_FirstUse = False
                   Directory.Move(dev & "K2Kakeibo", dev & "moved")
                   Ui.Answer(MsgBoxResult.Yes, MsgBoxResult.No, MsgBoxResult.Yes)
                   Ui.Forms.LoginForm1.Show()
                   Ui.Pump()
                   Assert.Equal("None", GetSetting(Reg_Appl, Reg_Key, "Reg_Cnt", "None"))
                   Assert.Null(Ui.Forms.m_開始)
               End Sub)
    End Sub

    ' A user with a password and the data folder gone, answered "connected" and "anew": the password
    ' opens folder setup alone, not 開始 as well.
    <Fact>
    Sub PasswordWithMissingDataFolderOpensFolderSetupOnly()
        Ui.Run(Sub()
                   Dim dev As String = Ui.FreshData()
                   Pswd = "pw" : Crypt_Sub() : Reg_Pswd(1) = PswdAngo : Reg_Put()
                   Ui.Forms.開始 = Nothing : Ui.Forms.LoginForm1.Dispose()
                   MdbCon.Close() : SwMdbCon = False : Sw_Check_Dir = False : Sw_FirstUse = False
                   Directory.Move(dev & "K2Kakeibo", dev & "moved")
                   Dim l As LoginForm1 = Ui.Forms.LoginForm1
                   l.Show()
                   l.ListBox1.SelectedIndex = 0
                   Ui.Handler(l, "ListBox1_MouseUp", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
                   l.TextBox2.Text = "pw"
                   Ui.Answer(MsgBoxResult.Yes, MsgBoxResult.Yes)
                   Ui.Handler(l, "TextBox2_KeyUp", New KeyEventArgs(Keys.Enter))
                   Assert.True(Ui.Forms.ディレクトリ設定.Visible)
                   Assert.Null(Ui.Forms.m_開始)
               End Sub)
    End Sub
End Class

Public Class StartScreenTests
    ' The pictures of haikei are shown in turn; a right click deletes the one shown.
    <Fact>
    Sub PictureShowAndDelete()
        Ui.Run(Sub()
                   Ui.FreshData()
                   Ui.Answer(MsgBoxResult.Yes) ' no picture shown yet: nothing to delete
                   Ui.Handler(Ui.Forms.開始, "PictureBox1_MouseUp", New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0))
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
                   ' Back to the old device, which holds a ledger: Cancel (処理取り止め) changes nothing.
                   Ui.Forms.開始.MenuItem15.PerformClick()
                   d = Ui.Forms.ディレクトリ設定
                   d.ComboBox1.Items.Add(old) : d.ComboBox1.SelectedItem = old
                   d.ComboBox2.Items.Add(old) : d.ComboBox2.SelectedItem = old
                   Ui.Answer(MsgBoxResult.Yes, MsgBoxResult.Cancel)
                   d.Button1.PerformClick()
                   Assert.Equal(dev & "K2Kakeibo", GetSetting(Reg_Appl, Reg_Key, "Reg_Folder1", ""))
                   Assert.Equal(dev, Reg_Dev)
               End Sub)
    End Sub

    ' A new device too small for the data: the copy fails, is told, and the old folder stays registered.
    <Fact>
    Sub ChangeToADeviceTooSmall()
        Ui.Run(Sub()
                   Dim old As String = Ui.FreshData()
                   Dim dev As String = old & "small/"
                   Directory.CreateDirectory(dev)
                   Shell("mount -t tmpfs -o size=64k tmpfs " & dev, AppWinStyle.Hide, True)
                   If Not File.ReadAllText("/proc/mounts").Contains(" " & old & "small ") Then Return
                   Try
                       Ui.Forms.開始.MenuItem15.PerformClick()
                       Dim d As ディレクトリ設定 = Ui.Forms.ディレクトリ設定
                       d.ComboBox1.Items.Add(dev) : d.ComboBox1.SelectedItem = dev
                       d.ComboBox2.Items.Add(old) : d.ComboBox2.SelectedItem = old
                       Ui.Answer(MsgBoxResult.Yes)
                       d.Button1.PerformClick()
                       Assert.Contains(Ui.Shown, Function(m) m.Contains("をコピーできませんでした"))
                       Assert.Equal(old & "K2Kakeibo", GetSetting(Reg_Appl, Reg_Key, "Reg_Folder1", ""))
                   Finally
                       MdbCon.Close() : SwMdbCon = False
                       Shell("umount " & dev, AppWinStyle.Hide, True)
                   End Try
               End Sub)
    End Sub

    ' With no device registered (old settings without one) 開始 waits for ディレクトリ設定, its timer off.
    <Fact>
    Sub NoDeviceLeavesTheStartScreenIdle()
        Ui.Run(Sub()
                   Ui.FreshData()
                   Ui.Forms.開始 = Nothing
                   Reg_Dev = "None"
                   Ui.Forms.開始.Show()
                   Ui.Pump()
                   Assert.False(Ui.Forms.開始.Timer1.Enabled)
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
                   Dim opened As Func(Of String) = Ui.Browser()
                   Ui.Forms.開始.MenuItem21.PerformClick()
                   Assert.Equal(HelpUrl, opened())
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

    ' Adds user hanako with the folder <dev>h and returns 利用者登録 opened anew.
    Private Function WithHanako(ByVal dev As String) As 利用者登録
        Ui.Forms.開始.MenuItem20.PerformClick()
        CType(Ui.Forms.利用者登録.DataGrid1.DataSource, DataSet).Tables(0).Rows(1).ItemArray = {"hanako", "花子", ""}
        Ui.Forms.利用者登録.Button1.PerformClick()
        Reg_Folder(2) = dev & "h" : Reg_Put() : Directory.CreateDirectory(dev & "h")
        Ui.Forms.利用者登録.Show()
        Return Ui.Forms.利用者登録
    End Function

    ' "Deleted" typed into a user's ID cell deletes nothing; a right click on the add-new row does nothing.
    <Fact>
    Sub TypedDeletionMarkerDeletesNothing()
        Ui.Run(Sub()
                   Dim dev As String = Ui.FreshData()
                   Dim f As 利用者登録 = WithHanako(dev)
                   Dim t As DataTable = CType(f.DataGrid1.DataSource, DataSet).Tables(0)
                   f.DataGrid1.CurrentCell = New DataGridCell(t.Rows.Count, 0)
                   Ui.Handler(f, "DataGrid1_MouseClick", New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0), f.DataGrid1)
                   t.Rows(1)(0) = "Deleted"
                   Ui.Answer(MsgBoxResult.Yes)
                   f.Button1.PerformClick()
                   Assert.True(Directory.Exists(dev & "h"))
                   Assert.Equal("2", GetSetting(Reg_Appl, Reg_Key, "Reg_Cnt", ""))
               End Sub)
    End Sub

    ' A save that stops at a bad row, or with every user deleted, keeps the register and the folders.
    <Fact>
    Sub FailedSaveKeepsUsersAndFolders()
        Ui.Run(Sub()
                   Dim dev As String = Ui.FreshData()
                   Dim f As 利用者登録 = WithHanako(dev)
                   Dim t As DataTable = CType(f.DataGrid1.DataSource, DataSet).Tables(0)
                   f.DataGrid1.CurrentCell = New DataGridCell(1, 0)
                   Ui.Answer(MsgBoxResult.Yes, "")
                   Ui.Handler(f, "DataGrid1_MouseClick", New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0), f.DataGrid1)
                   t.Rows(2).ItemArray = {"", "x", ""} ' a row without ID
                   Ui.Answer(MsgBoxResult.Yes)
                   f.Button1.PerformClick()
                   Assert.True(Directory.Exists(dev & "h"))
                   Assert.Equal("hanako", Reg_Name(2))
                   f.DataGrid1.CurrentCell = New DataGridCell(0, 0)
                   Ui.Answer(MsgBoxResult.Yes, "")
                   Ui.Handler(f, "DataGrid1_MouseClick", New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0), f.DataGrid1)
                   t.Rows(2)(1) = ""
                   Ui.Answer(MsgBoxResult.No, MsgBoxResult.No)
                   f.Button1.PerformClick()
                   Assert.Equal(2, CInt(Reg_Cnt))
               End Sub)
    End Sub
End Class
