''' <summary>
''' Draws either a stacked bar chart or a line chart straight onto the form's surface for one of
''' three data sets held in shared arrays, next to a legend grid whose color swatches match the
''' chart colors. Menu handlers set SwGrap (which set) and SwH ("b" bars, "o" lines) and call
''' Draw_Map, which Timer1 also runs after Load, activation, a visibility change or a drag entering
''' the form. Draw_Map copies the chosen set into G_Ctr and the G_Name arrays and finds the largest
''' value MaxC. It then draws the axes and labels, builds and colors the grid, and hands off to
''' Bou_Grap or Oresen_Grap. The fields Ii, Jj and k are shared by these methods, and Col_Set reads
''' k to put the current brush in PCOL0, so every drawing loop restarts k at 0 and walks rows from
''' IG down to 1 in the same order as the grid coloring.
''' </summary>
Public Class グラフ


    ''' <summary>
    ''' Number of columns along the x axis; Yoko and every horizontal position come from it, and the
    ''' layout code has separate branches for 7 and 14.
    ''' </summary>
    Dim GrapDay As Integer = 14         'サイクル数
    ''' <summary>
    ''' Largest value found while copying the chosen data set and the top of the y scale, so a value
    ''' equal to MaxC rises the full TateZentai height above the baseline at y = 450.
    ''' </summary>
    Dim MaxC As Integer = 0             '最大カウンター
    ''' <summary>
    ''' Running total of the segments already stacked in the current bar column, reset to 0 at the
    ''' start of each column.
    ''' </summary>
    Dim Rui As Integer = 0
    ''' <summary>
    ''' Pixel width shared evenly among GrapDay columns: CInt(500 / 14) gives Yoko = 36.
    ''' </summary>
    Dim YokoZentai As Integer = 500     '横全体
    Dim Yoko As Integer = 0             '1目盛りの幅
    ''' <summary>
    ''' Pixel height of the plot area, from the baseline at y = 450 up to y = 50; gridlines and axis
    ''' labels sit at tenths of it, 40 pixels apart.
    ''' </summary>
    Dim TateZentai As Integer = 400     '縦全体
    Dim Tate As Integer                 '棒縦 

    Dim ImaTate As Integer              '線オレンジ 今
    Dim MaeTate As Integer              '線青 前
    Dim Yokorui As Integer              '合計の横位置

    Dim Taterui As Integer              '累計の縦位置

    ''' <summary>
    ''' Surface from CreateGraphics, replaced on each Draw_Map; the form keeps nothing drawn on it,
    ''' so any repaint wipes the chart until Draw_Map runs again.
    ''' </summary>
    Dim Gra As Graphics
    ''' <summary>
    ''' Loop indexes kept as fields, so Draw_Map, Bou_Grap and Oresen_Grap overwrite one another's
    ''' values; each method sets them before use.
    ''' </summary>
    Dim Ii, Jj As Integer               '項目とサイクルループ
    ''' <summary>
    ''' Color slot from 1 to 15, advanced once per row and wrapped back to 1 after 15; Col_Set reads
    ''' it to pick the brush.
    ''' </summary>
    Dim k As Integer


    Dim DGV201D As DataSet
    Dim DGV201T As DataTable
    Dim BindingSource1 As New BindingSource()
    ''' <summary>
    ''' Col0 styles the name cell of each colored row and Col1 to Col15 the swatch cell, one per
    ''' color slot; one style object is shared by every row on that slot.
    ''' </summary>
    Dim Col0, Col1, Col2, Col3, Col4, Col5, Col6, Col7 As New DataGridViewCellStyle
    Dim Col8, Col9, Col10, Col11, Col12, Col13, Col14, Col15 As New DataGridViewCellStyle

    ''' <summary>
    ''' PCOL0 is the brush the drawing code fills with; Col_Set points it at one of PCOL1 to PCOL15,
    ''' which Draw_Map replaces with a new brush of the slot's color on each run.
    ''' </summary>
    Dim PCOL0 As New SolidBrush(Color.Blue)              '塗りつぶし 色
    Dim PCOL1 As New SolidBrush(Color.Blue)              '塗りつぶし 色
    Dim PCOL2 As New SolidBrush(Color.Blue)              '塗りつぶし 色
    Dim PCOL3 As New SolidBrush(Color.Blue)              '塗りつぶし 色
    Dim PCOL4 As New SolidBrush(Color.Blue)              '塗りつぶし 色
    Dim PCOL5 As New SolidBrush(Color.Blue)              '塗りつぶし 色
    Dim PCOL6 As New SolidBrush(Color.Blue)              '塗りつぶし 色
    Dim PCOL7 As New SolidBrush(Color.Blue)              '塗りつぶし 色
    Dim PCOL8 As New SolidBrush(Color.Blue)              '塗りつぶし 色
    Dim PCOL9 As New SolidBrush(Color.Blue)              '塗りつぶし 色
    Dim PCOL10 As New SolidBrush(Color.Blue)              '塗りつぶし 色
    Dim PCOL11 As New SolidBrush(Color.Blue)              '塗りつぶし 色
    Dim PCOL12 As New SolidBrush(Color.Blue)              '塗りつぶし 色
    Dim PCOL13 As New SolidBrush(Color.Blue)              '塗りつぶし 色
    Dim PCOL14 As New SolidBrush(Color.Blue)              '塗りつぶし 色
    Dim PCOL15 As New SolidBrush(Color.Blue)              '塗りつぶし 色

    ''' <summary>
    ''' Copies the 開始 form's colors onto this form and its labels, then arms Timer1 so the first
    ''' Draw_Map runs on a tick after Load has finished.
    ''' </summary>
    Private Sub グラフ_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        'デザインコード
        Me.BackColor = 開始.BackColor
        Me.Title.ForeColor = 開始.Title.ForeColor
        Me.Label2.ForeColor = 開始.Title.ForeColor
        Me.No1.ForeColor = 開始.Title.ForeColor
        Me.No2.ForeColor = 開始.Title.ForeColor
        Me.No3.ForeColor = 開始.Title.ForeColor
        Me.No4.ForeColor = 開始.Title.ForeColor
        Me.No5.ForeColor = 開始.Title.ForeColor
        Me.No6.ForeColor = 開始.Title.ForeColor
        Me.No7.ForeColor = 開始.Title.ForeColor
        Me.No8.ForeColor = 開始.Title.ForeColor
        Me.No9.ForeColor = 開始.Title.ForeColor
        Me.No10.ForeColor = 開始.Title.ForeColor
        Me.No11.ForeColor = 開始.Title.ForeColor
        Me.No12.ForeColor = 開始.Title.ForeColor
        Me.No13.ForeColor = 開始.Title.ForeColor
        Me.No14.ForeColor = 開始.Title.ForeColor
        Me.M1.ForeColor = 開始.Title.ForeColor
        Me.M2.ForeColor = 開始.Title.ForeColor
        Me.M3.ForeColor = 開始.Title.ForeColor
        Me.M4.ForeColor = 開始.Title.ForeColor
        Me.M5.ForeColor = 開始.Title.ForeColor
        Me.M6.ForeColor = 開始.Title.ForeColor
        Me.M7.ForeColor = 開始.Title.ForeColor
        Me.M8.ForeColor = 開始.Title.ForeColor
        Me.M9.ForeColor = 開始.Title.ForeColor
        Me.M10.ForeColor = 開始.Title.ForeColor
        Timer1.Enabled = True


    End Sub
    ''' <summary>
    ''' Each tick redraws once, and Draw_Map disables Timer1 at its end, so the timer acts as a
    ''' one-shot that the event handlers below re-arm.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Call Draw_Map()
    End Sub

    'マップ書き出し
    Private Sub Draw_Map()
        Dim D1, D2, D3, D4, Num_J, BG_Str As Integer
        Dim HDT As DataTable
        Dim Midashi() As String
        Dim BTitle As String
        Dim D7 As String
        Dim SplitM() As String
        Me.Refresh()            'XPOSUにない場合に再表示のため
        ' MaxC is rebuilt from zero on every draw so the scale of a data set shown earlier does
        ' not carry over.
        MaxC = 0
        ' Copying the chosen set into the common G_Ctr and G_Name arrays lets the axis, legend and
        ' chart code below work on one layout whatever set is shown.
        Select Case SwGrap      '------------------------サマリー用に表を収納
            Case "サマリー"
                Jj = 0
                IG = Sum_IG
                For i = 0 To IG
                    ' Row 0 (unused) and the five summary rows 1 to 5, the totals and the balance
                    ' 繰越, are copied. IG is then reset to the number actually copied, minus one.
                    If i <= 5 Then  'サマリーの５つまで
                        For j = 1 To GrapDay
                            G_Ctr(Jj, j) = SumG_Ctr(i, j)
                            If MaxC < G_Ctr(Jj, j) Then
                                MaxC = G_Ctr(Jj, j)
                            End If
                        Next
                        G_Name1(Jj) = SumG_Name1(i)
                        G_Name2(Jj) = SumG_Name2(i)
                        G_Name3(Jj) = SumG_Name3(i)
                        Jj = Jj + 1
                    End If
                Next
                ' Because each source row with i up to 5 is copied, Jj equals i, and IG ends as
                ' the smaller of Sum_IG and 5: Sum_IG = 8 gives IG = 5, Sum_IG = 3 gives IG = 3.
                IG = Jj - 1
                ' Only the first name of summary row 1 is cleared, so its legend text is built
                ' from the other two names.
                G_Name1(1) = ""

            Case "支出"
                ' For this set MaxC comes from row 0 alone, not from the largest single row, and
                ' the bars stacked from rows 1 to IG are measured against it.
                For j = 1 To GrapDay
                    If MaxC < DeG_Ctr(0, j) Then
                        MaxC = DeG_Ctr(0, j)
                    End If
                Next
                IG = De_IG
                For i = 0 To IG
                    For j = 1 To GrapDay
                        G_Ctr(i, j) = DeG_Ctr(i, j)
                    Next
                    G_Name1(i) = DeG_Name1(i)
                    G_Name2(i) = DeG_Name2(i)
                    G_Name3(i) = DeG_Name3(i)
                Next

            Case "収入"
                ' Here MaxC is the largest value in any row, row 0 included.
                IG = Nyu_IG
                For i = 0 To IG
                    For j = 1 To GrapDay
                        G_Ctr(i, j) = NyuG_Ctr(i, j)
                        If MaxC < G_Ctr(i, j) Then
                            MaxC = G_Ctr(i, j)
                        End If
                    Next
                    G_Name1(i) = NyuG_Name1(i)
                    G_Name2(i) = NyuG_Name2(i)
                    G_Name3(i) = NyuG_Name3(i)
                Next
        End Select

        ' After a run the tick period is 1.5 seconds; the handlers that re-arm the timer set it
        ' back to 10 ms.
        Timer1.Interval = 1500
        ' The previous Graphics is disposed before a new one is taken, so each draw holds just
        ' one.
        If Gra IsNot Nothing Then Gra.Dispose()
        Gra = Me.CreateGraphics             'OK
        Yoko = CInt(YokoZentai / GrapDay)   '１目盛りの横幅
        ' With GrapDay = 14 the plot begins two columns in, at x = 72.
        D1 = Yoko * 2                       '始点横
        D2 = 450                            '始点縦
        D3 = D1                             '終点横
        D4 = 450 - TateZentai               '終点縦
        ' GrapDay + 1 vertical lines bound GrapDay columns: for 14 columns they run from x = 72 to
        ' x = 576, each from y = 450 up to y = 50.
        For i = 1 To GrapDay + 1            '縦線
            Gra.DrawLine(Pens.Black, D1, D2, D3, D4)
            D1 = D1 + Yoko
            D3 = D3 + Yoko
        Next
        D1 = Yoko * 2                       '始点横
        D2 = 450                            '始点縦
        D3 = D1 + (Yoko * GrapDay)          '終点横
        D4 = D2                             '終点縦
        ' Horizontal lines start 5 pixels left of the first vertical line, which leaves small tick
        ' marks; 11 lines at 40-pixel steps cover y = 450 up to y = 50.
        D1 = D1 - 5                         '始点横
        For i = 1 To 11                     '横線
            Gra.DrawLine(Pens.Black, D1, D2, D3, D4)
            D2 = CInt(D2 - (TateZentai * 0.1))      '0.1ずつ
            D4 = D2                                 '終点縦
        Next

        BG_Str = 0
        For i = 1 To 10
            ' Each label sits 5 pixels above its gridline: for i = 1 the label top is y = 405,
            ' just above the line at 410.
            D2 = CInt(445 - TateZentai * 0.1 * i)
            If GrapDay = 7 Then
                D1 = CInt(Yoko * 1.2)           '1週間用
            Else
                ' For 14 columns Yoko - 12 gives x = 24, left of the tick marks at x = 67.
                D1 = Yoko - 12                  '2週間用
            End If
            ' Label i shows i tenths of MaxC, rounded by magnitude: below 100 as is, otherwise to
            ' the nearest 10, 100 or 1000; MaxC = 12340 and i = 3 give BG_Str = 3702, which falls
            ' in the below-10000 band and becomes Int(37.02 + 0.5) * 100 = 3700, shown as 3,700.
            BG_Str = CInt(MaxC * 0.1 * i)       'Maxカウンタ（10文字シフト）
            Select Case BG_Str                  '数字位取りのみで四捨五入
                Case Is < 100
                    Num_J = BG_Str
                Case Is < 1000
                    Num_J = Int(BG_Str * 0.1 + 0.5) * 10
                Case Is < 10000
                    Num_J = Int(BG_Str * 0.01 + 0.5) * 100
                Case Else
                    Num_J = Int(BG_Str * 0.001 + 0.5) * 1000
            End Select
            ' M1 to M10 go bottom to top, one per horizontal gridline above the baseline.
            Select Case i
                Case 1
                    M1.Location = New Point(D1, D2)
                    M1.Text = Format(Num_J, "##,###,###")
                Case 2
                    M2.Location = New Point(D1, D2)
                    M2.Text = Format(Num_J, "##,###,###")
                Case 3
                    M3.Location = New Point(D1, D2)
                    M3.Text = Format(Num_J, "##,###,###")
                Case 4
                    M4.Location = New Point(D1, D2)
                    M4.Text = Format(Num_J, "##,###,###")
                Case 5
                    M5.Location = New Point(D1, D2)
                    M5.Text = Format(Num_J, "##,###,###")
                Case 6
                    M6.Location = New Point(D1, D2)
                    M6.Text = Format(Num_J, "##,###,###")
                Case 7
                    M7.Location = New Point(D1, D2)
                    M7.Text = Format(Num_J, "##,###,###")
                Case 8
                    M8.Location = New Point(D1, D2)
                    M8.Text = Format(Num_J, "##,###,###")
                Case 9
                    M9.Location = New Point(D1, D2)
                    M9.Text = Format(Num_J, "##,###,###")
                Case 10
                    M10.Location = New Point(D1, D2)
                    M10.Text = Format(Num_J, "##,###,###")
            End Select
        Next

        ' Headings come from Hdr(1) to Hdr(14) split on "/", always 14 whatever GrapDay is: "d"
        ' and "w" join the second and third fields, "m" joins the third and fourth characters of
        ' the first field with the second field, and "y" uses the first field alone; each entry
        ' must hold as many fields as its branch reads.
        ReDim Midashi(15)
        For i = 1 To 14
            BTitle = Hdr(i)                     '--NO(表題)
            SplitM = BTitle.Split("/"c)         '--年月日に分解
            Select Case Sw
                Case "d"
                    Midashi(i) = SplitM(1) & "/" & SplitM(2)
                Case "w"
                    Midashi(i) = SplitM(1) & "/" & SplitM(2)
                Case "m"
                    Midashi(i) = SplitM(0).Substring(2, 2) & "/" & SplitM(1)
                Case "y"
                    Midashi(i) = SplitM(0)
            End Select
        Next

        '---------------------------------------------------------見出し

        D1 = Yoko * 2
        ' Headings sit at y = 455, just under the baseline, stepping one column right each time,
        ' so No1 starts at x = 72 and No14 at x = 540 for 14 columns.
        D2 = 455
        No1.Location = New Point(D1, D2)
        No1.Text = Midashi(1)

        D1 = D1 + Yoko
        No2.Location = New Point(D1, D2)
        No2.Text = Midashi(2)

        D1 = D1 + Yoko
        No3.Location = New Point(D1, D2)
        No3.Text = Midashi(3)

        D1 = D1 + Yoko
        No4.Location = New Point(D1, D2)
        No4.Text = Midashi(4)

        D1 = D1 + Yoko
        No5.Location = New Point(D1, D2)
        No5.Text = Midashi(5)

        D1 = D1 + Yoko
        No6.Location = New Point(D1, D2)
        No6.Text = Midashi(6)

        D1 = D1 + Yoko
        No7.Location = New Point(D1, D2)
        No7.Text = Midashi(7)

        D1 = D1 + Yoko
        No8.Location = New Point(D1, D2)
        No8.Text = Midashi(8)

        D1 = D1 + Yoko
        No9.Location = New Point(D1, D2)
        No9.Text = Midashi(9)

        D1 = D1 + Yoko
        No10.Location = New Point(D1, D2)
        No10.Text = Midashi(10)

        D1 = D1 + Yoko
        No11.Location = New Point(D1, D2)
        No11.Text = Midashi(11)

        D1 = D1 + Yoko
        No12.Location = New Point(D1, D2)
        No12.Text = Midashi(12)

        D1 = D1 + Yoko
        No13.Location = New Point(D1, D2)
        No13.Text = Midashi(13)

        D1 = D1 + Yoko
        No14.Location = New Point(D1, D2)
        No14.Text = Midashi(14)

        '----------------------------------------------DGV
        HDT = New DataTable("Tbl201")
        ' The legend has a swatch column 色, colored after binding, and a name column 品目; rows
        ' follow indexes 0 to IG, so grid row index equals data row index.
        HDT.Columns.Add("色", GetType(System.String))
        HDT.Columns.Add("品目", GetType(System.String))

        For Ii = 0 To IG
            ' Row 0 comes first, with the 外枠 suffix for income and expenditure and blank for the
            ' summary; it gets no swatch, and neither chart draws a series for it.
            If Ii = 0 Then
                If SwGrap <> "サマリー" Then
                    D7 = G_Name1(Ii) & "（外枠）"
                Else
                    D7 = ""
                End If
                HDT.Rows.Add(New Object() {"", D7})
            Else
                ' Every other row joins its three name parts with single spaces.
                D7 = G_Name1(Ii) & " " & G_Name2(Ii) & " " & G_Name3(Ii)
                HDT.Rows.Add(New Object() {"", D7})
            End If
        Next

        ' The grid moves further right whenever GrapDay is not 14.
        If GrapDay = 14 Then
            Grd1.Location = New Point(600, 60)
        Else
            Grd1.Location = New Point(679, 60)
        End If
        BindingSource1.DataSource = HDT
        Grd1.DataSource = BindingSource1
        ' The widths and cell styles are set only after binding, once Grd1 has columns and cells;
        ' the swatch column gets 30 pixels and the name column the rest.
        Grd1.Columns.Item(0).Width = 30
        Grd1.Columns.Item(1).Width = Grd1.Width - 30
        Jj = 0
        k = 0

        Col0.BackColor = Color.Linen                '背景色
        ' Colors are handed out from the last row upward: row IG gets slot 1, row IG - 1 slot 2
        ' and so on, wrapping after 15, so with IG = 17 rows 17 and 2 share slot 1; both chart
        ' methods repeat this walk with k, so each row's chart color matches its swatch.
        For Ii = IG To 1 Step -1
            k += 1                              '色設定
            If k > 15 Then
                k = 1
            End If
            Jj = Ii
            Select Case k
                Case 1
                    Col1.BackColor = Color.MediumPurple
                    PCOL1 = New SolidBrush(Color.MediumPurple)
                    Grd1.Item(0, Jj).Style = Col1
                    Grd1.Item(1, Jj).Style = Col0
                Case 2
                    Col2.BackColor = Color.DarkOrange
                    PCOL2 = New SolidBrush(Color.DarkOrange)
                    Grd1.Item(0, Jj).Style = Col2
                    Grd1.Item(1, Jj).Style = Col0
                Case 3
                    Col3.BackColor = Color.GreenYellow
                    PCOL3 = New SolidBrush(Color.GreenYellow)
                    Grd1.Item(0, Jj).Style = Col3
                    Grd1.Item(1, Jj).Style = Col0
                Case 4
                    Col4.BackColor = Color.MediumSpringGreen
                    PCOL4 = New SolidBrush(Color.MediumSpringGreen)
                    Grd1.Item(0, Jj).Style = Col4
                    Grd1.Item(1, Jj).Style = Col0
                Case 5
                    Col5.BackColor = Color.DarkRed
                    PCOL5 = New SolidBrush(Color.DarkRed)
                    Grd1.Item(0, Jj).Style = Col5
                    Grd1.Item(1, Jj).Style = Col0
                Case 6
                    Col6.BackColor = Color.Yellow
                    PCOL6 = New SolidBrush(Color.Yellow)
                    Grd1.Item(0, Jj).Style = Col6
                    Grd1.Item(1, Jj).Style = Col0
                Case 7
                    Col7.BackColor = Color.HotPink
                    PCOL7 = New SolidBrush(Color.HotPink)
                    Grd1.Item(0, Jj).Style = Col7
                    Grd1.Item(1, Jj).Style = Col0
                Case 8
                    Col8.BackColor = Color.PowderBlue
                    PCOL8 = New SolidBrush(Color.PowderBlue)
                    Grd1.Item(0, Jj).Style = Col8
                    Grd1.Item(1, Jj).Style = Col0
                Case 9
                    Col9.BackColor = Color.MintCream
                    PCOL9 = New SolidBrush(Color.MintCream)
                    Grd1.Item(0, Jj).Style = Col9
                    Grd1.Item(1, Jj).Style = Col0
                Case 10
                    Col10.BackColor = Color.Red
                    PCOL10 = New SolidBrush(Color.Red)
                    Grd1.Item(0, Jj).Style = Col10
                    Grd1.Item(1, Jj).Style = Col0
                Case 11
                    Col11.BackColor = Color.Silver
                    PCOL11 = New SolidBrush(Color.Silver)
                    Grd1.Item(0, Jj).Style = Col11
                    Grd1.Item(1, Jj).Style = Col0
                Case 12
                    Col12.BackColor = Color.Teal
                    PCOL12 = New SolidBrush(Color.Teal)
                    Grd1.Item(0, Jj).Style = Col12
                    Grd1.Item(1, Jj).Style = Col0
                Case 13
                    Col13.BackColor = Color.Wheat
                    PCOL13 = New SolidBrush(Color.Wheat)
                    Grd1.Item(0, Jj).Style = Col13
                    Grd1.Item(1, Jj).Style = Col0
                Case 14
                    Col14.BackColor = Color.Purple
                    PCOL14 = New SolidBrush(Color.Purple)
                    Grd1.Item(0, Jj).Style = Col14
                    Grd1.Item(1, Jj).Style = Col0
                Case 15
                    Col15.BackColor = Color.LightSkyBlue
                    PCOL15 = New SolidBrush(Color.LightSkyBlue)
                    Grd1.Item(0, Jj).Style = Col15
                    Grd1.Item(1, Jj).Style = Col0
            End Select
        Next

        ' SwH picks the chart type; any other value leaves just the axes, labels and legend on
        ' screen.
        Select Case SwH
            Case "b"
                Call Bou_Grap()
            Case "o"
                Call Oresen_Grap()
        End Select
        ' Disabling the timer here makes each arming of Timer1 give exactly one redraw.
        Timer1.Enabled = False

    End Sub

    ''' <summary>
    ''' Draws one stacked bar per column, centred in the column and built from rows IG down to 1, so
    ''' row IG sits at the bottom.
    ''' </summary>
    Private Sub Bou_Grap()
        Dim D2, D5 As Integer

        ' With no positive total there is no scale to draw the bars against.
        If MaxC = 0 Then Exit Sub
        For Jj = 1 To GrapDay
            ' Column Jj spans x = Yoko * (Jj + 1) to Yoko * (Jj + 2); with Yoko = 36 the bar is 18
            ' wide and starts 9 in, so column 1 fills x = 81 to 99 between the lines at 72 and
            ' 108.
            Yokorui = Yoko * (Jj + 1)
            D5 = Int(Yoko * 0.5)                    '棒の幅
            D2 = CInt(D5 * 0.5 + Yokorui)           '合計の横位置
            Rui = 0
            k = 0
            For Ii = IG To 1 Step -1
                k += 1
                If k > 15 Then
                    k = 1
                End If
                Call Col_Set()
                Rui = Rui + G_Ctr(Ii, Jj)
                ' The segment top is the baseline minus the scaled running total and its height is
                ' the scaled row value, so each segment rests on the one below: MaxC = 1000 with
                ' rows of 300 then 200 gives y = 330 to 450, then y = 250 to 330.
                Taterui = CInt(450 - Int(Rui / MaxC * TateZentai))                       '累計の縦位置
                Tate = CInt(Int(G_Ctr(Ii, Jj) / MaxC * TateZentai))
                ' Zero-height segments are skipped, so a row with nothing in this column draws no
                ' outline.
                If Tate <> 0 Then
                    Gra.FillRectangle(PCOL0, D2, Taterui, D5, Tate)           '塗りつぶし
                    Gra.DrawRectangle(Pens.Blue, D2, Taterui, D5, Tate)   '棒
                End If

            Next

        Next

    End Sub

    '-------------------------------------------------------------------
    '折れ線のグラフ描画
    '-------------------------------------------------------------------
    Public Sub Oresen_Grap()

        ' Draws one polyline per row from IG down to 1, joining each pair of neighboring columns
        ' between their centres and marking each point with a 4-pixel square.
        Dim D1, D2 As Integer
        Dim Zen, Jun As Integer
        Dim Rpen As Pen

        Zen = 0
        Jun = 0
        ' The pen's color is overwritten with the row's brush color before every segment, so its
        ' starting color never shows.
        Rpen = New Pen(Color.Azure)
        k = 0
        For Ii = IG To 1 Step -1

            k += 1                                  '色設定
            If k > 15 Then
                k = 1
            End If
            Call Col_Set()

            For Jj = 2 To GrapDay
                Yokorui = Yoko * Jj
                ' For columns Jj - 1 and Jj these are the two column centres: Jj = 2 with Yoko =
                ' 36 gives x = 90 and x = 126.
                D1 = CInt(Yokorui + Yoko * 0.5)        '始点横
                D2 = CInt(Yokorui + Yoko * 1.5)        '終点横

                Zen = G_Ctr(Ii, Jj - 1)             '前のカウンター
                ' Values of 0 or below are pinned to the baseline at y = 450 instead of scaled, so
                ' no point plots below the axis.
                If Zen <= 0 Then
                    MaeTate = 450
                Else
                    ' MaxC = 1000 and a value of 250 give y = 450 - 100 = 350.
                    MaeTate = CInt(450 - Zen / MaxC * TateZentai)          '終点　縦
                End If

                Jun = G_Ctr(Ii, Jj)                '今のカウンター
                If Jun <= 0 Then
                    ImaTate = 450
                Else
                    ImaTate = CInt(450 - Jun / MaxC * TateZentai)        '終点　縦
                End If

                Rpen.Color = PCOL0.Color
                Gra.DrawLine(Rpen, D1, MaeTate, D2, ImaTate)
                ' Inside the loop just the start point of each segment gets a marker; the last
                ' column's point is marked after the loop.
                Gra.FillRectangle(PCOL0, D1 - 2, MaeTate - 2, 4, 4)

            Next
            ' Marks the row's last point using the D2 and ImaTate left by the inner loop's final
            ' pass.
            Gra.FillRectangle(PCOL0, D2 - 2, ImaTate - 2, 4, 4)

        Next
        Rpen.Dispose()

    End Sub

    '----------------------------------------------色設定ジャンプ
    Public Sub Col_Set()

        ' A k outside 1 to 15 leaves PCOL0 on whichever brush it last held.
        Select Case k
            Case 1
                PCOL0 = PCOL1
            Case 2
                PCOL0 = PCOL2
            Case 3
                PCOL0 = PCOL3
            Case 4
                PCOL0 = PCOL4
            Case 5
                PCOL0 = PCOL5
            Case 6
                PCOL0 = PCOL6
            Case 7
                PCOL0 = PCOL7
            Case 8
                PCOL0 = PCOL8
            Case 9
                PCOL0 = PCOL9
            Case 10
                PCOL0 = PCOL10
            Case 11
                PCOL0 = PCOL11
            Case 12
                PCOL0 = PCOL12
            Case 13
                PCOL0 = PCOL13
            Case 14
                PCOL0 = PCOL14
            Case 15
                PCOL0 = PCOL15
        End Select
    End Sub

    Private Sub グラフ_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Activation, becoming visible or a drag entering the form re-arms Timer1 at 10 ms so the
        ' chart, which the form does not repaint on its own, comes back soon after; the check
        ' avoids re-arming while a redraw is still pending.
        If Timer1.Enabled = False Then
            Timer1.Enabled = True
            Timer1.Interval = 10
        End If
    End Sub
    Private Sub グラフ_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Timer1.Enabled = False Then
            Timer1.Enabled = True
            Timer1.Interval = 10
        End If
    End Sub

    Private Sub グラフ_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragEnter
        If Timer1.Enabled = False Then
            Timer1.Enabled = True
            Timer1.Interval = 10
        End If
    End Sub

    ''' <summary>
    ''' Shows and enables the 閲覧 form, then disposes this one.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        閲覧.Enabled = True
        閲覧.Visible = True
        Me.Dispose()

    End Sub

    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        ' The MdbCon connection is closed before End stops the whole program.
        MdbCon.Close()
        End
    End Sub
    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        ' This form is disposed before the next start routine runs, as in the handlers for menu
        ' items 2, 10 and 12.
        Me.Dispose()
        Map_Kicho_Start()
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Me.Dispose()
        Map_Niishi_Start()
    End Sub

    Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
        Me.Dispose()
        Map_kaishi_Start()
    End Sub

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        ' HelpUrl is handed to the shell, which opens it with whatever program is associated with
        ' it.
        System.Diagnostics.Process.Start(HelpUrl)
    End Sub


    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click 'その他合計とサマリー
        ' These three menu items just set the two switches Draw_Map reads and redraw: the summary
        ' as lines, income and expenditure as bars.
        SwH = "o"
        SwGrap = "サマリー"
        Call Draw_Map()
    End Sub

    Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem11.Click
        SwH = "b"
        SwGrap = "収入"
        Call Draw_Map()
    End Sub

    Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
        SwH = "b"
        SwGrap = "支出"
        Call Draw_Map()
    End Sub

    Private Sub MenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem12.Click
        Me.Dispose()
        Map_yosan_Taihi_Start()
    End Sub

    ''' <summary>
    ''' Shows the 検索 form while this one stays open.
    ''' </summary>
    Private Sub MenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem13.Click
        検索.Show()
    End Sub
End Class
