''' <summary>
''' Drives the backup, restore, backup-tidying, picture-import and category-conversion screens on
''' fresh data, then checks the files, lists and rows they leave. Each test runs inside Ui.Run after
''' Ui.FreshData, which returns the device path that the expected paths are built on. Sql runs one
''' statement on the program's own MdbCon, so it sees the same data as the forms. A test that needs
''' a backup shows バックアップ first, and Ui.Answer is called before any click that asks for
''' confirmation.
''' </summary>
Public Class BackupTests
    ''' <summary>
    ''' ExecuteScalar returns the first column of the first row, so a count comes back as a Long, as
    ''' the 0L check below expects.
    ''' </summary>
    Private Function Sql(ByVal text As String) As Object
        Dim c = MdbCon.CreateCommand()
        c.CommandText = text
        Return c.ExecuteScalar()
    End Function

    ''' <summary>
    ''' Showing バックアップ is enough to make a backup: the count, the list and the label agree, and the
    ''' first database file lands under K2Kakeibo_BkUp/BkUpSubDbDir.
    ''' </summary>
    <Fact>
    Sub BackupCopiesTheDataFolderIntoANewFolder()
        Ui.Run(Sub()
                   Dim dev As String = Ui.FreshData()
                   Dim f As バックアップ = Ui.Forms.バックアップ
                   f.Show()
                   Assert.True(Bkup_count > 0)
                   Assert.Equal(Bkup_count, f.ListBox1.Items.Count)
                   Assert.Contains(CStr(Bkup_count), f.Label1.Text)
                   Assert.True(File.Exists(dev & "K2Kakeibo_BkUp/" & BkUpSubDbDir & "/K2Kakeibo/KakeiboDb/Kakeibo1.k2k"))
                   ' Showing the form also sets the flag that 費目変換 checks before it converts; the
                   ' last test depends on it.
                   Assert.True(Sw_TogouShori_Bkup)
               End Sub)
    End Sub

    ' 装置の変更 on バックアップ: after 設定 the screen comes back and backs up to the new device.
    <Fact>
    Sub DeviceChangeComesBackToBackup()
        Ui.Run(Sub()
                   Dim dev As String = Ui.FreshData()
                   ' MenuItem3 of 開始 opens バックアップ, and its Button1 leads to ディレクトリ設定, where the
                   ' data device and the backup folder are chosen.
                   Ui.Forms.開始.MenuItem3.PerformClick()
                   Ui.Pump()
                   Ui.Forms.バックアップ.Button1.PerformClick()
                   Ui.Pump()
                   Dim d As ディレクトリ設定 = Ui.Forms.ディレクトリ設定
                   Dim bk As String = dev & "bk/"
                   Directory.CreateDirectory(bk)
                   ' Each path is added to its list and then selected, as a user would pick it.
                   d.ComboBox1.Items.Add(dev) : d.ComboBox1.SelectedItem = dev
                   d.ComboBox2.Items.Add(bk) : d.ComboBox2.SelectedItem = bk
                   d.Button1.PerformClick()
                   Ui.Pump()
                   Assert.True(Ui.Forms.バックアップ.Visible)
                   ' The backup lands under bk rather than under dev, which shows the new device
                   ' was used.
                   Assert.True(File.Exists(bk & "K2Kakeibo_BkUp/" & BkUpSubDbDir & "/K2Kakeibo/KakeiboDb/Kakeibo1.k2k"))
               End Sub)
    End Sub

    <Fact>
    Sub RestoreBringsBackTheDatabaseOfTheChosenBackup()
        Ui.Run(Sub()
                   Ui.FreshData()
                   Ui.Forms.バックアップ.Show()
                   ' The name of the backup just made is taken before the diary row is inserted,
                   ' so the restore goes back to a state without that row.
                   Dim name As String = BkUpSubDbDir
                   Sql("insert into Niishi values('2026/01/02','後から書いた日記')")
                   Dim f As リストア = Ui.Forms.リストア
                   f.Show()
                   ' Single fails the test when no backup folder, or more than one, ends with that
                   ' name.
                   f.ListBox2.SelectedItem = f.ListBox2.Items.Cast(Of String).Single(Function(d) d.EndsWith(name))
                   Ui.Answer(MsgBoxResult.Yes)
                   f.Button3.PerformClick()
                   ' The fresh data has no diary rows, so a count of 0 shows that the inserted row
                   ' went away with the restore.
                   Assert.Equal(0L, Sql("select count(*) from Niishi"))
                   Assert.Equal(Bkup_count, f.ListBox1.Items.Count)
                   Assert.True(Bkup_count > 0)
               End Sub)
    End Sub

    <Fact>
    Sub TidyUpDeletesTheChosenBackupFolder()
        Ui.Run(Sub()
                   Dim dev As String = Ui.FreshData()
                   Ui.Forms.バックアップ.Show()
                   ' The path is built before the click because the folder is gone afterwards.
                   Dim dir As String = dev & "K2Kakeibo_BkUp/" & BkUpSubDbDir
                   Dim f As バックアップ管理 = Ui.Forms.バックアップ管理
                   f.Show()
                   f.ListBox1.SelectedItem = f.ListBox1.Items.Cast(Of String).Single(Function(d) d.EndsWith(BkUpSubDbDir))
                   Ui.Answer(MsgBoxResult.Yes)
                   f.Button3.PerformClick()
                   Assert.False(Directory.Exists(dir))
                   ' Deleting a chosen backup leaves the AutoBackup_Before folder in place.
                   Assert.True(Directory.Exists(dev & "K2Kakeibo_BkUp/AutoBackup_Before"))
                   Assert.DoesNotContain(f.ListBox1.Items.Cast(Of String), Function(d) d.EndsWith(BkUpSubDbDir))
               End Sub)
    End Sub

    <Fact>
    Sub ImportCopiesTheChosenPicturesIntoHaikei()
        Ui.Run(Sub()
                   Dim dev As String = Ui.FreshData()
                   Dim src As String = dev & "pictures"
                   Directory.CreateDirectory(src)
                   ' A 2×2 bitmap saved as JPEG gives two real picture files for the dialog to
                   ' take.
                   Dim b As New Bitmap(2, 2)
                   b.Save(src & "/a.jpg", Imaging.ImageFormat.Jpeg)
                   b.Save(src & "/b.jpg", Imaging.ImageFormat.Jpeg)
                   Dim f As 画像取込 = Ui.Forms.画像取込
                   f.Show()
                   ' Mono's file dialog is a form: type both paths and press its Open button before Ui's
                   ' closer cancels it. It opens on a folder without pictures, since closing it while
                   ' it makes thumbnails ends the process.
                   f.OpenFileDialog1.InitialDirectory = dev
                   ' BeginInvoke queues the typing until the modal dialog opened by Button3 is
                   ' running, so it fills the dialog while Button3's handler waits on ShowDialog.
                   f.BeginInvoke(Sub()
                                     Dim d As Form = Application.OpenForms.Cast(Of Form).Single(Function(o) o.Modal)
                                     ' The file-name box is the plain ComboBox with DropDown
                                     ' style; several files are written as quoted paths separated
                                     ' by a space.
                                     d.Controls.OfType(Of ComboBox).Single(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown).Text = """" & src & "/a.jpg"" """ & src & "/b.jpg"""
                                     CType(d.AcceptButton, Button).PerformClick()
                                 End Sub)
                   f.Button3.PerformClick()
                   Assert.True(File.Exists(dev & "K2Kakeibo/haikei/a.jpg"))
                   Assert.True(File.Exists(dev & "K2Kakeibo/haikei/b.jpg"))
                   Assert.Equal(2, f.ListBox1.Items.Count)
               End Sub)
    End Sub

    <Fact>
    Sub ConversionRunsAfterTheBackupItAsksFor()
        Ui.Run(Sub()
                   Ui.FreshData()
                   ' 古 is the category the record uses and 新 the one it is converted into.
                   Sql("insert into GenkinHimoku values('古','小','中','大'),('新','小2','中2','大2')")
                   Sql("insert into Kiroku values('2026/01/02','古','',100,'小','中','大','','現金支出の記帳')")
                   ' Clearing the flag makes the conversion ask for a backup first.
                   Sw_TogouShori_Bkup = False
                   Dim f As 費目変換 = Ui.Forms.費目変換
                   f.Show()
                   ' Each pick clicks row 0 or row 1 of DataGrid1 and then calls the named handler
                   ' of the form through Ui.Handler.
                   For Each pick As String() In {New String() {"0", "DataGridb_MouseUp"}, New String() {"1", "DataGrida_MouseUp"}}
                       Dim r As Rectangle = f.DataGrid1.GetCellBounds(CInt(pick(0)), 0)
                       Ui.Handler(f, "DataGrid1_MouseUp", New MouseEventArgs(MouseButtons.Left, 1, r.X + 2, r.Y + 2, 0), f.DataGrid1)
                       Ui.Handler(f, pick(1), New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
                   Next
                   f.Button1.PerformClick()
                   ' The first press only warns and backs up, which sets the flag; the record
                   ' still holds 古.
                   Assert.Contains("統合処理前のバックアップがとられていません。", Ui.Shown)
                   Assert.True(Sw_TogouShori_Bkup)
                   Assert.Equal("古", Sql("select himoku from Kiroku"))
                   ' With the flag set, the second press converts the record to 新.
                   f.Button1.PerformClick()
                   Assert.Equal("新", Sql("select himoku from Kiroku"))
               End Sub)
    End Sub
End Class
