' 記帳 (bookkeeping), items and conversions, and 日誌 (diary), through the
' program's forms as a user drives them, checked in the grids, the globals and the database.

Public Class KichoTests
    ''' <summary>Raises a control's event as the user would (KeyUp, MouseUp on a grid row).</summary>
    Shared Sub Key(ByVal c As Control, ByVal k As Keys)
        Ui.Raise(c, "OnKeyUp", New KeyEventArgs(k))
    End Sub

    ''' <summary>
    ''' Clicks a grid as the user would. For a row of 0 or more, the click lands 3 pixels inside
    ''' that row's first cell. A negative row stands for an empty grid that has no cell bounds, so
    ''' the click goes to (8,8) near its top-left corner.
    ''' </summary>
    Shared Sub Click(ByVal g As DataGrid, ByVal row As Integer, ByVal b As MouseButtons)
        ' Example: row -1 gives a zero-size rectangle at (5,5), so the MouseUp is raised at (8,8).
        Dim r As Rectangle = If(row < 0, New Rectangle(5, 5, 0, 0), g.GetCellBounds(row, 0))
        Ui.Raise(g, "OnMouseUp", New MouseEventArgs(b, 1, r.X + 3, r.Y + 3, 0))
    End Sub

    ''' <summary>
    ''' Runs one statement with positional "?" parameters, bound in the order given. Open_Mdb is
    ''' called first so the helper works even when no form has opened the database yet.
    ''' </summary>
    Shared Sub Sql(ByVal s As String, ByVal ParamArray v() As Object)
        Open_Mdb()
        MdbCmd = MdbCon.CreateCommand() : MdbCmd.CommandText = s
        ' Each value gets its own "?" slot, so the count of values must match the count of
        ' placeholders in s.
        For Each x As Object In v : MdbCmd.Parameters.AddWithValue("?", x) : Next
        MdbCmd.ExecuteNonQuery()
    End Sub

    ''' <summary>The rows of a query whose one column is named r, joined by " | ".</summary>
    Shared Function Rows(ByVal s As String) As String
        ' The query must alias its single column as r. A query with no rows returns "", which the
        ' attachment test relies on when it checks that Shiryo is empty.
        Open_Mdb()
        MdbCmd = MdbCon.CreateCommand() : MdbCmd.CommandText = s
        Dim rd = MdbCmd.ExecuteReader()
        Dim l As New List(Of String)
        ' Rows come back in the order the reader yields them, so callers add "order by" wherever
        ' more than one row must compare in a fixed order.
        While rd.Read() : l.Add(CStr(rd("r"))) : End While
        rd.Close()
        Return String.Join(" | ", l)
    End Function

    ''' <summary>Conversion romaji → item and the item's categories for an entry kind.</summary>
    Shared Sub Item(ByVal romaji As String, ByVal himoku As String, Optional ByVal sho As String = "主食", Optional ByVal kind As Integer = 0)
        ' Writes the conversion with the item name also in the kana column. The item gets the
        ' given small category and fixed 食費 and 生活費 above it. kind picks the pair of tables for
        ' that entry kind; kind 0 is the cash pair that the tests later query as GenkinHenkan and
        ' GenkinHimoku.
        Sql("insert into " & Tbl_Henkan(kind) & " values(?,?,?)", romaji, himoku, himoku)
        Sql("insert into " & Tbl_Himoku(kind) & " values(?,?,?,?)", himoku, sho, "食費", "生活費")
    End Sub

    ''' <summary>A new user's data, as a fresh start of the program, and 記帳 opened from 開始.</summary>
    Shared Function Kicho(ByVal ParamArray romaji() As String) As 記帳
        Ui.FreshData()
        ' Both globals outlive a test. Clearing DGV1D lets 記帳 build its table anew, and clearing
        ' SwKicho drops an unsaved-entry mark left by an earlier test.
        DGV1D = Nothing : SwKicho = False
        ' Each romaji becomes an item named by its upper case plus 品, for example "pan" becomes
        ' PAN品, which is what Grid() later reports.
        For Each r As String In romaji : Item(r, r.ToUpper() & "品") : Next
        Ui.Forms.開始.MenuItem7.PerformClick()
        Ui.Pump()
        Return Ui.Forms.記帳
    End Function

    ''' <summary>Romaji filter, Enter, item number 1, Enter, amount, Enter.</summary>
    Shared Sub Entry(ByVal k As 記帳, ByVal romaji As String, ByVal amount As String)
        ' Enter on the romaji box filters the item list. "1" with Enter then picks the first row
        ' of the filtered list.
        k.TextBox1.Text = romaji : Key(k.TextBox1, Keys.Enter)
        k.TextBox4.Text = "1" : Key(k.TextBox4, Keys.Enter)
        ' Keys.D0 is sent before Enter, just as a real keystroke would come before it; Enter alone
        ' would not book the amount.
        k.TextBox2.Text = amount : Key(k.TextBox2, Keys.D0) : Key(k.TextBox2, Keys.Enter)
    End Sub

    ''' <summary>
    ''' Lists the booked rows as item:amount separated by spaces. Trim is needed because the amount
    ''' column holds padded text, for example "KOME品:160".
    ''' </summary>
    Shared Function Grid() As String
        Return String.Join(" ", DGV1T.Rows.Cast(Of DataRow).Select(Function(r) r(1) & ":" & Trim(r(2))))
    End Function

    <Fact>
    Sub LedgerOfTodayPickAndEnterWithAnExpression()
        Ui.Run(Sub()
                   Dim k As 記帳 = Kicho("pan", "kome")
                   Assert.Equal(Cur_Day, k.Ent_Kichobi.Text)
                   Assert.Equal("現金支出の記帳", k.Title.Text)
                   ' Three rows: the two registered items plus the ついか row that is always listed,
                   ' as the filter check two lines below shows.
                   Assert.Equal(3, k.DataGrid0.VisibleRowCount)
                   k.TextBox1.Text = "zz" : Key(k.TextBox1, Keys.Z)
                   Assert.Equal(1, k.DataGrid0.VisibleRowCount)   ' only ついか
                   ' Raising LostFocus on the number box with nothing typed checks that just
                   ' leaving it does not start a registration.
                   k.TextBox1.Text = "kome" : Key(k.TextBox1, Keys.Enter) : Ui.Raise(k.TextBox4, "OnLostFocus", EventArgs.Empty)
                   Assert.Empty(Application.OpenForms.OfType(Of 入力費目紐付)())   ' leaving the number box unused opens no registration
                   ' The amount is an expression: 100+20*3 evaluates with multiplication first to
                   ' 160.
                   Entry(k, "kome", "100+20*3")
                   Assert.Equal("KOME品:160", Grid())
                   ' The memo column keeps the typed expression, converted to full-width
                   ' characters.
                   Assert.Equal("演算「１００＋２０＊３」", DGV1T.Rows(0)(6))
                   Assert.Equal(1, k.DataGrid1.VisibleRowCount)
                   ' by clicking the list
                   k.TextBox1.Text = "" : Key(k.TextBox1, Keys.Back)
                   ' With the filter cleared, row 1 of the list holds PAN品, and a left click picks
                   ' it.
                   Click(k.DataGrid0, 1, MouseButtons.Left)
                   Assert.Equal("PAN品", HimokuSel)
                   ' The comma in "1,000" is accepted, so 1,000-1 books 999.
                   k.TextBox2.Text = "1,000-1" : Key(k.TextBox2, Keys.D1) : Key(k.TextBox2, Keys.Enter)
                   Assert.Equal("KOME品:160 PAN品:999", Grid())
                   ' SwKicho stays set while booked rows are not yet saved to the database.
                   Assert.True(SwKicho)
               End Sub)
    End Sub

    <Fact>
    Sub UnknownItemOpensRegistrationFilledIn()
        Ui.Run(Sub()
                   Dim k As 記帳 = Kicho()
                   ' The conversion exists but no item row does, so entering kome books nothing
                   ' and opens the registration form with the conversion's kana, romaji and item
                   ' filled in.
                   Sql("insert into GenkinHenkan values(?,?,?)", "kome", "コメ", "米")
                   Entry(k, "kome", "500")
                   Dim t As 入力費目紐付 = Ui.Forms.入力費目紐付
                   Assert.True(t.Visible)
                   Assert.Equal({"コメ", "kome", "米"}, {t.TextBox1.Text, t.TextBox2.Text, t.TextBox3.Text})
                   Assert.Equal(0, DGV1T.Rows.Count)
               End Sub)
    End Sub

    <Fact>
    Sub EachEntryKindIsSavedInItsTable()
        Ui.Run(Sub()
                   Dim k As 記帳 = Kicho()
                   ' One item per entry kind, each in that kind's own tables: x0→品0 through x4→品4,
                   ' with amounts 1 to 5.
                   For n As Integer = 0 To 4 : Item("x" & n, "品" & n, , n) : Next
                   For n As Integer = 0 To 4
                       ' Title_Click moves the screen to the next kind, and the title must match
                       ' Sw_KichoPro(n) before each entry.
                       Assert.Equal(Sw_KichoPro(n), k.Title.Text)
                       Entry(k, "x" & n, CStr(n + 1))
                       Ui.Handler(k, "Title_Click", , k.Title)
                   Next
                   k.MenuItem12.PerformClick()
                   Assert.Equal("繰入の記帳", k.Title.Text)
                   k.Button3.PerformClick()
                   ' Kinds 0 and 1 are saved to Kiroku, kinds 2 and 3 to Nyukin, and kind 4 to
                   ' Zandaka without a kubun column.
                   Assert.Equal("品0:1:現金支出の記帳 | 品1:2:振込支出の記帳", Rows("select himoku||':'||gaku||':'||kubun r from Kiroku"))
                   Assert.Equal("品2:3:収入の記帳 | 品3:4:繰入の記帳", Rows("select himoku||':'||gaku||':'||kubun r from Nyukin"))
                   Assert.Equal("品4:5", Rows("select himoku||':'||gaku r from Zandaka"))
                   ' Reloading the day and then writing through a separate DAO connection shows
                   ' the form holds no lock on the file.
                   Key(k.Ent_Kichobi, Keys.Enter)                 ' the day again, with its balance: the database is left free
                   Dim db As DAO.Database = New DAO.DBEngine().Workspaces(0).OpenDatabase(FolMdb)
                   db.Execute("insert into Niishi values('2000/01/01','')") : db.Close()
               End Sub)
    End Sub

    <Fact>
    Sub SaveReloadDateChangeMoveAndLeave()
        Ui.Run(Sub()
                   Dim k As 記帳 = Kicho("a", "b")
                   ' Cur_Day follows the day shown, so today is captured before the date is
                   ' changed.
                   Dim today As String = Cur_Day
                   Entry(k, "a", "10")
                   k.Button3.PerformClick()
                   Assert.Equal(today & ":A品:10", Rows("select day||':'||himoku||':'||gaku r from Kiroku"))
                   Assert.False(SwKicho)
                   ' another day: the unsaved entry is saved under its own day when the date changes
                   k.Ent_Kichobi.Text = "2024/3/5" : Key(k.Ent_Kichobi, Keys.Enter)
                   Assert.Equal("", Grid())
                   Entry(k, "b", "20")
                   ' Queues Yes for the save question that comes when the date changes with
                   ' unsaved rows.
                   Ui.Answer(MsgBoxResult.Yes)
                   k.Ent_Kichobi.Text = today : Key(k.Ent_Kichobi, Keys.Enter)
                   Assert.Equal("A品:10", Grid())
                   Assert.Equal("2024/03/05:B品", Rows("select day||':'||himoku r from Kiroku where day<>'" & today & "'"))
                   ' move the day's entries to another date
                   Ui.Answer("2024/04/01", MsgBoxResult.Ok)
                   k.MenuItem17.PerformClick()
                   Assert.Equal("2024/04/01", k.Ent_Kichobi.Text)
                   ' Only today's A品 moves; B品 stays on 2024/03/05.
                   Assert.Equal("2024/03/05:B品 | 2024/04/01:A品", Rows("select day||':'||himoku r from Kiroku order by day"))
                   ' leaving asks and saves
                   Entry(k, "b", "30")
                   Ui.Answer(MsgBoxResult.Yes)
                   ' Leaving asks whether to save; the queued Yes saves B品 under 2024/04/01, and
                   ' 開始 is shown again.
                   k.MenuItem2.PerformClick()
                   Assert.Contains("記帳したデータを記録しますか?", Ui.Shown)
                   Assert.Equal("A品 | B品", Rows("select himoku r from Kiroku where day='2024/04/01'"))
                   Assert.True(Ui.Forms.開始.Visible)
               End Sub)
    End Sub

    <Fact>
    Sub DayFromTheCalendarSavesTheEntriesUnderTheirOwnDay()
        Ui.Run(Sub()
                   Dim k As 記帳 = Kicho("a")
                   Dim today As String = Cur_Day
                   ' An earlier row on 2024/05/05, so the calendar pick has stored data to load.
                   Sql("insert into Kiroku values(?,?,?,?,?,?,?,?,?)", "2024/05/05", "A品", "A品", 7, "主食", "食費", "生活費", "", "現金支出の記帳")
                   Entry(k, "a", "10")
                   k.MenuItem5.PerformClick()
                   Dim c As カレンダー = Ui.Forms.カレンダー
                   Ui.Pump()
                   Ui.Answer(MsgBoxResult.Ok)
                   Ui.Handler(c, "MonthCalendar1_DateSelected", New DateRangeEventArgs(#5/5/2024#, #5/5/2024#), c.MonthCalendar1)
                   Ui.Pump()
                   Assert.Contains("日付が変わりましたが、前の日付で記帳したデータがあります　更新しますか?", Ui.Shown)
                   Assert.Equal("2024/05/05", k.Ent_Kichobi.Text)
                   Assert.Equal("A品:7", Grid())
                   ' The unsaved 10 is stored under today, not under the newly picked day, while
                   ' the grid now shows the 7 of 2024/05/05.
                   Assert.Equal("2024/05/05:7 | " & today & ":10", Rows("select day||':'||gaku r from Kiroku order by day"))
               End Sub)
    End Sub

    <Fact>
    Sub UndoTheLastEntryAllEntriesAndOneRow()
        Ui.Run(Sub()
                   ' Zero-padded names (i01 to i30) give 30 distinct items for the largest undo
                   ' run.
                   Dim names As String() = Enumerable.Range(1, 30).Select(Function(n) "i" & n.ToString("00")).ToArray()
                   Dim k As 記帳 = Kicho(names)
                   ' For each count: RadioButton3 drops only the last booked row, then
                   ' RadioButton4 with Ok drops all rows. For count 3, rows I01品 and I02品 stay
                   ' after the first step.
                   For Each count As Integer In {1, 3, 30}
                       For n As Integer = 0 To count - 1 : Entry(k, names(n), "5") : Next
                       k.RadioButton3.PerformClick()
                       Assert.Equal(count - 1, DGV1T.Rows.Count)
                       If count > 1 Then Assert.Equal(names(count - 2).ToUpper() & "品", DGV1T.Rows(count - 2)(1))
                       Ui.Answer(MsgBoxResult.Ok)
                       k.RadioButton4.PerformClick()
                       Assert.Equal(0, DGV1T.Rows.Count)
                   Next
                   Entry(k, "i01", "1") : Entry(k, "i02", "2")
                   Ui.Answer(MsgBoxResult.Ok)
                   ' A right click on row 0 with Ok removes that single row, leaving I02品:2.
                   Click(k.DataGrid1, 0, MouseButtons.Right)
                   Assert.Equal("I02品:2", Grid())
               End Sub)
    End Sub

    <Fact>
    Sub InterimTotalsByLevel()
        Ui.Run(Sub()
                   Dim k As 記帳 = Kicho("a")
                   Entry(k, "a", "100")
                   k.Button4.PerformClick()
                   Dim c As 中間集計 = Ui.Forms.中間集計
                   ' One level of total for the single item booked.
                   Assert.Equal(1, c.DataGrid1.VisibleRowCount)
                   c.Button4.PerformClick()
                   ' Three items with three different small categories, so the per-level view has
                   ' three rows.
                   Item("b", "B品", "飲料") : Item("c", "C品", "おやつ")
                   Entry(k, "b", "20") : Entry(k, "c", "3")
                   k.Button4.PerformClick()
                   c = Ui.Forms.中間集計
                   Assert.True(c.DataGrid1.Bottom <= c.ClientSize.Height)   ' the grid scrolls within the window
                   Dim t As DataTable = CType(c.DataGrid1.DataSource, DataSet).Tables(0)
                   ' The total column is right-aligned in 12 characters: 100+20+3 = 123.
                   Assert.Equal("         123", t.Rows(0)(4))
                   c.Button3.PerformClick()
                   Assert.Equal(3, t.Rows.Count)
                   ' The three per-category rows, read back with Val, add up to the same 123.
                   Assert.Equal(123, t.Rows.Cast(Of DataRow).Sum(Function(r) CInt(Val(r(4)))))
                   c.Button4.PerformClick()
               End Sub)
    End Sub

    <Fact>
    Sub RightClickDeletesAConversion()
        Ui.Run(Sub()
                   Dim k As 記帳 = Kicho("a", "b")
                   Ui.Answer(MsgBoxResult.Ok)
                   ' Right-clicking row 1 with Ok deletes the conversion "a" from the table; the
                   ' list keeps b and ついか.
                   Click(k.DataGrid0, 1, MouseButtons.Right)
                   Assert.Equal("b", Rows("select romaji r from GenkinHenkan"))
                   Assert.Equal(2, k.DataGrid0.VisibleRowCount)
               End Sub)
    End Sub

    <Fact>
    Sub RegisterAConversionAndItsItemWithRomajiFromTheReading()
        Ui.Run(Sub()
                   Dim k As 記帳 = Kicho("pan")
                   ' Prepares the reading-to-romaji conversion used when the kana is entered
                   ' below.
                   KanjiRomajiFirst()
                   k.MenuItem1.PerformClick()
                   Dim t As 入力費目紐付 = Ui.Forms.入力費目紐付
                   t.TextBox1.Text = "ぎゅうにゅう"
                   ' Enter twice on the reading fills the romaji box: ぎゅうにゅう becomes gyuunyuu.
                   Key(t.TextBox1, Keys.Enter) : Key(t.TextBox1, Keys.Enter)
                   Assert.Equal("gyuunyuu", t.TextBox2.Text)
                   ' A search word matching nothing leaves the item list empty.
                   t.Sword.Text = "zz" : Key(t.Sword, Keys.Enter)
                   Ui.Raise(t.DataGrid2, "OnEnter", EventArgs.Empty)  ' an empty list takes the focus
                   t.TextBox3.Text = "PAN品"                 ' Enter twice copies the categories of a known item
                   Key(t.TextBox3, Keys.Enter) : Key(t.TextBox3, Keys.Enter)
                   Assert.Equal({"主食", "食費", "生活費"}, {t.TextBox4.Text, t.TextBox5.Text, t.TextBox6.Text})
                   Assert.Equal(1, t.DataGrid2.VisibleRowCount)
                   t.TextBox3.Text = "牛乳" : t.TextBox4.Text = "飲料"
                   ' Cancel on the kind-change question keeps the cash tables, which the title
                   ' confirms.
                   Ui.Answer(MsgBoxResult.Cancel) : t.MenuItem3.PerformClick()   ' Cancel keeps the table
                   Assert.Equal("現金支出の記帳", t.Title.Text)
                   ' Saves the conversion and item; the item takes the typed small category 飲料 and
                   ' the upper categories copied from PAN品.
                   t.Button3.PerformClick()
                   Assert.Equal("gyuunyuu:ぎゅうにゅう:牛乳", Rows("select romaji||':'||kana||':'||himoku r from GenkinHenkan where himoku='牛乳'"))
                   Assert.Equal("飲料:食費:生活費", Rows("select himokuShou||':'||himokuChu||':'||himokuDai r from GenkinHimoku where himoku='牛乳'"))
                   t.Button2.PerformClick()
                   Ui.Pump()
                   ' The prefix "gyuu" of the new romaji is enough for the filter to find 牛乳.
                   Entry(k, "gyuu", "150")
                   Assert.Equal("牛乳:150", Grid())
               End Sub)
    End Sub

    <Fact>
    Sub BulkDeleteAndOrphanLists()
        Ui.Run(Sub()
                   Dim k As 記帳 = Kicho("a", "b", "c")
                   ' A conversion with no item (d) and an item with no conversion (E品), so both
                   ' orphan lists have one entry after their heading.
                   Sql("insert into GenkinHenkan values(?,?,?)", "d", "ディ", "D品")
                   Sql("insert into GenkinHimoku values(?,?,?,?)", "E品", "主食", "食費", "生活費")
                   k.MenuItem20.PerformClick()
                   Dim d As 削除明細一括 = Ui.Forms.削除明細一括
                   d.MenuItem10.PerformClick()                ' on the item table
                   d.MenuItem13.PerformClick()                ' conversions without an item
                   ' Items(0) is not a data row, so the first orphan sits at index 1.
                   Assert.Equal({"入力変換テーブル", "ディ　（D品）（d）"}, {d.title.Text, CStr(d.ListBox1.Items(1))})
                   d.MenuItem14.PerformClick()                ' items without a conversion
                   Assert.Equal({"品目テーブル", "E品　（主食）（食費）（生活費）"}, {d.title.Text, CStr(d.ListBox1.Items(1))})
                   d.MenuItem12.PerformClick()
                   ' On the item table, indexes 1 and 3 select A品 and C品, so B品 and E品 remain.
                   d.ListBox1.SetSelected(1, True) : d.ListBox1.SetSelected(3, True)
                   d.Button1.PerformClick()
                   Assert.Equal("B品 | E品", Rows("select himoku r from GenkinHimoku order by himoku"))
                   d.MenuItem9.PerformClick()
                   ' On the conversion table, index 2 is b, leaving a, c and d.
                   d.ListBox1.SetSelected(2, True)
                   d.Button1.PerformClick()
                   Assert.Equal("a | c | d", Rows("select romaji r from GenkinHenkan order by romaji"))
               End Sub)
    End Sub

    <Fact>
    Sub MergeAnItemInPastData()
        Ui.Run(Sub()
                   Dim k As 記帳 = Kicho("mizu")
                   Sql("insert into GenkinHimoku values(?,?,?,?)", "ミネラル", "飲料", "食費", "生活費")
                   Sql("insert into Kiroku values(?,?,?,?,?,?,?,?,?)", "2024/01/02", "MIZU品", "ミズ", 100, "主食", "食費", "生活費", "", "現金支出の記帳")
                   Sql("insert into Kiroku values(?,?,?,?,?,?,?,?,?)", "2024/01/03", "MIZU品", "ミズ", 50, "主食", "食費", "生活費", "", "振込支出の記帳")
                   ' The merge runs only once a backup is marked done; Finally clears the flag so
                   ' later tests start without it.
                   Sw_TogouShori_Bkup = True                  ' set by バックアップ
                   Try
                       k.MenuItem14.PerformClick()
                       Dim h As 費目変換 = Ui.Forms.費目変換
                       h.Button3.PerformClick() : Ui.Raise(h.DataGridb, "OnEnter", EventArgs.Empty)   ' reset, then the empty list takes the focus
                       Click(h.DataGrid1, 0, MouseButtons.Left)   ' MIZU品 ...
                       Click(h.DataGridb, -1, MouseButtons.Left)  ' ... is merged
                       Click(h.DataGrid1, 1, MouseButtons.Left)   ' ミネラル ...
                       Click(h.DataGrida, -1, MouseButtons.Left)  ' ... into this
                       Ui.Answer(MsgBoxResult.Yes)                ' another target replaces it
                       ' A second target click with Yes replaces the first, so each side still
                       ' holds one row.
                       Click(h.DataGrida, -1, MouseButtons.Left)
                       Assert.Equal({1, 1}, {h.DataGridb.VisibleRowCount, h.DataGrida.VisibleRowCount})
                       ' The trigger makes any update of GenkinHimoku fail, forcing the merge's
                       ' error path.
                       Sql("create trigger t before update on GenkinHimoku begin select raise(abort, 'busy'); end")
                       h.Button1.PerformClick()                   ' an error is shown and the screen stays for another run
                       Assert.Contains(Ui.Shown, Function(m) m.StartsWith("統合処理でエラーが発生しました"))
                       Sql("drop trigger t")
                       h.Button1.PerformClick()
                       Assert.True(h.IsDisposed)
                   Finally
                       Sw_TogouShori_Bkup = False
                   End Try
                   ' Only the cash entry is merged into ミネラル with its category 飲料; the transfer
                   ' entry keeps MIZU品 and 主食.
                   Assert.Equal("ミネラル:飲料 | MIZU品:主食", Rows("select himoku||':'||himokuSho r from Kiroku order by day"))   ' only its entry type
                   Assert.Equal("ミネラル", Rows("select himoku r from GenkinHenkan"))
               End Sub)
    End Sub

    ''' <summary>日誌 from 開始 on a new user's data.</summary>
    Shared Function Diary() As 日誌
        Ui.FreshData()
        Ui.Forms.開始.MenuItem6.PerformClick()
        Ui.Pump()
        Return Ui.Forms.日誌
    End Function

    Shared Sub PickDay(ByVal n As 日誌, ByVal day As Date)
        Ui.Raise(n.MonthCalendar1, "OnDateSelected", New DateRangeEventArgs(day, day))
    End Sub

    <Fact>
    Sub DiaryTextIsKeptPerDayAndItsDaysAreBold()
        Ui.Run(Sub()
                   Dim n As 日誌 = Diary()
                   Dim today As String = Cur_Day
                   Assert.True(n.Visible)
                   Assert.Empty(n.MonthCalendar1.AnnuallyBoldedDates)
                   n.TextBox1.Text = "晴れ"
                   ' Picking another day saves today's text first, clears the box and bolds today
                   ' as a day with text.
                   PickDay(n, #1/15/2024#)
                   Assert.Equal("", n.TextBox1.Text)
                   Assert.Equal({CDate(today)}, n.MonthCalendar1.AnnuallyBoldedDates)
                   n.TextBox1.Text = "雨"
                   PickDay(n, CDate(today))
                   Assert.Equal("晴れ", n.TextBox1.Text)
                   Assert.Equal("2024/01/15:雨 | " & today & ":晴れ", Rows("select day||':'||honbun r from Niishi order by day"))
                   ' A stored attachment also marks its day in bold, but only while its month is
                   ' shown.
                   Sql("insert into Shiryo values(?,?,?,?)", "2024/02/20", "http://example.com", "", "URL")
                   For Each m As Date In {#2/10/2024#, #3/10/2024#} ' the calendar's arrows move its selection to another month
                       n.MonthCalendar1.SetDate(m)
                       Ui.Raise(n.MonthCalendar1, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
                       ' February shows 2/20 in bold; March has no days with text or attachments,
                       ' so nothing is bold.
                       Assert.Equal(If(m.Month = 2, {#2/20/2024#}, New Date() {}), n.MonthCalendar1.AnnuallyBoldedDates)
                   Next
               End Sub)
    End Sub

    <Fact>
    Sub AttachByCopyAndByLinkThenOpenAndDelete()
        Ui.Run(Sub()
                   Dim n As 日誌 = Diary()
                   Dim dev As String = Reg_Dev
                   Dim f As String = dev & "note.txt"
                   File.WriteAllText(f, "x")
                   ' The first run attaches by copy with Button1, the second by link with Button2.
                   For Each copy As Boolean In {True, False}
                       n.Button4.PerformClick()
                       Dim a As 添付ファイル = Ui.Forms.添付ファイル
                       a.TextBox2.Text = f : a.TextBox1.Text = If(copy, "写し", "リンク")
                       If copy Then a.Button1.PerformClick() Else a.Button2.PerformClick()
                   Next
                   n.Button4.PerformClick()
                   Dim c As 添付ファイル = Ui.Forms.添付ファイル
                   ' Each of these attempts is cancelled at some step, so none adds a row.
                   c.TextBox2.Text = "" : c.Button1.PerformClick()                          ' the file dialog was cancelled
                   c.TextBox2.Text = f : Ui.Answer(MsgBoxResult.No, "") : c.Button1.PerformClick() ' the new name is cancelled
                   c.TextBox2.Text = "" : c.Button2.PerformClick()
                   c.Dispose()
                   ' A copy is stored under K2Kakeibo/Shiryo with the day's digits put in front of
                   ' the file name.
                   Dim kept As String = dev & "K2Kakeibo/Shiryo/" & Cur_Day.Replace("/", "") & "note.txt"
                   Assert.True(File.Exists(kept))
                   Assert.Equal("note.txt:写し | note.txt:リンク", Rows("select shiryoFileNm||':'||memo r from Shiryo"))
                   Assert.Equal(2, n.ComboBox1.Items.Count)
                   Assert.Equal({"note.txt", "note.txt"}, {TenpShiryoNm(1), TenpShiryoNm(2)})
                   ' A link keeps the source's full path instead of a copy.
                   Assert.Equal(f, TenpFullPath(2))
                   Assert.True(n.Button1.Visible)
                   n.ComboBox1.SelectedIndex = 0
                   n.Button2.PerformClick()
                   Ui.Answer(MsgBoxResult.Ok)
                   ' Deleting the copied attachment also removes its stored file.
                   n.Button1.PerformClick()
                   Assert.False(File.Exists(kept))
                   n.ComboBox1.SelectedIndex = 0
                   Ui.Answer(MsgBoxResult.Ok)
                   n.Button1.PerformClick()
                   Assert.Equal("", Rows("select day r from Shiryo"))
                   ' Deleting the link leaves the source file in place.
                   Assert.True(File.Exists(f))
               End Sub)
    End Sub

    <Fact>
    Sub RulesOfAmountsAndRomaji()
        Ui.Run(Sub()
                   For Each c As String() In {New String() {"100+20*3", "160"}, New String() {"1000-1-1", "998"}, New String() {"2*3*4", "24"}, New String() {"500", "500"}}
                       ' Keisan reads the expression from Req_Keisan and writes the result back
                       ' into it: 1000-1-1 gives 998, and 2*3*4 gives 24.
                       Req_Keisan = c(0) : Keisan()
                       Assert.Equal(c(1), Req_Keisan)
                   Next
                   KanjiRomajiFirst()
                   For Each c As String() In {New String() {"きっぷ", "kippu"}, New String() {"しんぶん", "shinbun"}, New String() {"キャベツ", "kyabetsu"}}
                       ' Kana and katakana alike come out in Hepburn-style romaji, as in
                       ' しんぶん→shinbun and キャベツ→kyabetsu.
                       Assert.Equal(c(1), KanjiRomaji(c(0)))
                   Next
               End Sub)
    End Sub
End Class
