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
