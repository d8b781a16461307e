' Builds a budget-versus-actual comparison grid for 14 periods counted back from the date typed in
' kitenbi. Header_chng is the hub that nearly every event calls. It fills Hdr with the period
' labels by day, month or year according to Sw. It then calls Yosan_Yomikomi, which feeds budget
' records into G_Ctr(...,1) through Store_Yosan, and Jisseki_Yomikomi, which adds actuals into
' G_Ctr(...,2). Finally it writes three rows per category (予算, 実績, 差) into a fresh DataTable bound
' to DataGrid1. The readers and Store_Yosan pass values through shared class fields (w0–w4, Wq,
' Ipos, IposD, Rekijitsu) rather than parameters, so their call order matters.
Imports System.Data.OleDb
Public Class 予算実績対比
    ''' <summary>
    ''' Hdr(1..14) holds the period labels, with index 1 the newest; Reki(i) holds the multiplier
    ''' for wYosan(i) in Yosan_Yomikomi.
    ''' </summary>
    Dim Reki(512) As Integer, Hdr(15) As String
    ''' <summary>
    ''' Sw selects the period unit: "d", "m" or "y"; Header_chng treats an empty value as "d".
    ''' </summary>
    Dim Sw As String = "m"  'Header_chng set月単位表示
    ''' <summary>
    ''' SwCtl selects which category level is kept from the budget table: "dai", "chu", or anything
    ''' else for the full three-field match.
    ''' </summary>
    Dim SwCtl As String = "chu"
    Dim Kg(14) As Integer
    Dim IG, II, JJ As Integer
    ''' <summary>
    ''' G_Ctr(category, column 1..14, 1 = budget / 2 = actual); category indexes run 1..Ikbn.
    ''' </summary>
    Dim G_Ctr(10000, 14, 2) As Integer
    ''' <summary>
    ''' Dai/Chu/Shou hold the three key fields of the category at each G_Ctr index.
    ''' </summary>
    Dim Dai(10000), Chu(10000), Shou(10000) As String
    ''' <summary>
    ''' Ikbn is the number of categories collected so far; Header_chng resets it to 0 before each
    ''' reload.
    ''' </summary>
    Dim Ikbn As Integer = 0
    ''' <summary>
    ''' Ipos is the category index found or created in Store_Yosan; IposD is the period column for a
    ''' budget record, where 0 means no matching column.
    ''' </summary>
    Dim Ipos, IposD As Integer
    Dim SwHani, SwKubun As String
    Dim YosanYm As String
    Dim RangeYmS, RangeYmE As String '2004/11/01-2004/11/30 その範囲を指定するため
    Dim w, w0, w1, w2, w3, w4, w5, w6, w7, w8, w9, ww As String '2004/11/01-2004/11/30
    Dim w1b, w2b, w3b, w1h, w2h, w3h As String
    ''' <summary>
    ''' JJ_Str(1..IJJ_Str) records the table row counter of each 予算 row so Color_Set can highlight
    ''' it.
    ''' </summary>
    Dim JJ_Str(), IJJ_Str, IhyojiTable As Integer
    Dim Tit1 As String
    Dim Tit2 As String
    Dim Wq() As String '西暦年　月　日　に分解する為に
    Dim DGV211D As DataSet
    Dim DGV211T As DataTable
    Dim DGV211C1d, DGV211C1c, DGV211C1s, DGV211Cyjs As DataColumn
    Dim DGV211C1, DGV211C2, DGV211C3, DGV211C4, DGV211C5 As DataColumn
    Dim DGV211C6, DGV211C7, DGV211C8, DGV211C9, DGV211C10 As DataColumn
    Dim DGV211C11, DGV211C12 As DataColumn
    Dim WwCtl, BWwCtl As String
    Dim Wg(14) As String
    Dim WD As String
    Dim Kin As Integer
    Dim Swchng As Boolean


    Private Sub 予算実績対比_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

        ' The connection is reopened and the grid fully rebuilt every time the form is activated.
        Call Open_Mdb()

        Call Header_chng()


    End Sub


    Private Sub 予算実績対比_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Click
        Call Color_Set()
        Me.Refresh()
    End Sub

    Private Sub 予算実績対比_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        BackColor = 開始.BackColor
        Me.title.ForeColor = 開始.Title.ForeColor
        Me.title.Font = 開始.Title.Font

        Label1.ForeColor = 開始.Title.ForeColor
        Label2.ForeColor = 開始.Title.ForeColor
        Dim i, j, k As Integer
        ' The current time is converted to a culture-formatted string, and its date part is split
        ' on "/" taking year, month, day in that order; the month and day are then padded to two
        ' digits.
        Dim t0 As String = System.DateTime.Now
        Dim t2() As String
        t2 = t0.Split(New Char() {" "c})
        t2 = t2(0).Split(New Char() {"/"c})
        k = CInt(Val(t2(0)))
        j = CInt(Val(t2(1)))
        i = CInt(Val(t2(2)))
        t0 = Format(k, "####")
        w1 = Format(j, "##")
        w2 = Format(i, "##")
        If (w1.Length = 1) Then w1 = "0" + w1
        If (w2.Length = 1) Then w2 = "0" + w2
        YosanYm = t0 + "/" + w1 + "/" + w2
        kitenbi.Text = YosanYm

        BackColor = 開始.BackColor
        Me.title.ForeColor = 開始.Title.ForeColor
        Me.title.Font = 開始.Title.Font

        ' Open_Mdb runs before Header_chng because both readers create commands on MdbCon.
        Call Open_Mdb()

        Call Reg_Get()
        Call Header_chng()

    End Sub

    ''' <summary>
    ''' Rebuilds everything from scratch: new DataSet and DataTable with four label columns plus 14
    ''' period columns, a fresh load of budget and actual amounts, then the grid rows.
    ''' </summary>
    Private Sub Header_chng()
        Dim iz, k1 As Integer
        Dim k, l As Long
        Dim w0 As Date
        Dim d0 As String
        Dim Ds0 As String

        DataGrid1.RowHeaderWidth = 20 'DataGridの左幅サイズ変更

        DataGrid1.SetDataBinding(DGV211D, "tbl211")
        'データポインタ

        DGV211D = New DataSet("Dt211")
        DGV211T = New DataTable("Tbl211")
        DGV211C1d = DGV211T.Columns.Add("項目　大")
        DGV211C1c = DGV211T.Columns.Add("項目　中")
        DGV211C1s = DGV211T.Columns.Add("項目　小")
        DGV211Cyjs = DGV211T.Columns.Add("  表示行")

        ' If kitenbi does not parse as a date, the user is warned and the box is reset to the date
        ' part of Now before parsing again.
        Try
            w0 = CDate(kitenbi.Text)
        Catch ex As Exception
            MsgBox("正しい日付を指定してください Err1=" + kitenbi.Text)
            Wq = Split(Now, " ")
            kitenbi.Text = Wq(0)
            w0 = CDate(kitenbi.Text)
        End Try
        ' The Date is turned back into a culture-formatted string and split on "/"; spaces are
        ' removed and parts padded to two digits so the labels compare equal to the zero-padded
        ' "day" strings in the tables.
        d0 = w0

        If (Sw = "") Then Sw = "d"
        Wq = d0.Split(New Char() {"/"c})


        Wq(1) = Wq(1).Replace(" ", "")
        If Wq(1).Length = 1 Then Wq(1) = "0" + Wq(1)
        Wq(2) = Wq(2).Replace(" ", "")
        If Wq(2).Length = 1 Then Wq(2) = "0" + Wq(2)

        Select Case (Sw)
            Case "d"
                d0 = Wq(0) + "/" + Wq(1) + "/" + Wq(2)
                Hdr(1) = d0
                ' Day mode: Hdr(1) is the start date and Hdr(2..14) step back one day each.
                For i = 2 To 14
                    j = (i - 1) * -1
                    d0 = DateAdd(DateInterval.Day, j, w0)
                    Wq = d0.Split(New Char() {"/"c})
                    Wq(1) = Wq(1).Replace(" ", "")
                    If Wq(1).Length = 1 Then Wq(1) = "0" + Wq(1)
                    Wq(2) = Wq(2).Replace(" ", "")
                    If Wq(2).Length = 1 Then Wq(2) = "0" + Wq(2)
                    d0 = Wq(0) + "/" + Wq(1) + "/" + Wq(2)
                    Hdr(i) = d0
                Next
            Case "m"
                d0 = Wq(0) + "/" + Wq(1)
                Hdr(1) = d0
                iz = Val(Wq(0))
                k1 = Val(Wq(1))
                ' Month mode steps back one month per column; when the month reaches 0 it wraps to
                ' 12 and the year drops, e.g. year Y month 02 gives Y/01 then (Y-1)/12.
                For i = 2 To 14
                    k1 = k1 - 1
                    If (k1 = 0) Then
                        k1 = 12
                        iz = iz - 1
                    End If
                    Wq(0) = Format(iz, "####")
                    Wq(1) = Format(k1, "##")
                    Wq(1) = Wq(1).Replace(" ", "")
                    If Wq(1).Length = 1 Then Wq(1) = "0" + Wq(1)
                    d0 = Wq(0) + "/" + Wq(1)
                    Hdr(i) = d0
                Next
            Case "y"
                d0 = Wq(0)
                Hdr(1) = d0
                j = Val(d0)

                ' Year mode: Hdr(2..14) are the 13 preceding years.
                For i = 2 To 14
                    j = j - 1
                    d0 = Format(j, "####")
                    Hdr(i) = d0
                Next
        End Select

        ' d0 now becomes the suffix appended to each period column name (月 or 年, nothing for
        ' days).
        Select Case (Sw)
            Case "d"
                d0 = ""
                Tit1 = "日別"
            Case "m"
                d0 = "月"
                Tit1 = "月別"
            Case "y"
                d0 = "年"
                Tit1 = "年別"
        End Select

        ' Categories are re-collected on every rebuild; Store_Yosan zeroes a row's cells when it
        ' first creates it, so stale G_Ctr values are not reused.
        Ikbn = 0

        ' Budget must be read first: Jisseki_Yomikomi only adds to categories already created by
        ' Store_Yosan, so actuals with no budget category are dropped.
        Call Yosan_Yomikomi()
        Call Jisseki_Yomikomi()

        ' In day mode the labels shift right one place and column 1 becomes the running total 累計;
        ' the oldest loaded day, in Hdr(14), is pushed out of view.
        If (Sw = "d") Then
            For i = 13 To 1 Step -1
                Hdr(i + 1) = Hdr(i)
            Next
            Hdr(1) = "累計"

        End If

        ' The 14 period column names must be distinct, since DataTable column names must be
        ' unique.
        Ds0 = Hdr(1) & d0
        DGV211C1 = DGV211T.Columns.Add(Ds0)

        Ds0 = Hdr(2) & d0
        DGV211C1 = DGV211T.Columns.Add(Ds0)

        Ds0 = Hdr(3) & d0
        DGV211C1 = DGV211T.Columns.Add(Ds0)

        Ds0 = Hdr(4) & d0
        DGV211C1 = DGV211T.Columns.Add(Ds0)

        Ds0 = Hdr(5) & d0
        DGV211C1 = DGV211T.Columns.Add(Ds0)

        Ds0 = Hdr(6) & d0
        DGV211C1 = DGV211T.Columns.Add(Ds0)

        Ds0 = Hdr(7) & d0
        DGV211C1 = DGV211T.Columns.Add(Ds0)

        Ds0 = Hdr(8) & d0
        DGV211C1 = DGV211T.Columns.Add(Ds0)

        Ds0 = Hdr(9) & d0
        DGV211C1 = DGV211T.Columns.Add(Ds0)

        Ds0 = Hdr(10) & d0
        DGV211C1 = DGV211T.Columns.Add(Ds0)

        Ds0 = Hdr(11) & d0
        DGV211C1 = DGV211T.Columns.Add(Ds0)

        Ds0 = Hdr(12) & d0
        DGV211C1 = DGV211T.Columns.Add(Ds0)

        Ds0 = Hdr(13) & d0
        DGV211C1 = DGV211T.Columns.Add(Ds0)

        Ds0 = Hdr(14) & d0
        DGV211C1 = DGV211T.Columns.Add(Ds0)

        DGV211D.Tables.Add(DGV211T)

        ' The same right shift is applied to the amounts, then column 1 is set to the sum of
        ' columns 2..14 for both budget and actual; the 14th day's amounts are discarded.
        If (Sw = "d") Then
            For II = 1 To Ikbn

                For i = 13 To 1 Step -1
                    G_Ctr(II, i + 1, 1) = G_Ctr(II, i, 1)
                    G_Ctr(II, i + 1, 2) = G_Ctr(II, i, 2)
                Next

                G_Ctr(II, 1, 1) = 0
                G_Ctr(II, 1, 2) = 0
                For i = 2 To 14
                    G_Ctr(II, 1, 1) = G_Ctr(II, 1, 1) + G_Ctr(II, i, 1)
                    G_Ctr(II, 1, 2) = G_Ctr(II, 1, 2) + G_Ctr(II, i, 2)
                Next
            Next
        End If


        Select Case (SwCtl)
            Case "dai"
                Tit2 = "大区分別"
            Case "chu"
                Tit2 = "中区分別"
            Case "sho"
                Tit2 = "小区分別"

        End Select

        JJ = 0 'データテーブル用の行カウンター



        Label2.Text = Tit2

        IJJ_Str = 0

        DataGrid1.ReadOnly = True
        DGV211T.Clear()
        DataGrid1.Refresh()
        d0 = ""
        For II = 1 To Ikbn
            For i = 1 To 14

                ' Positive budgets are rounded to the nearest hundred: 1249 → Int(12.99)*100 =
                ' 1200, 1250 → Int(13.0)*100 = 1300.
                k = G_Ctr(II, i, 1)
                If (k > 0) Then
                    k = (Int((k + 50) * 0.01)) * 100
                End If
                ' With the "###,###,###" format a zero prints as an empty string, so empty cells
                ' mean zero; padding to 11 characters right-aligns the text.
                d0 = Format(k, "###,###,###")
                Wg(i) = d0.PadLeft(11, " "c)
            Next
            JJ = JJ + 1
            IJJ_Str = IJJ_Str + 1
            ' Only the 予算 row is recorded in JJ_Str; it also carries the category labels, with a
            ' blank Chu or Shou shown as 合計.
            ReDim Preserve JJ_Str(IJJ_Str)
            JJ_Str(IJJ_Str) = JJ
            w1h = Dai(II)
            w2h = Chu(II)
            If (w2h = "") Then w2h = "合計"
            w3h = Shou(II)
            If (w3h = "") Then w3h = "合計"
            DGV211T.Rows.Add(w1h, w2h, w3h, "予算", Wg(1), Wg(2), Wg(3), Wg(4), Wg(5), _
             Wg(6), Wg(7), Wg(8), Wg(9), Wg(10), Wg(11), Wg(12), Wg(13), Wg(14))

            For i = 1 To 14

                d0 = Format(G_Ctr(II, i, 2), "###,###,###")
                Wg(i) = d0.PadLeft(11, " "c)
            Next
            JJ = JJ + 1

            DGV211T.Rows.Add(" ", " ", " ", "実績", Wg(1), Wg(2), Wg(3), Wg(4), Wg(5), _
             Wg(6), Wg(7), Wg(8), Wg(9), Wg(10), Wg(11), Wg(12), Wg(13), Wg(14))

            For i = 1 To 14

                ' The difference uses the unrounded budget, so a budget of 1249 against an actual
                ' of 1000 shows 1,200 but a 差 of 249.
                l = G_Ctr(II, i, 1) - G_Ctr(II, i, 2)
                d0 = Format(l, "###,###,###")
                Wg(i) = d0.PadLeft(11, " "c)
            Next
            JJ = JJ + 1
            DGV211T.Rows.Add(" ", " ", " ", "差", Wg(1), Wg(2), Wg(3), Wg(4), Wg(5), _
             Wg(6), Wg(7), Wg(8), Wg(9), Wg(10), Wg(11), Wg(12), Wg(13), Wg(14))
        Next

        ' The table is padded with blank rows up to 50; when JJ is already 50 or more, none are
        ' added.
        For i = JJ + 1 To 50
            DGV211T.Rows.Add(" ", " ", " ", " ", " ", " ", " ", " ", " ", _
             " ", " ", " ", " ", " ", " ", " ", " ", "")
        Next

        DataGrid1.SetDataBinding(DGV211D, "tbl211")
        Call Color_Set()

    End Sub

    Private Sub Color_Set()
        ' Each recorded 予算 row counter is turned into a grid row index of JJ_Str(i)+1 and selected
        ' with green selection colors; Color_Set also runs on a form click.
        For i = 1 To IJJ_Str
            j = JJ_Str(i) - 1
            j = j + 1
            j = j + 1
            DataGrid1.Select(j)
            DataGrid1.SelectionBackColor = Color.LightGreen
            DataGrid1.SelectionForeColor = Color.Black

        Next
    End Sub

    ''' <summary>
    ''' Builds wYosan, the list of "day" key strings accepted as budget entries for the current
    ''' range, with a parallel multiplier in Reki. It then reads the whole Yosan table and sends
    ''' each matching record with a positive amount to Store_Yosan.
    ''' </summary>
    Private Sub Yosan_Yomikomi()
        Dim k As Integer
        Dim w9 As String
        Dim wYosan() As String
        Dim NoPostWhere As String
        Dim w9ym As String = ""

        w = ""
        w1 = ""
        NoPostWhere = ""
        k = 0
        ReDim wYosan(k)


        Select Case (Sw)
            Case "y"
                k = 0
                ' Year mode: for each year from oldest to newest it adds the keys "YYYY", then
                ' "YYYY/MM" and "YYYY/MM/00" for months 01..12.
                For i = 14 To 1 Step -1
                    k = k + 1
                    ReDim Preserve wYosan(k)
                    wYosan(k) = Hdr(i)
                    For j = 1 To 12
                        w9 = CStr(j)

                        If Len(w9) = 1 Then w9 = "0" & w9
                        k = k + 1
                        ReDim Preserve wYosan(k)
                        wYosan(k) = Hdr(i) & "/" & w9
                        k = k + 1
                        ReDim Preserve wYosan(k)
                        wYosan(k) = Hdr(i) & "/" & w9 & "/00"
                    Next
                Next
                NoPostWhere = " where day between '" & Hdr(14) & "' and '" & Hdr(1) & "'"
            Case "m"
                k = 0
                ' Month mode adds "YYYY/MM" and "YYYY/MM/00" for each of the 14 months, oldest
                ' first.
                For i = 14 To 1 Step -1
                    k = k + 1
                    ReDim Preserve wYosan(k)
                    wYosan(k) = Hdr(i)
                    k = k + 1
                    ReDim Preserve wYosan(k)
                    wYosan(k) = Hdr(i) & "/00"
                Next
                NoPostWhere = " where day between '" & Hdr(14) & "' and '" & Hdr(1) & "'"
            Case "d"
                ' Day mode uses only month keys: the first 8 characters of the oldest and newest
                ' day plus "00", collapsed to a single key when both fall in the same month.
                Wq(1) = Hdr(14).Substring(0, 8) + "00"
                Wq(2) = Hdr(1).Substring(0, 8) + "00"
                If (Wq(1) = Wq(2)) Then
                    NoPostWhere = " where day in ('" + Wq(1) + "')"
                    k = 1
                    ReDim wYosan(k)
                    wYosan(k) = Wq(1)

                Else
                    w = "'" + Wq(1) + "','" + Wq(2) + "'"
                    NoPostWhere = " where day in (" + w + ")"
                    k = 2
                    ReDim wYosan(k)
                    wYosan(1) = Wq(1)
                    wYosan(2) = Wq(2)
                End If

            Case Else
                MsgBox("ymd　settei　Error ")

        End Select


        ' The multiplier is chosen by key length (4 = "YYYY", 7 = "YYYY/MM", 10 = "YYYY/MM/00").
        ' In year mode a 7-character key gets 12 and a 4-character key 1; in month mode a
        ' 7-character key gets 1 and a 4-character key 0. 10-character keys are handled by
        ' RekijitsuY_sub or Rekijitsu_sub, and Reki is not filled in day mode.
        If (Sw = "y" Or Sw = "m") Then
            For i = 1 To k
                RekijitsuYM = wYosan(i)
                'Reki用
                Rekijitsu = 0
                If (Sw = "y") Then

                    Select Case RekijitsuYM.Length
                        Case 7
                            Rekijitsu = 12
                        Case 10
                            Call RekijitsuY_sub()
                        Case 4
                            Rekijitsu = 1
                        Case Else

                    End Select
                End If
                If (Sw = "m") Then

                    Select Case RekijitsuYM.Length
                        Case 7
                            Rekijitsu = 1
                        Case 10
                            Call Rekijitsu_sub()
                        Case 4
                            Rekijitsu = 0
                        Case Else

                    End Select
                End If
                Reki(i) = Rekijitsu
            Next
        End If

        MdbCmd = MdbCon.CreateCommand
        ' No WHERE clause is applied: every row is read, and the range filter is the comparison
        ' against wYosan in the loop.
        MdbCmd.CommandText = "SELECT * FROM Yosan" & " order by himokudai,himokuchu,himokusho "

        '############ 各年月の予算台帳データを取り出す ##################

        MdbReader = MdbCmd.ExecuteReader

        Do While MdbReader.Read

            w0 = MdbReader("day")

            '年月が有るか無いか　連続してみて、有ればG_Ctr()にｖ０をｓｔｏｒｅｙｏｓａｎ

            j = 0
            Rekijitsu = 0
            For i = 0 To k
                ' A matching key also supplies Rekijitsu from the same index of Reki.
                If (w0 = wYosan(i)) Then
                    j = 1
                    Rekijitsu = Reki(i)
                    Exit For
                End If
            Next

            If (j = 0) Then

            Else

                w4 = MdbReader("gaku")
                If (Val(w4) > 0) Then
                    IposD = 0  'G_Ctr(Ipos, IposD, 1)
                    ' Outside day mode the column is found by matching the record's year (first 4
                    ' chars) or year/month (first 7 chars) against Hdr; no match leaves IposD at
                    ' 0.
                    If (Sw <> "d") Then
                        '横配置　日以外
                        If (Sw = "y") Then
                            w7 = w0.Substring(0, 4)

                        Else
                            w7 = w0.Substring(0, 7)
                        End If
                        For j = 1 To 14
                            If (Hdr(j) = w7) Then
                                IposD = j
                                Exit For
                            End If
                        Next

                    Else

                    End If

                    w1 = MdbReader("himokudai")
                    w2 = MdbReader("himokuchu")
                    w3 = MdbReader("himokusho")

                    ' A record is kept only when its filled fields match the selected level
                    ' exactly: dai needs only himokudai, chu needs himokudai and himokuchu with a
                    ' blank himokusho, and otherwise all three must be filled.
                    Select Case (SwCtl)
                        Case "dai"

                            If (w1 <> "") And (w2 = "") And (w3 = "") Then
                                Call Store_Yosan()
                            End If
                        Case "chu"

                            If (w1 <> "") And (w2 <> "") And (w3 = "") Then
                                Call Store_Yosan()
                            End If
                        Case Else

                            If (w1 <> "") And (w2 <> "") And (w3 <> "") Then
                                Call Store_Yosan()
                            End If
                    End Select

                    '>0
                End If
            End If
        Loop

        MdbReader.Close()
        MdbCmd.Dispose()

    End Sub

    ''' <summary>
    ''' Finds the category with the same w1/w2/w3 triple or appends a new one, then books amount w4
    ''' into its budget cells, using the IposD, Rekijitsu and w0 values left by Yosan_Yomikomi.
    ''' </summary>
    Private Sub Store_Yosan()

        Dim v0 As Integer
        Ipos = 0


        For i = 1 To Ikbn
            If (w1 = Dai(i)) And (w2 = Chu(i)) And (w3 = Shou(i)) Then
                Ipos = i
                Exit For
            End If
        Next

        If (Ipos = 0) Then
            Ikbn = Ikbn + 1
            Ipos = Ikbn
            Dai(Ipos) = w1
            Chu(Ipos) = w2
            Shou(Ipos) = w3
            For i = 1 To 14
                G_Ctr(Ikbn, i, 1) = 0
                G_Ctr(Ikbn, i, 2) = 0
            Next
        End If

        v0 = Val(w4)
        If (Sw <> "d") Then

            If (IposD <> 0) Then
                '0=対象外
                v0 = v0 * Rekijitsu

                G_Ctr(Ipos, IposD, 1) = G_Ctr(Ipos, IposD, 1) + v0

            End If

        Else
            ' Day mode copies the monthly amount of key w0 ("YYYY/MM/00") into every column whose
            ' day falls in that month. The value is assigned, not added, so a later matching
            ' record replaces an earlier one.
            For j = 1 To 14
                w = Hdr(j).Substring(0, 8) + "00"
                If (w = w0) Then
                    G_Ctr(Ipos, j, 1) = v0
                End If
            Next

        End If

    End Sub

    ''' <summary>
    ''' Reads actual totals from Sum_Sho within the displayed range and adds each amount into
    ''' G_Ctr(...,2) of the matching categories and period column.
    ''' </summary>
    Private Sub Jisseki_Yomikomi()
        Dim NoPostWhere As String

        NoPostWhere = "where day "

        Select Case (Sw)
            Case "y"
                ' The range is widened with "/00/00"–"/12/99" or "/00"–"/99" so string comparison
                ' takes in every day of the first and last period, e.g. month mode with Hdr(14) =
                ' "Y/05" starts at "Y/05/00".
                RangeYmS = Hdr(14) + "/00/00"
                RangeYmE = Hdr(1) + "/12/99"

                NoPostWhere = NoPostWhere & " between '" & RangeYmS & "' and '" & RangeYmE & "'"
            Case "m"
                RangeYmS = Hdr(14) + "/00"
                RangeYmE = Hdr(1) + "/99"

                NoPostWhere = NoPostWhere & " between '" & RangeYmS & "' and '" & RangeYmE & "'"
            Case Else
                RangeYmS = Hdr(14)
                RangeYmE = Hdr(1)
                NoPostWhere = NoPostWhere & " between '" & RangeYmS & "' and '" & RangeYmE & "'"
        End Select


        MdbCmd = MdbCon.CreateCommand
        MdbCmd.CommandText = "SELECT * FROM Sum_Sho" & " " & NoPostWhere


        MdbReader = MdbCmd.ExecuteReader

        Do While MdbReader.Read

            WD = MdbReader("day")
            w1 = MdbReader("himokudai")
            w2 = MdbReader("himokuchu")
            w3 = MdbReader("himokusho")

            ' Each day value is reduced to the same form as Hdr: full date, year/month or year.
            ' Values with fewer than three parts raise an index error that is caught, leaving WD
            ' as read, so they usually match no column.
            Wq = WD.Split(New Char() {"/"c})

            Try
                If (Wq(1).Length = 1) Then Wq(1) = "0" + Wq(1)
                If (Wq(2).Length = 1) Then Wq(2) = "0" + Wq(2)

                Select Case (Sw)
                    Case "d"
                        If (UBound(Wq) = 2) Then
                            WD = Wq(0) + "/" + Wq(1) + "/" + Wq(2)
                        Else
                            GoTo nx
                        End If
                    Case "m"
                        If (UBound(Wq) = 2) Then
                            WD = Wq(0) + "/" + Wq(1)
                        Else
                            GoTo nx
                        End If

                    Case "y"
                        If (UBound(Wq) = 2) Then
                            WD = Wq(0)
                        End If
                End Select
nx:
            Catch ex As Exception
            End Try
            i = 0
            ' Rows whose period matches no header column are skipped.
            For j = 1 To 14
                If (WD = Hdr(j)) Then
                    i = j
                    Exit For
                End If
            Next


            If (i = 0) Then
                GoTo Jisseki_Yomikomi_Skip
            End If

            w0 = MdbReader("gakuの合計")

            Ipos = 0

            ' Three passes add the amount to categories matching on dai only, then dai and chu,
            ' then all three. Each later pass starts at the last index matched, relying on
            ' categories having been created in the himokudai, himokuchu, himokusho order of the
            ' Yosan query.
            For j = 1 To Ikbn

                If (w1 = Dai(j)) And (Chu(j) = "") And (Shou(j) = "") Then

                    Ipos = j
                    G_Ctr(j, i, 2) = G_Ctr(j, i, 2) + Val(w0)
                End If
            Next

            For j = Ipos To Ikbn
                If (w1 = Dai(j)) And (w2 = Chu(j)) And (Shou(j) = "") Then
                    Ipos = j
                    G_Ctr(j, i, 2) = G_Ctr(j, i, 2) + Val(w0)
                End If
            Next

            For j = Ipos To Ikbn
                If (w1 = Dai(j)) And (w2 = Chu(j)) And (w3 = Shou(j)) Then
                    Ipos = j
                    G_Ctr(j, i, 2) = G_Ctr(j, i, 2) + Val(w0)
                End If
            Next

Jisseki_Yomikomi_Skip:

        Loop

        MdbReader.Close()
        MdbCmd.Dispose()

    End Sub

    Private Sub KitenBi_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles kitenbi.KeyUp
        ' Enter triggers a rebuild; the date itself is validated inside Header_chng.
        If (e.KeyCode = Keys.Enter) Then
            'もし、キーコードがエンターキーだったら
            ' 処理
            Try
                w = kitenbi.Text
            Catch ex As Exception
                MsgBox("正しい日付を指定してください Err2=" + kitenbi.Text)
                Wq = Split(Now, " ")
                kitenbi.Text = Wq(0)
                w = kitenbi.Text
            End Try
            Call Header_chng()
        End If
    End Sub


    Private Sub MenuItem8_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        SwYosan = "Yosan"
        カレンダー.Show()


    End Sub

    ''' <summary>
    ''' Any mouse release on the grid rebuilds and reloads the whole grid.
    ''' </summary>
    Private Sub DataGrid1_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGrid1.MouseUp
        Call Header_chng()
    End Sub

    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        System.Diagnostics.Process.Start(HelpUrl)
    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        ' Leaving for another screen closes the database, saves with Reg_Put, and hides and
        ' disables this form before the next screen starts.
        Call Close_Mdb()
        Call Reg_Put()
        Me.Visible = False
        Me.Enabled = False
        Call Map_yosan_Settei_Start()
    End Sub

    Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem11.Click
        Call Close_Mdb()
        Call Reg_Put()
        Me.Visible = False
        Me.Enabled = False
        Call Map_kaishi_Start()
    End Sub

    Private Sub MenuItem15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem15.Click
        ' Menu items 15–17 switch the period unit between day, month and year and rebuild.
        Sw = "d"
        Call Header_chng()
    End Sub

    Private Sub MenuItem16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem16.Click
        Sw = "m"
        Call Header_chng()
    End Sub

    Private Sub MenuItem17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem17.Click
        Sw = "y"
        Call Header_chng()
    End Sub

    Private Sub MenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem12.Click
        ' Menu items 12–14 switch the category level between dai, chu and sho and rebuild.
        SwCtl = "dai"
        Call Header_chng()
    End Sub

    Private Sub MenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem13.Click
        SwCtl = "chu"
        Call Header_chng()
    End Sub

    Private Sub MenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem14.Click
        SwCtl = "sho"
        Call Header_chng()
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Me.Enabled = False
        Me.Visible = False
        Call Reg_Put()
        Call Map_Kicho_Start()
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        Me.Enabled = False
        Me.Visible = False
        Call Map_Etsuran_Start()
    End Sub

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        Call Reg_Put()
        ' Exit closes MdbCon directly before Owari_Owari.
        MdbCon.Close()
        Call Owari_Owari()
    End Sub

    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        Call Reg_Put()
        Me.Enabled = False
        Me.Visible = False
        Call Map_Niishi_Start()
    End Sub

    Private Sub MenuItem18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem18.Click
        検索.Show()
    End Sub
End Class
