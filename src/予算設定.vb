' Shows one month's budget for each expense category beside past actual spending on a grid, and
' saves edited figures back through OleDb. Header_chng rebuilds the grid: Mokuhyo_Shuukei builds
' the category list and calls Yosan_Yomikomi for the stored year, month and daily budgets,
' Jisseki_Shuukei sums Kiroku rows into the actual columns, and Hyoji_Shori writes the rounded
' figures to the grid. The date range for actuals must be set before a rebuild, by Kako12_Tsuki or
' the MenuItem13/14 handlers, and SwKubun sets how many category levels appear. Update_Yosan
' replaces the stored rows for the month with the grid contents, and Last_Check asks whether to
' save before the menu handlers leave for another screen.
Imports System.Data.OleDb

Public Class 予算設定

    ''' <summary>
    ''' True stops the Activated handler from rebuilding. Load sets it, and the MenuItem1, 3, 9 and
    ''' 17 handlers clear it, so the next activation reloads the grid.
    ''' </summary>
    Private Sw_Active_map As Boolean
    ''' <summary>
    ''' SwKubun sets the category depth: "d" shows only the large level, "c" adds the middle level
    ''' and "s" also adds the small level. Load and Activated start with "c".
    ''' </summary>
    Private SwHani As String,      SwKubun As String       '過去集計範囲区分　1=12ケ月,2=前月のみ　3=前年と前月
    ''' <summary>
    ''' ShuukeiYm (yyyy/mm) is the month whose actuals fill the month column. ShuukeiYmS and
    ''' ShuukeiYmE are exclusive string bounds for the year column, and RangeYmS/RangeYmE bound the
    ''' Kiroku query. The day suffixes /00 and /99 bracket every day of a month in string order.
    ''' </summary>
    Private ShuukeiYm As String,   YosanYm As String       '集計年月　予算設定年月
    Private ShuukeiYmS As String, ShuukeiYmE As String     '集計年月始終
    Private RangeYmS As String,    RangeYmE As String      '実績集計年月範囲始終
    ''' <summary>
    ''' Parallel 1-based arrays filled up to Ikbn by Mokuhyo_Shuukei, with index 0 unused. An entry
    ''' with empty Chu and Shou is a large-level total, and an entry with only Shou empty is a
    ''' middle-level total. Grid row i-1 shows entry i.
    ''' </summary>
    Private Dai() As String, Chu() As String, Shou() As String             '項目内容
    ''' <summary>
    ''' Amounts are held as strings and converted on use. Yosan_Yomikomi recreates the budget arrays
    ''' and Mokuhyo_Shuukei recreates the others, so an entry with no stored row stays Nothing.
    ''' </summary>
    Private GakuY() As String, GakuM() As String, GakuMK() As String       '予算金額 年月月計
    Private GakuD() As String                                              ' 日割
    Private GakuJY() As String, GakuJM() As String, GakuJD() As String     '実績金額 年月日割
    Private Ikbn As Integer = 0                                    '項目数

    ''' <summary>
    ''' Index of the item Kasan_Sub adds to. Kasan_Shori sets it, and Header_chng resets it to 0
    ''' together with the saved key in w1b, w2b and w3b.
    ''' </summary>
    Private Ipos As Integer
    Private w As String, w0 As String, w1 As String,    w2 As String,   w3 As String    '共用
    Private w4 As String,    w5 As String,       w6 As String,    w7 As String,   w8 As String,  w9 As String '共用
    Private ww As String                             '共用
    Private w1b As String, w2b As String, w3b As String                        '実績項目保存用
    Private w1h As String, w2h As String, w3h As String
    Private rcd As Integer
    ''' <summary>
    ''' Marks the grid as edited. A key or mouse release in the grid sets it, and so does copying
    ''' last month's budget. Last_Check prompts to save while it is True.
    ''' </summary>
    Private SwYosanKicho As Boolean
    ''' <summary>
    ''' Grid row numbers, 1-based, that Color_Set highlights; IJJ_Str gives how many entries are
    ''' used.
    ''' </summary>
    Private JJ_Str() As Integer           '表示項目始め
    Private IJJ_Str As Integer            '表示項目数
    Private IhyojiTable As Integer       '表示項目と項目テーブルのポイント　項目テーブルから抜けた時−
    Private Sw_ShoriStep As String

    Private Tit1 As String, Tit2 As String '表題1,2
    Private Wq() As String

    ''' <summary>
    ''' Header_chng replaces the data set, table and columns on every rebuild. The column order here
    ''' is the cell index Update_Yosan reads: 0-2 category, 3 year, 4 month, 5 month total, 6 daily.
    ''' </summary>
    Dim DGV201D As DataSet
    Dim DGV201T As DataTable
    Dim DGV201C1d As DataColumn     ' 項目大
    Dim DGV201C1c As DataColumn     ' 項目中
    Dim DGV201C1s As DataColumn     ' 項目小
    Dim DGV201Cnen As DataColumn    ' 年予算
    Dim DGV201Cmon As DataColumn    ' 月予算
    Dim DGV201Cmd As DataColumn     ' 月計予算
    Dim DGV201Cday As DataColumn    ' 日割予算
    Dim DGV201Cjnen As DataColumn   ' 前年実績
    Dim DGV201Cjmon As DataColumn   ' 前月実績
    Dim DGV201Cjday As DataColumn   ' 日平均実績
    Dim WwCtl As String, BWwCtl As String
    Dim Wg(14) As String
    Private WD As String

    Private Kin As Integer

    Private Swchng As Boolean
    ''' <summary>
    ''' Rebuilds from the database only after Sw_Active_map was cleared, and always returns to the
    ''' 12-month range and the middle-level view.
    ''' </summary>
    Private Sub 閲覧_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        If Sw_Active_map = True Then
            Return
        End If
        Sw_Active_map = True

        Reg_Get()
        SwKubun = "c" : Kako12_Tsuki() '過去集計は前年月
        Header_chng()
    End Sub
    Private Sub 閲覧_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Click

        Color_Set()
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Opens the database, fills the month list, copies colours and the title font from 開始 and
    ''' builds the first grid. Sw_Active_map is set first so the Activated event that follows does
    ''' not build the grid a second time.
    ''' </summary>
    Private Sub 閲覧_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Sw_Active_map = True

        Open_Mdb()

        Dim Myd As DateTime = Now()
        Dim MydY, MydM As Integer
        Dim Myd1 As String
        Dim Splitdb() As String
        ' Year and month are cut from the current-culture text of Now. This expects the date to
        ' start with year then month separated by "/", so "2024/05/17 10:00:00" gives 2024 and 05.
        Myd1 = CStr(Myd)
        Splitdb = Myd1.Split(" ")
        Myd1 = Splitdb(0)
        Splitdb = Myd1.Split("/")
        MydY = CInt(Val(Splitdb(0)))
        MydM = CInt(Val(Splitdb(1)))
        Splitdb(0) = Format(MydY, "####")
        Splitdb(1) = Format(MydM, "##")
        If Splitdb(1).Length = 1 Then
            Splitdb(1) = "0" & Splitdb(1)
        End If
        setteiym.Text = Splitdb(0) & "/" & Splitdb(1)
        ' Adds the current month and the next eleven, wrapping after month 12. Starting at 2024/11
        ' the list runs 2024/11, 2024/12, 2025/01 and on to 2025/10.
        For i = 1 To 12
            Splitdb(0) = Format(MydY, "####")
            Splitdb(1) = Format(MydM, "##")
            If Splitdb(1).Length = 1 Then
                Splitdb(1) = "0" & Splitdb(1)
            End If
            Myd1 = Splitdb(0) & "/" & Splitdb(1)
            setteiym.Items.Add(Myd1)
            MydM += 1
            If MydM > 12 Then
                MydM = 1
                MydY += 1
            End If
        Next
        Me.BackColor = 開始.BackColor

        Me.title.ForeColor = 開始.Title.ForeColor
        Me.title.Font = 開始.Title.Font
        Me.Label1.ForeColor = 開始.Title.ForeColor
        Me.Label2.ForeColor = 開始.Title.ForeColor
        Me.Label3.ForeColor = 開始.Title.ForeColor
        Me.Label4.ForeColor = 開始.Title.ForeColor

        Reg_Get()

        SwKubun = "c" : Kako12_Tsuki() '過去集計は前年月
        Header_chng()

    End Sub
    ''' <summary>
    ''' This only reads the date ranges, so they must already match the month in setteiym. The item
    ''' list must be complete before actuals are summed, because Kasan_Shori looks up positions in
    ''' it.
    ''' </summary>
    Private Sub Header_chng()
        DataGrid1.RowHeaderWidth = 20

        ' Binds the grid to the data set left by the previous call, before a new one replaces it.
        ' Hyoji_Shori binds the new one.
        DataGrid1.SetDataBinding(DGV201D, "tbl201")

        'テーブルスキーマの定義（列タイトル）
        DGV201D = New DataSet("Dt201")
        DGV201T = New DataTable("Tbl201")
        DGV201C1d = DGV201T.Columns.Add("項目　大")
        DGV201C1c = DGV201T.Columns.Add("項目　中")
        DGV201C1s = DGV201T.Columns.Add("項目　小")
        DGV201Cnen = DGV201T.Columns.Add("年予算")
        DGV201Cmon = DGV201T.Columns.Add("月予算")
        DGV201Cmd = DGV201T.Columns.Add("月計予算")
        DGV201Cday = DGV201T.Columns.Add("日割予算")
        DGV201Cjnen = DGV201T.Columns.Add("前年実績")
        DGV201Cjmon = DGV201T.Columns.Add("前月実績")
        DGV201Cjday = DGV201T.Columns.Add("日平均実績")

        Ikbn = 0
        ' RekijitsuYM takes the selected month before Rekijitsu_sub runs, so the Rekijitsu used
        ' for month totals and daily figures belongs to that month. The caption splits the same
        ' text, so it must contain "/".
        RekijitsuYM = setteiym.Text
        Dim aa() As String
        aa = RekijitsuYM.Split("/")

        Rekijitsu_sub()
        DataGrid1.CaptionText = "                      " & aa(0) & "年" & aa(1) & "月予算の設定"
        DGV201D.Tables.Add(DGV201T)
        Mokuhyo_Shuukei()
        w1b = "" : w2b = "" : w3b = ""
        Ipos = 0
        Jisseki_Shuukei()
        Hyoji_Shori()
    End Sub
    ''' <summary>
    ''' Adds one grid row per item and then 30 empty rows for new entries. Each amount is rounded to
    ''' the nearest 100 by adding 50, scaling by 0.01, truncating and scaling back: 1234 becomes
    ''' 12.84, then 12, then 1200, while 1276 becomes 1300. A conversion error stops the fill and
    ''' shows a message.
    ''' </summary>
    Private Sub Hyoji_Shori()
        Dim w10 As Integer
        Try
            DGV201T.Clear()
            DataGrid1.Refresh()
            JJ = 0
            For i = 1 To Ikbn
                w0 = Dai(i)
                w1 = Chu(i)
                w2 = Shou(i)
                w10 = CInt(GakuY(i))
                w10 = CInt(Int((w10 + 50) * 0.01) * 100)
                ' A format made only of # placeholders renders zero as empty text, so a zero
                ' amount shows as a cell of eleven spaces.
                w3 = Format(w10, "##,###,###")
                w3 = w3.PadLeft(11, CChar(" "))

                w10 = CInt(GakuM(i))
                w10 = CInt(Int((w10 + 50) * 0.01) * 100)
                w4 = Format(w10, "##,###,###")
                w4 = w4.PadLeft(11, CChar(" "))
                ' When no month total is held, it is the daily budget times Rekijitsu before
                ' rounding: a daily 1000 with Rekijitsu 30 gives 30000.
                w10 = CInt(GakuMK(i))
                If w10 = 0 Then
                    w10 = CInt(GakuD(i) * Rekijitsu)
                End If
                w10 = CInt(Int((w10 + 50) * 0.01) * 100)
                w5 = Format(w10, "##,###,###")  ' 月計金額
                w5 = w5.PadLeft(11, CChar(" "))
                w10 = CInt(GakuD(i))
                w10 = CInt(Int((w10 + 50) * 0.01) * 100)
                w6 = Format(w10, "##,###,###")
                w6 = w6.PadLeft(11, CChar(" "))
                w10 = CInt(GakuJY(i))
                w10 = CInt(Int((w10 + 50) * 0.01) * 100)
                w7 = Format(w10, "##,###,###")
                w7 = w7.PadLeft(11, CChar(" "))
                w10 = CInt(GakuJM(i))
                w10 = CInt(Int((w10 + 50) * 0.01) * 100)
                ' A zero month actual leaves both the month and daily-average cells as one space.
                ' Otherwise the average is the rounded month figure over Rekijitsu, truncated and
                ' rounded again: 61000 over 30 gives 2033, shown as 2000.
                If w10 = 0 Then
                    w8 = " " : w9 = " "
                Else
                    w8 = Format(w10, "##,###,###")  ' 月計金額
                    w8 = w8.PadLeft(11, CChar(" "))
                    w10 = CInt(Int(w10 / Rekijitsu))
                    w10 = CInt(Int((w10 + 50) * 0.01) * 100)
                    w9 = Format(w10, "##,###,###")  ' 日平均
                    w9 = w9.PadLeft(11, CChar(" "))
                End If
                DGV201T.Rows.Add(w0, w1, w2, w3, w4, w5, w6, w7, w8, w9)
            Next i
            w1 = ""
            For i = 1 To 30
                DGV201T.Rows.Add(w1, w1, w1, w1, w1, w1, w1, w1, w1, w1)
            Next i
            DataGrid1.SetDataBinding(DGV201D, "tbl201")

        Catch ex As Exception
            MsgBox("予算の表示エラー ===" & ex.Message)
        End Try


    End Sub
    ''' <summary>
    ''' Selects each listed row, subtracting 1 for the grid's 0-based row index, and sets the
    ''' grid-wide selection colours used to draw the selected rows.
    ''' </summary>
    Private Sub Color_Set()
        For i = 1 To IJJ_Str

            j = JJ_Str(i) - 1
            DataGrid1.Select(j)
            DataGrid1.SelectionBackColor() = System.Drawing.Color.LightGreen '' 項目背景色
            DataGrid1.SelectionForeColor() = System.Drawing.Color.Black
        Next
    End Sub
    ''' <summary>
    ''' Sums Kiroku amounts per day and category within RangeYmS..RangeYmE. Each sum goes to
    ''' Kasan_Shori once per level shown: the large level always, the middle level unless "d", and
    ''' the small level only with "s". Ordering by category keeps equal keys together, and the
    ''' forward search in Kasan_Shori depends on that.
    ''' </summary>
    Private Sub Jisseki_Shuukei()
        MdbCmd = MdbCon.CreateCommand()
        w = " group by day,himokudai,himokuchu,himokusho order by himokudai,himokuchu,himokusho,day "
        w0 = " day between ? and ?"
        MdbCmd.CommandText = "SELECT sum(gaku) as gakukei,day,himokudai,himokuchu,himokusho FROM Kiroku where " & w0 & w
        ' OleDb binds ? markers by position in the order the parameters are added; the parameter
        ' names are not used for matching.
        MdbCmd.Parameters.AddWithValue("@RangeYmS", RangeYmS)
        MdbCmd.Parameters.AddWithValue("@RangeYmE", RangeYmE)
        MdbReader = MdbCmd.ExecuteReader()
        While MdbReader.Read()
            w0 = CStr(MdbReader("day"))               '日付
            w = CStr(MdbReader("gakukei"))          '金額
            w1 = CStr(MdbReader("himokudai"))  '項目名
            w2 = ""            '項目名
            w3 = ""            '項目名
            '項目処理 (サブルーチン)   実績加算処理
            Kasan_Shori()
            If SwKubun <> "d" Then
                w2 = CStr(MdbReader("himokuchu"))
                Kasan_Shori()  '  実績加算処理
            End If
            If SwKubun = "s" Then
                w3 = CStr(MdbReader("himokusho"))
                Kasan_Shori()  '  実績加算処理
            End If
        End While
        MdbReader.Close()
        MdbCmd.Dispose()
    End Sub
    '-----------次項目処理
    Private Sub Kasan_Shori()
        ' Adds the current sum to the item whose joined Dai, Chu and Shou equals the joined w1, w2
        ' and w3. A key equal to the last match reuses Ipos. A key that sorts below it restarts
        ' the scan at item 1, and any other key is scanned from Ipos. A key with no match from
        ' there on is dropped, and Ipos and the saved key stay unchanged.
        Dim SaiInp As String
        Dim i1 As Integer
        Dim w5 As String

        SaiInp = w1 & w2 & w3
        w5 = w1b & w2b & w3b
        If SaiInp = w5 Then
            '前回と同じ項目
            Kasan_Sub()
            Return
        End If
        ' Within one Kiroku row the key grows from large to middle to small, so the next row's
        ' large key sorts below the saved one and forces a rescan from 1. After A, x, 1 the key
        ' "A" is below "Ax1".
        If SaiInp < w5 Then
            i1 = 1
        Else
            '次の項目
            i1 = Ipos
        End If
        For II = i1 To Ikbn
            w5 = Dai(II) & Chu(II) & Shou(II)
            If SaiInp = w5 Then
                Ipos = II
                w1b = w1 : w2b = w2 : w3b = w3
                Kasan_Sub()
                Return
            End If
        Next II
    End Sub
    ''' <summary>
    ''' Adds the amount in w to the item at Ipos. Val turns non-numeric text into 0. The local w3
    ''' hides the field of the same name, so the caller's small-level key is not changed.
    ''' </summary>
    Private Sub Kasan_Sub()
        Dim w3 As Integer
        w3 = CInt(Val(w))
        ' The day text must have at least seven characters: "2024/04/15" matches ShuukeiYm
        ' "2024/04". The year test compares strings strictly, so one row can count in both
        ' columns.
        If w0.Substring(0, 7) = ShuukeiYm Then '' 今月
            GakuJM(Ipos) = CStr(CDbl(GakuJM(Ipos)) + w3)
        End If
        If w0 > ShuukeiYmS And w0 < ShuukeiYmE Then '' 選択月一年間合計(一年前からの合計)
            GakuJY(Ipos) = CStr(CDbl(GakuJY(Ipos)) + w3)
        End If
    End Sub
    '-----------目標項目（金額欄）読込
    Private Sub Mokuhyo_Shuukei()
        ' Items come from the union of the two category tables. A large entry starts when the
        ' large name differs from the previous row's, and a middle entry when large plus middle
        ' differs, so the rows must arrive grouped. With "c", the rows (A,x,1), (A,x,2), (A,y,1)
        ' give A, A/x and A/y. With "s" they give A, A/x, A/x/1, A/x/2, A/y and A/y/1.
        MdbCmd = MdbCon.CreateCommand()
        w = "SELECT himokuDai, himokuChu,himokuShou FROM GenkinHimoku "
        w = w & "union  SELECT himokuDai,himokuChu,himokuShou FROM FurikomiHimoku "
        MdbCmd.CommandText = w
        MdbReader = MdbCmd.ExecuteReader()
        w4 = ""
        w5 = ""
        While MdbReader.Read()
            w1 = CStr(MdbReader("himokuDai"))  '項目名
            w2 = CStr(MdbReader("himokuChu"))  '項目名/
            w3 = CStr(MdbReader("himokuShou"))  '項目名/

            If w4 <> w1 Then
                Ikbn = Ikbn + 1
                ReDim Preserve Dai(Ikbn)
                ReDim Preserve Chu(Ikbn)
                ReDim Preserve Shou(Ikbn)
                Dai(Ikbn) = w1
                Chu(Ikbn) = ""
                Shou(Ikbn) = ""
                w4 = w1
            End If
            If w5 <> w1 & w2 Then
                w5 = w1 & w2
                If SwKubun <> "d" Then
                    Ikbn = Ikbn + 1
                    ReDim Preserve Dai(Ikbn)
                    ReDim Preserve Chu(Ikbn)
                    ReDim Preserve Shou(Ikbn)
                    Dai(Ikbn) = w1
                    Chu(Ikbn) = w2
                    Shou(Ikbn) = ""
                End If
            End If
            If SwKubun = "s" Then
                Ikbn = Ikbn + 1
                ReDim Preserve Dai(Ikbn)
                ReDim Preserve Chu(Ikbn)
                ReDim Preserve Shou(Ikbn)
                Dai(Ikbn) = w1
                Chu(Ikbn) = w2
                Shou(Ikbn) = w3
            End If

        End While
        MdbReader.Close()
        MdbCmd.Dispose()

        ' The actual arrays are recreated empty here, so every rebuild sums actuals from nothing.
        ReDim GakuMK(Ikbn)              ' 予算
        ReDim GakuJY(Ikbn)              ' 実績
        ReDim GakuJM(Ikbn)              ' 実績
        ReDim GakuJD(Ikbn)              ' 実績
        YosanYm = setteiym.Text
        Yosan_Yomikomi()

    End Sub
    '-----------予算読込
    Private Sub Yosan_Yomikomi()

        ' Reads the budgets for YosanYm. Yosan rows are keyed by day text: "yyyy" holds the year
        ' budget, "yyyy/mm" the month budget and "yyyy/mm/00" the daily budget. When several rows
        ' match, the last one read wins.
        MdbCmd = MdbCon.CreateCommand()
        ReDim GakuY(Ikbn)              ' 予算
        ReDim GakuM(Ikbn)              ' 予算
        ReDim GakuD(Ikbn)              ' 予算
        For II = 1 To Ikbn
            MdbCmd.Parameters.Clear()
            MdbCmd.Parameters.AddWithValue("@day", YosanYm.Substring(0, 4))
            ' A large-level item matches rows with an empty middle name; other items match all
            ' three names, so a middle item with an empty Shou finds rows stored with an empty
            ' small name. The parameters follow the order of the ? markers, day first.
            If Chu(II) = "" And Shou(II) = "" Then  '大項目
                w = " and himokudai=? and himokuchu=''"
                MdbCmd.Parameters.AddWithValue("@dai", Dai(II))
            Else
                w = " and himokusho=? and himokuchu=? and himokudai=?"
                MdbCmd.Parameters.AddWithValue("@sho", Shou(II))
                MdbCmd.Parameters.AddWithValue("@chu", Chu(II))
                MdbCmd.Parameters.AddWithValue("@dai", Dai(II))
            End If
            MdbCmd.CommandText = ("SELECT gaku FROM Yosan where day=?" & w)
            MdbReader = MdbCmd.ExecuteReader()
            While MdbReader.Read()
                w = CStr(MdbReader("gaku"))
                GakuY(II) = w
            End While
            MdbReader.Close()
        Next
        For II = 1 To Ikbn
            MdbCmd.Parameters.Clear()
            ' The trailing % lets LIKE match both the month row and the /00 daily row.
            MdbCmd.Parameters.AddWithValue("@day", YosanYm & "%")
            If Chu(II) = "" And Shou(II) = "" Then  '大項目
                w = " and himokudai=? and himokuchu=''"
                MdbCmd.Parameters.AddWithValue("@dai", Dai(II))
            Else
                w = " and himokusho=? and himokuchu=? and himokudai=?"
                MdbCmd.Parameters.AddWithValue("@sho", Shou(II))
                MdbCmd.Parameters.AddWithValue("@chu", Chu(II))
                MdbCmd.Parameters.AddWithValue("@dai", Dai(II))
            End If
            MdbCmd.CommandText = ("SELECT day,gaku FROM Yosan where day like ?" & w)
            MdbReader = MdbCmd.ExecuteReader()
            While MdbReader.Read()
                w0 = CStr(MdbReader("day"))
                w = CStr(MdbReader("gaku"))
                Wq = w0.Split("/")
                ' Two slashes mark the yyyy/mm/00 row, which fills the daily column; the yyyy/mm
                ' row fills GakuM.
                If UBound(Wq) = 2 Then
                    GakuD(II) = w
                Else
                    GakuM(II) = w
                End If
            End While
            MdbReader.Close()
        Next
        MdbCmd.Dispose()
    End Sub

    ''' <summary>
    ''' Leaves for Map_kaishi_Start, but a Cancel answer to the save prompt keeps the form open. The
    ''' database is closed and the settings are saved with Reg_Put before the form is hidden.
    ''' </summary>
    Private Sub MenuItem9_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
        Sw_Active_map = False
        Last_Check() : If rcd = MsgBoxResult.Cancel Then Return
        Close_Mdb() '' 20111011 追加

        Reg_Put()
        Me.Visible = False
        Me.Enabled = False
        Map_kaishi_Start()

    End Sub


    ''' <summary>
    ''' Pads a one-digit month and rebuilds in the 12-month range. Nothing is rebuilt when the text
    ''' equals the month already loaded, which also stops a repeat event raised by setting Text.
    ''' Text without "/" is refused.
    ''' </summary>
    Private Sub setteiym_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles setteiym.SelectedValueChanged
        w = setteiym.Text
        Wq = w.Split("/")
        If UBound(Wq) < 1 Then
            'シナリオの記録年月が異常の場合の処理　異常ストーリーは処理を中止する。
            MsgBox("予算設定月が誤っています")
            Return
        End If


        If Wq(1).Length = 1 Then Wq(1) = "0" & Wq(1)
        setteiym.Text = Wq(0) & "/" & Wq(1)
        If RekijitsuYM = setteiym.Text Then
            Return
        End If
        RekijitsuYM = setteiym.Text
        Rekijitsu_sub()
        Kako12_Tsuki()
        Header_chng()
    End Sub

    Private Sub setteiym_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles setteiym.KeyUp

        ' Enter rebuilds even for the month already shown, so it also reloads the grid from the
        ' database.
        If e.KeyCode = Keys.Enter Then
            Wq = setteiym.Text.Split("/")
            If UBound(Wq) < 1 Then
                'シナリオの記録年月が異常の場合の処理　異常ストーリーは処理を中止する。
                MsgBox("予算設定月が誤っています")
                Return
            End If
            If Wq(1).Length = 1 Then Wq(1) = "0" & Wq(1)
            setteiym.Text = Wq(0) & "/" & Wq(1) : RekijitsuYM = setteiym.Text
            Rekijitsu_sub()
            Kako12_Tsuki()
            Header_chng()
        End If
    End Sub

    Private Sub MenuItem8_Click_2(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        System.Diagnostics.Process.Start(HelpUrl)
    End Sub

    ''' <summary>
    ''' Any key release counts as an edit, so leaving the form afterwards brings up the save prompt.
    ''' </summary>
    Private Sub DataGrid1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGrid1.KeyUp

        SwYosanKicho = True
    End Sub

    ''' <summary>
    ''' A mouse release also counts as an edit and applies the highlight again.
    ''' </summary>
    Private Sub DataGrid1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGrid1.MouseUp
        Color_Set()
        SwYosanKicho = True
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Leaves for Map_Kicho_Start after the save prompt and stays open on Cancel.
    ''' </summary>
    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click

        Last_Check() : If rcd = MsgBoxResult.Cancel Then Return
        Me.Enabled = False
        Me.Visible = False

        Reg_Put()
        Map_Kicho_Start()
    End Sub


    ''' <summary>
    ''' Ends through Owari_Owari after the prompt; the settings are saved and the connection is
    ''' closed first.
    ''' </summary>
    Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click

        Last_Check() : If rcd = MsgBoxResult.Cancel Then Return
        Reg_Put()
        MdbCon.Close()
        Owari_Owari()
    End Sub


    Private Sub MenuItem3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        Sw_Active_map = False

        Last_Check() : If rcd = MsgBoxResult.Cancel Then Return

        ' Errors while hiding the form are ignored so the switch to Map_Etsuran_Start still
        ' happens.
        Try
            Me.Enabled = False
            Me.Visible = False
        Catch ex As Exception

        End Try

        Map_Etsuran_Start()
    End Sub
    ''' <summary>
    ''' Sets rcd for the callers. It is 1, which is not Cancel, when nothing was edited, and
    ''' otherwise the Yes/No/Cancel answer. No drops the edits without saving.
    ''' </summary>
    Private Sub Last_Check()
        rcd = 1
        If SwYosanKicho = True Then
            ' Cancel, or a save that fails, keeps the edited flag, and callers stay on this screen.
            rcd = CInt(MsgBox("記入した予算を記録しますか?", MsgBoxStyle.YesNoCancel))
            If rcd = MsgBoxResult.Yes Then Update_Yosan()
            If rcd <> MsgBoxResult.Cancel Then SwYosanKicho = False

        End If
    End Sub
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        Sw_Active_map = False
        Last_Check() : If rcd = MsgBoxResult.Cancel Then Return
        Me.Visible = False
        Me.Enabled = False
        Map_yosan_Taihi_Start()
    End Sub

    ''' <summary>
    ''' Saves without asking. The flag is cleared first so that a failed insert can set it back.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        SwYosanKicho = False : Update_Yosan()
    End Sub

    ''' <summary>
    ''' Replaces the stored budget for the setteiym month with the grid. Each grid row writes up to
    ''' three rows, keyed "yyyy", "yyyy/mm" and "yyyy/mm/00", and skips amounts that are not above
    ''' zero. The grid shows figures rounded to 100, so untouched amounts are saved rounded.
    ''' </summary>
    Private Sub Update_Yosan()
        Dim ar() As String, arj() As String
        Dim Rc As Integer
        Open_Mdb()
        ww = setteiym.Text.Substring(0, 4)
        If Rc <> RcdOK Then
        End If
        ' Deletes the year row and month rows of the category levels shown in the grid; rows of the
        ' levels hidden by SwKubun stay.
        w = If(SwKubun = "d", " and himokuchu=''", If(SwKubun = "c", " and himokusho=''", ""))
        MdbCmd = New OleDbCommand("delete from Yosan where day=?" & w, MdbCon)
        MdbCmd.Parameters.AddWithValue("@day", ww)
        Rc = MdbCmd.ExecuteNonQuery()
        ww = setteiym.Text & "%"
        MdbCmd = New OleDbCommand("delete from Yosan where day like ?" & w, MdbCon)
        MdbCmd.Parameters.AddWithValue("@day", ww)
        Rc = MdbCmd.ExecuteNonQuery()
        If Rc <> RcdOK Then
        End If
        MdbCmd.Dispose()
        ' JJ becomes the last row index of the bound table, so both the item rows and the blank
        ' rows below them are covered.
        JJ = Me.BindingContext(DataGrid1.DataSource, DataGrid1.DataMember).Count - 1

        ReDim ar(3) : ReDim arj(3)
        arj(1) = setteiym.Text.Substring(0, 4)
        arj(2) = setteiym.Text : RekijitsuYM = arj(2)
        Rekijitsu_sub()
        arj(3) = arj(2) & "/00"
        For i = 0 To JJ
            w5 = CStr(DataGrid1.Item(i, 2))     '小項目
            w6 = CStr(DataGrid1.Item(i, 1))     '中項目
            w7 = CStr(DataGrid1.Item(i, 0))     '大項目
            ' Grid row i belongs to item i+1, and for those rows the stored category overrides
            ' edited category cells. Rows past Ikbn, such as typed-in blank rows, are saved with
            ' whatever category they hold.
            j = i + 1
            If j <= Ikbn Then
                If Dai(j) <> w7 Or Chu(j) <> w6 Or Shou(j) <> w5 Then
                    MsgBox("区分が変わっています 無視して元の区分を使います=" & Dai(j) & ":" & Chu(j) & ":" & Shou(j) & " 今の区分=" & w7 & ":" & w6 & ":" & w5)
                    w7 = Dai(j) : w6 = Chu(j) : w5 = Shou(j)
                End If
            End If
            w2 = w7 & w6 & w5            '項目　大中小
            ' Format(0, "###") gives no digits, so the first row's number is the prefix alone.
            w3 = "番号" & Format(i, "###")     '番号
            w8 = ""                     '摘要　未使用
            w9 = ""                    '金額　未使用

            ar(1) = CStr(DataGrid1.Item(i, 3))       '年予算額
            ar(1) = ar(1).Replace(",", "")
            ar(2) = CStr(DataGrid1.Item(i, 4))       '月予算額
            ar(2) = ar(2).Replace(",", "")
            ar(3) = CStr(DataGrid1.Item(i, 6))       '日割予算額
            ar(3) = ar(3).Replace(",", "")
            ar(0) = CStr(DataGrid1.Item(i, 5))       '月計予算額
            ar(0) = ar(0).Replace(",", "")
            ' With no daily amount but a month total, the daily budget is the total over
            ' Rekijitsu, truncated: 30000 with 30 saves 1000. The month total itself is never
            ' stored.
            If Val(ar(3)) = 0 And Val(ar(0)) > 0 Then
                ar(3) = CStr(Int(Val(CDbl(ar(0)) / Rekijitsu)))
            End If
            ' Index j pairs each key form in arj with its amount in ar. Val ignores padding
            ' spaces, so blank cells give 0 and are skipped.
            For j = 1 To 3
                w1 = arj(j)
                w4 = ar(j)        '金額
                If Val(w4) > 0 Then
                    ' The INSERT names no columns and OleDb binds by position, so the nine values
                    ' must follow the table's column order.
                    MdbCmd = New OleDbCommand("insert into Yosan  values(?,?,?,?,?,?,?,?,?)", MdbCon)
                    For Each prm As String In New String() {w1, w2, w3, w4, w5, w6, w7, w8, w9}
                        MdbCmd.Parameters.AddWithValue("?", prm)
                    Next
                    Try
                        Rc = MdbCmd.ExecuteNonQuery()
                        If Rc <> RcdOK Then
                        End If

                    Catch ex As Exception
                        Rc = 99
                        ' A failed save keeps the edited flag and answers as Cancel does, so callers stay.
                        MsgBox("予算の記録エラー ===" & w1 & " " & w2 & " " & ex.Message)
                        SwYosanKicho = True : rcd = MsgBoxResult.Cancel
                    End Try
                End If
            Next
        Next
        MdbCmd.Dispose()
    End Sub

    ''' <summary>
    ''' Goes back to the 12-month range and rebuilds.
    ''' </summary>
    Private Sub MenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem12.Click
        Kako12_Tsuki() : Header_chng()
    End Sub

    ''' <summary>
    ''' Sets a 12-month range ending with the month before setteiym. For 2024/05, actuals run from
    ''' 2023/05/00 to 2024/04/99, the year column sums that span and the month column takes 2024/04.
    ''' For 2024/01 the month wraps to 2023/12 and the range starts at 2023/01/00.
    ''' </summary>
    Private Sub Kako12_Tsuki()  ' 予算集計月の前年より1年間
        SwHani = "1"
        w = setteiym.Text
        Wq = w.Split("/")
        i = CInt(Val(Wq(0)) - 1)
        If Wq(1).Length = 1 Then
            Wq(1) = "0" & Wq(1)
        End If
        RangeYmS = Format(i, "####") & "/" & Wq(1) & "/00"
        j = CInt(Val(Wq(1)) - 1)
        If j = 0 Then
            j = 12 : i = CInt(Val(Wq(0) - 1))
        Else
            i = CInt(Val(Wq(0)))
        End If
        Wq(0) = Format(i, "####")
        Wq(1) = Format(j, "##")
        If Wq(1).Length = 1 Then
            Wq(1) = "0" & Wq(1)
        End If

        ShuukeiYm = Wq(0) & "/" & Wq(1)
        RangeYmE = ShuukeiYm & "/99"
        ShuukeiYmS = RangeYmS
        ShuukeiYmE = RangeYmE
    End Sub
    ''' <summary>
    ''' Previous month only. "9999/99/99" lies above "0000/00/00", so no day falls strictly between
    ''' the year bounds and the year column stays empty. For 2024/01 the actuals come from
    ''' 2023/12/00 to 2023/12/99.
    ''' </summary>
    Private Sub MenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem13.Click
        SwHani = "2"
        w = setteiym.Text
        Wq = w.Split("/")
        ShuukeiYmS = "9999/99/99"
        ShuukeiYmE = "0000/00/00"
        w = setteiym.Text
        Wq = w.Split("/")
        i = CInt(Wq(0))
        j = CInt(Val(Wq(1) - 1))

        If j = 0 Then
            j = 12 : i = i - 1
        End If
        Wq(0) = Format(i, "####")
        Wq(1) = Format(j, "##")
        If Wq(1).Length = 1 Then
            Wq(1) = "0" & Wq(1)
        End If
        ShuukeiYm = Wq(0) & "/" & Wq(1)
        RangeYmS = ShuukeiYm & "/00"  ' 実績集計の月初
        RangeYmE = ShuukeiYm & "/99"  ' 実績集計の月末
        Header_chng()
    End Sub

    ''' <summary>
    ''' Previous calendar year plus previous month. For 2024/05, actuals are read from 2023/01/00 to
    ''' 2024/04/99, the year column sums 2023/01 to 2023/12, and the month column takes 2024/04.
    ''' </summary>
    Private Sub MenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem14.Click
        SwHani = "3"
        w = setteiym.Text
        Wq = w.Split("/")
        ' 前年と前月
        i = CInt(Val(Wq(0) - 1))
        RangeYmS = Format(i, "####") & "/01/00"  ' 実績集計の月初
        ShuukeiYmS = Format(i, "####") & "/01/00"  '  前年の集計始月
        ShuukeiYmE = Format(i, "####") & "/12/99"  ' 前年の集計終月
        j = CInt(Val(Wq(1)) - 1)
        If j = 0 Then
            j = 12 : i = CInt(Val(Wq(0) - 1))
        Else
            i = CInt(Val(Wq(0)))
        End If
        Wq(1) = Format(j, "##") : Wq(0) = Format(i, "####")
        If Wq(1).Length = 1 Then
            Wq(1) = "0" & Wq(1)
        End If
        ShuukeiYm = Wq(0) & "/" & Wq(1)
        RangeYmE = ShuukeiYm & "/99"   ' 前月の集計終日
        Header_chng()
    End Sub


    Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem11.Click
        ' Changes the category depth and rebuilds, keeping the current date range.
        SwKubun = "d" : Header_chng()
    End Sub

    Private Sub MenuItem15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem15.Click
        SwKubun = "c" : Header_chng()
    End Sub

    Private Sub MenuItem16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem16.Click
        SwKubun = "s" : Header_chng()
    End Sub

    ''' <summary>
    ''' Loads the previous month's stored budget into the grid and leaves the actual columns as they
    ''' are. It is marked edited so that leaving asks to save it under the current month. For
    ''' 2024/01 it reads 2023/12, including the 2023 year budget.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        Wq = setteiym.Text.Split("/")
        i = CInt(Val(Wq(1) - 1))
        j = CInt(Val(Wq(0)))
        If i < 1 Then
            i = 12 : j = j - 1
        End If
        Wq(0) = Format(j, "####")
        Wq(1) = Format(i, "##")
        If Wq(1).Length = 1 Then
            Wq(1) = "0" & Wq(1)
        End If
        YosanYm = Wq(0) & "/" & Wq(1)
        Yosan_Yomikomi()
        SwYosanKicho = True
        Hyoji_Shori()
    End Sub

    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        ' Leaves for Map_Niishi_Start after the save prompt and stays open on Cancel.
        Last_Check() : If rcd = MsgBoxResult.Cancel Then Return
        Reg_Put()
        Me.Enabled = False
        Me.Visible = False
        Map_Niishi_Start()
    End Sub

    Private Sub MenuItem17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem17.Click
        ' Shows 検索 without a save prompt, and clears Sw_Active_map so the next activation rebuilds
        ' the grid.
        Sw_Active_map = False
        Call 検索.Show()
    End Sub
End Class
