' Browsing, graphs and budgets on a ledger of several days, months and categories.
Imports Mono.Data.Sqlite

''' <summary>
''' Each test builds the same ledger through Run, opens a screen and reads grid cells by row name
''' and column index; every expected number below is a sum of the records that Run writes.
''' </summary>
Public Class EtsuranTests
    Const Cash As String = "現金支出の記帳", Bank As String = "振込支出の記帳"

    ' A new user's data with: balance 50,000 on 2024/05/01; cash 野菜 1,200 (5/03), 肉 800 (5/10),
    ' 外食 3,000 (4/20), 12,000 (2023/06/15), 5,000 (2023/04/10), 4,000 (2023/12/30), 預金 10,000
    ' (5/08); transfers 電気代 5,000 (5/05), 6,200 (4/25); income 200,000 (5/02); 繰入 20,000 (5/04).
    Private Shared Sub Run(ByVal body As Action)
        Ui.Run(Sub()
                   Ui.FreshData()
                   ' These settings are reset before any record is written, so every test starts
                   ' from the same view and level and from closing day 1.
                   Sw = "d" : SwCtl = "chu" : Shimekiribi = 1 : Sw_TaishoGaiSel = False : Date_Back_Cnt = 0
                   ' This is the only Zandaka row, so every cash balance asserted below is derived
                   ' from its 50,000.
                   Rec("Zandaka", "2024/05/01", "当日残高", 50000, "", "", "", "残高の記帳")
                   Rec("Kiroku", "2024/05/03", "野菜", 1200, "食料品", "食費", "生活費", Cash)
                   Rec("Kiroku", "2024/05/10", "肉", 800, "食料品", "食費", "生活費", Cash)
                   Rec("Kiroku", "2024/04/20", "外食", 3000, "外食", "食費", "生活費", Cash)
                   Rec("Kiroku", "2023/06/15", "外食", 12000, "外食", "食費", "生活費", Cash)
                   Rec("Kiroku", "2023/04/10", "外食", 5000, "外食", "食費", "生活費", Cash)
                   Rec("Kiroku", "2023/12/30", "外食", 4000, "外食", "食費", "生活費", Cash)
                   Rec("Kiroku", "2024/05/08", "預金", 10000, "預金", "貯蓄", "金融", Cash)
                   Rec("Kiroku", "2024/05/05", "電気代", 5000, "電気", "光熱費", "住居費", Bank)
                   Rec("Kiroku", "2024/04/25", "電気代", 6200, "電気", "光熱費", "住居費", Bank)
                   Rec("Nyukin", "2024/05/02", "給与", 200000, "給与", "収入", "収入", "収入の記帳")
                   Rec("Nyukin", "2024/05/04", "引出", 20000, "引出", "家計繰入", "繰入", "繰入の記帳")
                   ' Each row is an item followed by its small, middle and large category.
                   For Each c As String() In {New String() {"GenkinHimoku", "野菜", "食料品", "食費", "生活費"},
                                                New String() {"GenkinHimoku", "外食", "外食", "食費", "生活費"},
                                                New String() {"GenkinHimoku", "預金", "預金", "貯蓄", "金融"},
                                                New String() {"FurikomiHimoku", "電気代", "電気", "光熱費", "住居費"}}
                       ' The table name is joined into the text because SQL cannot bind a table
                       ' name; the four values are bound by position.
                       Sql("insert into " & c(0) & " values(?,?,?,?)", c(1), c(2), c(3), c(4))
                   Next
                   body()
               End Sub)
    End Sub

    ''' <summary>
    ''' Opens its own SQLite connection to the ledger file under Reg_Folder(Reg_Current) for each
    ''' call. It returns every row as its fields joined by "|" and ended by ";", for example
    ''' "2024/05/01|50000;", and "" for an insert or an empty result.
    ''' </summary>
    Private Shared Function Sql(ByVal text As String, ByVal ParamArray values() As Object) As String
        Dim r As String = ""
        Using c As New SqliteConnection("Data Source=" & Reg_Folder(Reg_Current) & "/KakeiboDb/Kakeibo1.k2k")
            c.Open()
            Using cmd As SqliteCommand = c.CreateCommand()
                cmd.CommandText = text
                For Each v As Object In values
                    cmd.Parameters.Add(New SqliteParameter With {.Value = v})
                Next
                Using rd As SqliteDataReader = cmd.ExecuteReader()
                    While rd.Read()
                        ' CStr gives plain numbers such as 50000, with none of the grouping commas
                        ' that the grids show.
                        r &= String.Join("|", Enumerable.Range(0, rd.FieldCount).Select(Function(n) CStr(rd(n)))) & ";"
                    End While
                End Using
            End Using
        End Using
        Return r
    End Function

    ''' <summary>
    ''' Writes one nine-column record with the amount fourth; the third and eighth columns stay
    ''' empty strings.
    ''' </summary>
    Private Shared Sub Rec(ByVal tbl As String, ByVal day As String, ByVal himoku As String, ByVal gaku As Integer, ByVal sho As String, ByVal chu As String, ByVal dai As String, ByVal kubun As String)
        Sql("insert into " & tbl & " values(?,?,?,?,?,?,?,?,?)", day, himoku, "", gaku, sho, chu, dai, "", kubun)
    End Sub

    Private Shared Function Grid(ByVal f As Form) As DataGrid
        Return CType(f.Controls("DataGrid1"), DataGrid)
    End Function

    ''' <summary>
    ''' The grids are bound to a DataSet and show its first table, so cells are read from that table
    ''' rather than from the painted grid.
    ''' </summary>
    Private Shared Function Table(ByVal g As DataGrid) As DataTable
        Return CType(g.DataSource, DataSet).Tables(0)
    End Function

    ' The grid row whose first three columns hold name (skip rows further down), as trimmed texts.
    Private Shared Function Line(ByVal g As DataGrid, ByVal name As String, Optional ByVal skip As Integer = 0) As String()
        Dim t As DataTable = Table(g)
        For r As Integer = 0 To t.Rows.Count - 1
            ' The name may sit in any of the first three columns. The first matching row wins, and
            ' skip reaches the rows under it, for example 実績 at 1 and 差 at 2 under 食費 in 予算実績対比.
            If {0, 1, 2}.Any(Function(c) CStr(t.Rows(r)(c)).Trim() = name) Then
                Return t.Rows(r + skip).ItemArray.Select(Function(o) CStr(o).Trim()).ToArray()
            End If
        Next
        ' Nothing when no row holds the name, which is how the tests check that a category is
        ' hidden.
        Return Nothing
    End Function

    Private Shared Sub Raise(ByVal c As Control, ByVal onName As String, ByVal e As EventArgs)
        Ui.Raise(c, onName, e)
        ' Pumping right after the raise lets the handler's work finish before the next check.
        Ui.Pump()
    End Sub

    Private Shared Sub Enter(ByVal c As Control, ByVal text As String)
        ' Setting the text alone refreshes nothing; the date boxes act on an Enter key-up, so one
        ' is raised after the text is set.
        c.Text = text
        Raise(c, "OnKeyUp", New KeyEventArgs(Keys.Enter))
    End Sub

    ' Left click on the amount of row name in grid column col of 閲覧; returns 閲覧明細's rows.
    Private Shared Function Drill(ByVal name As String, ByVal col As Integer) As String
        Dim g As DataGrid = Ui.Forms.閲覧.DataGrid1
        Dim t As DataTable = Table(g)
        ' Clicks 5 pixels inside the cell at col of the first row that holds name.
        Dim r As Rectangle = g.GetCellBounds(t.Rows.IndexOf(t.Rows.Cast(Of DataRow).First(Function(x) {0, 1, 2}.Any(Function(c) CStr(x(c)).Trim() = name))), col)
        Raise(g, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, r.X + 5, r.Y + 5, 0))
        Dim m As 閲覧明細 = Ui.Forms.閲覧明細
        ' Each detail row becomes its day, item and amount, and the rows are joined by ";", so no
        ' records give "".
        Dim s As String = String.Join(";", Table(m.MeisaiGrid).Rows.Cast(Of DataRow).Select(Function(x) CStr(x(0)) & " " & CStr(x(1)) & " " & CStr(x(3)).Trim()))
        ' Closing 閲覧明細 makes the next click open it again holding only its own rows.
        m.Button1.PerformClick()
        Ui.Pump()
        Return s
    End Function

    Private Shared Function Etsuran(ByVal day As String) As 閲覧
        ' 閲覧 starts from Cur_Day, so it is set before MenuItem8 of 開始 opens the screen.
        Cur_Day = day
        Ui.Forms.開始.MenuItem8.PerformClick()
        Ui.Pump()
        Return Ui.Forms.閲覧
    End Function

    <Fact>
    Sub OverviewByDayWeekMonthYearAndLevelWithCashBalance()
        Run(Sub()
                Dim f As 閲覧 = Etsuran("2024/05/10")
                Dim g As DataGrid = f.DataGrid1
                ' Day view, columns 5/10 (3) back to 4/30 (13).
                Assert.Equal("10,000", Line(g, "支出計")(5))
                Assert.Equal("5,000", Line(g, "振込支払計")(8))
                Assert.Equal("200,000", Line(g, "収入計")(11))
                Assert.Equal("20,000", Line(g, "繰入")(9))
                Assert.Equal("1,200", Line(g, "食費")(10))
                ' 5/10 carries over 58,800, and 肉 800 leaves 58,000.
                Assert.Equal({"58,800", "58,000"}, {Line(g, "繰越")(3), Line(g, "当日残")(3)})
                ' From the 50,000 of 5/01, the 5/02 income leaves cash unchanged, 5/03 野菜 gives
                ' 48,800 and the 5/04 繰入 gives 68,800; the 5/05 transfer does not touch cash.
                Assert.Equal({"68,800", "48,800", "50,000"}, {Line(g, "当日残")(9), Line(g, "当日残")(10), Line(g, "当日残")(11)})
                f.MenuItem3.PerformClick()
                ' Seven-day weeks ending 5/10, 5/03 and 4/26 hold 800+10,000+5,000 = 15,800, then
                ' 1,200, then 3,000+6,200 = 9,200; transfers count in 支出計.
                Assert.Equal({"15,800", "1,200", "9,200"}, Line(g, "支出計").Skip(3).Take(3).ToArray())
                ' The week ending 4/19 shows 53,000 because the 3,000 spent on 4/20 is added back
                ' to 50,000.
                Assert.Equal({"58,000", "48,800", "50,000", "53,000"}, Line(g, "当日残").Skip(3).Take(4).ToArray())
                f.MenuItem4.PerformClick()
                ' May holds 1,200+800+10,000+5,000 = 17,000 and April 3,000+6,200 = 9,200; May's
                ' 現金支出 leaves out the 5,000 transfer.
                Assert.Equal({"17,000", "9,200"}, Line(g, "支出計").Skip(3).Take(2).ToArray())
                Assert.Equal({"12,000", "20,000", "50,000"}, {Line(g, "現金支出")(3), Line(g, "繰入")(3), Line(g, "当日残")(4)})
                Enter(f.KitenBi, "2024/12/31")
                f.MenuItem5.PerformClick()
                Assert.Equal({"2024年", "2023年", "2022年"}, Table(g).Columns.Cast(Of DataColumn).Skip(3).Take(3).Select(Function(c) c.ColumnName).ToArray())
                ' 2024 is 17,000+9,200 = 26,200, and 2023 is 12,000+5,000+4,000 = 21,000.
                Assert.Equal({"26,200", "21,000"}, Line(g, "支出計").Skip(3).Take(2).ToArray())
                ' The end of 2023 is 50,000+3,000 = 53,000, and the end of 2022 adds back the
                ' 21,000 of 2023 to give 74,000.
                Assert.Equal({"58,000", "53,000", "74,000"}, Line(g, "当日残").Skip(3).Take(3).ToArray())
                f.MenuItem14.PerformClick()
                ' At the large level, 生活費 for 2024 is 1,200+800+3,000 = 5,000.
                Assert.Equal("5,000", Line(g, "生活費")(3))
                f.MenuItem17.PerformClick()
                Assert.Equal({"品目", "1,200"}, {Table(g).Columns(2).ColumnName, Line(g, "野菜")(3)})
                ' A wrong date left in the box falls back to today.
                f.KitenBi.Text = "2024/13/01"
                f.MenuItem2.PerformClick()
                Assert.Equal(Today.ToString("yyyy/MM/dd"), f.KitenBi.Text)
            End Sub)
    End Sub

    ' 閲覧 from a day whose recorded balance is older than the latest one keeps that balance.
    <Fact>
    Sub RecordedBalanceIsKept()
        Run(Sub()
                Rec("Zandaka", "2024/05/08", "当日残高", 40000, "", "", "", "残高の記帳")
                Etsuran("2024/05/01")
                Assert.Equal("2024/05/01|50000;", Sql("select day, gaku from Zandaka where day='2024/05/01'"))
            End Sub)
    End Sub

    ' A single spending category keeps its names in 支払内訳, on the first showing and the next.
    <Fact>
    Sub SingleCategoryKeepsItsName()
        Ui.Run(Sub()
                   Ui.FreshData()
                   Sw = "d" : SwCtl = "chu" : Sw_TaishoGaiSel = False
                   Rec("Kiroku", "2024/05/03", "野菜", 1200, "食料品", "食費", "生活費", Cash)
                   Dim f As 閲覧 = Etsuran("2024/05/03")
                   ' With a single category and a single record, 食費 shows 1,200 in the first
                   ' period column.
                   Assert.Equal("1,200", Line(f.DataGrid1, "食費")(3))
                   f.MenuItem14.PerformClick()
                   Assert.Equal("1,200", Line(f.DataGrid1, "生活費")(3))
               End Sub)
    End Sub

    <Fact>
    Sub ClickOnAnAmountListsExactlyTheRecordsBehindIt()
        Run(Sub()
                ' A record with no small category and no memo (NULL) is listed too.
                Sql("insert into Kiroku values(?,?,?,?,?,?,?,?,?)", "2024/05/01", "肉", "", 500, DBNull.Value, "食費", "生活費", DBNull.Value, Cash)
                Dim f As 閲覧 = Etsuran("2024/05/10")
                ' Column 12 is 5/01, nine days back from 5/10.
                Assert.Equal("2024/05/01 肉 500", Drill("食費", 12))
                Assert.Equal("2024/05/03 野菜 1,200", Drill("食費", 10))
                Assert.Equal("2024/05/08 預金 10,000", Drill("支出計", 5))
                Assert.Equal("2024/05/05 電気代 5,000", Drill("振込支払計", 8))
                Assert.Equal("2024/05/04 引出 20,000", Drill("繰入", 9))
                ' Column 4 is 5/09, which has no 食費 record, so the list is empty and 閲覧 stays
                ' shown.
                Assert.Equal("", Drill("食費", 4))
                Assert.True(f.Visible)
                f.MenuItem3.PerformClick()
                ' In the week view, column 3 is 5/04 to 5/10, whose only 食費 record is 肉 800.
                Assert.Equal("2024/05/10 肉 800", Drill("食費", 3))
                ' A left click on a period's header starts from that period.
                Dim g As DataGrid = f.DataGrid1
                Dim r As Rectangle = g.GetCellBounds(0, 4)
                ' The click lands 5 pixels above row 0 of column 4, on the header of the week
                ' ending 5/03.
                Raise(g, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, r.X + 5, r.Y - 5, 0))
                Assert.Equal("2024/05/03", f.KitenBi.Text)
                ' A right click on an item of the day view opens 記帳 on that day; back in 閲覧 its entries show.
                f.MenuItem2.PerformClick()
                Raise(f, "OnActivated", EventArgs.Empty)
                ' In the day view from 5/03, column 4 is 5/02; the row is found by column 1
                ' holding 食費.
                r = g.GetCellBounds(Table(g).Rows.IndexOf(Table(g).Rows.Cast(Of DataRow).First(Function(x) CStr(x(1)).Trim() = "食費")), 4)
                Raise(g, "OnMouseUp", New MouseEventArgs(MouseButtons.Right, 1, r.X + 5, r.Y + 5, 0))
                Rec("Kiroku", "2024/05/02", "肉", 700, "食料品", "食費", "生活費", Cash)
                Ui.Forms.記帳.MenuItem3.PerformClick()
                Raise(f, "OnActivated", EventArgs.Empty) ' as the window manager does with a window shown again
                ' KitenBi moves to the right-clicked 5/02, and 食費 now shows the 700 written while
                ' 記帳 was open.
                Assert.Equal({"2024/05/02", "700"}, {f.KitenBi.Text, Line(g, "食費")(3)})
            End Sub)
    End Sub

    <Fact>
    Sub ExcludedItemsAndClosingDaySetAndSwitched()
        Run(Sub()
                Dim f As 閲覧 = Etsuran("2024/05/10")
                f.MenuItem4.PerformClick()
                f.MenuItem24.PerformClick()
                Dim s As 集計費目と締め日の設定と変更 = Ui.Forms.集計費目と締め日の設定と変更
                s.TextBox1.Text = "預金" & vbCrLf
                s.TextBox2.Text = "25"
                s.Button1.PerformClick()
                ' The excluded items are saved with a line break after each, hence Trim; the
                ' closing day goes to Shimekiribi.
                Assert.Equal({"預金", "25"}, {GetSetting(Reg_Appl, Reg_Key, "TaishogaiHimoku", "").Trim(), CStr(Shimekiribi)})
                Dim g As DataGrid = f.DataGrid1
                ' Closing day 25: 4/25-5/10 belong to 2024/04 (column 4), 4/20 to 2024/03.
                f.MenuItem23.PerformClick()
                Assert.StartsWith("除外して表示", f.CheckHyoji.Text)
                ' Column 4 holds 1,200+800+5,000+6,200 = 13,200 without the 10,000 預金, and column
                ' 5 holds the 3,000 of 4/20.
                Assert.Equal({"0", "13,200", "3,000"}, Line(g, "支出計").Skip(3).Take(3).ToArray())
                ' 現金支出 keeps the 預金 (1,200+800+10,000 = 12,000), and cash runs 50,000 − 12,000 +
                ' 20,000 繰入 = 58,000.
                Assert.Equal({"12,000", "50,000", "58,000"}, {Line(g, "現金支出")(4), Line(g, "繰越")(4), Line(g, "当日残")(4)})
                Assert.Null(Line(g, "貯蓄"))
                f.MenuItem22.PerformClick()
                Assert.StartsWith("すべて表示", f.CheckHyoji.Text)
                ' Shown in full, 支出計 takes back the 10,000 and reaches 23,200.
                Assert.Equal({"23,200", "12,000", "50,000"}, {Line(g, "支出計")(4), Line(g, "現金支出")(4), Line(g, "繰越")(4)})
                Raise(f.Title, "OnClick", EventArgs.Empty)
                Assert.Equal("13,200", Line(g, "支出計")(4))
            End Sub)
    End Sub

    <Fact>
    Sub GraphsOfTheLastOverview()
        Run(Sub()
                ' The extra pumping gives the graph form time to finish drawing before its labels
                ' are read.
                Etsuran("2024/05/10").MenuItem6.PerformClick()
                Ui.Pump(100)
                Dim gr As グラフ = Ui.Forms.グラフ
                Dim legend As Func(Of String) = Function() String.Join(",", CType(gr.Controls("Grd1"), DataGridView).Rows.Cast(Of DataGridViewRow).Select(Function(r) (r.Cells(1).Value & "").Trim()))
                ' The labels run 14 days from 05/10 back to 04/27; 10,000 is the largest single
                ' day's spending in that range.
                Assert.Equal({"05/10", "04/27", "1,000", "10,000"}, {gr.No1.Text, gr.No14.Text, gr.M1.Text, gr.M10.Text})
                Assert.StartsWith("（外枠）,住居費 光熱費,生活費 食費,金融 貯蓄", legend())
                gr.MenuItem6.PerformClick()
                ' With totals shown, the 200,000 income of 5/02 sets the top of the scale.
                Assert.Equal("200,000", gr.M10.Text)
                Assert.StartsWith(",収入計,支出計,現金支払計,振込支払計,現金収支 繰越", legend())
                gr.MenuItem11.PerformClick()
                Assert.StartsWith("（外枠）,収入 収入", legend())
                ' Spending that nets to nothing in every period gives no scale for the bars.
                Rec("Kiroku", "2024/03/02", "野菜", 100, "食料品", "食費", "生活費", Cash)
                ' Each pair nets to zero across 3/01 and 3/02, for cash and for transfer alike.
                Rec("Kiroku", "2024/03/01", "野菜", -100, "食料品", "食費", "生活費", Cash)
                Rec("Kiroku", "2024/03/02", "電気代", -100, "電気", "光熱費", "住居費", Bank)
                Rec("Kiroku", "2024/03/01", "電気代", 100, "電気", "光熱費", "住居費", Bank)
                gr.MenuItem1.PerformClick()
                Enter(Ui.Forms.閲覧.KitenBi, "2024/03/02")
                Ui.Forms.閲覧.MenuItem6.PerformClick()
                Ui.Pump(100)
                Ui.Forms.グラフ.MenuItem9.PerformClick()
                Assert.Equal("", Ui.Forms.グラフ.M10.Text)
            End Sub)
    End Sub

    <Fact>
    Sub BudgetsOfAMonthSavedShownAgainCopiedWithActuals()
        Run(Sub()
                Ui.Forms.開始.MenuItem16.PerformClick()
                Ui.Pump()
                Dim y As 予算設定 = Ui.Forms.予算設定
                Dim g As DataGrid = y.DataGrid1
                Enter(y.setteiym, "2024/05")
                ' Actuals of 2023/05-2024/04 and of 2024/04, the daily average over the budget month's 31 days.
                Assert.Equal({"6,200", "6,200", "200"}, Line(g, "光熱費").Skip(7).ToArray())
                ' 食費 from 2023/05 to 2024/04 is 12,000+4,000+3,000 = 19,000, since the 5,000 of
                ' 2023/04/10 falls outside; 光熱費's 6,200 over 31 days is exactly 200.
                Assert.Equal({"19,000", "3,000", "100"}, Line(g, "食費").Skip(7).ToArray())
                ' The saved keys below show that column 3 takes a year budget, column 4 a month
                ' budget and column 6 a daily one.
                g(1, 3) = "60,000" : g(1, 4) = "5,000" : g(3, 6) = "1,000" : g(2, 3) = "240,000"
                y.Button1.PerformClick()
                Assert.Equal("2024|60000;2024/05|5000;2024|240000;2024/05/00|1000;", Sql("select day, gaku from Yosan"))
                Enter(y.setteiym, "2024/06")
                Enter(y.setteiym, "2024/05")
                Assert.Equal({"60,000", "5,000", "", ""}, Line(g, "光熱費").Skip(3).Take(4).ToArray())
                Assert.Equal({"240,000", "", "", ""}, Line(g, "生活費").Skip(3).Take(4).ToArray())
                ' The daily 1,000 is also shown for the month as 1,000 × 31 = 31,000.
                Assert.Equal({"", "", "31,000", "1,000"}, Line(g, "食費").Skip(3).Take(4).ToArray())
                Enter(y.setteiym, "2024/06")
                ' On 2024/06, Button2 brings in May's budgets; June has 30 days, so the daily
                ' 1,000 becomes 30,000.
                y.Button2.PerformClick()
                Assert.Equal({"60,000", "5,000", "", ""}, Line(g, "光熱費").Skip(3).Take(4).ToArray())
                Assert.Equal({"30,000", "1,000"}, Line(g, "食費").Skip(5).Take(2).ToArray())
                y.Button1.PerformClick()
                ' Only the month and daily rows are saved under 2024/06, because the year budgets
                ' are kept under 2024.
                Assert.Equal("2024/06|5000;2024/06/00|1000;", Sql("select day, gaku from Yosan where day like '2024/06%'"))
                y.MenuItem13.PerformClick()
                Assert.Equal({"", "5,000"}, Line(g, "光熱費").Skip(7).Take(2).ToArray())
                y.MenuItem14.PerformClick()
                ' 食費 from 2023/06 to 2024/05 is 12,000+4,000+3,000+1,200+800 = 21,000, and May
                ' alone is 2,000.
                Assert.Equal({"21,000", "2,000"}, Line(g, "食費").Skip(7).Take(2).ToArray())
                y.MenuItem11.PerformClick()
                Assert.Null(Line(g, "食費"))
                y.MenuItem16.PerformClick()
                Assert.Equal("21,000", Line(g, "外食")(7))
            End Sub)
    End Sub

    <Fact>
    Sub BudgetsKeptApartByCategoryAndLevelAndEditsKeptOnCancelOrFailure()
        Run(Sub()
                Sql("insert into GenkinHimoku values('修理','修理','食費','住居費')")
                ' Both budget keys contain 食費 but under different large categories: a month budget
                ' for 住居費 and a year budget for 生活費/食料品.
                Sql("insert into Yosan values('2024/05','住居費食費','番号',7000,'','食費','住居費','',''),('2024','生活費食費食料品','番号',9000,'食料品','食費','生活費','','')")
                Ui.Forms.開始.MenuItem16.PerformClick()
                Ui.Pump()
                Dim y As 予算設定 = Ui.Forms.予算設定
                Enter(y.setteiym, "2024/05")
                ' 生活費/食費 does not take the budget of 住居費/食費; a small category's budget outlives a save in the 中区分 view.
                Assert.Equal({"7,000", ""}, {Line(y.DataGrid1, "住居費", 2)(4), Line(y.DataGrid1, "生活費", 1)(4)})
                y.Button1.PerformClick()
                Assert.Equal("2024/05|7000;2024|9000;", Sql("select day, gaku from Yosan order by gaku"))
                ' A key in the grid shows nothing; Cancel at the save prompt stays on the screen.
                Raise(y.DataGrid1, "OnKeyUp", New KeyEventArgs(Keys.Right))
                Assert.DoesNotContain(Ui.Shown, Function(s) s.Contains("##"))
                Ui.Answer(MsgBoxResult.Cancel)
                y.MenuItem1.PerformClick()
                Assert.True(y.Visible)
                ' A save that fails says so and keeps the edits to be saved.
                Sql("create trigger Full before insert on Yosan begin select raise(abort, 'disk full'); end")
                y.Button1.PerformClick()
                Assert.Contains(Ui.Shown, Function(s) s.Contains("disk full"))
                Ui.Answer(MsgBoxResult.Cancel)
                y.MenuItem3.PerformClick()
                Assert.True(y.Visible)
            End Sub)
    End Sub

    <Fact>
    Sub BudgetVersusActualByDayMonthYearAndLevel()
        Run(Sub()
                ' 光熱費 gets 5,000 for May, 食費 gets 1,000 a day in May, and 生活費 gets 240,000 for
                ' 2024.
                For Each b As Object() In {New Object() {"2024/05", "住居費光熱費", 5000, "", "光熱費", "住居費"},
                                           New Object() {"2024/05/00", "生活費食費", 1000, "", "食費", "生活費"},
                                           New Object() {"2024", "生活費", 240000, "", "", "生活費"}}
                    ' The Object array is passed as the ParamArray itself, so its six values bind
                    ' in order to the six ? marks.
                    Sql("insert into Yosan values(?,?,'番号',?,?,?,?,'','')", b)
                Next
                Ui.Forms.開始.MenuItem17.PerformClick()
                Ui.Pump()
                Dim t As 予算実績対比 = Ui.Forms.予算実績対比
                Dim g As DataGrid = Grid(t)
                Enter(t.kitenbi, "2024/05/10")
                ' Month, 中区分: columns 2024/05 (4) and 2024/04 (5).
                Assert.Equal({"予算", "5,000", ""}, Line(g, "光熱費").Skip(3).Take(3).ToArray())
                Assert.Equal({"実績", "5,000", "6,200"}, Line(g, "光熱費", 1).Skip(3).Take(3).ToArray())
                ' The 31,000 budget less May's 2,000 leaves 29,000; April has no budget and 3,000
                ' spent, so its difference is −3,000.
                Assert.Equal({"予算", "31,000", "", "実績", "2,000", "3,000", "差", "29,000", "-3,000"},
                             {0, 1, 2}.SelectMany(Function(n) Line(g, "食費", n).Skip(3).Take(3)).ToArray())
                t.MenuItem17.PerformClick()
                ' 1,000 × 366 days gives 366,000, and 2024 food is 1,200+800+3,000 = 5,000.
                Assert.Equal({"366,000", "5,000"}, {Line(g, "食費")(4), Line(g, "食費", 1)(4)})
                t.MenuItem12.PerformClick()
                ' 240,000 − 5,000 = 235,000; 2023 spent 12,000+5,000+4,000 = 21,000.
                Assert.Equal({"240,000", "5,000", "235,000", "21,000"}, {Line(g, "生活費")(4), Line(g, "生活費", 1)(4), Line(g, "生活費", 2)(4), Line(g, "生活費", 1)(5)})
                t.MenuItem13.PerformClick()
                t.MenuItem15.PerformClick()
                Assert.Equal({"累計", "2024/05/10"}, Table(g).Columns.Cast(Of DataColumn).Skip(4).Take(2).Select(Function(c) c.ColumnName).ToArray())
                ' Cumulative to 5/10, the budget is 10 × 1,000 = 10,000, the actual 1,200+800 =
                ' 2,000 and the difference 8,000; 5/10 alone has 1,000, 800 and 200.
                Assert.Equal({"10,000", "1,000", "2,000", "800", "8,000", "200"},
                             {0, 1, 2}.SelectMany(Function(n) Line(g, "食費", n).Skip(4).Take(2)).ToArray())
            End Sub)
    End Sub
End Class
