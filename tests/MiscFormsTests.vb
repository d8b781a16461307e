Public Class MiscFormsTests
    ' 検索: a word in one diary text and one entry memo lists both with their days; a missing word says so.
    <Fact>
    Sub SearchDiaryAndMemos()
        Ui.Run(Sub()
                   Ui.FreshData()
                   For Each q As String In {"insert into Niishi values('2024/04/01','公園で桜を見た')", "insert into Kiroku (day, memo) values('2024/04/02','桜餅')"}
                       MdbCmd = MdbCon.CreateCommand : MdbCmd.CommandText = q : MdbCmd.ExecuteNonQuery()
                   Next
                   Ui.Forms.開始.MenuItem5.PerformClick()
                   Dim f As 検索 = Ui.Forms.検索
                   f.TextBox1.Text = "桜"
                   f.Button1.PerformClick()
                   Assert.Equal({"2024/04/01　日誌　公園で桜を見た", "2024/04/02　支出のメモ　桜餅"}, f.ListBox1.Items.Cast(Of String))
                   f.TextBox1.Text = "梅"
                   f.Button1.PerformClick()
                   Assert.Equal({"「梅」は見つかりませんでした"}, f.ListBox1.Items.Cast(Of String))
               End Sub)
    End Sub

    ' ＵＲＬ取込み: the URL is listed in 日誌 at once and after reopening, and 削除 removes it.
    <Fact>
    Sub StoreAndDeleteUrl()
        Ui.Run(Sub()
                   Ui.FreshData()
                   ' One diary day: 日誌 does not load on a database without any (AnnuallyBoldedDates = Nothing).
                   MdbCmd = MdbCon.CreateCommand : MdbCmd.CommandText = "insert into Niishi values('2024/04/01','晴れ')" : MdbCmd.ExecuteNonQuery()
                   Ui.Forms.開始.MenuItem6.PerformClick()
                   Ui.Pump()
                   Dim n As 日誌 = Ui.Forms.日誌
                   n.Button6.PerformClick()
                   Ui.Forms.ＵＲＬ取込み.Button1.PerformClick()
                   Assert.Equal("ＵＲＬを入れてください", Ui.Shown.Last())
                   Ui.Forms.ＵＲＬ取込み.TextBox1.Text = "http://example.com/a"
                   Ui.Forms.ＵＲＬ取込み.TextBox2.Text = "参考"
                   Ui.Forms.ＵＲＬ取込み.Button1.PerformClick()
                   Dim line As String = "めも「参考」　ＵＲＬ「http://example.com/a」"
                   Assert.True(n.ComboBox1.Visible)
                   Assert.Equal({line}, n.ComboBox1.Items.Cast(Of String))
                   n.Dispose()
                   n = Ui.Forms.日誌
                   n.Show()
                   Assert.Equal({line}, n.ComboBox1.Items.Cast(Of String))
                   n.ComboBox1.SelectedIndex = 0
                   n.Button1.PerformClick()
                   Assert.Empty(n.ComboBox1.Items)
               End Sub)
    End Sub

    ' パスワード: a character outside a-z A-Z 0-9 - _ is refused; a set password is asked for at the next start.
    <Fact>
    Sub SetPassword()
        Ui.Run(Sub()
                   Ui.FreshData()
                   Ui.Forms.開始.MenuItem22.PerformClick()
                   Dim f As パスワード = Ui.Forms.パスワード
                   Assert.False(f.TextBox1.Visible)
                   f.TextBox2.Text = "ab!c" : f.TextBox3.Text = "ab!c"
                   f.Button1.PerformClick()
                   Assert.StartsWith("!は使えない文字です", Ui.Shown.Last())
                   f.TextBox2.Text = "Ab_1-z" : f.TextBox3.Text = "Ab_1-z"
                   f.Button1.PerformClick()
                   Ui.Forms.開始.Dispose()
                   Ui.Forms.LoginForm1.Dispose()
                   Sw_FirstUse = False ' as at a new start
                   Dim login As LoginForm1 = Ui.Forms.LoginForm1
                   login.Show()
                   login.ListBox1.SelectedIndex = 0
                   Ui.Handler(login, "ListBox1_MouseUp", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
                   Assert.True(login.TextBox2.Visible)
                   login.TextBox2.Text = "Ab_1-y"
                   Ui.Handler(login, "TextBox2_KeyUp", New KeyEventArgs(Keys.Enter))
                   Assert.Equal("パスワード　エラー", login.Label3.Text)
                   login.TextBox2.Text = "Ab_1-z"
                   Ui.Handler(login, "TextBox2_KeyUp", New KeyEventArgs(Keys.Enter))
                   Ui.Pump()
                   Assert.True(Ui.Forms.開始.Visible)
               End Sub)
    End Sub
End Class
