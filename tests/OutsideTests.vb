Public Class OutsideTests
    ' 入力費目紐付 opened with a kana name fills its romaji from the reading (Excel's GetPhonetic).
    <Fact>
    Sub RomajiOfAKanaName()
        Ui.Run(Sub()
                   Ui.FreshData()
                   Dim f As 入力費目紐付 = Ui.Forms.入力費目紐付
                   f.TextBox1.Text = "やさい"
                   f.Show()
                   Assert.Equal("yasai", f.TextBox2.Text)
               End Sub)
    End Sub
End Class
