Public Class バックアップ

    Private Sub バックアップ_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The backup runs as soon as the form is shown, into a new folder named by the date and
        ' time under the backup folder.
        BkUpSubDbDir = Format(Now, "yyyyMMdd-HHmmss")
        BkupFrom = Reg_Dev & DbDir
        BkupTo = BackUp_Dev & BkUpDbDir & "\" & BkUpSubDbDir
        ' Close_Mdb is empty, so the connection is closed here; Copy_Shori reopens it.
        MdbCon.Close() : SwMdbCon = False
        Copy_Shori()
        Label1.Text = BkUpSubDbDir & " に " & Bkup_count & " 個のファイルをバックアップしました"
        Sw_TogouShori_Bkup = True
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' ディレクトリ設定 shows this form again by Bkup_Sw, and the new one backs up to the new device.
        Bkup_Sw = "B"
        ディレクトリ設定.Show()
        Dispose()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dispose()
    End Sub
End Class
