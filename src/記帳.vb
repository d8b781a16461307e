''' <summary>
''' Records one day's entries of a household ledger. The user narrows a list of registered entries
''' by typing a romaji prefix, picks one by clicking it or typing its item number, then enters an
''' amount; the entry is appended, with its three category levels, to the day's table DGV1T shown in
''' DataGrid1. The search list comes from Tbl_Henkan(ProNo) and the category levels from
''' Tbl_Himoku(ProNo); ProNo is changed from the title or the menu and selects which pair of tables
''' is used. Shared state ties the handlers together: a pick fills KanaSel, RomajiSel and HimokuSel,
''' Tojitsu_Kicho consumes and clears them, and SwKicho marks booked rows that Kicho_Shori has not
''' yet handled. Changing the date or leaving through a menu asks before calling Kicho_Shori, while
''' Button3 calls it directly.
''' </summary>
Public Class 記帳
    ''' <summary>
    ''' Last item number that produced the "not in list" message, so Koban_enter warns only once
    ''' when Enter and then LostFocus both apply the same unknown number.
    ''' </summary>
    Dim Ent_koban As String
    ''' <summary>
    ''' Holds the answer from Last_Check's prompt so the calling menu handler can test it after the
    ''' call returns; it is also reused for other message-box and ExecuteNonQuery results.
    ''' </summary>
    Dim rcd As Integer
    Dim DelChk As Boolean

    '３つメニュー変更 4.12.11

    Dim DGV0D As DataSet
    Dim DGV0T As DataTable
    Dim DGV0C1 As DataColumn
    Dim DGV0C2 As DataColumn
    Dim DGV0C3 As DataColumn
    Dim DGV0C4 As DataColumn
    ''' <summary>
    ''' Table and column styles decide the header, width and order of the grid's columns;
    ''' Ichiran_Sub disposes and recreates Colstyle2 and Colstyle3 on every search.
    ''' </summary>
    Dim Tblstyle0 As DataGridTableStyle
    Dim ColStyle1 As DataGridColumnStyle
    Dim Colstyle2 As DataGridColumnStyle
    Dim Colstyle3 As DataGridColumnStyle
    Dim Colstyle4 As DataGridColumnStyle
    ''' <summary>
    ''' Set by the radio-button handlers; Ichiran_Sub reads it to choose the column styles and which
    ''' column the LIKE search runs on.
    ''' </summary>
    Dim Swkana As Boolean         '4.5.7
    ''' <summary>
    ''' Marks the amount box as edited. Keisan_Call and Tojitsu_Kicho return at once while it is
    ''' False, and Tojitsu_Kicho clears it before validating, so pressing Enter and then losing
    ''' focus books one amount only once.
    ''' </summary>
    Dim SwKingakuEnter As Boolean '4.5.19
    ''' <summary>
    ''' Running count of the database rows listed, used to build each row's three-digit item number.
    ''' </summary>
    Dim Grid0Cnt As Integer = 0
    ''' <summary>
    ''' Every key release re-runs the search, so the list narrows as the user types; Enter then
    ''' moves on to the item-number box.
    ''' </summary>
    Private Sub TextBox1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyUp
        Ichiran_Sub()
        If e.KeyCode = Keys.Enter Then
            TextBox4.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the search list from Tbl_Henkan(ProNo) using the text in TextBox1 as a prefix, with
    ''' a fixed "add" row first and then one numbered row per match.
    ''' </summary>
    Private Sub Ichiran_Sub()
        Open_Mdb()
        ' Rows from the previous search are removed before refilling, so the item numbers restart
        ' from 001.
        DGV0T.Clear()
        DataGrid0.Refresh()
        Swkana = False
        '4.5.11
        If Swkana = False Then
            ' The two styles are swapped for new ones whose header and width depend on the search
            ' mode.
            Colstyle2.Dispose()                  '4.7.11 入れ替え
            Colstyle2 = New DataGridTextBoxColumn
            Colstyle2.MappingName = "ローマ字"
            Colstyle2.HeaderText = "ローマ字"
            Colstyle2.Width = 50
            Colstyle3.Dispose()                  '4.7.11
            Colstyle3 = New DataGridTextBoxColumn
            Colstyle3.MappingName = "かな"
            Colstyle3.HeaderText = "かな名称"
            Colstyle3.Width = 72
        Else
            Colstyle2.Dispose()                  '4.7.11 入れ替え
            Colstyle2 = New DataGridTextBoxColumn
            Colstyle2.MappingName = "かな"
            Colstyle2.HeaderText = "かな名称"
            Colstyle2.Width = 100
            Colstyle3.Dispose()                  '4.7.11 入れ替え
            Colstyle3 = New DataGridTextBoxColumn
            Colstyle3.MappingName = "ローマ字"
            Colstyle3.HeaderText = "ローマ字"
            Colstyle3.Width = 80
        End If
        ' Prefix match: the typed text plus "%" for LIKE, so "ka" finds every entry starting with
        ' "ka", and an empty box lists every row of the table.
        Dim Syuturyoku As String = TextBox1.Text & "%"
        MdbCmd = MdbCon.CreateCommand()
        If Swkana = False Then
            ' The table name is concatenated because it cannot be a parameter; the value is passed
            ' through the positional "?" placeholder, and OleDb matches parameters by order, not
            ' by name.
            MdbCmd.CommandText = "SELECT * FROM " & Tbl_Henkan(ProNo) & " where romaji like ?"
        Else
            MdbCmd.CommandText = "SELECT * FROM " & Tbl_Henkan(ProNo) & " where kana like ?"
        End If
        MdbCmd.Parameters.AddWithValue("@key", Syuturyoku)
        MdbReader = MdbCmd.ExecuteReader()
        '吸い上げて dataset にイジリため

        i = 0
        Grid0Cnt = 0

        ' Row 0 is the "add" entry. DataGrid0_MouseUp recognises it by its kana text, and
        ' Koban_enter treats item number 0 as a request to register a new entry.
        DGV0T.Rows.Add(Grid0Cnt, "   tsuika", "  ついか", "  追加")

        Grid0Cnt = 0
        Do While MdbReader.Read
            Grid0Cnt = Grid0Cnt + 1
            ' The item number is left-padded to three digits: 7 formats as "7" and becomes "007",
            ' and 42 becomes "042". From 100 upward the text is used as it is, so a 1000th row
            ' gets four digits.
            Syuturyoku = Format(Grid0Cnt, "###")
            If Syuturyoku.Length = 1 Then
                Syuturyoku = "00" & Syuturyoku
            End If
            If Syuturyoku.Length = 2 Then
                Syuturyoku = "0" & Syuturyoku
            End If
            ' Values are given in the table's column order (number, romaji, kana, item), which
            ' differs from the grid's displayed order set up in New.
            DGV0T.Rows.Add(Syuturyoku, CStr(MdbReader("romaji")), CStr(MdbReader("kana")), CStr(MdbReader("himoku")))
        Loop
        DataGrid0.SetDataBinding(DGV0D, "tbl0")
        CType(BindingContext(DGV0D, "tbl0"), CurrencyManager).Refresh()   ' Mono's grid shows rows added to a table it is bound to only after a refresh
        ' Clears the item-number box so a number picked from the old list is not applied to the
        ' new one.
        TextBox4.Text = ""
        ' The reader is closed before the command and connection that it depends on.
        MdbReader.Close()
        MdbCmd.Dispose()
        Close_Mdb()
    End Sub


    Private Sub 記帳_Activated(ByVal Myobj As Object, ByVal e As EventArgs) Handles MyBase.Activated
        Dim stemp As String
        Dim StrArr() As String

        ' Anything other than a 10-character date (the zero-padded year/month/day form) is
        ' replaced with today's date, taken as the text before the first space of Now converted to
        ' a string.
        If Ent_Kichobi.Text.Length <> 10 Then
            stemp = Now
            StrArr = stemp.Split(" ")
            Cur_Day = StrArr(0)
            Ent_Kichobi.Text = Cur_Day
        End If

        '剰余金処理後の一覧表再表示

        If Sw_Ichiran_Reflesh = True Then
            ' Cleared before the refresh so each request re-runs the search only once.
            Sw_Ichiran_Reflesh = False
            Ichiran_Sub()
        End If

        '記帳日が変わった時の処理   ２月２３日

        If Cur_Day = Trim(Ent_Kichobi.Text) Then
            ' When the date box still matches the working date, nothing else is done on
            ' activation.
            Exit Sub
        End If
        ' The date box differs from Cur_Day while booked rows are unsaved. On OK, Kicho_Shori runs
        ' while Cur_Day temporarily holds the box's date, and Cur_Day is restored afterwards.
        If SwKicho = True Then
            SwKicho = False
            If MsgBox("日付が変わりましたが、前の日付で記帳したデータがあります　更新しますか?", MsgBoxStyle.OkCancel) <> MsgBoxResult.Cancel Then
                stemp = Cur_Day : Cur_Day = Trim(Ent_Kichobi.Text)   '前の日付で保管
                Kicho_Shori()
                Cur_Day = stemp
            End If
            ' The day's rows are dropped whether or not the user agreed to save, because SwKicho
            ' has already been cleared.
            DGV1T.Clear()
            DGV1D.Clear()
        End If
        ' The box is put back to the working date, so a date change takes effect only through
        ' Ent_Kichobi's Enter handler.
        Ent_Kichobi.Text = Cur_Day

        Open_Mdb()
        RadioButton3.Checked = False
        RadioButton4.Checked = False
        ' RadioButton3 and RadioButton4 work as one-shot commands, so they are reset here;
        ' Modoshi_Shori then runs while the connection is open.
        Modoshi_Shori()
        Close_Mdb()
        TextBox1.ImeMode = ImeMode.Off
        ' Weekday parses Cur_Day as a date, and the label shows that day's weekday name.
        Label8.Text = WeekdayName(Weekday(Cur_Day), False, FirstDayOfWeek.System)
    End Sub

    Private Sub 記帳_GotFocus(ByVal Myobj As Object, ByVal e As EventArgs) Handles Me.GotFocus
        ' When the memo form was open, it is disposed as this form regains focus, and the flag is
        ' cleared so DataGrid1_MouseUp opens a new memo form next time.
        If MemoMap = True Then
            MemoMap = False
            メモ.Dispose()
        End If
        TextBox1.ImeMode = ImeMode.Off
    End Sub

    Private Sub 記帳_Load(ByVal Myobj As Object, ByVal e As EventArgs) Handles MyBase.Load

        ' Checks the age of the last balance update on first load, when no date for it has been
        ' read yet.
        If Zan_Chokkinbi = "" Then
            Zan_Date_Check()
        End If

        TextBox1.Text = ""
        KanaSel = ""
        RomajiSel = ""
        HimokuSel = ""
        ' Empties the three selection boxes together with the shared selection values.
        TextBox1.Text = RomajiSel
        TextBox3.Text = KanaSel
        TextBox5.Text = HimokuSel

        ' Modoshi_Shori runs before the first search fills the list.
        Modoshi_Shori()
        Ichiran_Sub()

    End Sub

    ''' <summary>
    ''' Switches to kana search with Hiragana input and re-runs the search. RadioButton2 does the
    ''' reverse for romaji.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal Myobj As Object, ByVal e As EventArgs)
        '4.5.11
        TextBox1.ImeMode = ImeMode.Hiragana
        Swkana = True
        Ichiran_Sub()
        TextBox1.Focus()
    End Sub

    Private Sub RadioButton2_CheckedChanged(ByVal Myobj As Object, ByVal e As EventArgs)
        '4.5.11
        TextBox1.ImeMode = ImeMode.Off
        Swkana = False
        Ichiran_Sub()
        TextBox1.Focus()
    End Sub

    Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' Colours and fonts are copied from the 開始 form so that both screens look alike.
        Me.BackColor = 開始.BackColor

        ' Cur_Day is shared, so it is set from the clock only when empty, and a date chosen
        ' earlier survives reopening this form.
        If Cur_Day = "" Then
            Dim strTemp As String
            Dim StrArr() As String
            strTemp = Now
            StrArr = Split(strTemp, " ")
            Cur_Day = StrArr(0)
        End If

        '記帳日
        Ent_Kichobi.Text = Cur_Day

        'ローマ字検索結果一覧
        Title.ForeColor = 開始.Title.ForeColor
        Title.Font = 開始.Title.Font
        Label2.ForeColor = 開始.Title.ForeColor
        Label3.ForeColor = 開始.Title.ForeColor
        Label4.ForeColor = 開始.Title.ForeColor
        Label6.ForeColor = 開始.Title.ForeColor
        Label8.ForeColor = 開始.Title.ForeColor
        Button1.ForeColor = 開始.Title.ForeColor
        RadioButton3.ForeColor = 開始.Title.ForeColor
        RadioButton4.ForeColor = 開始.Title.ForeColor
        GroupBox2.ForeColor = 開始.Title.ForeColor

        '4.5.5h
        Swkana = False  'ローマ字検索（デフォルト）
        '一覧表示      4.4.1ローマ字検索のように変更 4.4.3直接DBデータにバインドしてみる
        DataGrid0.RowHeaderWidth = 25

        '検索結果表
        DataGrid0.SetDataBinding(DGV0D, "tbl0")
        '結果一覧表            
        DGV0D = New DataSet("Dt0")
        ' The DataSet and DataTable are created here; Ichiran_Sub binds DataGrid0 to them again
        ' after every fill.
        DGV0T = New DataTable("Tbl0")
        'カラム作成
        DGV0C1 = DGV0T.Columns.Add("項番")
        DGV0C2 = DGV0T.Columns.Add("ローマ字")
        DGV0C3 = DGV0T.Columns.Add("かな")
        DGV0C4 = DGV0T.Columns.Add("品目")
        '作成カラムをデータセットに追加
        DGV0D.Tables.Add(DGV0T)
        'グリッドにテーブルスタイル(データの列数、幅指定等用)適用
        Tblstyle0 = New DataGridTableStyle
        ' A table style applies only when its MappingName equals the bound table's name.
        Tblstyle0.MappingName = DGV0T.TableName
        DataGrid0.TableStyles.Add(Tblstyle0)
        'グリッドにカラムスタイル(データの読込先・列見出し等用)適用
        ColStyle1 = New DataGridTextBoxColumn
        ColStyle1.MappingName = "項番"
        ColStyle1.HeaderText = "項番"
        ColStyle1.Width = 40
        ' Styles are added as number, kana, item, romaji. DataGrid0.Item(row, column) counts
        ' columns in this order, which is why column 1 is read as KanaSel, 2 as HimokuSel and 3 as
        ' RomajiSel.
        Tblstyle0.GridColumnStyles.Add(ColStyle1)

        '4.5.9　かなロマ字間で表示位置を入れ替え
        Colstyle3 = New DataGridTextBoxColumn
        Colstyle3.MappingName = "かな"
        Colstyle3.HeaderText = "明細(かな)"
        Colstyle3.Width = 100
        Tblstyle0.GridColumnStyles.Add(Colstyle3)

        Colstyle4 = New DataGridTextBoxColumn
        Colstyle4.MappingName = "品目"
        Colstyle4.HeaderText = "品目"
        Colstyle4.Width = 80
        Tblstyle0.GridColumnStyles.Add(Colstyle4)

        Colstyle2 = New DataGridTextBoxColumn
        Colstyle2.MappingName = "ローマ字"
        Colstyle2.HeaderText = "ローマ字"
        Colstyle2.Width = 80
        Tblstyle0.GridColumnStyles.Add(Colstyle2)

        '当日記帳分一覧
        DataGrid1.RowHeaderWidth = 25
        DataGrid1.SetDataBinding(DGV1D, "tbl1")
        ' The day table has eight columns. Their order is both the argument order of Rows.Add in
        ' Tojitsu_Kicho and the column indexes 0 to 7 that DataGrid1_MouseUp reads.
        DGV1D = New DataSet("Dt1")
        DGV1T = New DataTable("Tbl1")
        DGV1C0 = DGV1T.Columns.Add("明細")
        DGV1C1 = DGV1T.Columns.Add("品目")     '4.6.1
        DGV1C2 = DGV1T.Columns.Add("金額")     '4.6.1
        DGV1C3 = DGV1T.Columns.Add("費目小")
        DGV1C4 = DGV1T.Columns.Add("費目中")
        DGV1C5 = DGV1T.Columns.Add("費目大")
        DGV1C6 = DGV1T.Columns.Add("メモ")       '3.11.12
        DGV1C7 = DGV1T.Columns.Add("区分")       '4.4.21
        DGV1D.Tables.Add(DGV1T)
        Tbl1style1 = New DataGridTableStyle
        Tbl1style1.MappingName = DGV1T.TableName
        DataGrid1.TableStyles.Add(Tbl1style1)
        Col1Style0 = New DataGridTextBoxColumn
        Col1Style0.MappingName = "明細"
        Col1Style0.HeaderText = "明細"
        Col1Style0.Width = 80
        Tbl1style1.GridColumnStyles.Add(Col1Style0)

        Col1style1 = New DataGridTextBoxColumn
        Col1style1.MappingName = "品目"
        Col1style1.HeaderText = "品目"
        Col1style1.Width = 80
        Tbl1style1.GridColumnStyles.Add(Col1style1)

        Col1style2 = New DataGridTextBoxColumn
        Col1style2.MappingName = "金額"
        Col1style2.HeaderText = "金額"
        Col1style2.Width = 70
        Tbl1style1.GridColumnStyles.Add(Col1style2)

        Col1style3 = New DataGridTextBoxColumn
        Col1style3.MappingName = "費目小"
        Col1style3.HeaderText = "費目小"
        Col1style3.Width = 70
        Tbl1style1.GridColumnStyles.Add(Col1style3)

        Col1style4 = New DataGridTextBoxColumn
        Col1style4.MappingName = "費目中"
        Col1style4.HeaderText = "費目中"
        Col1style4.Width = 60
        Tbl1style1.GridColumnStyles.Add(Col1style4)

        Col1style5 = New DataGridTextBoxColumn
        Col1style5.MappingName = "費目大"
        Col1style5.HeaderText = "費目大"
        Col1style5.Width = 60
        Tbl1style1.GridColumnStyles.Add(Col1style5)

        '3.11.12
        Col1style6 = New DataGridTextBoxColumn
        Col1style6.MappingName = "メモ"
        Col1style6.HeaderText = "メモ"
        Col1style6.Width = 100
        Tbl1style1.GridColumnStyles.Add(Col1style6)

        Col1style7 = New DataGridTextBoxColumn
        Col1style7.MappingName = "区分"
        Col1style7.HeaderText = "区分"
        Col1style7.Width = 60
        Tbl1style1.GridColumnStyles.Add(Col1style7)


        'ラジオボタン
        RadioButton3.Checked = False
        RadioButton4.Checked = False
        'かなローマ字変換
        TextBox1.ImeMode = ImeMode.Off   '4.5.10
        Swkana = False
        'ローマ字検索のようにいじる  4.6.1
        Cur_Day = Trim(Ent_Kichobi.Text)
        Label8.Text = WeekdayName(Weekday(Cur_Day), False, FirstDayOfWeek.System)

        ' Each new form starts on program 0, and the title shows that program's label from
        ' Sw_KichoPro.
        ProNo = 0
        Title.Text = Sw_KichoPro(ProNo)
    End Sub

    Private Sub TextBox2_KeyUp(ByVal Myobj As Object, ByVal e As KeyEventArgs) Handles TextBox2.KeyUp
        ' Enter or Right arrow books the amount. Any other key, digits included, marks the box as
        ' edited so that the booking will run.
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Right Then
            Keisan_Call()   '4.7.4
            Tojitsu_Kicho()
        Else
            SwKingakuEnter = True
        End If
    End Sub

    Private Sub TextBox2_GotFocus(ByVal Myobj As Object, ByVal e As EventArgs) Handles TextBox2.GotFocus
        ' On return from the calculator, its result Acc_Ctr is shown with thousands separators,
        ' for example 1234567 as "1,234,567", and the box is marked edited; Keisan_Call strips the
        ' commas again.
        If SWDentaku = True Then
            SWDentaku = False
            SwKingakuEnter = True
            TextBox2.Text = Format(Acc_Ctr, "###,###,###")  '4.5.19 4.5.30
        End If
    End Sub

    Private Sub TextBox2_LostFocus(ByVal Myobj As Object, ByVal e As EventArgs) Handles TextBox2.LostFocus
        ' Leaving the box by mouse or Tab also books the amount; SwKingakuEnter keeps an amount
        ' already booked by Enter from being booked twice.
        Keisan_Call()   '4.7.4
        Tojitsu_Kicho()
    End Sub

    ''' <summary>
    ''' Hands the amount text to Keisan through the shared Req_Keisan after removing commas, so
    ''' "1,234" goes in as "1234", and writes Req_Keisan back into the box.
    ''' </summary>
    Private Sub Keisan_Call()
        If SwKingakuEnter = False Then
            Exit Sub
        End If
        '記帳
        '4.7.4 電卓経由の場合,TextBox内容にカンマが入った形に変更
        Req_Keisan = TextBox2.Text
        Req_Keisan = Req_Keisan.Replace(",", "")  '4.7.4 コンマは除去してから演算処理
        Keisan()
        TextBox2.Text = Req_Keisan               '4.7.4 除去結果には反映しない
    End Sub
    ''' <summary>
    ''' Validates the amount, looks up the selected item's category levels in Tbl_Himoku(ProNo),
    ''' rejects an entry already booked today, and appends one row to DGV1T. An item missing from
    ''' the table opens registration instead.
    ''' </summary>
    Private Sub Tojitsu_Kicho()   '4.7.4 Keisan_Callと切り分け
        Dim Buf As String
        Dim Req_Kingaku, Req_Himoku, Req_Syou, Req_Chu, Req_Dai, Kichozumi As String
        Dim kingaku As Long
        Dim iHimoku As Integer
        Dim Hokan As String


        If SwKingakuEnter = False Then
            Exit Sub
        End If
        ' An item must have been picked from the list (or by item number) first.
        If HimokuSel = "" Then
            MsgBox("品目が未入力です")
            Exit Sub
        End If

        ' Cleared before validation, so a rejected amount is not retried until the user edits the
        ' box again.
        SwKingakuEnter = False

        Req_Himoku = HimokuSel '4.6.1 引用符

        Try
            ' At most seven characters are allowed, so without commas the largest amount is
            ' 9,999,999.
            If Len(TextBox2.Text) > 7 Then
                MsgBox("金額欄の入力値が不適切　８桁以上")
                Exit Sub
            End If
            ' Val reads only the leading number, so "12ab" gives 12 and "abc" gives 0, which is
            ' rejected.
            kingaku = Val(TextBox2.Text)                      '4.3.11   4.5.19 4.7.4 
            If kingaku = 0 Then
                MsgBox("金額欄の入力値が不適切　非数値または０")
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox("金額は数字のこと")       '4.3.11
            kingaku = 0
            Exit Sub
        End Try

        Open_Mdb()       '新規 4.2.23 
        MdbCmd = MdbCon.CreateCommand()

        '記帳データ品目存在チェック
        MdbCmd = New OleDb.OleDbCommand("select count(*) from " & Tbl_Himoku(ProNo) & " where himoku=?", MdbCon)        '4.4.22
        MdbCmd.Parameters.AddWithValue("@himoku", HimokuSel)
        '該当レコード数を得る為executeScalarを使用
        i = MdbCmd.ExecuteScalar()

        If i < 1 Then           '4.03.04 3.11.14　入力時以外にも過去データで品目を更新する可能性があった為
            Toroku_Sub()
            Exit Sub
        End If


        '集計用の明細（かな）を振る    4.3.28
        If KanaSel = "" Then
            KanaSel = HimokuSel
        End If

        ' The command keeps its @himoku parameter, so changing only the text re-runs the lookup
        ' with the same item.
        MdbCmd.CommandText = "SELECT * from " & Tbl_Himoku(ProNo) & " where himoku=?"
        MdbReader = MdbCmd.ExecuteReader()

        '該当レコードを吸い上げて dataset にイジルため
        i = 0
        ' j starts from the current row count, and i is set to 1 once a record is read, marking
        ' that the item was found.
        j = DGV1T.Rows.Count
        Do While MdbReader.Read
            j = j + 1
            i = 1
            ' Req_Kingaku is 16 spaces plus the formatted amount, and only its last 12 characters are
            ' stored, so amounts sit right-aligned. For example, 1234 becomes "1,234", is padded
            ' to 21 characters, and is cut to 7 spaces plus "1,234". A 7-digit amount is at most 9
            ' characters with commas, so it always fits.
            Req_Kingaku = Space(16) & Format(kingaku, "###,###,###")   '４．1．26
            Req_Syou = CStr(MdbReader("himokuShou"))
            Req_Chu = CStr(MdbReader("himokuChu"))
            Req_Dai = CStr(MdbReader("himokuDai"))

            '3.11.12
            Buf = KanaSel + Req_Himoku
            ' Duplicate check: kana plus item, for example "かし" and "菓子" giving "かし菓子", is
            ' compared with columns 0 and 1 of every booked row joined the same way.
            For iHimoku = 0 To DGV1T.Rows.Count - 1
                Kichozumi = CStr(DGV1T.Rows(iHimoku).Item(0))
                Kichozumi = Kichozumi & DGV1T.Rows(iHimoku).Item(1)
                If Buf = Kichozumi Then
                    MsgBox("品目" & Buf & "は記帳済みです")
                    MdbReader.Close()
                    Exit Sub
                End If
            Next

            ' A non-empty calculation note is wrapped as 演算「…」 and made full-width before going
            ' into the メモ column. An empty note stays empty.
            Hokan = Hokan_Keisan
            If Hokan <> "" Then
                i = Hokan.IndexOf("演算「")
                If i >= 0 Then
                    j = Hokan.IndexOf("」")
                    If j > 0 Then
                        i = Hokan.Length - j - 1
                        Hokan = Hokan.Substring(j + 1, i)
                    End If
                End If
                Hokan = "演算「" & Hokan_Keisan & "」"
            End If
            Hokan_Keisan = StrConv(Hokan, VbStrConv.Wide)  '4.7.2

            ' The 区分 column records which program (Sw_KichoPro(ProNo)) the entry was made under.
            DGV1T.Rows.Add(KanaSel, Req_Himoku, Req_Kingaku.Substring(Len(Req_Kingaku) - 12, 12), Req_Syou, Req_Chu, Req_Dai, Hokan_Keisan, Sw_KichoPro(ProNo))

            ' Only the first matching record is used.
            Exit Do
        Loop
        ' i still 0 means the lookup returned no record even though the count found one, so
        ' registration opens.
        If i = 0 Then  '4.3.3 2.20,2.28 3.11.14
            MdbReader.Close()
            Toroku_Sub()
            Exit Sub
        End If
        ' Marks the day as holding unsaved rows and fixes the working date to the one shown.
        SwKicho = True
        Cur_Day = Trim(Ent_Kichobi.Text)
        DataGrid1.SetDataBinding(DGV1D, "tbl1")
        ' Mono's grid shows rows added to a table it is bound to only after a refresh.
        CType(BindingContext(DGV1D, "tbl1"), CurrencyManager).Refresh()

        MdbReader.Close()
        ' Inputs and the three selection values are cleared, and focus returns to the search box,
        ' ready for the next entry.
        TextBox1.Clear()
        TextBox2.Clear()
        TextBox1.Focus()
        KanaSel = ""     '4.5.5
        RomajiSel = ""
        HimokuSel = ""

    End Sub
    Private Sub Toroku_Sub()
        ' Opens the registration form, prefilled from this form: romaji into its TextBox2, kana
        ' into its TextBox1 and item into its TextBox3.
        Sw_Mnt = "メンテ"    '3.11.23
        入力費目紐付.Show()
        入力費目紐付.TextBox2.Text = TextBox1.Text   '4.5.30
        入力費目紐付.TextBox1.Text = TextBox3.Text
        入力費目紐付.TextBox3.Text = TextBox5.Text
    End Sub


    Private Sub Button2_Click(ByVal Myobj As Object, ByVal e As EventArgs) Handles Button2.Click
        ' The calculator opens only after an entry has been picked, because TextBox3 holds the
        ' picked kana.
        If Not TextBox3.Text = "" Then
            電卓.Show()
        Else
            MsgBox("明細・品目の指定がありません")
            Exit Sub
        End If
    End Sub

    Private Sub TextBox2_MouseClick(ByVal Myobj As Object, ByVal e As MouseEventArgs) Handles TextBox2.MouseClick
        '1.11.22
        TextBox2.Text = Bef_ent
    End Sub

    Private Sub RadioButton3_Click(ByVal Myobj As Object, ByVal e As EventArgs) Handles RadioButton3.Click

        ' Unchecked at once so the button acts as a one-shot "undo last entry".
        RadioButton3.Checked = False
        ' The last row of the day's table is the last entry. A negative index means there is
        ' nothing to remove.
        i = DGV1T.Rows.Count - 1   '4.4.8

        If i < 0 Then
            Exit Sub
        End If

        ' A row still in the Added state is removed outright by Delete, so the row count drops by
        ' one.
        DGV1T.Rows.Item(i).Delete()

    End Sub

    Private Sub RadioButton4_Click(ByVal Myobj As Object, ByVal e As EventArgs) Handles RadioButton4.Click
        RadioButton4.Checked = False
        ' SwKicho is set before the confirmation, so the day counts as changed even when the user
        ' cancels.
        SwKicho = True                   '4.6.15
        If System.Windows.Forms.MessageBox.Show("本当にすべて取り消しますか　？", "確認", System.Windows.Forms.MessageBoxButtons.OKCancel) = System.Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If
        ' 2.3.4
        j = DGV1T.Rows.Count - 1
        ' Deleting from the last index down means removing a row never shifts an index still to be
        ' visited.
        For i = j To 0 Step -1
            DGV1T.Rows.Item(i).Delete()
        Next
    End Sub

    Private Sub TextBox4_KeyUp(ByVal Myobj As Object, ByVal e As KeyEventArgs) Handles TextBox4.KeyUp
        If e.KeyCode = Keys.Enter Then
            Koban_enter()
            TextBox2.Focus()
        End If
    End Sub

    Private Sub TextBox4_LostFocus(ByVal Myobj As Object, ByVal e As EventArgs) Handles TextBox4.LostFocus
        Koban_enter()
    End Sub
    ''' <summary>
    ''' Applies an item number typed in TextBox4: 0 (or any non-numeric text) opens registration, a
    ''' listed number selects that row, and an unknown number gives one warning.
    ''' </summary>
    Private Sub Koban_enter()
        Dim sKoban As String
        If TextBox4.Text = "" Then
            Exit Sub
        End If
        ' Val of non-numeric text is 0 as well, so such input opens registration just as the add
        ' row's number does.
        If Val(TextBox4.Text) = 0 Then
            KanaSel = ""
            RomajiSel = ""
            HimokuSel = ""
            Toroku_Sub()
            Exit Sub
        End If
        j = DGV0T.Rows.Count - 1
        i1 = 0
        For i = 0 To j
            sKoban = CStr(DataGrid0.Item(i, 0))
            ' Numbers are compared by value, so "7", "07" and "007" all select row 007.
            If Val(sKoban) = Val(TextBox4.Text) Then
                TextBox2.Focus()
                TextBox2.Clear()
                KanaSel = CStr(DataGrid0.Item(i, 1))
                RomajiSel = CStr(DataGrid0.Item(i, 3))
                HimokuSel = CStr(DataGrid0.Item(i, 2))
                TextBox1.Text = RomajiSel
                TextBox3.Text = KanaSel
                TextBox5.Text = HimokuSel
                DataGrid0.Select(i)
                DataGrid0.SelectionBackColor = System.Drawing.Color.Black
                DataGrid0.SelectionForeColor = System.Drawing.Color.White
                Exit Sub
            End If
        Next
        ' The same unknown number entered again does not repeat the message.
        If Ent_koban = TextBox4.Text Then
            Exit Sub
        End If
        Ent_koban = TextBox4.Text
        MsgBox("一覧にない項番が指定されました")
    End Sub


    ''' <summary>
    ''' Enter in the kana box calls Keisan and books directly, without Keisan_Call's comma removal.
    ''' Tojitsu_Kicho still requires SwKingakuEnter.
    ''' </summary>
    Private Sub TextBox3_KeyUp(ByVal Myobj As Object, ByVal e As KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            Keisan()
            Tojitsu_Kicho()
        End If
    End Sub

    Private Sub Ent_Kichobi_KeyUp(ByVal Myobj As Object, ByVal e As KeyEventArgs) Handles Ent_Kichobi.KeyUp
        If e.KeyCode = Keys.Enter Then
            Dim PDT As DateTime

            Try
                ' An unreadable date is replaced by today's date, the text before the first space
                ' of Now.
                PDT = CDate(Ent_Kichobi.Text)
            Catch ex As Exception
                MsgBox("正しい日付を指定してください　" & Ent_Kichobi.Text)
                Dim Strarr() As String = Split(Now(), " ")
                Ent_Kichobi.Text = Strarr(0)
                PDT = CDate(Ent_Kichobi.Text)
            End Try
            ' Expects three parts separated by "/", and pads month and day to two digits, so month
            ' 3 becomes "03". This keeps the 10-character form that Activated checks for.
            Dim Dayarr() As String = Ent_Kichobi.Text.Split("/")  '４．１．２６ 桁合わせ
            If Dayarr(1).Length = 1 Then
                Dayarr(1) = "0" & Dayarr(1)
            End If
            If Dayarr(2).Length = 1 Then
                Dayarr(2) = "0" & Dayarr(2)
            End If
            Ent_Kichobi.Text = Dayarr(0) & "/" & Dayarr(1) & "/" & Dayarr(2)
            '記帳日の更新のある場合
            If SwKicho = True Then
                SwKicho = False
                If MsgBox("記帳欄が更新されています　更新しますか?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    Kicho_Shori()
                    DGV1T.Clear()
                    DGV1D.Clear()
                End If
            End If
            ' The working date changes only after the save prompt, so Kicho_Shori runs with the
            ' old Cur_Day.
            Cur_Day = Trim(Ent_Kichobi.Text)

            Modoshi_Shori()

            Label8.Text = WeekdayName(Weekday(Cur_Day), False, FirstDayOfWeek.System)
        End If
    End Sub

    Private Sub MenuItem3_Click(ByVal Myobj As Object, ByVal e As EventArgs) Handles MenuItem3.Click
        ' Each menu that leaves this screen first asks about unsaved rows; Cancel keeps the user
        ' here. Otherwise the form is hidden and disabled before the next screen starts.
        Last_Check()
        If rcd = MsgBoxResult.Cancel Then
            Exit Sub
        End If
        Me.Enabled = False   '4.4.1
        Me.Visible = False
        Map_Etsuran_Start()
    End Sub

    Private Sub MenuItem4_Click(ByVal Myobj As Object, ByVal e As EventArgs) Handles MenuItem4.Click
        Last_Check()
        If rcd = MsgBoxResult.Cancel Then
            Exit Sub
        End If
        ' The shared connection is closed before Owari_Owari.
        MdbCon.Close()
        Owari_Owari()
    End Sub
    Private Sub Last_Check()        '4.6.20 3.11.14  3.11.4 より明示的な処理に改造
        ' 1 is no MsgBoxResult value, so callers see "not cancelled" when there were no unsaved
        ' rows.
        rcd = 1
        If SwKicho = True Then '記帳をして記帳実行していない時の処理
            rcd = MsgBox("記帳したデータを記録しますか?", MsgBoxStyle.YesNoCancel)
            ' Callers leave only on Cancel. No drops the unsaved flag without saving, and the
            ' default 1 means no prompt was shown.
            If rcd = MsgBoxResult.Yes Then
                Kicho_Shori()
                ' After a save the day's rows are cleared, and the working date follows the box.
                DGV1T.Clear()
                DGV1D.Clear()
                Cur_Day = Trim(Ent_Kichobi.Text)
            End If
            If rcd <> MsgBoxResult.Cancel Then
                SwKicho = False
            End If
        End If
    End Sub

    Private Sub MenuItem2_Click(ByVal Myobj As Object, ByVal e As EventArgs) Handles MenuItem2.Click
        Last_Check()
        If rcd = MsgBoxResult.Cancel Then
            Exit Sub
        End If
        Me.Visible = False   '4.4.1
        Me.Enabled = False   '4.4.1
        Map_kaishi_Start()
    End Sub

    Private Sub MenuItem9_Click(ByVal Myobj As Object, ByVal e As EventArgs) Handles MenuItem9.Click    '4.6.1
        ' HelpUrl is opened by the system's default handler.
        System.Diagnostics.Process.Start(HelpUrl)  '4.6.15
    End Sub

    Private Sub MenuItem11_Click_1(ByVal Myobj As Object, ByVal e As EventArgs) Handles MenuItem11.Click
        ' Switches to program 1 and lists all of its entries, since the search text is emptied
        ' first.
        ProNo = 1
        Title.Text = Sw_KichoPro(ProNo)
        TextBox1.Text = ""
        Ichiran_Sub()
    End Sub

    Private Sub MenuItem5_Click_1(ByVal Myobj As Object, ByVal e As EventArgs) Handles MenuItem5.Click
        ' SwGrap is cleared before the calendar form opens.
        SwGrap = ""
        カレンダー.Show()
    End Sub

    Private Sub MenuItem6_Click(ByVal Myobj As Object, ByVal e As EventArgs) Handles MenuItem6.Click
        Last_Check()
        If rcd = MsgBoxResult.Cancel Then
            Exit Sub
        End If
        Me.Visible = False
        Me.Enabled = False
        Map_Niishi_Start()
    End Sub
    Private Sub Title_Click(ByVal Myobj As Object, ByVal e As EventArgs) Handles Title.Click
        '4.4.22　要　パラメータ化
        ProNo = ProNo + 1
        If ProNo > 4 Then
            ProNo = 0
        End If
        If ProNo = 4 Then
            Zan_Date_Check()
        End If

        Title.Text = Sw_KichoPro(ProNo)
        TextBox1.Text = ""
        Ichiran_Sub()
    End Sub

    Private Sub Title_MouseEnter(ByVal Myobj As Object, ByVal e As EventArgs) Handles Title.MouseEnter
        ' ErrorProvider is used here to show a hint next to the title.
        ErrorProvider1.SetError(Title, "クリックすると入力項目が切り替わります")
    End Sub

    Private Sub Button1_Click(ByVal Myobj As Object, ByVal e As EventArgs) Handles Button1.Click
        ' An empty search text lists every entry of the current table.
        TextBox1.Text = ""
        Ichiran_Sub()
        TextBox1.Focus()
    End Sub

    Private Sub Button3_Click(ByVal Myobj As Object, ByVal e As EventArgs) Handles Button3.Click
        ' Calls Kicho_Shori at once and clears the unsaved flag; unlike Last_Check, the day's rows
        ' stay on screen.
        Kicho_Shori()
        SwKicho = False
        MsgBox("保管完了")
    End Sub

    Private Sub MenuItem17_Click(ByVal Myobj As Object, ByVal e As EventArgs) Handles MenuItem17.Click
        Dim Buffer As String
        ' Moves the day's data to a corrected date. Unchanged text (or Cancel, which returns an
        ' empty string) does nothing.
        Buffer = InputBox("記入日の修正", "誤った日付を修正します", Ent_Kichobi.Text)
        If Buffer = Ent_Kichobi.Text Then
            Exit Sub
        End If
        Dim StrArr() As String = Buffer.Split("/")
        ' Exactly three "/"-separated parts are needed; "a/b" has an upper bound of 1 and is
        ' rejected.
        If UBound(StrArr) <> 2 Then
            MsgBox("日付を西暦yyyy/mm/dd形式にしてください")
            Exit Sub
        End If
        If StrArr(0).Length <> 4 Then
            MsgBox("日付の年を西暦４桁にしてください")
            Exit Sub
        End If
        If StrArr(1).Length = 1 Then
            StrArr(1) = "0" & StrArr(1)
        End If
        If Val(StrArr(1)) < 1 Or Val(StrArr(1)) > 12 Then
            MsgBox("月を１月から１２月のいずれかにしてください")
            Exit Sub
        End If
        If StrArr(2).Length = 1 Then
            StrArr(2) = "0" & StrArr(2)
        End If
        ' The day is only checked to be within 1 to 31, not against the month's length.
        If Val(StrArr(2)) < 1 Or Val(StrArr(2)) > 31 Then
            MsgBox("日付が間違っています")
            Exit Sub
        End If
        Buffer = StrArr(0) & "/" & StrArr(1) & "/" & StrArr(2)

        '新しい日付に実績データがないかを調べる
        Open_Mdb()
        MdbCmd = MdbCon.CreateCommand()
        MdbCmd.CommandText = "SELECT DISTINCT day FROM ChkCal where day=?"
        MdbCmd.Parameters.AddWithValue("@day", Buffer)
        MdbReader = MdbCmd.ExecuteReader()
        ' Runs at most once and acts as "if any row exists for this day in ChkCal"; Cancel
        ' abandons the whole correction.
        Do While MdbReader.Read
            rcd = MsgBox(Buffer & "　には記録しているデータがあります　削除してよいですか　？", MsgBoxStyle.OkCancel)
            If rcd = MsgBoxResult.Cancel Then
                MsgBox("すでに記録しているデータが削除できないようですので、その日の修正として入れなおしてください")
                MdbReader.Close()
                MdbCmd.Dispose()
                Exit Sub
            End If
            Exit Do
        Loop
        MdbReader.Close()
        MdbCmd.Dispose()
        '元の日付に実績データがないかを調べる
        MdbCmd = MdbCon.CreateCommand()
        MdbCmd.CommandText = "SELECT DISTINCT day FROM ChkCal where day=?"
        MdbCmd.Parameters.AddWithValue("@day", Cur_Day)
        MdbReader = MdbCmd.ExecuteReader()
        Do While MdbReader.Read
            rcd = MsgBox("元の　" & Cur_Day & "　のデータは削除してよいですか　？", MsgBoxStyle.OkCancel)
            If rcd = MsgBoxResult.Cancel Then
                MsgBox("元のデータが削除できないようですので、修正する日のデータと入れなおしてください")
                MdbReader.Close()
                MdbCmd.Dispose()
                Exit Sub
            End If
            Exit Do
        Loop
        MdbReader.Close()
        MdbCmd.Dispose()

        ' Delete_Shori runs while Cur_Day still holds the old date, and Kicho_Shori then runs
        ' under the new date.
        Delete_Shori()

        Cur_Day = Buffer
        Ent_Kichobi.Text = Buffer
        Kicho_Shori()

    End Sub

    Private Sub MenuItem18_Click(ByVal Myobj As Object, ByVal e As EventArgs) Handles MenuItem18.Click
        Last_Check()
        If rcd = MsgBoxResult.Cancel Then
            Exit Sub
        End If
        Me.Visible = False   '4.4.1
        Me.Enabled = False   '4.4.1
        Map_yosan_Settei_Start()
    End Sub

    Private Sub MenuItem19_Click(ByVal Myobj As Object, ByVal e As EventArgs) Handles MenuItem19.Click
        Last_Check()
        If rcd = MsgBoxResult.Cancel Then
            Exit Sub
        End If
        Me.Visible = False   '4.4.1
        Me.Enabled = False   '4.4.1
        Map_yosan_Taihi_Start()
    End Sub

    Private Sub Button4_Click(ByVal Myobj As Object, ByVal e As EventArgs) Handles Button4.Click
        ' The interim summary opens only when there is at least one booked row.
        If DGV1T.Rows.Count < 1 Then
            Exit Sub
        End If
        中間集計.Show()
    End Sub

    Private Sub Button4_MouseEnter(ByVal Myobj As Object, ByVal e As EventArgs) Handles Button4.MouseEnter
        ErrorProvider1.SetError(Button4, "当日記帳欄の集計　記帳なしは無視")
    End Sub

    Private Sub MenuItem20_Click(ByVal Myobj As Object, ByVal e As EventArgs) Handles MenuItem20.Click
        削除明細一括.Show()
    End Sub

    Private Sub MenuItem1_Click(ByVal Myobj As Object, ByVal e As EventArgs) Handles MenuItem1.Click
        Toroku_Sub()
    End Sub

    Private Sub MenuItem8_Click(ByVal Myobj As Object, ByVal e As EventArgs) Handles MenuItem8.Click
        検索.Show()    '4.3.18
    End Sub

    Private Sub DataGrid0_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGrid0.MouseUp
        Dim myDG As DataGrid
        Dim myHT As DataGrid.HitTestInfo

        myDG = CType(sender, DataGrid)

        myHT = myDG.HitTest(e.X, e.Y)

        Dim k As Integer = myHT.Column
        Dim j As Integer = myHT.Row

        ' A click on a header, on blank space (row -1) or below the last row is ignored.
        If j >= DGV0T.Rows.Count Then
            Exit Sub
        End If
        If j < 0 Then
            Exit Sub
        End If
        DataGrid0.SelectionBackColor = System.Drawing.Color.Black
        DataGrid0.SelectionForeColor = System.Drawing.Color.White
        ' Grid column 1 is kana by the style order; the add row is recognised by its kana text "
        ' ついか", leading spaces included, as set in Ichiran_Sub.
        TextBox4.Text = CStr(DataGrid0.Item(j, 0))
        KanaSel = CStr(DataGrid0.Item(j, 1))
        If KanaSel = "  ついか" Then   '4.6.16 追加機能
            KanaSel = ""
            RomajiSel = ""
            HimokuSel = ""
            DataGrid0.UnSelect(j)
            Toroku_Sub()
            Exit Sub
        End If

        DataGrid0.Select(j)
        TextBox2.Focus()
        TextBox2.Clear()

        ' A right click offers to delete the entry from Tbl_Henkan, matched on romaji (grid column
        ' 3) and kana (grid column 1), and then re-lists every entry.
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            Dim Req_KetteiIchi As MsgBoxResult
            Req_KetteiIchi = MsgBox(CStr(DataGrid0.Item(j, 0)) & CStr(DataGrid0.Item(j, 1)) & " を削除して良いですか？", MsgBoxStyle.OkCancel) '4.6.22
            If Req_KetteiIchi = MsgBoxResult.Ok Then
                '3.11.14
                Open_Mdb()
                MdbCmd = New OleDb.OleDbCommand("delete from  " & Tbl_Henkan(ProNo) & " where romaji =? and kana=?", MdbCon)
                MdbCmd.Parameters.AddWithValue("@romaji", CStr(DataGrid0.Item(j, 3)))
                MdbCmd.Parameters.AddWithValue("@kana", CStr(DataGrid0.Item(j, 1)))
                rcd = MdbCmd.ExecuteNonQuery()
                If rcd <> RcdOK Then
                End If
            End If
            TextBox1.Text = ""
            Ichiran_Sub()
            Exit Sub
        End If
        ' A left click copies the row into the shared selection values and the three boxes, ready
        ' for an amount.
        KanaSel = CStr(DataGrid0.Item(j, 1))
        RomajiSel = CStr(DataGrid0.Item(j, 3))
        HimokuSel = CStr(DataGrid0.Item(j, 2))
        TextBox1.Text = RomajiSel
        TextBox3.Text = KanaSel
        TextBox5.Text = HimokuSel
        DataGrid0.UnSelect(j)

    End Sub

    ''' <summary>
    ''' Left click opens the memo form for a booked row; right click offers to delete it. Both first
    ''' rebuild the table when the grid shows values that differ from it.
    ''' </summary>
    Private Sub DataGrid1_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGrid1.MouseUp

        '4.4.23
        Dim myDG As DataGrid
        Dim myHT As DataGrid.HitTestInfo

        myDG = CType(sender, DataGrid)

        myHT = myDG.HitTest(e.X, e.Y)

        Dim k As Integer = myHT.Column
        Dim line As Integer = myHT.Row
        If DGV1T.Rows.Count = 0 Then
            Exit Sub
        End If
        If line >= DGV1T.Rows.Count Then
            Exit Sub
        End If
        If line < 0 Then
            Exit Sub
        End If
        DataGrid1.SelectionBackColor = System.Drawing.Color.Black
        DataGrid1.SelectionForeColor = System.Drawing.Color.White

        DataGrid1.Select(line)  '4.6.4

        Dim Sv0 As String = CStr(DataGrid1.Item(line, 0)) '4.6.4
        Dim Sv1 As String = CStr(DataGrid1.Item(line, 1))
        ' Compares the grid's displayed 明細 and 品目 with the table row's values; a difference makes
        ' the whole table be rebuilt from what the grid shows.
        If DGV1T.Rows.Item(line).Item(0) <> Sv0 Or DGV1T.Rows.Item(line).Item(1) <> Sv1 Then
            '項目変更の場合の処理　内容をすべてDGV1Tにコピー後マージ後再表示
            Dim SvDGV0() As String = {""}
            Dim SvDGV1() As String = {""}
            Dim SvDGV2() As String = {""}
            Dim SvDGV3() As String = {""}
            Dim SvDGV4() As String = {""}
            Dim SvDGV5() As String = {""}
            Dim SvDGV6() As String = {""}  '4.4.21
            Dim SvDGV7() As String = {""}　　　　　'３．１１．１２
            DataGrid1.CaptionText = "記帳日 " & Cur_Day & " 各行を左クリックはメモと記帳変更、右クリックは削除"    '4.7.5
            j = DGV1T.Rows.Count - 1   '4.4.8

            For i = 0 To j
                ' ReDim Preserve grows every array by one element per row while keeping the values
                ' already copied.
                ReDim Preserve SvDGV0(i)
                ReDim Preserve SvDGV1(i)
                ReDim Preserve SvDGV2(i)
                ReDim Preserve SvDGV3(i)
                ReDim Preserve SvDGV4(i)
                ReDim Preserve SvDGV5(i)
                ReDim Preserve SvDGV6(i)  '4.4.21
                ReDim Preserve SvDGV7(i)　'３．１１．１２
                SvDGV0(i) = CStr(DataGrid1.Item(i, 0))
                SvDGV1(i) = CStr(DataGrid1.Item(i, 1))
                SvDGV2(i) = CStr(DataGrid1.Item(i, 2))
                SvDGV3(i) = CStr(DataGrid1.Item(i, 3))
                SvDGV4(i) = CStr(DataGrid1.Item(i, 4))
                SvDGV5(i) = CStr(DataGrid1.Item(i, 5))
                SvDGV6(i) = CStr(DataGrid1.Item(i, 6))  '4.4.21
                SvDGV7(i) = CStr(DataGrid1.Item(i, 7))　'３．１１．１２
            Next

            DGV1T.Rows.Clear()              '4.4.23
            For i = 0 To j
                Dim DT0 As String = SvDGV0(i)
                Dim DT1 As String = SvDGV1(i)
                Dim DT2 As String = SvDGV2(i)
                Dim DT3 As String = SvDGV3(i)
                Dim DT4 As String = SvDGV4(i)
                Dim DT5 As String = SvDGV5(i)
                Dim DT6 As String = SvDGV6(i)      '4.4.21
                Dim DT7 As String = SvDGV7(i)      '3.11.14

                ' The 金額 column needs at least 12 characters; amounts stored by Tojitsu_Kicho are
                ' exactly 12, so they are kept as they are.
                DGV1T.Rows.Add(DT0, DT1, DT2.Substring(Len(DT2) - 12, 12), _
                               DT3, DT4, DT5, DT6, DT7)

            Next
            DataGrid1.SetDataBinding(DGV1D, "tbl1")
            DataGrid1.Refresh()
        End If

        'ここまで
        TextBox2.Text = ""
        If e.Button = System.Windows.Forms.MouseButtons.Left Then

            If DataGrid1.VisibleRowCount < 1 Then
                Exit Sub
            End If
            ' Dgv1Line tells the memo form which row to edit. Using the default form instance
            ' after Dispose creates a fresh form.
            Dgv1Line = line
            If MemoMap Then
                'ｽｲｯﾁOFF時（已にFormにいるとき）何もせず　Formを明示化
                メモ.Dispose()
                メモ.Show()
            Else
                'ｽｲｯﾁON時
                MemoMap = True
                メモ.Show()
            End If
            メモ.Text = "明細　" & DGV1T.Rows.Item(Dgv1Line).Item(0) & "　のメモ欄または入力区分の記入・修正"
            DataGrid1.UnSelect(line)
        Else
            DataGrid1.SelectionBackColor = System.Drawing.Color.Blue
            Dim Req_KetteiNi As Integer
            ' A confirmed delete marks the day as changed so that the removal is saved later.
            Req_KetteiNi = MsgBox(DGV1T.Rows.Item(line).Item(0) & " " & DGV1T.Rows.Item(line).Item(1) & " を削除しますか　？", MsgBoxStyle.OkCancel)
            If Req_KetteiNi = MsgBoxResult.Ok Then
                DGV1T.Rows.Item(line).Delete()
                SwKicho = True
            End If
            Try
                ' Exceptions from unselecting a row that is now gone, or from disposing the memo
                ' form, are ignored.
                DataGrid1.UnSelect(line)  '4.6.4　表示行エラー回避新設
                メモ.Dispose()  '４．１．２２
            Catch ex As Exception
            End Try
        End If
    End Sub

    Private Sub MenuItem13_Click_1(ByVal Myobj As Object, ByVal e As EventArgs) Handles MenuItem13.Click
        ' Each program menu sets ProNo, updates the title and lists all entries of that program's
        ' table.
        ProNo = 2
        Title.Text = Sw_KichoPro(ProNo)
        TextBox1.Text = ""
        Ichiran_Sub()
    End Sub

    Private Sub MenuItem10_Click_1(ByVal Myobj As Object, ByVal e As EventArgs) Handles MenuItem10.Click
        ProNo = 0
        Title.Text = Sw_KichoPro(ProNo)
        TextBox1.Text = ""
        Ichiran_Sub()
    End Sub

    Private Sub MenuItem21_Click(ByVal Myobj As Object, ByVal e As EventArgs) Handles MenuItem21.Click
        ' Program 4 also checks how long ago the balance was last updated.
        ProNo = 4
        Title.Text = Sw_KichoPro(ProNo)
        TextBox1.Text = ""

        Zan_Date_Check()
        Ichiran_Sub()
    End Sub

    ''' <summary>
    ''' Warns when the latest balance date Zan_Chokkinbi, read by Saishin_Zan_Get when not yet
    ''' known, is more than 60 days before today.
    ''' </summary>
    Private Sub Zan_Date_Check()
        If Zan_Chokkinbi = "" Then
            Saishin_Zan_Get()
        End If
        Dim Kijunbi As String = DateAdd(DateInterval.Day, -60.0, Now())
        Dim StrArr() As String = Kijunbi.Split(" ")
        ' The comparison is between strings, so it follows date order only when both sides share
        ' one zero-padded, year-first format.
        If StrArr(0) > Zan_Chokkinbi Then
            MsgBox("残高が長期間更新されていません。前回更新日は" & Zan_Chokkinbi & "です。そろそろ更新してください。")
        End If

    End Sub
    Private Sub MenuItem14_Click_1(ByVal Myobj As Object, ByVal e As EventArgs)
    End Sub

    Private Sub MenuItem12_Click(ByVal Myobj As Object, ByVal e As EventArgs) Handles MenuItem12.Click
        ProNo = 3
        Title.Text = Sw_KichoPro(ProNo)
        TextBox1.Text = ""
        Ichiran_Sub()
    End Sub

    Private Sub MenuItem14_Click(ByVal Myobj As Object, ByVal e As EventArgs) Handles MenuItem14.Click
        費目変換.Show()
    End Sub

End Class
