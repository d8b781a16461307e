''' <summary>
''' Links an entered item to its small, middle and large expense categories and registers it in the
''' tables chosen by WProno. Load builds an in-memory table behind DataGrid2, and Himoku_Ichiran_Sel
''' fills it by running SELECT on Tbl_Himoku(WProno) with the WHERE text held in SelHimoku; the
''' search box, TextBox3 and the reset paths set that text before reloading. Button3 writes the
''' romaji/kana pair to Tbl_Henkan and the item to Tbl_Himoku, then either reloads the list or hands
''' the selection back to 記帳 through shared variables. SwMod marks unsaved edits and is checked
''' before switching table sets or leaving. Clicking a grid row copies it into the fields, and
''' right-clicking deletes it after confirmation.
''' </summary>
Public Class 入力費目紐付

    ''' <summary>
    ''' Index of the current table set; it picks the tables through Tbl_Himoku and Tbl_Henkan and
    ''' the title through Sw_KichoPro. It starts from the global ProNo and is changed by the menu
    ''' items and by Title clicks.
    ''' </summary>
    Dim WProno As Integer
    ''' <summary>
    ''' Text each box held when it was last confirmed. A second Enter with the text unchanged is
    ''' what triggers the follow-up action in TextBox1 and TextBox3.
    ''' </summary>
    Dim Bef_Text1, Bef_Text3, Bef_Text4, Bef_Text5, Bef_Text6 As String
    ''' <summary>
    ''' WHERE clause, with its leading space, that is appended to the SELECT in Himoku_Ichiran_Sel;
    ''' an empty string lists every row.
    ''' </summary>
    Dim SelHimoku As String
    Private WKana As String
    Private WRomaji As String
    Private Wqq As String()
    ''' <summary>
    ''' True once any input box has been touched since the last registration; Kirikae_Check and
    ''' Modoru_sub ask for confirmation while it is set.
    ''' </summary>
    Dim SwMod As Boolean
    ''' <summary>
    ''' Backing DataSet, table and columns for DataGrid2; the grid is bound by the name "tbl501".
    ''' </summary>
    Private DGV501D As DataSet
    Private DGV501T As DataTable
    Private DGV501C1, DGV501C2, DGV501C3, DGV501C4, DGV501C5 As DataColumn
    Private Tbl5style1 As DataGridTableStyle
    Private Col5Style1, Col5Style2, Col5Style3, Col5Style4, Col5Style5 As DataGridColumnStyle
    Dim MouseLine As Integer

    'SQL文字列リテラル用に単一引用符を二重化
    Private Function SqlEsc(ByVal s As String) As String
        ' Doubling quotes lets user text be placed inside '...' literals in the concatenated SQL;
        ' for example O'Neil becomes O''Neil.
        Return Replace(s, "'", "''")
    End Function

    Private Sub 入力費目紐付_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        WProno = ProNo
        Label1.Text = ""
        Open_Mdb()
        DataGrid2.RowHeaderWidth = 22 ' 見出幅
        DataGrid2.SetDataBinding(DGV501D, "tbl501")
        ' The table is built in code: five columns are added, but only the first four get column
        ' styles. With a DataGridTableStyle in place, 管理区分 is therefore never displayed.
        DGV501D = New System.Data.DataSet("Dt501")
        DGV501T = New System.Data.DataTable("Tbl501")
        DGV501C1 = DGV501T.Columns.Add("品目")
        DGV501C2 = DGV501T.Columns.Add("費目小")
        DGV501C3 = DGV501T.Columns.Add("費目中")
        DGV501C4 = DGV501T.Columns.Add("費目大")
        DGV501C5 = DGV501T.Columns.Add("管理区分")
        DGV501D.Tables.Add(DGV501T)
        Tbl5style1 = New DataGridTableStyle
        Tbl5style1.MappingName = DGV501T.TableName
        DataGrid2.TableStyles.Add(Tbl5style1)
        Col5Style1 = New DataGridTextBoxColumn
        Col5Style1.MappingName = "品目"
        Col5Style1.HeaderText = "品目"
        Col5Style1.Width = 100
        Tbl5style1.GridColumnStyles.Add(Col5Style1)
        Col5Style2 = New DataGridTextBoxColumn
        Col5Style2.MappingName = "費目小"
        Col5Style2.HeaderText = "費目　小"
        Col5Style2.Width = 80
        Tbl5style1.GridColumnStyles.Add(Col5Style2)
        Col5Style3 = New DataGridTextBoxColumn
        Col5Style3.MappingName = "費目中"
        Col5Style3.HeaderText = "費目　中"
        Col5Style3.Width = 80
        Tbl5style1.GridColumnStyles.Add(Col5Style3)
        Col5Style4 = New DataGridTextBoxColumn
        Col5Style4.MappingName = "費目大"
        Col5Style4.HeaderText = "費目　大"
        Col5Style4.Width = 80
        Tbl5style1.GridColumnStyles.Add(Col5Style4)

        ' The list is filled before the romaji default is set, so the grid shows all rows of the
        ' current table set when the form opens.
        Himoku_Ichiran()
        ' When the caller pre-filled TextBox1 but not TextBox2, the kana is widened to full-width
        ' and its romaji is generated automatically.
        If TextBox2.Text = "" And TextBox1.Text <> "" Then '記帳画面からのロマ字自動設定
            WKana = StrConv(TextBox1.Text, VbStrConv.Wide)
            TextBox1.Text = WKana
            WRomaji = KanjiRomaji(WKana)
            TextBox2.Text = WRomaji
        End If
        TextBox1.Focus()
    End Sub
    Private Sub Himoku_Ichiran()
        SelHimoku = ""
        Himoku_Ichiran_Sel()
    End Sub
    ''' <summary>
    ''' Clears and refills the grid from the database using the current WProno and SelHimoku. The j
    ''' counter only counts rows read.
    ''' </summary>
    Private Sub Himoku_Ichiran_Sel()
        Label1.Text = ""
        ' The title shows the name of the active table set, so it follows every switch of WProno.
        Title.Text = Sw_KichoPro(WProno)
        DGV501T.Clear()
        DataGrid2.Refresh()
        MdbCmd = MdbCon.CreateCommand
        MdbCmd.CommandText = "SELECT * from " + Tbl_Himoku(WProno) + SelHimoku
        MdbReader = MdbCmd.ExecuteReader
        i = 0
        j = 0 '該当件数カウント用
        Dim W1 As String
        Dim W2 As String
        Dim W3 As String
        Dim W4 As String
        Dim W5 As String
        ' Each record adds one grid row in column order. W5 is passed for the fifth column but is
        ' never read from the record.
        Do While MdbReader.Read()
            j += 1
            W1 = MdbReader("himoku")
            W2 = MdbReader("himokuShou")
            W3 = MdbReader("himokuChu")
            W4 = MdbReader("himokuDai")
            DGV501T.Rows.Add(W1, W2, W3, W4, W5)
        Loop
        DataGrid2.SetDataBinding(DGV501D, "tbl501")
        CType(CType(BindingContext(DGV501D, "tbl501"), CurrencyManager).List, DataView).AllowNew = False   ' no new row: Mono's grid would edit row 0 of an empty read-only list on focus and throw
        CType(BindingContext(DGV501D, "tbl501"), CurrencyManager).Refresh()   ' Mono's grid shows rows added to a table it is bound to only after a refresh
        MdbReader.Close()
        MdbCmd.Dispose()
    End Sub
    Private Sub TextBox1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.LostFocus
        ' Any focus loss counts as an edit for the unsaved-changes prompt, even if the text did
        ' not change.
        SwMod = True
        Label1.Text = ""
        ' Two-step confirmation: the first time the text differs from Bef_Text1, it is only
        ' remembered. The romaji default is generated only when focus leaves again with the same
        ' text.
        If Bef_Text1 = TextBox1.Text Then
            If TextBox2.Text = "" Then  '記帳画面からのロマ字自動設定
                WKana = TextBox1.Text
                WRomaji = KanjiRomaji(WKana)
                TextBox2.Text = WRomaji
                TextBox2.Focus()
            End If
        Else
            Bef_Text1 = TextBox1.Text
        End If
    End Sub
    'TextBox1にて改行での処理
    Private Sub TextBox1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyUp
        SwMod = True
        Label1.Text = ""
        ' Right arrow acts like Enter here. For example, typing さけ then Enter stores it; a second
        ' Enter fills TextBox2 with the romaji if it is empty and moves on.
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Right Then
            If Bef_Text1 = TextBox1.Text Then
                If TextBox2.Text = "" Then  '記帳画面からのロマ字自動設定
                    WKana = TextBox1.Text
                    WRomaji = KanjiRomaji(WKana)
                    TextBox2.Text = WRomaji
                End If
                TextBox2.Focus()
            Else
                Bef_Text1 = TextBox1.Text
            End If
        End If
    End Sub
    'TextBox2にて改行での処理
    Private Sub TextBox2_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox2.KeyUp
        SwMod = True
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Right Then
            ' Single quotes are stripped from the romaji rather than escaped. The value is
            ' therefore stored without them when Button3 registers it.
            TextBox2.Text = TextBox2.Text.Replace("'", "")
            TextBox3.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Regenerates the romaji from TextBox1 unconditionally, overwriting whatever TextBox2 held.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        WKana = TextBox1.Text
        WRomaji = KanjiRomaji(WKana)
        TextBox2.Text = WRomaji
        TextBox2.Focus()
    End Sub

    'TextBox3にて改行での処理
    Private Sub TextBox3_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox3.KeyUp
        If e.KeyCode = Keys.Enter Then
            ' As in TextBox1, the first Enter only records the text. The second Enter with
            ' unchanged text narrows the grid to items containing it and may fill the category
            ' boxes.
            If Bef_Text3 = TextBox3.Text Then
                SelHimoku = " where  himoku like '%" + SqlEsc(TextBox3.Text) + "%'"
                Himoku_Ichiran_Sel()
                ' Categories are looked up by exact item name only if at least one of the three
                ' boxes is empty. All three are then overwritten from the first matching record,
                ' and nothing changes when no record matches.
                If TextBox4.Text = "" Or TextBox5.Text = "" Or TextBox6.Text = "" Then
                    MdbCmd = MdbCon.CreateCommand
                    MdbCmd.CommandText = "SELECT * from " + Tbl_Himoku(WProno) + _
                        " where himoku='" + SqlEsc(TextBox3.Text) + "'"
                    MdbReader = MdbCmd.ExecuteReader
                    Do While MdbReader.Read()
                        TextBox4.Text = MdbReader("himokuShou")
                        TextBox5.Text = MdbReader("himokuChu")
                        TextBox6.Text = MdbReader("himokuDai")
                        Exit Do
                    Loop
                    MdbReader.Close()
                    MdbCmd.Dispose()
                End If
                TextBox4.Focus()
                Exit Sub
            Else
                Bef_Text3 = TextBox3.Text
            End If
        End If
    End Sub

    ''' <summary>
    ''' Hides and disables this form before showing 記帳, reusing the existing instance unless
    ''' SwMapInit says it must be shown fresh. The selected values are then pushed into 記帳's boxes,
    ''' and this form is disposed.
    ''' </summary>
    Private Sub Ret_main()
        Me.Visible = False
        Me.Enabled = False
        NextMap = "記帳"
        MapCheck()
        If SwMapInit Then
            記帳.Show()
        Else
            記帳.Visible = True
            記帳.Enabled = True
        End If
        記帳.TextBox1.Text = RomajiSel
        記帳.TextBox3.Text = KanaSel
        記帳.TextBox5.Text = HimokuSel
        記帳.TextBox4.Text = ""
        記帳.TextBox2.Focus()
        Dispose()
    End Sub
    ''' <summary>
    ''' Registers the entry in two tables: the romaji/kana-to-item conversion table first, then the
    ''' item-to-category table. After that it either stays in maintenance mode or returns to 記帳.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        MdbCmd = MdbCon.CreateCommand
        Dim WChar0 As String
        Dim WChar1 As String
        Dim WChar2, WChar3, WChar4, WChar5 As String

        '費目紐付テーブル更新
        If TextBox1.Text <> "" Then
            WChar1 = TextBox2.Text
            WChar2 = StrConv(TextBox1.Text, VbStrConv.Wide)
            WChar3 = StrConv(TextBox3.Text, VbStrConv.Wide)
            '記帳画面にて変換確定するため
            RomajiSel = WChar1
            KanaSel = WChar2
            HimokuSel = WChar3
            MdbCmd = New OleDb.OleDbCommand("select count(*) from " + Tbl_Henkan(WProno) + _
                       " where romaji='" + SqlEsc(WChar1) + "' and kana='" + SqlEsc(WChar2) + "'", MdbCon)
            i = MdbCmd.ExecuteScalar
            ' A missing romaji/kana pair is inserted with its item. An existing pair only has its
            ' item updated, and only when an item was entered.
            If (i < 1) Then
                ' The insert lists values by position (romaji, kana, item), so the table's column
                ' order must match.
                WChar0 = " '" + SqlEsc(WChar1) + "' , '" + SqlEsc(WChar2) + "' , '" + SqlEsc(WChar3) + "' "
                MdbCmd = New OleDb.OleDbCommand("insert into " + Tbl_Henkan(WProno) + " values(" + WChar0 + ")", MdbCon)
                MdbCmd.ExecuteNonQuery()
            ElseIf TextBox3.Text <> "" Then
                MdbCmd = New OleDb.OleDbCommand("update " + Tbl_Henkan(WProno) + " set himoku='" + SqlEsc(WChar3) + _
                            "' where romaji='" + SqlEsc(WChar1) + "' and kana='" + SqlEsc(WChar2) + "'", MdbCon)
                MdbCmd.ExecuteNonQuery()
            End If
        End If

        ' The large category is optional and defaults to "-" so that it is never stored empty.
        If TextBox6.Text = "" Then
            TextBox6.Text = "-"
        End If
        WChar2 = StrConv(TextBox3.Text, VbStrConv.Wide)
        WChar3 = StrConv(TextBox4.Text, VbStrConv.Wide)
        WChar4 = StrConv(TextBox5.Text, VbStrConv.Wide)
        WChar5 = StrConv(TextBox6.Text, VbStrConv.Wide)
        Dim WChar11 As String
        Wqq = Split(WChar11, "：")
        WChar11 = Wqq(0)
        ' Item, small and middle categories are required. This check runs after the
        ' conversion-table write above, so a rejected entry still leaves that write in place.
        If WChar2 = "" Or WChar3 = "" Or WChar4 = "" Then
            MsgBox("品目、費目　中小は必須設定です")
            Exit Sub
        End If
        WChar0 = " '" + SqlEsc(WChar2) + "'"
        MdbCmd = New OleDb.OleDbCommand("select count(*) from " + Tbl_Himoku(WProno) + _
                   " where himoku=" + WChar0, MdbCon)
        i = MdbCmd.ExecuteScalar
        ' Only a new item is inserted. An item already in Tbl_Himoku keeps its stored categories
        ' even if different ones were entered.
        If (i <= 0) Then
            WChar0 = " '" + SqlEsc(WChar2) + "' , '" + SqlEsc(WChar3) + "' , '" + SqlEsc(WChar4) + "' , '" + SqlEsc(WChar5) + "'"
            MdbCmd = New OleDb.OleDbCommand("insert into " + Tbl_Himoku(WProno) + " values(" + WChar0 + ")", MdbCon)
            MdbCmd.ExecuteNonQuery()
        End If

        MdbCmd.Dispose()
        Label1.Text = "登録完了"
        SwMod = False
        ' In maintenance mode the form stays open and relists all rows. Otherwise the list refresh
        ' flag is set for the caller and control returns to 記帳.
        If Sw_Mnt = "メンテ" Then
            Himoku_Ichiran()
            Exit Sub
        End If
        Sw_Ichiran_Reflesh = True
        '戻り処理（これは戻ってからでも可）
        Ret_main()
    End Sub

    ''' <summary>
    ''' Clears the category boxes and drops any filter so the full list is shown again.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        TextBox4.Text = ""
        TextBox5.Text = ""
        TextBox6.Text = ""
        Himoku_Ichiran()
        TextBox4.Focus()
    End Sub
    ''' <summary>
    ''' MenuItem2 to MenuItem6 select table sets 0 to 4 directly, each only after Kirikae_Check
    ''' allows discarding unsaved edits.
    ''' </summary>
    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        If Not Kirikae_Check() Then Exit Sub
        WProno = 0
        Himoku_Ichiran()
    End Sub
    ''' <summary>
    ''' Returns False only when there are unsaved edits and the user cancels. Choosing OK clears
    ''' SwMod, so the edits are treated as discarded.
    ''' </summary>
    Private Function Kirikae_Check() As Boolean
        If SwMod Then
            If MsgBox("登録しないで切り替えますか", MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel Then
                Return False
            Else
                SwMod = False
            End If
        End If
        Return True
    End Function
    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        If Not Kirikae_Check() Then Exit Sub
        WProno = 1
        Himoku_Ichiran()
    End Sub
    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        If Not Kirikae_Check() Then Exit Sub
        WProno = 2
        Himoku_Ichiran()
    End Sub
    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        If Not Kirikae_Check() Then Exit Sub
        WProno = 3
        Himoku_Ichiran()
    End Sub
    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        If Not Kirikae_Check() Then Exit Sub
        WProno = 4
        Himoku_Ichiran()
    End Sub

    'TextBox4にて改行での処理
    Private Sub TextBox4_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox4.KeyUp
        ' TextBox4 to TextBox6 only record their text on Enter; nothing else in this form reads
        ' Bef_Text4 to Bef_Text6.
        If e.KeyCode = Keys.Enter Then
            Bef_Text4 = TextBox4.Text
        End If
    End Sub
    'TextBox5にて改行での処理
    Private Sub TextBox5_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox5.KeyUp
        If e.KeyCode = Keys.Enter Then
            Bef_Text5 = TextBox5.Text
        End If
    End Sub
    'TextBox6にて改行での処理
    Private Sub TextBox6_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox6.KeyUp
        If e.KeyCode = Keys.Enter Then
            Bef_Text6 = TextBox6.Text
        End If
    End Sub

    Public Sub New()
        MyBase.New()

        'この呼び出しは Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub
    ''' <summary>
    ''' Clicking a field's label clears that field and focuses it. Label2 also clears the romaji,
    ''' which is derived from the kana.
    ''' </summary>
    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox1.Focus()
    End Sub

    Private Sub Label3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label3.Click
        TextBox2.Text = ""
        TextBox2.Focus()
    End Sub

    Private Sub Label4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label4.Click
        TextBox3.Text = ""
        TextBox3.Focus()
    End Sub

    Private Sub Label6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label6.Click
        TextBox4.Text = ""
        TextBox4.Focus()
    End Sub

    Private Sub Label7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label7.Click
        TextBox5.Text = ""
        TextBox5.Focus()
    End Sub

    Private Sub Label8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label8.Click
        TextBox6.Text = ""
        TextBox6.Focus()
    End Sub

    Private Sub Title_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Title.Click
        If Not Kirikae_Check() Then Exit Sub
        ' Cycles through the table sets and wraps to 0 past the last index. For example, with
        ' UBound 4, index 4 becomes 5, which exceeds 4, so it resets to 0.
        WProno += 1
        If WProno > UBound(Sw_KichoPro) Then
            WProno = 0
        End If
        Himoku_Ichiran()
    End Sub

    ''' <summary>
    ''' This form is disposed before the bulk-delete form is shown.
    ''' </summary>
    Private Sub まとめて削除_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles まとめて削除.Click
        Dispose()
        削除明細一括.Show()
    End Sub

    Private Sub Title_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Title.MouseEnter
        ErrorProvider1.SetError(Title, "クリックすると変換テーブルが切り替わります")
    End Sub

    Private Sub DataGrid2_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGrid2.MouseUp
        Dim myhti As System.Windows.Forms.DataGrid.HitTestInfo = CType(sender, System.Windows.Forms.DataGrid).HitTest(e.X, e.Y)
        Dim hitCol As Integer = myhti.Column
        Dim DelCnt As Integer
        Dim hitRow As Integer = myhti.Row
        ' A negative row means the click was not on a data row, so nothing is selected.
        If hitRow < 0 Then Exit Sub '折り返しの線の場合は読み飛ばす
        DataGrid2.Select(hitRow)
        ' A right click with OK deletes by the value in column 0, the item name, and relists all
        ' rows. Cancelling falls through and loads the row into the fields like a left click.
        If e.Button = Windows.Forms.MouseButtons.Right AndAlso _
           MsgBox(CStr(DataGrid2.Item(hitRow, 0)) & " を削除して良いですか？", _
                  MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
            MdbCmd = New OleDb.OleDbCommand("delete from  " + Tbl_Himoku(WProno) + " where himoku ='" + _
                      SqlEsc(DataGrid2.Item(hitRow, 0)) + "'", MdbCon)
            DelCnt = MdbCmd.ExecuteNonQuery()
            Himoku_Ichiran()
            Exit Sub
        End If
        ' Cell reads can fail, for example on a row that is no longer present after a reload; any
        ' exception is ignored and the fields keep whatever was already copied.
        Try
            TextBox3.Text = DataGrid2.Item(hitRow, 0)
            TextBox4.Text = DataGrid2.Item(hitRow, 1)
            TextBox5.Text = DataGrid2.Item(hitRow, 2)
            TextBox6.Text = DataGrid2.Item(hitRow, 3)
            ' Runs only if the item cell came back empty; it copies the item again and also writes
            ' it into 記帳's TextBox1.
            If TextBox3.Text = "" Then
                TextBox3.Text = DataGrid2.Item(hitRow, 0)
                記帳.TextBox1.Text = TextBox3.Text
            End If
            ' Focus goes to the kana box if it is still empty; otherwise it goes to the item box,
            ' ready for the two-Enter confirmation.
            If TextBox1.Text = "" Then
                TextBox1.Focus()
            Else
                TextBox3.Focus()
            End If
            DataGrid2.UnSelect(hitRow)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        Modoru_sub()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Modoru_sub()
    End Sub

    ''' <summary>
    ''' Leaving without registering needs confirmation while SwMod is set. In all exit paths the
    ''' caller's list is flagged for refresh before this form is disposed.
    ''' </summary>
    Private Sub Modoru_sub()
        If SwMod Then
            If MsgBox("登録しないで戻ります", MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel Then
                Exit Sub
            Else
                SwMod = False
            End If
        End If
        Sw_Ichiran_Reflesh = True
        Dispose()
    End Sub
    ''' <summary>
    ''' This form is disposed before the conversion-table form is shown.
    ''' </summary>
    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        Dispose()
        Call 費目変換.Show()
    End Sub

    Private Sub Sword_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Sword.KeyUp
        If e.KeyCode = Keys.Enter Then
            ' Full-width spaces become half-width, so either may separate keywords.
            Sword.Text = Sword.Text.Replace("　", " ")
            Dim WW() As String = Sword.Text.Split(" "c)
            Dim W1 As String = ""
            Dim W2 As String = ""
            ' Builds one OR group that matches any keyword in any of the four name columns. For
            ' example, "酒 米" gives where (himoku like '%酒%' or himoku like '%米%' or himokuShou
            ' like '%酒%' ... or himokuDai like '%米%'). A doubled space yields an empty keyword
            ' whose '%%' matches every row.
            If Sword.Text <> "" Then
                W1 = " where (himoku like "
                For i = 0 To UBound(WW)
                    W1 = W1 & W2 & "'%" & SqlEsc(WW(i)) & "%'"
                    W2 = " or himoku like "
                Next
                W1 = W1 & " or himokuShou like "
                W2 = ""
                For i = 0 To UBound(WW)
                    W1 = W1 & W2 & "'%" & SqlEsc(WW(i)) & "%'"
                    W2 = " or himokuShou like "
                Next
                W1 = W1 & " or himokuChu like "
                W2 = ""
                For i = 0 To UBound(WW)
                    W1 = W1 & W2 & "'%" & SqlEsc(WW(i)) & "%'"
                    W2 = " or himokuChu like "
                Next
                W1 = W1 & " or himokuDai like "
                W2 = ""
                For i = 0 To UBound(WW)
                    W1 = W1 & W2 & "'%" & SqlEsc(WW(i)) & "%'"
                    W2 = " or himokuDai like "
                Next
                W1 = W1 & ") "
            End If
            ' Empty search text leaves W1 empty, so the full list is shown.
            SelHimoku = W1
            Himoku_Ichiran_Sel()
        End If
    End Sub
End Class
