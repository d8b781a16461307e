Imports System.IO

Public Class リストア

    Private Sub リストア_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The backup folders: those バックアップ makes, AutoBackup_Before and AutoBackup_After.
        Dim dirs() As String = Directory.GetDirectories(Reg_BkUpFolder(Reg_Current))
        Array.Sort(dirs)
        ' The list holds full paths, so the SelectedItem below is the source folder itself.
        ListBox2.Items.AddRange(dirs)
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' SelectedIndex is -1 when no line is chosen.
        If ListBox2.SelectedIndex < 0 Then
            MsgBox("戻すバックアップを選んでください")
            Exit Sub
        End If
        If MsgBox(ListBox2.SelectedItem & " の内容に戻しますか?　今のデータは消えます", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            Exit Sub
        End If
        ' ReCopy_Shori empties the live data folder and refills it from the chosen backup.
        BkupFrom = ListBox2.SelectedItem
        ' The target is the same live path that バックアップ copies from, so a restore runs that backup
        ' in reverse.
        BkupTo = Reg_Dev & DbDir
        ' The database connection is closed before its files are replaced.
        MdbCon.Close() : SwMdbCon = False
        ReCopy_Shori()
        ' Bkup_count is read after ReCopy_Shori, as バックアップ reads it after Copy_Shori.
        Label1.Text = Bkup_count & " 個のファイルを戻しました"
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Bkup_Sw = "R"
        ディレクトリ設定.Show()
        Dispose()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dispose()
    End Sub
End Class
