''' <summary>
''' This form lists ledger records in a read-only grid. On load, Head_Shori writes the amount and
''' item into the condition label and builds an eight-column table with matching grid styles. It
''' then calls Hyoji_Shori, which turns the period and item settings into a WHERE clause, queries
''' Kiroku or Nyukin, and has Hyoji_Line add one grid row per record. The fields w1 to w8 are shared
''' scratch space: they hold query fragments until the command text is built, and Hyoji_Line then
''' overwrites them with row values. Button1 hides and disposes the form and shows 閲覧 again.
''' </summary>
Public Class 閲覧明細

    ''' <summary>
    ''' Holds the WHERE text after "WHERE" in Hyoji_Shori, but the whole SELECT statement in
    ''' Meisai_Hyoji_NewVer.
    ''' </summary>
    Private WSel As String
    ''' <summary>
    ''' w1 holds the period clause, w2 the item filter and w3 the ORDER BY until the query runs.
    ''' Hyoji_Line then reuses all eight for cell values.
    ''' </summary>
    Private w1 As String
    Private w2 As String
    Private w3 As String
    Private w4 As String
    Private w5 As String
    Private w6 As String
    Private w7 As String
    Private w8 As String
    Private DGVmeiD As DataSet
    Private DGVmeiT As DataTable
    Private DGVmeiC1 As DataColumn
    Private DGVmeiC2 As DataColumn
    Private DGVmeiC3 As DataColumn
    Private DGVmeiC4 As DataColumn
    Private DGVmeiC5 As DataColumn
    Private DGVmeiC6 As DataColumn
    Private DGVmeiC7 As DataColumn
    Private DGVmeiC8 As DataColumn
    Private Tblmeistyle1 As DataGridTableStyle
    Private ColmeiStyle1 As DataGridColumnStyle
    Private ColmeiStyle2 As DataGridColumnStyle
    Private ColmeiStyle3 As DataGridColumnStyle
    Private ColmeiStyle4 As DataGridColumnStyle
    Private ColmeiStyle5 As DataGridColumnStyle
    Private ColmeiStyle6 As DataGridColumnStyle
    Private ColmeiStyle7 As DataGridColumnStyle
    Private ColmeiStyle8 As DataGridColumnStyle

    Private Sub 閲覧明細_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Head_Shori()

    End Sub

    Private Sub Head_Shori()
        Meisai_Gaku = Meisai_Gaku.Replace(" ", "")
        jyoken.Text = "金額は" + Meisai_Gaku + "  品目/費目は" + Meisai_himoku
        MeisaiGrid.SetDataBinding(DGVmeiD, "tblmei")
        'DGVmeiD
        DGVmeiD = New DataSet("Dtmei")
        DGVmeiT = New DataTable("tblmei")
        DGVmeiC1 = DGVmeiT.Columns.Add("日付")
        DGVmeiC2 = DGVmeiT.Columns.Add("品目")
        DGVmeiC3 = DGVmeiT.Columns.Add("明細")
        DGVmeiC4 = DGVmeiT.Columns.Add("金額")
        DGVmeiC5 = DGVmeiT.Columns.Add("費目小")
        DGVmeiC6 = DGVmeiT.Columns.Add("費目中")
        DGVmeiC7 = DGVmeiT.Columns.Add("費目大")
        DGVmeiC8 = DGVmeiT.Columns.Add("メモ")
        DGVmeiD.Tables.Add(DGVmeiT)

        'Tableスタイル設定
        Tblmeistyle1 = New DataGridTableStyle
        ' The style applies only to the bound member whose name equals this, which is "tblmei".
        Tblmeistyle1.MappingName = DGVmeiT.TableName

        MeisaiGrid.TableStyles.Add(Tblmeistyle1)

        'スタイル作成

        ColmeiStyle1 = New DataGridTextBoxColumn
        ColmeiStyle1.MappingName = "日付"
        ColmeiStyle1.HeaderText = "日付"
        ColmeiStyle1.Width = 100
        Tblmeistyle1.GridColumnStyles.Add(ColmeiStyle1)

        ColmeiStyle2 = New DataGridTextBoxColumn
        ColmeiStyle2.MappingName = "品目"
        ColmeiStyle2.HeaderText = "品目"
        ColmeiStyle2.Width = 100
        Tblmeistyle1.GridColumnStyles.Add(ColmeiStyle2)

        ColmeiStyle3 = New DataGridTextBoxColumn
        ColmeiStyle3.MappingName = "明細"
        ColmeiStyle3.HeaderText = "明細"
        ColmeiStyle3.Width = 100
        Tblmeistyle1.GridColumnStyles.Add(ColmeiStyle3)

        ColmeiStyle4 = New DataGridTextBoxColumn
        ColmeiStyle4.MappingName = "金額"
        ColmeiStyle4.HeaderText = "金額"
        ColmeiStyle4.Width = 100
        Tblmeistyle1.GridColumnStyles.Add(ColmeiStyle4)

        ColmeiStyle5 = New DataGridTextBoxColumn
        ColmeiStyle5.MappingName = "費目小"
        ColmeiStyle5.HeaderText = "費目　小"
        ColmeiStyle5.Width = 100
        Tblmeistyle1.GridColumnStyles.Add(ColmeiStyle5)

        ColmeiStyle6 = New DataGridTextBoxColumn
        ColmeiStyle6.MappingName = "費目中"
        ColmeiStyle6.HeaderText = "費目　中"
        ColmeiStyle6.Width = 100
        Tblmeistyle1.GridColumnStyles.Add(ColmeiStyle6)

        ColmeiStyle7 = New DataGridTextBoxColumn
        ColmeiStyle7.MappingName = "費目大"
        ColmeiStyle7.HeaderText = "費目　大"
        ColmeiStyle7.Width = 96
        Tblmeistyle1.GridColumnStyles.Add(ColmeiStyle7)


        ColmeiStyle8 = New DataGridTextBoxColumn
        ColmeiStyle8.MappingName = "メモ"
        ColmeiStyle8.HeaderText = "メモ"
        ColmeiStyle8.Width = 118
        Tblmeistyle1.GridColumnStyles.Add(ColmeiStyle8)

        ' Rows are loaded into DGVmeiT before the binding below, so the grid is filled when it
        ' first shows.
        Hyoji_Shori()

        MeisaiGrid.SetDataBinding(DGVmeiD, "tblmei")
        ' No new row: Mono's DataGrid would edit row 0 of an empty read-only list on focus and throw.
        CType(CType(MeisaiGrid.BindingContext(DGVmeiD, "tblmei"), CurrencyManager).List, DataView).AllowNew = False
        MeisaiGrid.Refresh()
    End Sub
    Private Sub Hyoji_Shori()
        Open_Mdb()


        Dim ws As String
        Dim sday1, sday2 As String
        Dim strs() As String
        Dim day1, day2 As Date
        ' A monthly view with a cutoff day above 1 becomes the "mx" range, which runs from the
        ' cutoff day to the day before it in the next month.
        If Meisai_Sw = "m" And Shimekiribi > 1 Then Meisai_Sw = "mx"

        Dim Hyoji_Jyoken As String = "　 期間は" + Meisai_date
        Select Case Meisai_Sw
            Case "m", "y"
                ' A LIKE match on the period text, so a month or year value selects every day that
                ' contains it.
                w1 = " day like '%" + Meisai_date.Replace("'", "''") + "%'"
            Case "mx"
                i = Shimekiribi
                ' The day is zero-padded, for example 5 becomes "05", because the bounds are
                ' compared as text.
                ws = Format(i, "##")
                If ws.Length = 1 Then ws = "0" + ws
                sday1 = Meisai_date + "/" + ws
                ' The period is split as year/month. j keeps the year and i becomes the following
                ' month.
                strs = Meisai_date.Split("/")
                j = Val(strs(0))
                i = Val(strs(1)) + 1
                ' Month 12 rolls over to month 1 of year j+1.
                If i > 12 Then
                    i = 1 : j = j + 1
                End If
                w1 = Format(i, "##")
                If w1.Length = 1 Then w1 = "0" + w1
                ' The end day is one before the cutoff. With Shimekiribi 25, a period yyyy/MM
                ' gives yyyy/MM/25 through the next month's /24, both inclusive.
                i = Shimekiribi - 1
                ws = Format(i, "##")
                If ws.Length = 1 Then ws = "0" + ws
                sday2 = Format(j, "####") + "/" + w1 + "/" + ws
                w1 = " day>='" + sday1.Replace("'", "''") + "' and day<='" + sday2 + "' "
                Hyoji_Jyoken = "　 期間は" + sday1 + " ～" + sday2 + "まで"
            Case "w"
                ' The period holds two dates separated by a space. The first is an exclusive lower
                ' bound. The second is moved one day later and used as an exclusive upper bound,
                ' so it is included itself.
                strs = Meisai_date.Split(" ")
                day2 = strs(0)
                day1 = CDate(strs(1) + " 00:00:00")
                w1 = DateAdd(DateInterval.Day, +1, day1)
                ' Converting the Date to text adds a time part, and splitting on the space keeps
                ' only the date.
                strs = w1.Split(" ") : day1 = strs(0)
                w1 = " day>'" + day2 + "' and day<'" + day1 + "' "
            Case Else
                ' Any other switch value is treated as a single day and matched exactly.
                w1 = " day = '" + Meisai_date.Replace("'", "''") + "'"
        End Select
        jyoken.Text = jyoken.Text + Hyoji_Jyoken
        w2 = ""
        w3 = " ORDER BY day, himokudai, himokuchu, himokusho, himoku, meisai; "
        ' The new-style path reuses w1 and w3 set above and builds its own item filter, so the
        ' rest of this method is skipped.
        If Meisai_Himoku_NewVer Then Meisai_Hyoji_NewVer() : Exit Sub
        ' Meisai_SwCtl picks the category column to match. An unmatched value leaves w2 empty, so
        ' every item in the period is listed.
        Select Case Meisai_SwCtl
            Case "mei" : w2 = " and himoku = '" + Meisai_himoku.Replace("'", "''") + "'"
            Case "sho" : w2 = " and himokusho = '" + Meisai_himoku.Replace("'", "''") + "'"
            Case "chu" : w2 = " and himokuchu = '" + Meisai_himoku.Replace("'", "''") + "'"
            Case "dai" : w2 = " and himokudai = '" + Meisai_himoku.Replace("'", "''") + "'"
        End Select
        ' The special item "<<<収入>>>" reads Nyukin and applies only the period filter.
        If Meisai_himoku <> "<<<収入>>>" Then
            WSel = w1 + w2 + w3
            MdbCmd = MdbCon.CreateCommand()
            MdbCmd.CommandText = "SELECT * from Kiroku WHERE " + WSel
            MdbReader = MdbCmd.ExecuteReader()
            While MdbReader.Read()
                Hyoji_Line()
            End While
            MdbReader.Close()
            MdbCmd.Dispose()
        Else
            WSel = w1 + w3
            MdbCmd = MdbCon.CreateCommand()
            MdbCmd.CommandText = "SELECT * from Nyukin WHERE " + WSel
            MdbReader = MdbCmd.ExecuteReader()
            While MdbReader.Read()
                Hyoji_Line()
            End While
            MdbReader.Close()
            MdbCmd.Dispose()
        End If
    End Sub

    Private Sub Hyoji_Line()
        ' Each field is joined to "" so that a NULL reads as empty text.
        w1 = MdbReader("day") & ""
        w2 = MdbReader("himoku") & ""
        w3 = MdbReader("meisai") & ""
        w4 = MdbReader("gaku") & ""
        ' Val parses the amount and it is shown with thousands separators. For example, 1234567
        ' becomes "1,234,567" and then gets 15-9=6 leading spaces so the column lines up on the
        ' right.
        w4 = Format(Val(w4), "###,###,###")
        i = 15 - w4.Length
        w4 = Space(i) + w4
        w5 = MdbReader("himokusho") & ""
        w6 = MdbReader("himokuchu") & ""
        w7 = MdbReader("himokudai") & ""
        w8 = MdbReader("memo") & ""
        ' Values are passed in the same order as the columns added in Head_Shori.
        DGVmeiT.Rows.Add(w1, w2, w3, w4, w5, w6, w7, w8)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The caller form 閲覧 is shown again before this form is disposed.
        Me.Visible = False : Me.Enabled = False
        閲覧.Visible = True : 閲覧.Enabled = True
        Me.Dispose()
    End Sub

    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub

    Private Sub Meisai_Hyoji_NewVer()
        Dim Taisho, Wform As String
        ' Kiroku is the default table. Only the income and transfer-in categories switch the query
        ' to Nyukin.
        Taisho = "SELECT * from Kiroku WHERE "
        If Meisai_Himoku_Chu = "収入計" Or Meisai_Himoku_Chu = "収入" Or Meisai_Himoku_Chu = "繰入" Then
            Taisho = "SELECT * from Nyukin WHERE "
        End If
        Wform = ""
        ' The checks run in order and a later match overwrites w2 and Wform. If none match, w2
        ' stays empty from Hyoji_Shori and Wform stays empty.
        If Meisai_Himoku_Sho = "現金支払計" Or Meisai_Himoku_Chu = "現金支出" Then
            w2 = " and kubun = '現金支出の記帳'"
            Wform = "現金支払計"
        End If
        If Meisai_Himoku_Sho = "振込支払計" Then
            w2 = " and kubun = '振込支出の記帳'"
            Wform = "振込支出計"
        End If
        If Meisai_Himoku_Chu = "支出計" Then
            w2 = ""
            Wform = "支出計"
        End If
        If Meisai_Himoku_Chu = "収入計" Or Meisai_Himoku_Chu = "収入" Then
            w2 = " and himokuchu='収入'"
            Wform = "収入計"
        End If
        If Meisai_Himoku_Chu = "繰入" Then
            w2 = " and himokuchu='家計繰入'"
            Wform = "繰入"
        End If
        ' Only the item part changes; the period text that Hyoji_Shori appended stays.
        jyoken.Text = jyoken.Text.Replace("  品目/費目は" + Meisai_himoku, "  品目/費目は" + Wform)

        ' Here WSel is the complete statement, starting with the SELECT chosen above.
        WSel = Taisho + w1 + w2 + w3
        MdbCmd = MdbCon.CreateCommand()
        MdbCmd.CommandText = WSel
        MdbReader = MdbCmd.ExecuteReader()
        While MdbReader.Read()
            Hyoji_Line()
        End While
        MdbReader.Close()
        MdbCmd.Dispose()
    End Sub
End Class
