''' <summary>
''' Lists instructions for placing the DbDir folder on device Reg_Dev, then opens HelpUrl with the
''' system's default handler while the form is loading.
''' </summary>
Public Class 初期設定依頼

    Private Sub 初期設定依頼_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ListBox1.Items.Add("初期設定データベースは" & DbDir & " フォルダにあります")
        ListBox1.Items.Add("装置　" & Reg_Dev & " に　" & DbDir & " フォルダをコピーするか、")
        ListBox1.Items.Add("　　　コピーした装置が違う場合は「開始画面にある補助機能」で使用する装置を変更してください")
        ListBox1.Items.Add("また、" & DbDir & "フォルダがDownloadして解凍したフォルダにないときは、")
        ListBox1.Items.Add("      http://www.household-books.example/soft.shtml の「費目定義などのDownload」よりダウンロードしてください")
        ListBox1.Items.Add("いまから、そのページを開きます　数秒かかることがあります")
        ListBox1.Items.Add("      ご覧いただくと導入方法や使い方のマニュアルもあります")
        System.Diagnostics.Process.Start(HelpUrl)
    End Sub
End Class
