' 電卓, メモ (with メモ引用) and カレンダー, used from the screens that open them.
Public Class KichoFormsTests
    ' A fresh user with one item, パン (romaji pan, number 1 of the cash list), and an earlier memo
    ' of the same categories; 記帳 open on today with パン chosen.
    Private Function KichoWithPan() As 記帳
        Ui.FreshData()
        Open_Mdb()
        For Each sql As String In {"insert into GenkinHenkan values('pan','ぱん','パン')",
                                   "insert into GenkinHimoku values('パン','パン類','食品','食費')",
                                   "insert into NyukinHimoku values('パン','パン類','食品','食費')",
                                   "insert into Kiroku values('2020/01/01','パン','ぱん',300,'パン類','食品','食費','駅前のパン屋','現金支出の記帳')"}
            MdbCmd = MdbCon.CreateCommand()
            MdbCmd.CommandText = sql
            MdbCmd.ExecuteNonQuery()
        Next
        ' 記帳.New binds its grid to DGV1D before it makes a new one: with the table of an earlier
        ' 記帳 there, Mono fills the table style itself and refuses the column styles. A new
        ' process starts with none.
        DGV1D = Nothing
        Ui.Forms.開始.MenuItem7.PerformClick()
        Ui.Pump()
        Dim k As 記帳 = Ui.Forms.記帳
        k.TextBox4.Text = "1"
        Ui.Handler(k, "TextBox4_KeyUp", New KeyEventArgs(Keys.Enter))
        Assert.Equal("パン", HimokuSel)
        Return k
    End Function

    ' 1200 + 300 = on the calculator, sent to 記帳: the amount box shows 1,500 and Enter books it.
    <Fact>
    Sub CalculatorTotalIsBooked()
        Ui.Run(Sub()
                   Dim k As 記帳 = KichoWithPan()
                   k.Button2.PerformClick()
                   Ui.Pump()
                   Dim d As 電卓 = Ui.Forms.電卓
                   For Each b As Button In {d.Button1, d.Button2, d.Button0, d.Button0, d.ButtonPlus, d.Button3, d.Button0, d.Button0, d.ButtonEq}
                       b.PerformClick()
                   Next
                   Assert.Equal("1500", d.TextBox1.Text)
                   d.ButtonSend.PerformClick()
                   Ui.Pump()
                   Assert.Equal("1,500", k.TextBox2.Text)
                   Ui.Handler(k, "TextBox2_KeyUp", New KeyEventArgs(Keys.Enter))
                   Assert.Equal(1, DGV1T.Rows.Count)
                   Assert.Equal("1,500", Trim(DGV1T.Rows(0)(2)))
               End Sub)
    End Sub

    ' A left click on a booked row opens メモ; メモ引用 offers the earlier memo, the memo and kind
    ' are changed, and 現状の保管 stores the row with them in the table of that kind.
    <Fact>
    Sub MemoAndKindOfARow()
        Ui.Run(Sub()
                   Dim k As 記帳 = KichoWithPan()
                   ' Typed: a key other than Enter marks the amount as entered.
                   k.TextBox2.Text = "800"
                   Ui.Handler(k, "TextBox2_KeyUp", New KeyEventArgs(Keys.D0))
                   Ui.Handler(k, "TextBox2_KeyUp", New KeyEventArgs(Keys.Enter))
                   Dim cell As Rectangle = k.DataGrid1.GetCellBounds(0, 0)
                   Ui.Handler(k, "DataGrid1_MouseUp", New MouseEventArgs(MouseButtons.Left, 1, cell.X + 5, cell.Y + 5, 0), k.DataGrid1)
                   Dim m As メモ = Ui.Forms.メモ
                   Assert.True(m.Visible)
                   Assert.Equal("", m.TextBox1.Text)
                   Assert.Equal("現金支出の記帳", m.ComboBox1.Text)
                   m.Button1.PerformClick()
                   Dim q As メモ引用 = Ui.Forms.メモ引用
                   q.ListBox1.SelectedIndex = q.ListBox1.Items.IndexOf("駅前のパン屋")
                   Ui.Handler(q, "ListBox1_Click")
                   Assert.Equal("駅前のパン屋", m.TextBox1.Text)
                   m.TextBox1.Text = "朝食用"
                   m.ComboBox1.SelectedItem = "収入の記帳"
                   m.Button2.PerformClick()
                   Assert.True(SwKicho)
                   Assert.False(MemoMap)
                   k.Button3.PerformClick()
                   MdbCmd = MdbCon.CreateCommand()
                   MdbCmd.CommandText = "select memo from Nyukin where day=? and kubun='収入の記帳'"
                   MdbCmd.Parameters.AddWithValue("?", Cur_Day)
                   Assert.Equal("朝食用", MdbCmd.ExecuteScalar())
               End Sub)
    End Sub

    ' カレンダー from 記帳 and 閲覧 sets the shown day; from 予算実績対比, its start day.
    <Fact>
    Sub CalendarSetsTheDay()
        Ui.Run(Sub()
                   Dim k As 記帳 = KichoWithPan()
                   Dim pick = Sub(day As Date)
                                  Dim c As カレンダー = Ui.Forms.カレンダー
                                  Ui.Pump()
                                  Ui.Handler(c, "MonthCalendar1_DateSelected", New DateRangeEventArgs(day, day), c.MonthCalendar1)
                                  Ui.Pump()
                              End Sub
                   k.MenuItem5.PerformClick()
                   Assert.Equal(CDate(Cur_Day), Ui.Forms.カレンダー.MonthCalendar1.SelectionStart)
                   pick(#3/10/2021#)
                   Assert.Equal("2021/03/10", k.Ent_Kichobi.Text)
                   Map_Etsuran_Start()
                   Ui.Pump()
                   Ui.Forms.閲覧.MenuItem12.PerformClick()
                   pick(#4/5/2021#)
                   Assert.Equal("2021/04/05", Ui.Forms.閲覧.KitenBi.Text)
                   Map_yosan_Taihi_Start()
                   Ui.Pump()
                   Ui.Forms.予算実績対比.MenuItem8.PerformClick()
                   pick(#5/20/2021#)
                   Assert.Equal("2021/05/20", Ui.Forms.予算実績対比.kitenbi.Text)
                   Assert.Equal("2021/04/05", Cur_Day)
                   Assert.Equal("", SwYosan)
               End Sub)
    End Sub
End Class
