''' <summary>
''' Builds a read-only table of income and spending for a chosen start date and shows it in
''' DataGrid1. Header_chng checks the date and works out column dates going back from it by day,
''' week, month or year. It then calls Data_Hyoji once for each step (income, spending, transfers,
''' cash spending); each call builds a query that Sum_Shori reads and Out_shori turns into one row
''' per item group. The steps share the G_ arrays and each step overwrites them, so Header_chng
''' copies them into the income, spending and summary arrays before the next step runs. It then
''' writes summary rows, a running cash balance and the detail rows into a new DataTable and colours
''' the section headings. Menu items and grid clicks change the period, the grouping level, the
''' exclusion switch or the start date and rebuild through Header_chng, or save the settings and
''' move to other screens.
''' </summary>
Public Class 閲覧

    ''' <summary>
    ''' Number of date columns worked out for each row. The header loops, Sum_Shori and Out_shori
    ''' all run over this many columns.
    ''' </summary>
    Dim YokoHyoji As Integer = 14
    ''' <summary>
    ''' Number of date columns written to the grid. Only HdrNM(1) to HdrNM(11) become columns, and
    ''' only Wg(1) to Wg(11) are filled for each row.
    ''' </summary>
    Dim Yokohyoji_H As Integer = 11
    Dim SW_Hyoji As Boolean '＝Ｔｒｕｅの時は表欄クリック動作無効
    ''' <summary>
    ''' Zero-based grid index of the first spending detail row. It is the row count taken just after
    ''' the " 支払内訳" heading is added, and DataGrid1_MouseUp compares the clicked row with it.
    ''' </summary>
    Dim MeisaiShiharaiGyo As Integer
    ''' <summary>
    ''' Zero-based grid index of the first income detail row. It is taken the same way, right after
    ''' the " 収入内訳" heading is added.
    ''' </summary>
    Dim MeisaiShunyuGyo As Integer
    ''' <summary>
    ''' Holds the 1-based grid row numbers of the section heading rows, from index 1 to IJJ_Str.
    ''' Color_Set and DataGrid1_MouseUp subtract 1 from each to get the zero-based row.
    ''' </summary>
    Dim JJ_Str() As Integer
    Dim IJJ_Str As Integer
    Dim IhyojiTable As Integer
    ''' <summary>
    ''' Chooses which query Data_Hyoji builds ("収入", "支出", "繰入" or "現金"). Sum_Shori also reads it to
    ''' decide whether rows are grouped by their item names.
    ''' </summary>
    Dim Sw_ShoriStep As String
    ''' <summary>
    ''' Tit1 takes a period label from Header_chng and Tit2 a grouping label from Sum_Shori.
    ''' Graph_Hyoji joins them into the graph window title.
    ''' </summary>
    Dim Tit1 As String, Tit2 As String
    Dim Wq() As String
    ''' <summary>
    ''' Data set and table that each Header_chng call creates again and binds to DataGrid1 under the
    ''' name "tbl101".
    ''' </summary>
    Private DGV101D As System.Data.DataSet
    Private DGV101T As System.Data.DataTable
    Private DGV101C1d As System.Data.DataColumn
    Private DGV101C1c As System.Data.DataColumn
    Private DGV101C1s As System.Data.DataColumn
    Private DGV101C1 As System.Data.DataColumn
    Private DGV101C2 As System.Data.DataColumn
    Private DGV101C3 As System.Data.DataColumn
    Private DGV101C4 As System.Data.DataColumn
    Private DGV101C5 As System.Data.DataColumn
    Private DGV101C6 As System.Data.DataColumn
    Private DGV101C7 As System.Data.DataColumn
    Private DGV101C8 As System.Data.DataColumn
    Private DGV101C9 As System.Data.DataColumn
    Private DGV101C10 As System.Data.DataColumn
    Private DGV101C11 As System.Data.DataColumn
    Dim w0 As String
    Dim ww As String
    Dim w1 As String, w1b As String
    Dim w2 As String, w2b As String
    Dim w3 As String, w3b As String
    Dim w1h As String
    Dim w2h As String
    Dim w3h As String
    Dim WwCtl As String
    Dim BWwCtl As String
    ''' <summary>
    ''' Right-aligned amount texts for one grid row, indexes 1 to 11, filled again for each row
    ''' written.
    ''' </summary>
    Dim Wg(15) As String
    Dim WD As String
    Dim Kin As Integer
    Dim Swchng As Boolean
    ''' <summary>
    ''' Column titles for the date columns. Index 1 is the start date and each higher index is one
    ''' period earlier.
    ''' </summary>
    Dim HdrNM(20) As String
    ''' <summary>
    ''' Set on the first activation so that later activations only repaint. Handlers that hide this
    ''' form clear it, so the next activation reloads KitenBi from Cur_Day and rebuilds the table.
    ''' </summary>
    Dim Swactivate As Boolean

    ''' <summary>
    ''' Runs on the first activation after the form is shown again. It copies Cur_Day into the date
    ''' box, reopens the database and rebuilds the table, so a date chosen on another screen takes
    ''' effect.
    ''' </summary>
    Private Sub 閲覧_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        If Swactivate = True Then
            Me.Refresh()
            Exit Sub
        End If
        Swactivate = True
        KitenBi.Text = Cur_Day
        Call Open_Mdb()
        Call Header_chng()
        Me.Refresh()
    End Sub
    Private Sub 閲覧_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Click
        ' Color_Set colours the heading rows by selecting them, so it runs again here to restore
        ' the heading colours.
        Call Color_Set()
        Me.Refresh()
    End Sub

    Private Sub 閲覧_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim tbuf1 As String
        Dim Wq() As String

        ' Cur_Day falls back to today when it is empty or is not exactly 10 characters long, which
        ' is the length of a zero-padded yyyy/mm/dd date. The fallback takes the date part of Now
        ' converted to text, cut off at the first space.
        If Cur_Day = "" Then
            tbuf1 = Now()
            Wq = tbuf1.Split(" ")
            Cur_Day = Wq(0)
        End If
        If Cur_Day.Length <> 10 Then
            tbuf1 = Now()
            Wq = tbuf1.Split(" ")
            Cur_Day = Wq(0)
        End If
        KitenBi.Text = Cur_Day
        ' Copies the background colour and title colours and font from the 開始 form, so both
        ' screens look the same.
        Me.BackColor = 開始.BackColor
        Me.Title.ForeColor = 開始.Title.ForeColor
        Me.Title.Font = 開始.Title.Font
        Label1.ForeColor = 開始.Title.ForeColor
        Label2.ForeColor = 開始.Title.ForeColor
        Label3.ForeColor = 開始.Title.ForeColor
        Call Open_Mdb()
        Call Reg_Get()
        Call Header_chng()
    End Sub
    ''' <summary>
    ''' Rebuilds the whole table from scratch, and every view change in this form ends here. The
    ''' result depends on Sw, SwCtl, Sw_TaishoGaiSel, Shimekiribi and the text in KitenBi.
    ''' </summary>
    Private Sub Header_chng()
        Dim k As Integer, m As Integer
        Dim wdate As String
        Dim tbuf2 As Date
        Dim Swchk, SwErr As Boolean
        Dim WWD As Date
        Dim ss As Integer
        Dim w0 As String
        Dim ww As String
        ' Check_Hyoji runs first so the status label matches the settings used below. It also sets
        ' Shimekiribi from 0 to 1 before Sum_Shori uses it for monthly grouping.
        Call Check_Hyoji()
        ' A new data set and table are created on each call, so no columns are left over from the
        ' previous view. If this block fails, the method returns and the grid stays as it was.
        Try
            DataGrid1.SetDataBinding(DGV101D, "tbl101")
            DGV101D = New DataSet("Dt101")
            DGV101T = New DataTable("Tbl101")
        Catch ex As Exception
            Exit Sub
        End Try

        ' In "mei" mode the three name columns show the middle, small and item names, which are
        ' the fields Sum_Shori reads in that mode. The other modes label them large, middle and
        ' small.
        If SwCtl = "mei" Then
            DGV101C1d = DGV101T.Columns.Add("項目　中")
            DGV101C1c = DGV101T.Columns.Add("項目　小")
            DGV101C1s = DGV101T.Columns.Add("品目")
        Else
            DGV101C1d = DGV101T.Columns.Add("項目　大")
            DGV101C1c = DGV101T.Columns.Add("項目　中")
            DGV101C1s = DGV101T.Columns.Add("項目　小")
        End If

        SwErr = False
        ' The start date text is converted to a Date. If that fails, a year on its own is
        ' completed to the 1st of January and a year with a month to the 1st of that month. Any
        ' other text is reported, and today is used instead.
        Try
            WWD = Trim(KitenBi.Text)
        Catch exx As Exception
            Wq = KitenBi.Text.Split("/")
            If UBound(Wq) = 0 Then
                KitenBi.Text = KitenBi.Text & "/01/01"
                WWD = KitenBi.Text
            ElseIf UBound(Wq) = 1 Then
                KitenBi.Text = KitenBi.Text & "/01"
                WWD = KitenBi.Text
            Else
                MsgBox("正しい日付を指定してください  " & KitenBi.Text)
                SwErr = True
                WWD = Today
            End If
        End Try
        ' wdate is the Date turned back into text. The checks below need it to split on "/" into
        ' year, month and day. Any failed check resets KitenBi to today's date part from Now.
        wdate = WWD
        If Sw = "" Then
            Sw = "d"
        End If
        Wq = wdate.Split("/")
        If UBound(Wq) <> 2 Then
            MsgBox("日付を西暦yyyy/mm/dd形式にしてください")
            SwErr = True
        End If
        If Wq(0).Length <> 4 Then
            MsgBox("日付の年を西暦４桁にしてください")
            SwErr = True
        End If
        ' Pads a single-digit month, so "3" becomes "03" and matches the zero-padded keys that
        ' Sum_Shori builds.
        If Wq(1).Length = 1 Then
            Wq(1) = "0" & Wq(1)
        End If
        If Val(Wq(1)) < 1 Or Val(Wq(1)) > 12 Then
            MsgBox("月を１月から１２月のいずれかにしてください")
            SwErr = True
        End If
        If Wq(2).Length = 1 Then
            Wq(2) = "0" & Wq(2)
        End If
        If Val(Wq(2)) < 1 Or Val(Wq(2)) > 31 Then
            MsgBox("日付が間違っています")
            SwErr = True
        End If
        If SwErr Then
            Wq = Split(Now, " ")
            KitenBi.Text = Wq(0)
            WWD = KitenBi.Text
            Wq = KitenBi.Text.Split("/")
        End If
        ' Spaces are removed and single digits padded again because the error branch above may
        ' have replaced Wq with today's date.
        Wq(1) = Wq(1).Replace(" ", "")
        If Wq(1).Length = 1 Then
            Wq(1) = "0" & Wq(1)
        End If
        Wq(2) = Wq(2).Replace(" ", "")
        If Wq(2).Length = 1 Then
            Wq(2) = "0" & Wq(2)
        End If

        Label2.Text = WeekdayName(Weekday(WWD, FirstDayOfWeek.Sunday), , FirstDayOfWeek.System)
        ' Fills Hdr with the key texts that Sum_Shori matches record dates against, and HdrNM with
        ' the column titles. For each period, index i lies (i - 1) periods before the start date.
        Select Case Sw
            Case "d"
                HdrNM(1) = "　" & Format(Val(Wq(1)), "##") & "月" & Format(Val(Wq(2)), "##") & "日"
                wdate = Wq(0) & "/" & Wq(1) & "/" & Wq(2)
                Hdr(1) = wdate
                For i = 2 To YokoHyoji
                    ' j counts down from -1. For example, i = 2 gives j = -1, so Hdr(2) is the day
                    ' before the start date and Hdr(3) the day before that.
                    j = (i - 1) * -1
                    wdate = DateAdd(DateInterval.Day, j, WWD)
                    Wq = wdate.Split("/")
                    Wq(1) = Wq(1).Replace(" ", "")
                    Wq(2) = Wq(2).Replace(" ", "")

                    HdrNM(i) = "　" & Format(Val(Wq(1)), "##") & "月" & Format(Val(Wq(2)), "##") & "日"
                    ' Padding is done after HdrNM is set, so the titles show plain numbers while
                    ' the Hdr keys stay zero-padded.
                    If Wq(1).Length = 1 Then
                        Wq(1) = "0" & Wq(1)
                    End If
                    If Wq(2).Length = 1 Then
                        Wq(2) = "0" & Wq(2)
                    End If

                    Hdr(i) = Wq(0) & "/" & Wq(1) & "/" & Wq(2)
                Next
            Case "w"
                wdate = Format(Val(Wq(1)), "##") & "月" & Format(Val(Wq(2)), "##") & "日～"
                HdrNM(1) = wdate
                wdate = Wq(0) & "/" & Wq(1) & "/" & Wq(2)
                Hdr(1) = wdate
                ' This loop runs one step past YokoHyoji because Sum_Shori compares week column i
                ' with Hdr(i + 1), the start of the next older week. For example, i = 2 gives j =
                ' -7 and i = 3 gives j = -14.
                For i = 2 To YokoHyoji + 1
                    j = (i - 1) * -7
                    wdate = DateAdd(DateInterval.Day, j, WWD)
                    Wq = wdate.Split("/")
                    Wq(1) = Wq(1).Replace(" ", "")
                    Wq(2) = Wq(2).Replace(" ", "")
                    wdate = Format(Val(Wq(1)), "##") & "月" & Format(Val(Wq(2)), "##") & "日～"
                    HdrNM(i) = wdate
                    If Wq(1).Length = 1 Then
                        Wq(1) = "0" & Wq(1)
                    End If
                    If Wq(2).Length = 1 Then
                        Wq(2) = "0" & Wq(2)
                    End If

                    Hdr(i) = Wq(0) & "/" & Wq(1) & "/" & Wq(2)
                Next
            Case "m"
                wdate = Wq(0) & "年" & Format(Val(Wq(1)), "##") & "月"
                HdrNM(1) = wdate
                wdate = Wq(0) & "/" & Wq(1)
                Hdr(1) = wdate
                ' Month keys are "yyyy/mm". k and m step back one month at a time, and a month of
                ' 0 wraps to 12 with the year lowered by one, so the column before January is
                ' December of the previous year.
                k = Val(Wq(0)) : m = Val(Wq(1))
                For i = 2 To YokoHyoji
                    m = m - 1
                    If m = 0 Then
                        m = 12
                        k = k - 1
                    End If

                    Wq(0) = Format(k, "####")
                    Wq(1) = Format(m, "##")
                    Wq(1) = Wq(1).Replace(" ", "")
                    wdate = Wq(0) & "年" & Wq(1) & "月"
                    HdrNM(i) = wdate
                    If Wq(1).Length = 1 Then
                        Wq(1) = "0" & Wq(1)
                    End If
                    wdate = Wq(0) & "/" & Wq(1)
                    Hdr(i) = wdate
                Next
            Case "y"
                wdate = Wq(0)
                HdrNM(1) = wdate & "年"
                wdate = Wq(0)
                Hdr(1) = wdate
                For i = 2 To YokoHyoji
                    ' Each year column takes the year of the date (i - 1) years before the
                    ' start.
                    j = (i - 1) * -1
                    ' DateAdd keeps the month and day and changes only the year. Only the year
                    ' part of the result is kept as the key.
                    wdate = DateAdd(DateInterval.Year, j, WWD)
                    Wq = wdate.Split("/")
                    wdate = Wq(0)
                    Hdr(i) = wdate
                    HdrNM(i) = wdate & "年"
                Next
        End Select
        Select Case Sw
            Case "d" : Tit1 = "日別"
            Case "w" : Tit1 = "週別"
            Case "m" : Tit1 = "月別"
            Case "y" : Tit1 = "年別"
        End Select

        ' Only the first 11 titles become columns. A DataTable rejects duplicate column names, and
        ' these titles are distinct because each names a different period.
        wdate = HdrNM(1) : DGV101C1 = DGV101T.Columns.Add(wdate)
        wdate = HdrNM(2) : DGV101C1 = DGV101T.Columns.Add(wdate)
        wdate = HdrNM(3) : DGV101C1 = DGV101T.Columns.Add(wdate)
        wdate = HdrNM(4) : DGV101C1 = DGV101T.Columns.Add(wdate)
        wdate = HdrNM(5) : DGV101C1 = DGV101T.Columns.Add(wdate)
        wdate = HdrNM(6) : DGV101C1 = DGV101T.Columns.Add(wdate)
        wdate = HdrNM(7) : DGV101C1 = DGV101T.Columns.Add(wdate)
        wdate = HdrNM(8) : DGV101C1 = DGV101T.Columns.Add(wdate)
        wdate = HdrNM(9) : DGV101C1 = DGV101T.Columns.Add(wdate)
        wdate = HdrNM(10) : DGV101C1 = DGV101T.Columns.Add(wdate)
        wdate = HdrNM(11) : DGV101C1 = DGV101T.Columns.Add(wdate)
        DGV101D.Tables.Add(DGV101T)

        ' 収入分処理　　ここは１ｓｔ
        Sw_ShoriStep = "収入"
        ' Data_Hyoji leaves its groups in IG, G_Ctr and G_Name1 to G_Name3, and G_Ctr(0, j) holds
        ' the step total for column j. The next call overwrites all of these, so each step's
        ' results are copied out before the next step runs.
        Call Data_Hyoji()
        Nyu_IG = IG
        For i = 0 To IG
            For j = 1 To YokoHyoji
                NyuG_Ctr(i, j) = G_Ctr(i, j)
            Next
            NyuG_Name1(i) = G_Name1(i)
            NyuG_Name2(i) = G_Name2(i)
            NyuG_Name3(i) = G_Name3(i)
        Next
        ' Summary row 1 holds the income totals for each column.
        Sum_IG = 1
        For j = 1 To YokoHyoji
            SumG_Ctr(Sum_IG, j) = G_Ctr(0, j)
        Next
        SumG_Name1(Sum_IG) = "全体収支"
        SumG_Name2(Sum_IG) = "収入計"
        SumG_Name3(Sum_IG) = ""

        ' 支出分処理   ここは２ｄ
        Sw_ShoriStep = "支出"
        Call Data_Hyoji()
        De_IG = IG
        For i = 0 To IG
            For j = 1 To YokoHyoji
                DeG_Ctr(i, j) = G_Ctr(i, j)
            Next
            DeG_Name1(i) = G_Name1(i)
            DeG_Name2(i) = G_Name2(i)
            DeG_Name3(i) = G_Name3(i)
        Next
        ' Summary row 2 holds the spending totals.
        Sum_IG = 2
        For j = 1 To YokoHyoji
            SumG_Ctr(Sum_IG, j) = G_Ctr(0, j)
        Next
        SumG_Name1(Sum_IG) = ""
        SumG_Name2(Sum_IG) = "支出計"
        SumG_Name3(Sum_IG) = ""

        ' 繰入分処理   ここは　３ｒｄ
        Sw_ShoriStep = "繰入"
        Call Data_Hyoji()
        ' Summary row 6 holds the transfer totals. Rows 3, 4, 5 and 8 are filled further down.
        Sum_IG = 6
        For j = 1 To YokoHyoji
            SumG_Ctr(Sum_IG, j) = G_Ctr(0, j)
        Next
        SumG_Name1(Sum_IG) = ""
        SumG_Name2(Sum_IG) = "繰入"
        SumG_Name3(Sum_IG) = ""
        '
        ' 現金記帳　読み込み　　ここは昔の現金支出の記録、ここ４ｔｈ
        Sw_ShoriStep = "現金"
        Call Data_Hyoji()
        ' Summary row 7 holds the cash spending totals.
        Sum_IG = 7
        For j = 1 To YokoHyoji
            SumG_Ctr(Sum_IG, j) = G_Ctr(0, j)
        Next
        SumG_Name1(Sum_IG) = ""
        SumG_Name2(Sum_IG) = "現金支出"
        SumG_Name3(Sum_IG) = ""

        '       現金残計算
        '       1st条件値セット
        Zan_Keisanbi = Trim(KitenBi.Text)
        '       2nd条件値セット
        Call Saishin_Zan_Get()
        ' Zan_Keisanbi is set to the start date before Saishin_Zan_Get is called. When it differs
        ' from Zan_Chokkinbi, Kitenbi_Zan_Keisan is called, and Zan_Chokkin then seeds column 1 of
        ' row 8.
        If Zan_Keisanbi = Zan_Chokkinbi Then
        Else
            tbuf2 = Now()
            Call Kitenbi_Zan_Keisan()
        End If

        Sum_IG = 8
        JJ = 5
        SumG_Ctr(Sum_IG, 1) = Zan_Chokkin
        ' Works the cash balance back through the columns. Row 5 = row 8 - row 6 + row 7, and that
        ' result becomes row 8 of the next older column. For example, with 1000 in row 8, 200 in
        ' row 6 and 50 in row 7, row 5 is 850 and column 2 of row 8 starts at 850.
        For j = 1 To YokoHyoji
            SumG_Ctr(JJ, j) = SumG_Ctr(Sum_IG, j) - SumG_Ctr(6, j) + SumG_Ctr(7, j)
            ' Keeps j + 1 within the YokoHyoji slots of the row.
            If j < YokoHyoji Then
                SumG_Ctr(Sum_IG, (j + 1)) = SumG_Ctr(JJ, j)
            End If
        Next
        SumG_Name1(Sum_IG) = ""
        SumG_Name2(Sum_IG) = "当日残"
        SumG_Name3(Sum_IG) = ""

        SumG_Name1(JJ) = "現金収支"
        SumG_Name2(JJ) = "繰越"
        SumG_Name3(JJ) = ""

        ' JJ counts the grid rows added so far and IJJ_Str counts the heading rows. Both restart
        ' at 0 on every rebuild, and DGV101T.Clear removes the old rows.
        JJ = 0
        IJJ_Str = 0
        Me.DataGrid1.ReadOnly = True
        DGV101T.Clear()
        Try
            DataGrid1.Refresh()
        Catch ex As Exception

        End Try
        ' The "収支合計" heading is row 1 in JJ counting, and its number goes into JJ_Str.
        JJ = JJ + 1
        IJJ_Str = IJJ_Str + 1
        ReDim Preserve JJ_Str(IJJ_Str)
        JJ_Str(IJJ_Str) = JJ
        w0 = ""
        ' Row 3 copies cash spending from row 7, and row 4 is spending minus that. For example,
        ' 5000 spent with 1200 in cash gives 1200 in row 3 and 3800 in row 4.
        For II = 1 To YokoHyoji
            SumG_Ctr(3, II) = SumG_Ctr(7, II)
            SumG_Ctr(4, II) = SumG_Ctr(2, II) - SumG_Ctr(3, II)
        Next
        SumG_Name1(3) = ""
        SumG_Name3(3) = "現金支払計"
        SumG_Name2(3) = ""
        SumG_Name1(4) = ""
        SumG_Name3(4) = "振込支払計"
        SumG_Name2(4) = ""
        ww = "##,###,##0"
        ' A heading row has its title in the first name column and empty text everywhere else. The
        ' 14 values cover the 3 name columns and the 11 date columns.
        DGV101T.Rows.Add(New Object() {"収支合計", w0, w0, w0, w0, w0, w0, w0, w0, w0, w0, w0, w0, w0})
        Swchk = False
        ' Runs whenever exclusion is on. It adds cash spending
        ' of the excluded items into row 7 and rebuilds rows 5 and 8. Rows 3 and 4 above were set
        ' before this, so they do not include it.
        If Sw_TaishoGaiSel = True Then
            Swchk = True
        End If
        ' Row 7 and the rows worked out from it change here, before they are written to the grid
        ' below.
        If Swchk = True Then
            Call Taishogai_Genkin_Shishutsu_Modoshi()
        End If
        ' Writes summary rows 1 to Sum_IG, which is 8 here. Each amount is padded on the left to
        ' 10 characters. For example, 1234 formats as "1,234", so ss = 5 spaces are added.
        For II = 1 To Sum_IG
            For i = 1 To Yokohyoji_H
                w0 = Format(SumG_Ctr(II, i), ww)
                ss = 10 - Len(w0) - 0
                Wg(i) = Space(ss) & w0
            Next
            w1h = SumG_Name1(II)
            w2h = SumG_Name2(II)
            w3h = SumG_Name3(II)
            JJ = JJ + 1
            DGV101T.Rows.Add(New Object() {w1h, w2h, w3h, Wg(1), Wg(2), Wg(3), Wg(4), Wg(5), Wg(6), Wg(7), Wg(8), Wg(9), Wg(10), Wg(11)})

            ' A heading row follows summary row 4. It separates the totals from the cash
            ' calculation rows 5 to 8.
            If II = 4 Then
                JJ = JJ + 1
                IJJ_Str = IJJ_Str + 1
                ReDim Preserve JJ_Str(IJJ_Str)
                JJ_Str(IJJ_Str) = JJ
                w0 = ""
                DGV101T.Rows.Add(New Object() {"現金収支計算", w0, w0, w0, w0, w0, w0, w0, w0, w0, w0, w0, w0, w0})
            End If
        Next

        JJ = JJ + 1
        IJJ_Str = IJJ_Str + 1
        ReDim Preserve JJ_Str(IJJ_Str)
        JJ_Str(IJJ_Str) = JJ
        w0 = ""
        DGV101T.Rows.Add(New Object() {" 収入内訳", w0, w0, w0, w0, w0, w0, w0, w0, w0, w0, w0, w0, w0})
        ' Rows.Count taken just after the heading is the zero-based index of the first income
        ' detail row.
        MeisaiShunyuGyo = DGV101T.Rows.Count
        ' Income groups run from index 1 to Nyu_IG. Index 0 holds the totals, which are already
        ' shown in row 1.
        For II = 1 To Nyu_IG
            For i = 1 To Yokohyoji_H
                w0 = Format(NyuG_Ctr(II, i), ww)
                ss = 10 - Len(w0) - 0
                Wg(i) = Space(ss) & w0
            Next
            w1h = NyuG_Name1(II)
            w2h = NyuG_Name2(II)
            w3h = NyuG_Name3(II)
            JJ = JJ + 1
            DGV101T.Rows.Add(New Object() {w1h, w2h, w3h, Wg(1), Wg(2), Wg(3), Wg(4), Wg(5), Wg(6), Wg(7), Wg(8), Wg(9), Wg(10), Wg(11)})
        Next
        JJ = JJ + 1
        IJJ_Str = IJJ_Str + 1
        ReDim Preserve JJ_Str(IJJ_Str)
        JJ_Str(IJJ_Str) = JJ
        w0 = ""
        DGV101T.Rows.Add(New Object() {" 支払内訳", w0, w0, w0, w0, w0, w0, w0, w0, w0, w0, w0, w0, w0})
        MeisaiShiharaiGyo = DGV101T.Rows.Count
        For II = 1 To De_IG
            For i = 1 To Yokohyoji_H
                w0 = Format(DeG_Ctr(II, i), ww)
                ss = 10 - Len(w0) - 0
                Wg(i) = Space(ss) & w0
            Next
            w1h = DeG_Name1(II)
            w2h = DeG_Name2(II)
            w3h = DeG_Name3(II)
            JJ = JJ + 1
            DGV101T.Rows.Add(New Object() {w1h, w2h, w3h, Wg(1), Wg(2), Wg(3), Wg(4), Wg(5), Wg(6), Wg(7), Wg(8), Wg(9), Wg(10), Wg(11)})
        Next
        ' Adds blank rows until JJ reaches 50, so the grid shows at least that many rows.
        For i = JJ + 1 To 50
            DGV101T.Rows.Add(New Object() {" ", " ", " ", " ", " ", " ", " ", " ", " ", " ", " ", " ", " ", " "})
        Next
        Try
            ' Binds the grid to the filled data set. If binding fails, a message shows SwCtl.
            DataGrid1.SetDataBinding(DGV101D, "tbl101")
        Catch ex As Exception
            MsgBox("err 001000 SwCtl=" & SwCtl)
        End Try
        Call Color_Set()
    End Sub

    Private Sub Color_Set()
        ' Selects each heading row in turn with light green selection colours. JJ_Str holds
        ' 1-based numbers, so 1 is subtracted to get the zero-based row that DataGrid.Select
        ' takes.
        For i = 1 To IJJ_Str
            j = JJ_Str(i) - 1
            DataGrid1.Select(j)
            DataGrid1.SelectionBackColor = Color.LightGreen
            DataGrid1.SelectionForeColor = Color.Black
        Next
    End Sub
    ''' <summary>
    ''' Menu items 2 to 5 switch the period to day, week, month or year and rebuild the table.
    ''' </summary>
    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Sw = "d"
        Call Header_chng()
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        Sw = "w"
        Call Header_chng()
    End Sub

    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        Sw = "m"
        Call Header_chng()
    End Sub

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        Sw = "y"
        Call Header_chng()
    End Sub
    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SwH = "h"
        Call Header_chng()
    End Sub

    ''' <summary>
    ''' Runs one step: it clears the step totals and group count, builds the query for Sw_ShoriStep
    ''' and SwCtl, and has Sum_Shori read it. The last Out_shori call stores the final group, using
    ''' the names that Sum_Shori leaves in w1b to w3b.
    ''' </summary>
    Private Sub Data_Hyoji()
        Dim Gaku As String
        Dim wc As String
        Dim ww As String
        Dim wsum As String

        'すべて表示
        IG = 0
        For i = 1 To YokoHyoji
            G_Ctr(0, i) = 0
        Next

        Call Open_Mdb()
        MdbCmd = MdbCon.CreateCommand()
        wsum = "" : ww = ""

        ' When exclusion is on, the listed items are left out with NOT IN. For example, items A
        ' and B give " Kiroku where himoku Not in ("A","B")".
        If Sw_TaishoGaiSel = False Then
            wsum = " Kiroku "
        Else
            wsum = " Kiroku where himoku Not in ("
            For i = 0 To UBound(TaishoGaiHimoku)
                If TaishoGaiHimoku(i) <> "" Then
                    ' Each item is wrapped in double quotes and any inner double quote is doubled,
                    ' so A"B becomes "A""B".
                    wc = """" & TaishoGaiHimoku(i).Replace("""", """""") & """"
                    wsum = wsum & ww & wc
                    ww = ","
                End If
            Next
            ' If every line of the list is blank, no filter is added.
            If ww = "" Then
                wsum = " Kiroku "
            Else
                wsum = wsum & ")"
            End If
        End If

        Select Case Sw_ShoriStep
            ' The spending queries group by the chosen name level and by day, so each result row
            ' is one group's total for one day. Sorting by the names keeps each group's rows
            ' together, and Sum_Shori depends on this to notice when a group changes.
            Case "支出"
                Select Case SwCtl
                    Case "dai"
                        Gaku = "SELECT DISTINCTROW Kiroku.himokudai, Sum(Kiroku.gaku) AS gakuの合計, Kiroku.day"

                        Gaku = Gaku & " FROM " & wsum
                        Gaku = Gaku & " GROUP BY Kiroku.himokudai, Kiroku.day"
                        Gaku = Gaku & " ORDER BY Kiroku.himokudai;"
                        MdbCmd.CommandText = Gaku
                    Case "chu"
                        Gaku = "SELECT DISTINCTROW Kiroku.himokudai, Kiroku.himokuchu, Sum(Kiroku.gaku) AS gakuの合計, Kiroku.day"
                        Gaku = Gaku & " FROM " & wsum
                        Gaku = Gaku & " GROUP BY Kiroku.himokudai, Kiroku.himokuchu, Kiroku.day"
                        Gaku = Gaku & " ORDER BY Kiroku.himokudai, Kiroku.himokuchu;"
                        MdbCmd.CommandText = Gaku
                    Case "sho"
                        Gaku = "SELECT DISTINCTROW Kiroku.himokudai, Kiroku.himokuchu, Kiroku.himokusho, Sum(Kiroku.gaku) AS gakuの合計, Kiroku.day"
                        Gaku = Gaku & " FROM " & wsum
                        Gaku = Gaku & " GROUP BY Kiroku.himokudai, Kiroku.himokuchu, Kiroku.himokusho, Kiroku.day"
                        Gaku = Gaku & " ORDER BY Kiroku.himokudai, Kiroku.himokuchu, Kiroku.himokusho;"
                        MdbCmd.CommandText = Gaku
                    Case "mei"
                        Gaku = " SELECT DISTINCTROW Kiroku.himokuchu, Kiroku.himokusho, Kiroku.himoku, Sum(Kiroku.gaku) AS gakuの合計, Kiroku.day"
                        Gaku = Gaku & " FROM " & wsum
                        Gaku = Gaku & " GROUP BY Kiroku.himokuchu, Kiroku.himokusho, Kiroku.himoku, Kiroku.day "
                        Gaku = Gaku & " ORDER BY Kiroku.himokuchu, Kiroku.himokusho, Kiroku.himoku;"
                        MdbCmd.CommandText = Gaku
                    Case Else
                        MsgBox("支出処理　ｓｗｃｔｌ　指定エラー　プログラムミス")
                        Exit Sub
                End Select
            Case "現金"
                ' Cash spending keeps only records whose kubun is '現金支出の記帳'.
                Gaku = "SELECT DISTINCTROW Kiroku.himokudai, Kiroku.himokuchu, Sum(Kiroku.gaku) "
                Gaku = Gaku & " AS gakuの合計, Kiroku.day, Kiroku.kubun "
                Gaku = Gaku & " FROM " & wsum
                Gaku = Gaku & " GROUP BY Kiroku.himokudai, Kiroku.himokuchu, Kiroku.day, Kiroku.kubun"
                Gaku = Gaku & " HAVING(((Kiroku.kubun) = '現金支出の記帳')) "
                Gaku = Gaku & " ORDER BY Kiroku.himokudai, Kiroku.himokuchu;"
                MdbCmd.CommandText = Gaku
            Case "収入"
                ' Income comes from saved queries, one for each grouping level. These do not use
                ' the exclusion clause built above.
                Select Case SwCtl
                    Case "dai"
                        MdbCmd.CommandText = "SELECT * FROM NyukinSum_Dai"
                    Case "chu"
                        MdbCmd.CommandText = "SELECT * FROM NyukinSum_Chu"
                    Case "sho"
                        MdbCmd.CommandText = "SELECT * FROM NyukinSum_Sho"
                    Case "mei"
                        MdbCmd.CommandText = "SELECT * FROM NyukinSum_Mei"
                    Case Else
                        MsgBox("収入処理　　ｓｗｃｔｌ　指定エラー　プログラムミス")
                        Exit Sub
                End Select
            Case "繰入"
                MdbCmd.CommandText = "SELECT * FROM KuriireSum_All"
            Case Else
                MsgBox("処理区分指定エラー　プログラムミス")
                Exit Sub
        End Select

        Call Sum_Shori()
        Call Out_shori()

    End Sub
    ''' <summary>
    ''' Reads the current command row by row and adds each amount into Kg for the column its date
    ''' falls in. Whenever the group names change, the previous group is first stored through
    ''' Out_shori.
    ''' </summary>
    Private Sub Sum_Shori()
        Dim w9 As Integer

        Try
            ' If the query fails, a message is shown and the method returns with Kg and the groups
            ' unchanged.
            MdbReader = MdbCmd.ExecuteReader()
        Catch ex As Exception
            MsgBox("集計できませんでした　" & ex.Message)
            Exit Sub
        End Try
        i = 0 : j = 0
        w1b = "" : w2b = "" : w3b = ""
        w1h = ""   ' Out_shori compares with the previous group's names, which other steps and the display reuse
        Swchng = False
        ' BWwCtl starts empty, so the first row always calls Out_shori. Out_shori returns at once
        ' when Kg holds no positive amount.
        BWwCtl = ""
        Try
            Do While MdbReader.Read()
                j = j + 1
                Select Case Sw_ShoriStep
                    ' The saved income queries are read through the same field names as the
                    ' spending queries.
                    Case "支出", "収入"
                        Select Case SwCtl
                            Case "dai"
                                w1 = MdbReader.Item("himokudai")
                                w2 = "" : w3 = ""
                                Tit2 = "大区分別"
                            Case "chu"
                                w1 = MdbReader.Item("himokudai")
                                w2 = MdbReader.Item("himokuchu")
                                w3 = ""
                                Tit2 = "中区分別"
                            Case "sho"
                                w1 = MdbReader.Item("himokudai")
                                w2 = MdbReader.Item("himokuchu")
                                w3 = MdbReader.Item("himokusho")
                                Tit2 = "小区分別"
                            Case "mei"
                                w1 = MdbReader.Item("himokuchu")
                                w2 = MdbReader.Item("himokusho")
                                w3 = MdbReader.Item("himoku")
                                Tit2 = "費目別"
                        End Select
                    Case Else
                        ' Transfer and cash rows all get the key "---". Every row therefore falls
                        ' into one group, and its amounts add up together.
                        w1 = "-" : w2 = "-" : w3 = "-"
                End Select
                ' A new group starts when the joined names differ from the previous row. For
                ' example, moving from names A,B to A,C calls Out_shori for A,B before C's amounts
                ' are added.
                WwCtl = w1 & w2 & w3
                If WwCtl <> BWwCtl Then
                    Call Out_shori()
                End If
                BWwCtl = WwCtl
                w1b = w1 : w2b = w2 : w3b = w3
                ' A failure here, such as a missing field or a day that does not split into three
                ' parts, jumps to the Catch and skips the rest of the rows.
                Kin = MdbReader.Item("gakuの合計")
                WD = MdbReader.Item("day")
                ' The day text is put into slash form and split. For example, yyyy年m月d日 becomes
                ' yyyy/m/d, and padding then gives yyyy/0m/0d.
                WD = WD.Replace("年", "/")
                WD = WD.Replace("月", "/")
                WD = WD.Replace("日", "")
                Wq = WD.Split("/")
                If Wq(1).Length = 1 Then
                    Wq(1) = "0" & Wq(1)
                End If
                If Wq(2).Length = 1 Then
                    Wq(2) = "0" & Wq(2)
                End If
                Select Case Sw
                    Case "d", "w"
                        If UBound(Wq) = 2 Then
                            WD = Wq(0) & "/" & Wq(1) & "/" & Wq(2)
                        End If
                    ' Days before Shimekiribi count toward the previous month. For example, with
                    ' Shimekiribi 25, day 10 of month 1 becomes month 12 of the year before, while
                    ' day 25 or later stays in its own month.
                    Case "m"
                        If UBound(Wq) = 2 Then
                            w9 = Val(Wq(2))
                            If w9 < Shimekiribi Then
                                w9 = Val(Wq(1)) - 1
                                If w9 = 0 Then
                                    w9 = Val(Wq(0)) - 1
                                    Wq(0) = Format(w9, "####")
                                    w9 = 12
                                End If
                                Wq(1) = Format(w9, "##")
                                If Wq(1).Length = 1 Then
                                    Wq(1) = "0" & Wq(1)
                                End If

                            End If
                            WD = Wq(0) & "/" & Wq(1)
                        End If
                    Case "y"
                        If UBound(Wq) = 2 Then
                            WD = Wq(0)
                        End If
                End Select

                ' An amount whose key matches no column is not added anywhere. Kin is set to 0
                ' once the amount has been placed.
                For i = 1 To YokoHyoji
                    Select Case Sw
                        Case "d", "m", "y"
                            If WD = Hdr(i) Then
                                Kg(i) = Kg(i) + Kin
                                Kin = 0
                                Exit For
                            End If
                        ' Week column i takes dates later than Hdr(i + 1). A date equal to Hdr(i +
                        ' 1) goes on to the next i, so a boundary date falls into the older week.
                        ' Dates after the start date also land in column 1.
                        Case "w"
                            If WD = Hdr(i + 1) Then
                            ElseIf WD > Hdr(i + 1) Then
                                Kg(i) = Kg(i) + Kin
                                Kin = 0
                                Exit For
                            End If
                    End Select
                Next
            Loop
        Catch ex As Exception
            Kin = 0 : WD = 0
        End Try
        ' w1 to w3 are cleared, but w1b to w3b keep the last row's names for the final Out_shori
        ' call in Data_Hyoji.
        w1 = "" : w2 = "" : w3 = ""
        MdbReader.Close()
        MdbCmd.Dispose()

    End Sub
    ''' <summary>
    ''' Stores the amounts in Kg as one group row and adds them to the step totals in G_Ctr(0, ...).
    ''' </summary>
    Private Sub Out_shori()
        Dim Swcnt As Boolean

        Swcnt = False
        ' A group with no positive amount in any column is skipped, and Kg is not cleared.
        For i = 1 To YokoHyoji
            If Kg(i) > 0 Then
                Swcnt = True
                Exit For
            End If
        Next
        If Swcnt = False Then
            Exit Sub
        End If

        ' Names that repeat those of the previous group are blanked for display. For example,
        ' after A,B,X the group A,B,Y shows only Y, and A,C,Z shows C and Z.
        If w1h <> w1b Then
            w1h = w1b : w2h = w2b : w3h = w3b
        Else
            If w1h & w2h <> w1b & w2b Then
                w1h = "" : w2h = w2b : w3h = w3b
            Else
                w1h = "" : w2h = "" : w3h = w3b
            End If
        End If

        ' A new group index is taken only when w1b is not empty. When it is empty, the amounts are
        ' written into the row at the current IG.
        If w1b <> "" Then
            IG = IG + 1
            G_Name1(IG) = w1h
            G_Name2(IG) = w2h
            G_Name3(IG) = w3h
        End If

        ' Copies Kg into the group row, adds it to the step totals, and clears Kg for the next
        ' group.
        For i = 1 To YokoHyoji
            G_Ctr(IG, i) = Kg(i)
            G_Ctr(0, i) = G_Ctr(0, i) + Kg(i)
            Kg(i) = 0
        Next

        ' Remembers this group's full names so the next group can be compared with them.
        w1h = w1b : w2h = w2b : w3h = w3b

    End Sub
    Private Sub Graph_Hyoji()
        ' Hides this form and goes to the graph screen through MapCheck. SwMapInit decides whether
        ' グラフ is shown or only made visible again.
        Me.Enabled = False : Me.Visible = False
        NextMap = "グラフ" : MapCheck()
        If SwMapInit = True Then
            グラフ.Show()
        Else
            グラフ.Visible = True : グラフ.Enabled = True
        End If
        グラフ.Text = Tit1 & " " & Tit2 & "　グラフ"
        グラフ.Title.Text = Tit1 & " " & Tit2 & " " & SwGrap & "　グラフ"
    End Sub


    Private Sub MenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem14.Click
        ' Menu items 14 to 17 set the grouping level (large, middle, small, or item) and rebuild
        ' the table.
        SwCtl = "dai"
        Call Header_chng()
    End Sub

    Private Sub MenuItem15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem15.Click
        SwCtl = "chu"
        Call Header_chng()
    End Sub

    Private Sub MenuItem16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem16.Click
        SwCtl = "sho"
        Call Header_chng()
    End Sub

    Private Sub MenuItem17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem17.Click
        SwCtl = "mei"
        Call Header_chng()
    End Sub
    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SwH = "b"
        SwMapInit = False
        Call Graph_Hyoji()
    End Sub
    Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SwH = "e"
        SwMapInit = False
        Call Graph_Hyoji()
    End Sub
    Private Sub MenuItem9_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
        ' Saves the settings as one "@"-separated text: Sw, SwH, SwCtl and Shimekiribi followed by
        ' four empty fields. The other handlers that leave this screen store the same text.
        Reg_Opt(Reg_Current) = Sw & "@" & SwH & "@" & SwCtl & "@" & Shimekiribi & "@@@@"
        Call Reg_Put()
        MdbCon.Close()
        Call Owari_Owari()
    End Sub

    Private Sub MenuItem7_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        Dim tbuf1 As String

        Reg_Opt(Reg_Current) = Sw & "@" & SwH & "@" & SwCtl & "@" & Shimekiribi & "@@@@"
        Call Reg_Put()

        ' Hides this form and clears Swactivate, so that returning later rebuilds the table.
        ' Cur_Day is reset to today unless it is 10 characters long.
        Me.Enabled = False : Me.Visible = False
        If Cur_Day.Length <> 10 Then
            tbuf1 = Now()
            Wq = tbuf1.Split(" ")
            Cur_Day = Wq(0)
        End If
        Swactivate = False
        Call Map_Niishi_Start()
    End Sub

    Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
        Dim tbuf1 As String

        Me.Enabled = False : Me.Visible = False
        Reg_Opt(Reg_Current) = Sw & "@" & SwH & "@" & SwCtl & "@" & Shimekiribi & "@@@@"
        Call Reg_Put()
        If Cur_Day.Length <> 10 Then
            tbuf1 = Now()
            Wq = tbuf1.Split(" ")
            Cur_Day = Wq(0)
        End If
        Swactivate = False
        Call Map_Kicho_Start()
    End Sub
    Private Sub MenuItem18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem18.Click
        ' Opens HelpUrl with the system's default handler.
        System.Diagnostics.Process.Start(HelpUrl)
    End Sub

    Private Sub MenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem12.Click
        ' Sets SwGrap to "表" and opens the calendar. Clearing Swactivate makes the next activation
        ' pick up a new Cur_Day.
        SwGrap = "表"
        Swactivate = False
        カレンダー.Show()
    End Sub

    Private Sub KitenBi_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles KitenBi.KeyUp
        ' On Enter, text that cannot be converted to a Date is reported and replaced with today's
        ' date before the table is rebuilt.
        If e.KeyCode = Keys.Enter Then
            Dim WWD As Date
            Try
                WWD = KitenBi.Text
            Catch ex As Exception
                MsgBox("正しい日付を指定してください　" & KitenBi.Text)
                Wq = Split(Now, " ")
                KitenBi.Text = Wq(0)
                WWD = KitenBi.Text
            End Try
            Call Header_chng()
        End If
    End Sub

    Private Sub MenuItem8_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        ' Closes the database, saves the settings and hides this form before Map_kaishi_Start.
        Call Close_Mdb()

        Reg_Opt(Reg_Current) = Sw & "@" & SwH & "@" & SwCtl & "@" & Shimekiribi & "@@@@"
        Call Reg_Put()

        Me.Visible = False : Me.Enabled = False
        Swactivate = False
        Call Map_kaishi_Start()
    End Sub

    Private Sub MenuItem20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SwH = "b" : SwGrap = "収入" : SwMapInit = False
        Call Graph_Hyoji()
    End Sub

    Private Sub MenuItem21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SwH = "b" : SwGrap = "支出" : SwMapInit = False
        Call Graph_Hyoji()
    End Sub

    Private Sub MenuItem19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SwH = "o" : SwGrap = "サマリー" : SwMapInit = False
        Call Graph_Hyoji()
    End Sub

    ''' <summary>
    ''' Opens the graph with SwH "b" and SwGrap "支出".
    ''' </summary>
    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        SwH = "b" : SwGrap = "支出" : SwMapInit = False
        Call Graph_Hyoji()
    End Sub

    Private Sub MenuItem19_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem19.Click
        Call Close_Mdb()
        Me.Visible = False : Me.Enabled = False
        Call Map_yosan_Taihi_Start()
    End Sub

    Private Sub MenuItem20_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem20.Click
        検索.Show()
    End Sub

    ''' <summary>
    ''' Handles clicks on cells in the date columns. On heading and balance rows, a left click moves
    ''' the start date to that column and a right click goes back to the previous one. On detail
    ''' rows, a left click opens 閲覧明細, and in day mode a right click opens the entry screen for that
    ''' date.
    ''' </summary>
    Private Sub DataGrid1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGrid1.MouseUp
        Dim Myinfo As DataGrid.HitTestInfo
        Dim MeisaiGyou As Boolean
        Dim IC As Integer
        Dim myx, myy As Integer
        If SW_Hyoji = True Then
            Exit Sub
        End If
        ' HitTest gives the column and row under the mouse, and the row is -1 when the mouse is
        ' not over a data row.
        Myinfo = CType(sender, DataGrid).HitTest(e.X, e.Y)
        myx = Myinfo.Column
        myy = Myinfo.Row
        ' Clicks in name columns 0 to 2 only refresh the heading colours.
        If myx <= 2 Then
        Else
            ' Row 0 is the first heading. The loop below marks the other heading rows by their
            ' numbers in JJ_Str.
            If myy < 1 Then
                MeisaiGyou = True
            End If
            For IC = 0 To IJJ_Str
                If myy = JJ_Str(IC) - 1 Then
                    MeisaiGyou = True
                    Exit For
                End If
            Next
            ' A click on a column header has row -1, which has no item.
            If myy >= 0 Then Meisai_Himoku_Chu = DataGrid1.Item(myy, 1)
            ' The balance rows are found by their text in name column 1 and act like heading rows.
            If Meisai_Himoku_Chu = "当日残" Or Meisai_Himoku_Chu = "繰越" Then
                MeisaiGyou = True
            End If
            If MeisaiGyou = True Then
                ' Pushes the current date onto Date_Back and moves the start date to the clicked
                ' column. Data column 3 maps to Hdr(1), so the formula is Hdr(myx - 2).
                If e.Button = Windows.Forms.MouseButtons.Left Then
                    Date_Back_Cnt = Date_Back_Cnt + 1
                    ReDim Preserve Date_Back(Date_Back_Cnt)
                    Date_Back(Date_Back_Cnt) = Cur_Day
                    Cur_Day = Hdr(myx - 2)
                    KitenBi.Text = Cur_Day
                    Call Header_chng()
                Else
                    If Date_Back_Cnt < 1 Then
                        Exit Sub
                    End If
                    ' Goes back to the last saved date. The count never falls below 1, so further
                    ' right clicks keep returning to Date_Back(1).
                    Cur_Day = Date_Back(Date_Back_Cnt)
                    If Date_Back_Cnt > 1 Then
                        Date_Back_Cnt = Date_Back_Cnt - 1
                        ReDim Preserve Date_Back(Date_Back_Cnt)
                    End If
                    KitenBi.Text = Cur_Day
                    Call Header_chng()
                End If
            Else
                If e.Button = Windows.Forms.MouseButtons.Left Then
                    ' The item name is taken from the name column that matches the grouping level.
                    ' All three names are saved for 閲覧明細.
                    Select Case SwCtl
                        Case "dai"
                            Meisai_himoku = DataGrid1.Item(myy, 0)
                        Case "chu"
                            Meisai_himoku = DataGrid1.Item(myy, 1)
                        Case Else
                            Meisai_himoku = DataGrid1.Item(myy, 2)
                    End Select
                    Meisai_Himoku_Dai = DataGrid1.Item(myy, 0)
                    Meisai_Himoku_Chu = DataGrid1.Item(myy, 1)
                    Meisai_Himoku_Sho = DataGrid1.Item(myy, 2)

                    ' Rows above the first income detail row, which are the summary rows, set
                    ' Meisai_Himoku_NewVer to True.
                    If myy < MeisaiShunyuGyo Then
                        Meisai_Himoku_NewVer = True
                    Else
                        Meisai_Himoku_NewVer = False
                    End If

                    ' In week mode the date is the older boundary followed by the week start. For
                    ' example, column 3 gives Hdr(2) & " " & Hdr(1).
                    If Sw = "w" Then
                        Meisai_date = Hdr(myx - 1) & " " & Hdr(myx - 2)
                    Else
                        Meisai_date = Hdr(myx - 2)
                    End If

                    ' Rows above the first spending detail row are marked as income.
                    If myy < MeisaiShiharaiGyo Then
                        Meisai_himoku = "<<<収入>>>"
                    End If
                    Meisai_Sw = Sw
                    Meisai_SwCtl = SwCtl
                    Me.Enabled = False : Me.Visible = False
                    Swactivate = False

                    Meisai_Gaku = DataGrid1.Item(myy, myx)
                    閲覧明細.Show()
                    Exit Sub
                Else
                    ' In day mode only, a right click saves the settings and opens the entry
                    ' screen for the clicked day.
                    If Sw = "d" Then
                        Cur_Day = Hdr(myx - 2)
                        Me.Enabled = False : Me.Visible = False
                        Swactivate = False
                        Reg_Opt(Reg_Current) = Sw & "@" & SwH & "@" & SwCtl & "@" & Shimekiribi & "@@@@"
                        Call Reg_Put()
                        Call Map_Kicho_Start()
                        Exit Sub
                    End If
                End If
            End If
        End If
        Call Color_Set()
        Me.Refresh()
    End Sub

    Public Sub New()
        MyBase.New()

        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' Loads the exclusion list from the registry, with "None" when nothing is saved.
        ' TaishoGaiHimoku gets one entry per line of the text.
        Dim Taishogai_SEL As String = GetSetting(Reg_Appl, Reg_Key, "TaishogaiHimoku", "None")
        Me.TaishogaiSel.Text = Taishogai_SEL
        TaishoGaiHimoku = TaishogaiSel.Lines
        Call Open_Mdb()

    End Sub

    Private Sub MenuItem22_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem22.Click

        ' Sets the switch to True so that Chang_Hyoji turns it off, then rebuilds.
        Sw_TaishoGaiSel = True
        Call Chang_Hyoji()
        Call Header_chng()

    End Sub

    Private Sub MenuItem23_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem23.Click

        ' Sets the switch to False so that Chang_Hyoji reloads the list and turns it on, then
        ' rebuilds.
        Sw_TaishoGaiSel = False
        Call Chang_Hyoji()
        Call Header_chng()

    End Sub

    Private Sub MenuItem24_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem24.Click
        集計費目と締め日の設定と変更.Show()
    End Sub

    Private Sub Check_Hyoji()
        ' Sets the status text from the exclusion switch, the period and the grouping level. A
        ' list with a single line gets the "除外なしで表示" label.
        If Sw_TaishoGaiSel = False Then
            CheckHyoji.Text = "すべて表示"
        ElseIf UBound(TaishoGaiHimoku) = 0 Then
            Sw_TaishoGaiSel = True
            CheckHyoji.Text = "除外なしで表示"
        Else
            Sw_TaishoGaiSel = True
            CheckHyoji.Text = "除外して表示"
        End If
        ' Shimekiribi is treated as day 1 when it is 0, before it is shown and used for monthly
        ' grouping.
        If Shimekiribi = 0 Then
            Shimekiribi = 1
        End If
        Select Case Sw
            Case "y"
                CheckHyoji.Text = CheckHyoji.Text & "  年単位"
            Case "m" : CheckHyoji.Text = CheckHyoji.Text & "  月単位　締め開始日は" & Format(Shimekiribi, "##") & "日"
            Case "w" : CheckHyoji.Text = CheckHyoji.Text & "  週単位"
            Case Else : CheckHyoji.Text = CheckHyoji.Text & "  日単位"
        End Select

        Select Case SwCtl
            Case "dai" : CheckHyoji.Text = CheckHyoji.Text & "  大区分"
            Case "chu" : CheckHyoji.Text = CheckHyoji.Text & "  中区分"
            Case "sho" : CheckHyoji.Text = CheckHyoji.Text & "  小区分"
            Case Else : CheckHyoji.Text = CheckHyoji.Text & "  品目"
        End Select
    End Sub

    Private Sub Chang_Hyoji()

        ' Toggles the exclusion switch. Turning it on reloads the list from the registry first.
        ' The switch ends up on even when the list is "None", empty or a single line; in those
        ' cases a message asks for items to be set.
        If Sw_TaishoGaiSel = True Then
            Sw_TaishoGaiSel = False
        Else
            Dim Taishogai_SEL As String = GetSetting(Reg_Appl, Reg_Key, "TaishogaiHimoku", "None")
            Me.TaishogaiSel.Text = Taishogai_SEL
            TaishoGaiHimoku = TaishogaiSel.Lines
            If Taishogai_SEL = "None" Or Taishogai_SEL = "" Or UBound(TaishoGaiHimoku) = 0 Then
                MsgBox("除外品目をこのメニューにある「除外品目と締日の変更」で指定してください。")
                Sw_TaishoGaiSel = True
            Else
                Sw_TaishoGaiSel = True
            End If
        End If

    End Sub

    Private Sub Label4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckHyoji.Click
        ' Clicking the status label or the title toggles exclusion and rebuilds the table.
        Call Chang_Hyoji()
        Call Header_chng()
    End Sub

    Private Sub Title_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Title.Click
        Call Chang_Hyoji()
        Call Header_chng()
    End Sub

    Private Sub Title_MouseEnter(ByVal sender As System.Object, ByVal e As EventArgs) Handles Title.MouseEnter
        ' Shows the title's hint through ErrorProvider1 when the mouse enters it.
        ErrorProvider1.SetError(Title, "タイトルをクリックすると「すべて表示」と「除外表示」が切替わります。それ以外は左上のプルダウンで指定してください。")
    End Sub

    ''' <summary>
    ''' Called only when exclusion is on. It sums cash spending of the excluded items alone, adds
    ''' that into row 7, and works out rows 5 and 8 again.
    ''' </summary>
    Private Sub Taishogai_Genkin_Shishutsu_Modoshi()
        Dim Gaku As String
        Dim wc As String
        Dim ww As String
        Dim wsum As String

        MdbCmd = MdbCon.CreateCommand()
        wsum = ""
        ww = ""
        ' The IN list keeps only the excluded items, the opposite of the NOT IN filter in
        ' Data_Hyoji. The quoting is the same.
        wsum = " Kiroku where himoku  in ("
        For i = 0 To UBound(TaishoGaiHimoku)
            If TaishoGaiHimoku(i) <> "" Then
                wc = """" & TaishoGaiHimoku(i).Replace("""", """""") & """"
                wsum = wsum & ww & wc
                ww = ","
            End If
        Next
        ' With no non-blank items there is nothing to add back, so the rows stay as they are.
        If ww = "" Then
            Exit Sub
        End If
        wsum = wsum & ")"

        ' 現金記帳　読み込み　　ここは昔の現金支出の記録、ここ４ｔｈ
        Gaku = "SELECT DISTINCTROW Kiroku.himokudai, Kiroku.himokuchu, Sum(Kiroku.gaku) "
        Gaku = Gaku & " AS gakuの合計, Kiroku.day, Kiroku.kubun "
        Gaku = Gaku & " FROM " & wsum
        Gaku = Gaku & " GROUP BY Kiroku.himokudai, Kiroku.himokuchu, Kiroku.day, Kiroku.kubun"
        Gaku = Gaku & " HAVING(((Kiroku.kubun) = '現金支出の記帳')) "
        Gaku = Gaku & " ORDER BY Kiroku.himokudai, Kiroku.himokuchu;"
        MdbCmd.CommandText = Gaku

        ' Sw_ShoriStep is still "現金" here, so every row goes into one group. Sum_Shori does not
        ' call Out_shori at the end, so the amounts stay in Kg and are read directly below.
        Call Sum_Shori()
        For i = 1 To Yokohyoji_H
            SumG_Ctr(7, i) = SumG_Ctr(7, i) + Kg(i)
            Kg(i) = 0
        Next
        ' Works out row 5 and the carried balance in row 8 again with the new row 7: row 5 = row 8
        ' + row 7 - row 6, the same formula as in Header_chng, with Sum_IG still 8.
        For i = 1 To Yokohyoji_H
            SumG_Ctr(5, i) = SumG_Ctr(Sum_IG, i) + SumG_Ctr(7, i) - SumG_Ctr(6, i)
            SumG_Ctr(Sum_IG, (i + 1)) = SumG_Ctr(5, i)
            Kg(i) = 0
        Next

    End Sub

    Private Sub Label3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label3.Click

    End Sub
End Class
