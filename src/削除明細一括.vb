''' <summary>
''' Lists the rows of one of two tables for the current category and deletes the rows the user
''' selects. Wtblno chooses between the conversion table (1, shown by Meisai_Ichiran) and the item
''' table (2, shown by Hinmoku_Ichiran). WProno chooses which table names Tbl_Henkan and Tbl_Himoku
''' return, and SwHyoji chooses between all rows filtered by the TextBox1 prefix and only the rows
''' with no matching himoku in the other table. Each listing puts a header at ListBox1 index 0 and
''' stores row keys in arrays at the same index as their list line, so Button1_Click maps selected
''' list indexes straight to keys. Most clicks and text changes change one of these fields and then
''' call Ichiran to redraw.
''' </summary>
Public Class 削除明細一括
    ''' <summary>
    ''' Display mode: 0 shows all rows with the prefix filter, and 1 shows only rows without a
    ''' counterpart. It also indexes Hyoji for the text of Label4.
    ''' </summary>
    Dim SwHyoji As Integer
    Dim WProno As Integer          '区分番号
    Dim Wtblno As Integer          'テーブル
    ''' <summary>
    ''' StrRomaji and StrKana hold the keys of conversion rows from index 1 onward, matching
    ''' ListBox1 positions. Slot 0 is never filled because the header line takes list index 0.
    ''' </summary>
    Dim StrRomaji() As String
    Dim StrKana() As String
    Dim StrHimoku() As String      '品目
    ''' <summary>
    ''' IskR and IskH count the rows last loaded into the conversion arrays and StrHimoku.
    ''' Button1_Click refuses to delete when the current count is zero.
    ''' </summary>
    Dim IskR As Integer
    Dim IskH As Integer
    Dim Hyoji(2) As String
'***************
'***画面のロード
'***************
    Private Sub 削除明細一括_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The form starts from the global category ProNo in show-all mode. Meisai_Ichiran then
        ' sets Wtblno to 1.
        WProno = ProNo : SwHyoji = 0                '区分設定
        Meisai_Ichiran()                '明細一覧表示
    End Sub
'***************
'*** 明細一覧表示
'***************
    Private Sub Meisai_Ichiran()
        ' Hinmoku_Ichiran does not call Open_Mdb, so it relies on MdbCon being opened here, which
        ' the Load path does first.
        Call Open_Mdb()                    'データベースのオープン

        ' Setting Wtblno here makes Ichiran and Button1_Click treat the conversion table as
        ' current, including when this is reached from a menu.
        Wtblno = 1                   '明細 テーブル
        Hyoji(0) = "すべて表示" : Hyoji(1) = "品目テーブルなし"
        title.Text = "入力変換テーブル"              'ラベル設定
        Label4.Text = Hyoji(SwHyoji)
        Label2.Text = Sw_KichoPro(WProno)               'ラベル設定
        ListBox1.Items.Clear()                '一覧表示をクリア

        MdbCmd = MdbCon.CreateCommand()

        Dim Wjyouken As String                '条件文（　where 以下）
        ' OleDb binds ? by position, not by name. Typing "ka" binds "ka%", which matches every
        ' romaji starting with ka.
        If TextBox1.Text = "" Then
            Wjyouken = ""
        Else
            Wjyouken = " where romaji like ?"
            MdbCmd.Parameters.AddWithValue("@romaji", TextBox1.Text & "%")
        End If

        ' The sort goes after the optional filter, for example "SELECT * FROM T where romaji like
        ' ? order by kana".
        Wjyouken = Wjyouken & " order by kana"            '並替

        Dim Sql_str As String
        Sql_str = "SELECT * FROM " & Tbl_Henkan(WProno) & Wjyouken   'ステートメントの作成

        ' Mode 1 rebuilds the whole statement, dropping the prefix filter and the sort. Parameters
        ' are cleared because the new text has no placeholders.
        Select Case SwHyoji

            Case 1  '品目を検索して品目がない場合
                Dim T1, T2 As String
                T1 = Tbl_Henkan(WProno)
                T2 = Tbl_Himoku(WProno)
                ' The left join keeps every conversion row. Rows whose himoku has no match in the
                ' item table get NULL on the right side and pass the WHERE.
                Sql_str = "SELECT " & T1 & ".* FROM " & T1
                Sql_str = Sql_str & " LEFT JOIN " & T2
                Sql_str = Sql_str & " ON " & T1 & ".himoku = " & T2 & ".himoku "
                Sql_str = Sql_str & " WHERE ((( " & T2 & ".himoku) Is Null)) "
                MdbCmd.Parameters.Clear()

        End Select

        MdbCmd.CommandText = Sql_str      'コマンドを設定

        MdbReader = MdbCmd.ExecuteReader()  'SELECT文の実行  及び　データリーダの取得
        ' IskR restarts at 0 so the arrays are refilled from index 1 on every listing.
        i = 0 : IskR = 0
        Dim Wkana, Whimoku, Wromaji As String
        Wkana = "品名" : Whimoku = "品目" : Wromaji = "ローマ字"
        ' Wjyouken is reused as a text buffer. This header line occupies list index 0.
        Wjyouken = Wkana & "　（" & Whimoku & "）（" & Wromaji & "）"
        ListBox1.Items.Add(Wjyouken)        '一覧表示
        Dim cnt As Integer
        cnt = 0
        Do While MdbReader.Read()                    'データの取得
            Wkana = MdbReader("kana")            '項目名指定で値の取得
            Whimoku = MdbReader("himoku")        '項目名指定で値の取得
            Wromaji = MdbReader("romaji")        '項目名指定で値の取得
            IskR = IskR + 1
            ' Each row grows both arrays by one. The third row read gives IskR 3, stored at array
            ' index 3 and shown at list index 3.
            ReDim Preserve StrRomaji(IskR)
            ReDim Preserve StrKana(IskR)
            StrRomaji(IskR) = Wromaji : StrKana(IskR) = Wkana
            Wjyouken = Wkana & "　（" & Whimoku & "）（" & Wromaji & "）"
            ListBox1.Items.Add(Wjyouken)            '一覧表示
            cnt = cnt + 1
        Loop
        ' With no rows, the message replaces the header. IskR stays 0, so Button1_Click exits.
        If cnt = 0 Then
            ListBox1.Items.Clear()
            ListBox1.Items.Add("対象データはありません")
        End If
        ' The reader is closed so the connection is free for the next command.
        MdbReader.Close() : MdbCmd.Dispose()        'データーリーダーのクローズ

    End Sub
'***************
'*** 品目一覧表示
'***************
    Private Sub Hinmoku_Ichiran()
        Wtblno = 2                   '品目 テーブル
        title.Text = "品目テーブル"                  'ラベル設定
        Hyoji(0) = "すべて表示" : Hyoji(1) = "変換テーブルなし"
        Label4.Text = Hyoji(SwHyoji)
        Label2.Text = Sw_KichoPro(WProno)               'ラベル設定
        ListBox1.Items.Clear()                '一覧表示をクリア
        MdbCmd = MdbCon.CreateCommand()

        Dim Wjyouken As String                '条件文（　where 以下）
        If TextBox1.Text = "" Then
            Wjyouken = ""
        Else
            ' The prefix is tried against all three himoku columns. Three placeholders need three
            ' parameters added in this same order.
            Wjyouken = "  where himokuShou like ?"
            Wjyouken = Wjyouken & " or himokuChu like ?"
            Wjyouken = Wjyouken & " or himokuDai like ?"
            MdbCmd.Parameters.AddWithValue("@himokuShou", TextBox1.Text & "%")
            MdbCmd.Parameters.AddWithValue("@himokuChu", TextBox1.Text & "%")
            MdbCmd.Parameters.AddWithValue("@himokuDai", TextBox1.Text & "%")
        End If
        Wjyouken = Wjyouken & " order by himoku"            '並替

        Dim Sql_str As String
        Sql_str = "SELECT * from " & Tbl_Himoku(WProno) & Wjyouken

        Select Case SwHyoji
            Case 1  '品目を検索して品目がない場合
                Dim T1, T2 As String
                T1 = Tbl_Himoku(WProno) : T2 = Tbl_Henkan(WProno)
                ' This is the mirror of the conversion-side query: it lists item rows that no
                ' conversion row refers to by himoku.
                Sql_str = "SELECT " & T1 & ".* FROM " & T1
                Sql_str = Sql_str & " LEFT JOIN " & T2
                Sql_str = Sql_str & " ON " & T1 & ".himoku = " & T2 & ".himoku "
                Sql_str = Sql_str & " WHERE (((" & T2 & ".himoku) IS NULL))"
                MdbCmd.Parameters.Clear()

        End Select

        MdbCmd.CommandText = Sql_str      'コマンドを設定

        MdbReader = MdbCmd.ExecuteReader()  'SELECT文の実行  及び　データリーダの取得
        ' IskH and StrHimoku follow the same index scheme as IskR and StrRomaji, with index 1 as
        ' the first data row.
        IskH = 0
        Dim WHin, WShou, WChu, WDai As String
        WHin = "品目" : WShou = "費目　小" : WChu = "費目　中" : WDai = "費目　大"
        Wjyouken = WHin & "　（" & WShou & "）（" & WChu & "）（" & WDai & "）"
        ListBox1.Items.Add(Wjyouken)        '一覧表示
        Dim cnt As Integer
        cnt = 0
        Do While MdbReader.Read()                    'データの取得
            WHin = MdbReader("himoku")            '項目名指定で値の取得
            WShou = MdbReader("himokuShou")      '項目名指定で値の取得
            WChu = MdbReader("himokuChu")       '項目名指定で値の取得
            WDai = MdbReader("himokuDai")         '項目名指定で値の取得
            IskH = IskH + 1
            ReDim Preserve StrHimoku(IskH)
            StrHimoku(IskH) = WHin
            Wjyouken = WHin & "　（" & WShou & "）（" & WChu & "）（" & WDai & "）"
            ListBox1.Items.Add(Wjyouken)            '一覧表示
            cnt = cnt + 1
        Loop
        If cnt = 0 Then
            ListBox1.Items.Clear()
            ListBox1.Items.Add("対象データはありません")
        End If
        MdbReader.Close() : MdbCmd.Dispose()        'データーリーダーのクローズ

    End Sub
    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub
    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Me.Dispose()                '画面消去
    End Sub
    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        ' The category menus change only WProno and redraw whichever table is current.
        WProno = 0 : Call Ichiran()             '現金受け渡し  一覧
    End Sub
    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        WProno = 1 : Call Ichiran()             '口座振込    一覧
    End Sub
    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        WProno = 2 : Call Ichiran()             '収入  一覧
    End Sub
    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        WProno = 3 : Call Ichiran()              '繰り越し  一覧
    End Sub
    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        WProno = 4 : Call Ichiran()             '残高調整  一覧
    End Sub
    Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
        Call Meisai_Ichiran()               '明細一覧
    End Sub
    Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
        Call Hinmoku_Ichiran()              '品目一覧
    End Sub
    Private Sub title_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles title.Click
        ' This cycles the table 1 → 2 → 1.
        Wtblno = Wtblno + 1 : If Wtblno > 2 Then Wtblno = 1
        Call Ichiran()              '一覧表示
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' And binds tighter than Or, so this reads (Wtblno=1 And IskR=0) Or (Wtblno=2 And IskH=0):
        ' exit when the shown list has no data rows.
        If Wtblno = 1 And IskR = 0 Or Wtblno = 2 And IskH = 0 Then Exit Sub
        Dim Trc, i3 As Integer
        Dim sql_str, sw_Romaji, sw_Kana As String
        For i = 0 To ListBox1.SelectedItems.Count - 1         '選択項目数の分
            ' i3 is the list index of the selected line, which is also the array index of its
            ' keys.
            i3 = ListBox1.SelectedIndices(i)
            ' Index 0 is the header line, so selecting it deletes nothing.
            If i3 > 0 Then
                If Wtblno = 1 Then
                    sw_Romaji = StrRomaji(i3) : sw_Kana = StrKana(i3)   '明細 　削除
                    ' The delete matches the romaji and kana pair, so every row sharing that pair
                    ' is removed together.
                    sql_str = "delete from  " & Tbl_Henkan(WProno) & " where romaji = ? and kana = ?"
                    MdbCmd = New OleDb.OleDbCommand(sql_str, MdbCon)
                    MdbCmd.Parameters.AddWithValue("@romaji", sw_Romaji)
                    MdbCmd.Parameters.AddWithValue("@kana", sw_Kana)
                    Trc = MdbCmd.ExecuteNonQuery()
                    If Trc <> RcdOK Then


                    End If
                Else  '品目 　　　　削除
                    sw_Romaji = StrHimoku(i3)
                    sql_str = "delete from  " & Tbl_Himoku(WProno) & " where himoku = ?"
                    MdbCmd = New OleDb.OleDbCommand(sql_str, MdbCon)
                    MdbCmd.Parameters.AddWithValue("@himoku", sw_Romaji)
                    Trc = MdbCmd.ExecuteNonQuery()
                    If Trc <> 0 Then

                    End If
                End If
            End If
        Next i
        ' The arrays are refilled only here, after the loop, so the indexes used inside the loop
        ' stay valid while rows are deleted.
        Call Ichiran()                   '一覧表示
    End Sub
    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        ' Every keystroke reruns the query with the new prefix.
        Call Ichiran()              '一覧表示
    End Sub
    Private Sub Ichiran()                        '一覧表示
        If Wtblno = 1 Then
            Call Meisai_Ichiran()           '明細一覧表示
        Else
            Call Hinmoku_Ichiran()          '品目一覧表示
        End If
    End Sub
    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click
        WProno = WProno + 1                   '区分の入れ替え
        ' The category wraps before the last slot. If Sw_KichoPro has an upper bound of 5, WProno
        ' cycles 0 to 4.
        If WProno > UBound(Sw_KichoPro) - 1 Then WProno = 0   '区分の入れ替え
        Call Ichiran()              '一覧表示
    End Sub
    Private Sub Title_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles title.MouseEnter
        ' ErrorProvider is used here as a hover hint rather than to report an error.
        ErrorProvider1.SetError(title, "クリックすると変換と費目のテーブルが切り替わります")
    End Sub
    Private Sub label2_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label2.MouseEnter
        ErrorProvider1.SetError(Label2, "クリックすると入力項目が切り替わります")
    End Sub
    Private Sub label4_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label4.MouseEnter
        ErrorProvider1.SetError(Label4, "クリックすると表示条件が切り替わります")
    End Sub
    Private Sub MenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem12.Click
        ' Mode 0 uses the filter text again, so the box is re-enabled.
        SwHyoji = 0 : TextBox1.Enabled = True : Call Ichiran()
    End Sub
    Private Sub MenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem13.Click
        ' These menus call a listing directly, which also switches Wtblno to that listing's table.
        SwHyoji = 1 : TextBox1.Enabled = False : Call Meisai_Ichiran()
    End Sub
    Private Sub MenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem14.Click
        SwHyoji = 1 : TextBox1.Enabled = False : Call Hinmoku_Ichiran()
    End Sub
    Private Sub Label4_Click1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label4.Click
        ' This toggles the mode 0 ↔ 1. The box is disabled in mode 1 because that query ignores
        ' the filter text.
        SwHyoji = SwHyoji + 1
        If SwHyoji > 1 Then SwHyoji = 0
        If SwHyoji = 0 Then
            TextBox1.Enabled = True
        Else
            TextBox1.Enabled = False
        End If
        Call Ichiran()
    End Sub
    Private Sub MenuItem15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem15.Click
        ' This form is closed before the 入力費目紐付 form is shown.
        Me.Dispose()                '画面消去
        入力費目紐付.Show()
    End Sub
End Class
