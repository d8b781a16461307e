' Lets the user merge several items of one bookkeeping table into a single target item and
' rewrites the stored data to match. The upper grid lists items from the Tbl_Himoku table chosen
' by WProno, filtered by the search box. A click there stores the row in w1 to w4. A left click on
' the source grid appends that row to the 1-based F arrays, a right click removes one, and a click
' on the target grid copies the row into the T fields. The merge button then updates the
' Tbl_Kiroku, Tbl_Henkan and Tbl_Himoku tables for that WProno and disposes the form; clicking the
' title moves to the next bookkeeping table.
Option Strict Off
Option Explicit On

Imports System.Data.OleDb

Public Class 費目変換
    Dim Swent As Boolean                                '改行が押された時の事なの処理用

    ''' <summary>
    ''' rno is a zero-based grid row after a DataGrid1 hit test, but DataGridb_MouseUp reuses it as
    ''' a 1-based index into the F arrays.
    ''' </summary>
    Dim cno As Integer, rno As Integer                  'カレントの列、行
    ''' <summary>
    ''' w1 to w4 hold the last row clicked in DataGrid1 (item, small, middle, large category); both
    ''' the source and target grids take their values from here.
    ''' </summary>
    Dim w1 As String, w2 As String                '変換前データーの(1)品目 (2)記帳項目
    Dim w3 As String, w4 As String                '変換前データーの(3)大区分 (4)中小区分
    Dim w5 As String                                    '変換処理区分
    ''' <summary>
    ''' Index into Sw_KichoPro and the Tbl_ table-name arrays; every query and update on this form
    ''' works on the tables at this index, and Title_Click cycles it.
    ''' </summary>
    Dim WProno As Integer = 0                           '処理中の記帳項目番号
    ''' <summary>
    ''' Count of source entries. The F arrays are used from index 1 to Fcnt, index 0 stays unused,
    ''' and slots past Fcnt after a removal are ignored.
    ''' </summary>
    Dim Fcnt As Integer = 0                             '統合対象品目数
    Dim FHin() As String                                '統合対象品目
    Dim FDai() As String                                '統合対象大区分
    Dim FChu() As String                                '統合対象中区分
    Dim FSho() As String                                '統合対象小区分
    ''' <summary>
    ''' Holds Sw_KichoPro(WProno) at the time the entry was added, and is matched against the kubun
    ''' column of Tbl_Kiroku during the merge.
    ''' </summary>
    Dim FKbn() As String                                '統合対象品目区分
    ''' <summary>
    ''' A single merge target; an empty THin means none is chosen, which blocks the merge and allows
    ''' switching tables.
    ''' </summary>
    Dim THin As String                                  '統合後品目
    Dim TDai As String                                  '統合後大区分
    Dim TChu As String                                  '統合後中区分
    Dim TSho As String                                  '統合後小区分
    Dim TKbn As String                                  '統合後の区分

    Dim DGV501D As DataSet                                  '統合前品目テーブル一覧
    Dim DGV501T As Data.DataTable
    Dim DGV501C1 As Data.DataColumn
    Dim DGV501C2 As Data.DataColumn
    Dim DGV501C3 As Data.DataColumn
    Dim DGV501C4 As Data.DataColumn
    Dim Tbl5style1 As DataGridTableStyle
    Dim Col5Style1 As DataGridColumnStyle
    Dim Col5Style2 As DataGridColumnStyle
    Dim Col5Style3 As DataGridColumnStyle
    Dim Col5Style4 As DataGridColumnStyle

    Dim DGVb01D As DataSet                                  '統合前品目一覧
    Dim DGVb01T As Data.DataTable
    Dim DGVb01C1 As Data.DataColumn
    Dim DGVb01C2 As Data.DataColumn
    Dim DGVb01C3 As Data.DataColumn
    Dim DGVb01C4 As Data.DataColumn
    Dim Tblbstyle1 As DataGridTableStyle
    Dim ColbStyle1 As DataGridColumnStyle
    Dim ColbStyle2 As DataGridColumnStyle
    Dim ColbStyle3 As DataGridColumnStyle
    Dim ColbStyle4 As DataGridColumnStyle

    Dim DGVa01D As DataSet                                  '統合後品目一覧
    Dim DGVa01T As Data.DataTable
    Dim DGVa01C1 As Data.DataColumn
    Dim DGVa01C2 As Data.DataColumn
    Dim DGVa01C3 As Data.DataColumn
    Dim DGVa01C4 As Data.DataColumn
    Dim Tblastyle1 As DataGridTableStyle
    Dim ColaStyle1 As DataGridColumnStyle
    Dim ColaStyle2 As DataGridColumnStyle
    Dim ColaStyle3 As DataGridColumnStyle
    Dim ColaStyle4 As DataGridColumnStyle

    ''' <summary>
    ''' Open_Mdb must run before Himoku_Ichiran, which builds its command from MdbCon. Each of the
    ''' three grids gets a table with the columns item, small, middle, large in that order, so the
    ''' column indices 0 to 3 read in Select_Shori and the Rows.Add argument order in the fill
    ''' methods all follow it.
    ''' </summary>
    Private Sub 費目変換_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Open_Mdb()

        '統合前品目一覧初期設定 
        DataGrid1.RowHeaderWidth = 22
        DataGrid1.SetDataBinding(DGV501D, "tbl501")
        DGV501D = New DataSet("Dt501")
        DGV501T = New Data.DataTable("Tbl501")
        DGV501C1 = DGV501T.Columns.Add("品目")
        DGV501C2 = DGV501T.Columns.Add("費目小")
        DGV501C3 = DGV501T.Columns.Add("費目中")
        DGV501C4 = DGV501T.Columns.Add("費目大")
        DGV501D.Tables.Add(DGV501T)
        Tbl5style1 = New DataGridTableStyle
        Tbl5style1.MappingName = DGV501T.TableName
        DataGrid1.TableStyles.Add(Tbl5style1)
        Col5Style1 = New DataGridTextBoxColumn
        Col5Style1.MappingName = "品目"
        Col5Style1.HeaderText = "品目"
        Col5Style1.Width = 120
        Tbl5style1.GridColumnStyles.Add(Col5Style1)
        Col5Style2 = New DataGridTextBoxColumn
        Col5Style2.MappingName = "費目小"
        Col5Style2.HeaderText = "費目　小"
        Col5Style2.Width = 105
        Tbl5style1.GridColumnStyles.Add(Col5Style2)
        Col5Style3 = New DataGridTextBoxColumn
        Col5Style3.MappingName = "費目中"
        Col5Style3.HeaderText = "費目　中"
        Col5Style3.Width = 105
        Tbl5style1.GridColumnStyles.Add(Col5Style3)
        Col5Style4 = New DataGridTextBoxColumn
        Col5Style4.MappingName = "費目大"
        Col5Style4.HeaderText = "費目　大"
        Col5Style4.Width = 105
        Tbl5style1.GridColumnStyles.Add(Col5Style4)


        '統合後品目一覧初期設定 
        DataGrida.RowHeaderWidth = 22
        DataGrida.SetDataBinding(DGVa01D, "tbla01")
        DGVa01D = New DataSet("Dta01")
        DGVa01T = New Data.DataTable("Tbla01")
        DGVa01C1 = DGVa01T.Columns.Add("品目")
        DGVa01C2 = DGVa01T.Columns.Add("費目小")
        DGVa01C3 = DGVa01T.Columns.Add("費目中")
        DGVa01C4 = DGVa01T.Columns.Add("費目大")
        DGVa01D.Tables.Add(DGVa01T)
        Tblastyle1 = New DataGridTableStyle
        Tblastyle1.MappingName = DGVa01T.TableName
        DataGrida.TableStyles.Add(Tblastyle1)
        ColaStyle1 = New DataGridTextBoxColumn
        ColaStyle1.MappingName = "品目"
        ColaStyle1.HeaderText = "品目"
        ColaStyle1.Width = 120
        Tblastyle1.GridColumnStyles.Add(ColaStyle1)
        ColaStyle2 = New DataGridTextBoxColumn
        ColaStyle2.MappingName = "費目小"
        ColaStyle2.HeaderText = "費目　小"
        ColaStyle2.Width = 105
        Tblastyle1.GridColumnStyles.Add(ColaStyle2)
        ColaStyle3 = New DataGridTextBoxColumn
        ColaStyle3.MappingName = "費目中"
        ColaStyle3.HeaderText = "費目　中"
        ColaStyle3.Width = 105
        Tblastyle1.GridColumnStyles.Add(ColaStyle3)
        ColaStyle4 = New DataGridTextBoxColumn
        ColaStyle4.MappingName = "費目大"
        ColaStyle4.HeaderText = "費目　大"
        ColaStyle4.Width = 105
        Tblastyle1.GridColumnStyles.Add(ColaStyle4)

        '統合元一覧初期設定 
        DataGridb.RowHeaderWidth = 22
        DataGridb.SetDataBinding(DGVb01D, "tbla01")
        DGVb01D = New DataSet("Dtb01")
        DGVb01T = New Data.DataTable("Tblb01")
        DGVb01C1 = DGVb01T.Columns.Add("品目")
        DGVb01C2 = DGVb01T.Columns.Add("費目小")
        DGVb01C3 = DGVb01T.Columns.Add("費目中")
        DGVb01C4 = DGVb01T.Columns.Add("費目大")
        DGVb01D.Tables.Add(DGVb01T)
        Tblbstyle1 = New DataGridTableStyle
        Tblbstyle1.MappingName = DGVb01T.TableName
        DataGridb.TableStyles.Add(Tblbstyle1)
        ColbStyle1 = New DataGridTextBoxColumn
        ColbStyle1.MappingName = "品目"
        ColbStyle1.HeaderText = "品目"
        ColbStyle1.Width = 120
        Tblbstyle1.GridColumnStyles.Add(ColbStyle1)
        ColbStyle2 = New DataGridTextBoxColumn
        ColbStyle2.MappingName = "費目小"
        ColbStyle2.HeaderText = "費目　小"
        ColbStyle2.Width = 105
        Tblbstyle1.GridColumnStyles.Add(ColbStyle2)
        ColbStyle3 = New DataGridTextBoxColumn
        ColbStyle3.MappingName = "費目中"
        ColbStyle3.HeaderText = "費目　中"
        ColbStyle3.Width = 105
        Tblbstyle1.GridColumnStyles.Add(ColbStyle3)
        ColbStyle4 = New DataGridTextBoxColumn
        ColbStyle4.MappingName = "費目大"
        ColbStyle4.HeaderText = "費目　大"
        ColbStyle4.Width = 105
        Tblbstyle1.GridColumnStyles.Add(ColbStyle4)

        ' Fills the upper grid for the first bookkeeping table, unfiltered unless the search box
        ' already has text.
        Himoku_Ichiran()

    End Sub
    ' **************************************************************************
    ' *    品目の統合処理での統合前品目一覧の処理   :  Himoku_Ichiran          *
    ' **************************************************************************
    Private Sub Himoku_Ichiran()
        ' The title and label name the bookkeeping item at WProno, so the user can see which table
        ' a merge will change.
        Title.Text = Sw_KichoPro(WProno) & "の品目を統合"
        Label3.Text = "処理中の記帳テーブルは　" & Sw_KichoPro(WProno)
        DGV501T.Clear()
        DataGrid1.Refresh()

        MdbCmd = MdbCon.CreateCommand
        ' Full-width spaces are turned into ASCII spaces so both work as separators; the box text
        ' itself is rewritten.
        Sword.Text = Sword.Text.Replace("　", " ")
        Dim s As String = Sword.Text
        Dim arySw() As String = s.Split(" ")        ' スペース区切りの場合

        Dim wstr1 As String = ""
        Dim wstr2 As String = ""
        Dim wstr3 As String = ""
        Dim wstr4 As String = ""
        Dim wstrand As String = ""
        ' With empty search text no WHERE clause is added and every row of the item table is
        ' listed.
        If Sword.Text = "" Then
        Else
            ' Each word is tested with LIKE against all four columns, all joined by OR, so a row
            ' is listed when any word occurs in any column. Parameters are added in the same order
            ' as the ? marks because OleDb binds by position. Example: the words A and B give
            ' eight placeholders, himoku like ? or himoku like ? or himokuShou like ? and so on,
            ' with values %A%, %B%, %A%, %B% repeated for each column.
            wstr1 = " where (himoku like "
            For i = 0 To UBound(arySw)
                wstr1 &= wstrand & "?"
                MdbCmd.Parameters.AddWithValue("?", "%" & arySw(i) & "%")
                wstrand = " or himoku like "
            Next
            wstr1 &= " or himokuShou like "
            wstrand = ""
            For i = 0 To UBound(arySw)
                wstr1 &= wstrand & "?"
                MdbCmd.Parameters.AddWithValue("?", "%" & arySw(i) & "%")
                wstrand = " or himokuShou like "
            Next
            wstr1 &= " or himokuChu like "
            wstrand = ""
            For i = 0 To UBound(arySw)
                wstr1 &= wstrand & "?"
                MdbCmd.Parameters.AddWithValue("?", "%" & arySw(i) & "%")
                wstrand = " or himokuChu like "
            Next
            wstr1 &= " or himokuDai like "
            wstrand = ""
            For i = 0 To UBound(arySw)
                wstr1 &= wstrand & "?"
                MdbCmd.Parameters.AddWithValue("?", "%" & arySw(i) & "%")
                wstrand = " or himokuDai like "
            Next
            wstr1 &= ") "
        End If

        ' The table name comes from Tbl_Himoku(WProno) and is concatenated into the SQL; only the
        ' search words go in as parameters.
        MdbCmd.CommandText = "SELECT * from " & Tbl_Himoku(WProno) & wstr1
        MdbReader = MdbCmd.ExecuteReader    ' 読み込み実行

        i = 0
        j = 0
        ' Each row is copied into DGV501T in the grid's column order: item, small, middle, large.
        Do While MdbReader.Read             '全項目ループ
            j += 1
            wstr1 = MdbReader("himoku")
            wstr2 = MdbReader("himokuShou")
            wstr3 = MdbReader("himokuChu")
            wstr4 = MdbReader("himokuDai")
            DGV501T.Rows.Add(wstr1, wstr2, wstr3, wstr4)
        Loop
        DataGrid1.SetDataBinding(DGV501D, "tbl501")
        CType(CType(BindingContext(DGV501D, "tbl501"), CurrencyManager).List, DataView).AllowNew = False   ' no new row: Mono's grid would edit row 0 of an empty read-only list on focus and throw
        CType(BindingContext(DGV501D, "tbl501"), CurrencyManager).Refresh()   ' Mono's grid shows rows added to a table it is bound to only after a refresh
        ' Closing the reader frees the connection for the next command run on MdbCon.
        MdbReader.Close()                   '  ReaderをCloseする。
        MdbCmd.Dispose()

    End Sub
    ''' <summary>
    ''' Both mouse down and mouse up run the hit test, so after a drag the stored row is the one
    ''' under the pointer at release. Clicks on the header or empty space give a row of -1 and leave
    ''' w1 to w4 unchanged.
    ''' </summary>
    Private Sub DataGrid1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGrid1.MouseDown
        With DirectCast(sender, DataGrid)
            Dim hti As DataGrid.HitTestInfo = .HitTest(e.X, e.Y)
            cno = hti.Column
            rno = hti.Row
        End With
        If rno < 0 Then Exit Sub
        Select_Shori()

    End Sub

    Private Sub DataGrid1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGrid1.MouseUp

        With DirectCast(sender, DataGrid)
            Dim hti As DataGrid.HitTestInfo = .HitTest(e.X, e.Y)
            cno = hti.Column
            rno = hti.Row
        End With
        If rno < 0 Then Exit Sub

        Select_Shori()
    End Sub
    ''' <summary>
    ''' Highlights the row and copies its four cells into w1 to w4; nothing else changes until the
    ''' source or target grid is clicked. DataGrid1.Item reads by displayed row, so the values
    ''' follow the grid's current view.
    ''' </summary>
    Private Sub Select_Shori()
        DataGrid1.Select(rno)
        w1 = DataGrid1.Item(rno, 0)
        w2 = DataGrid1.Item(rno, 1)
        w3 = DataGrid1.Item(rno, 2)
        w4 = DataGrid1.Item(rno, 3)

    End Sub

    ''' <summary>
    ''' Checks run in order: at least one source, a target, no source equal to the target in all
    ''' four fields, and the backup flag. Only then are the three tables updated.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If Fcnt = 0 Then
            MsgBox("統合する品目が指定されていません")
            Exit Sub
        End If
        If THin = "" Then
            MsgBox("統合後の品目が指定されていません")
            Exit Sub
        End If

        For i = 1 To Fcnt
            If FHin(i) = THin And FSho(i) = TSho And FChu(i) = TChu And FDai(i) = TDai Then
                MsgBox(THin & " " & TSho & " " & TChu & " " & TDai & _
                       " は統合前と後が同じです。対象から削除してください(右クリック)")
                Exit Sub
            End If
        Next

        ' Without the backup flag the backup form is opened and the merge stops; the user has to
        ' press the button again afterwards.
        If Sw_TogouShori_Bkup = False Then
            MsgBox("統合処理前のバックアップがとられていません。")
            バックアップ.Show()
            Exit Sub
        End If

        Open_Mdb()
        Dim aa As Integer
        Dim cw As String
        Dim iw As String
        MdbCmd = MdbCon.CreateCommand
        For i = 1 To Fcnt
            ' Entries are matched on all four fields and the entry type (two types share a table), so
            ' the same item name under other categories or another type is left alone. This table
            ' uses himokusho/himokuchu/himokudai, while the item table uses himokuShou.
            cw = " where himoku=? and himokusho=?" & _
                                 " and himokuchu=?" & _
                                 " and himokudai=? and kubun=?"
            iw = " himoku=?" & _
                              ",himokusho=?" & _
                              ",himokuchu=?" & _
                              ",himokudai=?"
            MdbCmd = New OleDb.OleDbCommand("update " & Tbl_Kiroku(WProno) & " set " & iw & cw, MdbCon)
            ' OleDb binds parameters by position. The four target values fill the SET placeholders
            ' first, then the four source values and the type fill WHERE, so this order must match
            ' the SQL text. Nothing is sent as an empty string.
            For Each pv As String In {THin, TSho, TChu, TDai, FHin(i), FSho(i), FChu(i), FDai(i), FKbn(i)}
                MdbCmd.Parameters.AddWithValue("?", If(pv, ""))
            Next
            ' Zero matched rows is not treated as an error, so a source with no records in
            ' Tbl_Kiroku passes without notice.
            aa = MdbCmd.ExecuteNonQuery()
        Next

        ' An error in the loop above is not caught. An error in either loop below ends both and is
        ' shown; updates already run are kept because no transaction is used, and the screen stays
        ' open so that the merge can be run again.
        Try
            ' Tbl_Henkan is matched on the item name alone, so every row with a source name takes
            ' the target name, whatever its other columns hold.
            For i = 1 To Fcnt
                cw = " where himoku=?"
                iw = " himoku=?"
                MdbCmd = New OleDb.OleDbCommand("update " & Tbl_Henkan(WProno) & " set " & iw & cw, MdbCon)
                For Each pv As String In {THin, FHin(i)}
                    MdbCmd.Parameters.AddWithValue("?", If(pv, ""))
                Next
                aa = MdbCmd.ExecuteNonQuery()
            Next
            ' Item table rows that match a source in all four fields are rewritten to the target
            ' values, so the source combinations no longer appear in the upper grid after the
            ' merge.
            For i = 1 To Fcnt
                cw = " where himoku=? and himokuShou=?" & _
                                     " and himokuChu=?" & _
                                     " and himokuDai=?"
                iw = " himoku=?" & _
                                  ",himokuShou=?" & _
                                  ",himokuChu=?" & _
                                  ",himokuDai=?"
                MdbCmd = New OleDb.OleDbCommand("update " & Tbl_Himoku(WProno) & " set " & iw & cw, MdbCon)
                For Each pv As String In {THin, TSho, TChu, TDai, FHin(i), FSho(i), FChu(i), FDai(i)}
                    MdbCmd.Parameters.AddWithValue("?", If(pv, ""))
                Next
                aa = MdbCmd.ExecuteNonQuery()
            Next
        Catch ex As Exception
            MsgBox("統合処理でエラーが発生しました　" & ex.Message)
            Exit Sub
        End Try

        ' Reached only when every update in the Try block succeeded: the connection is closed and
        ' the form disposed, which ends the screen.
        MdbCmd.Dispose()
        Close_Mdb()
        Dispose()
    End Sub

    ''' <summary>
    ''' Closes the form without touching the database; the current selections are lost.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dispose()

    End Sub

    ''' <summary>
    ''' Switching tables is refused while a source or target is pending, because FKbn holds the
    ''' current bookkeeping item and the merge runs against the tables at WProno.
    ''' </summary>
    Private Sub Title_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Title.Click
        If Fcnt <> 0 Or THin <> "" Then
            MsgBox("変換品目を指定したものの変換処理がされていません。選択リセットをするか変換を実施してください")
            Exit Sub
        End If

        ' WProno wraps after UBound(Sw_KichoPro) - 1, so the last array slot is never chosen.
        ' Example: with UBound 3, i is 2 and the order is 0, 1, 2, 0.
        WProno += 1
        i = UBound(Sw_KichoPro) - 1
        If WProno > i Then WProno = 0
        Himoku_Ichiran()
    End Sub


    ''' <summary>
    ''' Resets the selection by count and target name only; the array contents stay but are hidden
    ''' since Fcnt is 0, and the next add overwrites slot 1.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Fcnt = 0
        THin = ""
        Himoku_Ichiran()
        Before_Hyoji()
        After_Hyoji()
    End Sub

    ''' <summary>
    ''' A right click removes the clicked entry; any other button adds the last DataGrid1 row as a
    ''' new source.
    ''' </summary>
    Private Sub DataGridb_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridb.MouseUp

        If e.Button = Windows.Forms.MouseButtons.Right Then
            With DirectCast(sender, DataGrid)
                Dim hti As DataGrid.HitTestInfo = .HitTest(e.X, e.Y)      '右クリックで行を削除するを追加
                ' The zero-based grid row becomes a 1-based array index; a click off the rows
                ' gives -1, so rno is 0 and the range check exits.
                rno = hti.Row + 1
            End With
            If rno < 1 Or rno > Fcnt Then Exit Sub
            ' Entries after the removed one move down one slot in place. Example: Fcnt 3, removing
            ' 2: slot 1 stays, slot 3 is copied to 2, and Fcnt becomes 2 with the old slot 3 left
            ' behind.
            j = 0
            For i = 1 To Fcnt
                If rno <> i Then
                    j += 1
                    If j <> i Then
                        FHin(j) = FHin(i)
                        FSho(j) = FSho(i)
                        FChu(j) = FChu(i)
                        FDai(j) = FDai(i)
                        FKbn(j) = FKbn(i)
                    End If
                End If
            Next
            Fcnt -= 1
            Before_Hyoji



            Exit Sub
        End If

        ' Duplicates are detected by item name alone, so a second row with the same name but other
        ' categories is not added.
        For j = 1 To Fcnt
            If w1 = FHin(j) Then
                Exit Sub
            End If
        Next
        Fcnt += 1

        ' Arrays grow to Fcnt + 1 slots so index Fcnt is valid; Preserve keeps the earlier
        ' entries.
        ReDim Preserve FHin(Fcnt)
        ReDim Preserve FSho(Fcnt)
        ReDim Preserve FChu(Fcnt)
        ReDim Preserve FDai(Fcnt)
        ReDim Preserve FKbn(Fcnt)

        FHin(Fcnt) = w1
        FSho(Fcnt) = w2
        FChu(Fcnt) = w3
        FDai(Fcnt) = w4
        FKbn(Fcnt) = Sw_KichoPro(WProno)
        Before_Hyoji()

    End Sub

    Private Sub Before_Hyoji()
        ' Local w1 to w4, so the row last clicked in DataGrid1 stays the one DataGrida_MouseUp takes.
        Dim w1, w2, w3, w4 As String
        ' Rebuilds the source grid from slots 1 to Fcnt every time, so removals and resets show
        ' correctly.
        DGVb01T.Clear()
        DataGridb.Refresh()
        For i = 1 To Fcnt
            w1 = FHin(i)
            w2 = FSho(i)
            w3 = FChu(i)
            w4 = FDai(i)
            DGVb01T.Rows.Add(w1, w2, w3, w4)
        Next
        DataGridb.SetDataBinding(DGVb01D, "tblb01")
        CType(CType(BindingContext(DGVb01D, "tblb01"), CurrencyManager).List, DataView).AllowNew = False   ' no new row: Mono's grid would edit row 0 of an empty read-only list on focus and throw
        CType(BindingContext(DGVb01D, "tblb01"), CurrencyManager).Refresh()   ' Mono's grid shows rows added to a table it is bound to only after a refresh

    End Sub

    ''' <summary>
    ''' Shows at most one row, the current target, or an empty grid when THin is empty.
    ''' </summary>
    Private Sub After_Hyoji()
        DGVa01T.Clear()
        DataGridb.Refresh()
        If THin <> "" Then
            DGVa01T.Rows.Add(THin, TSho, TChu, TDai)
        End If
        DataGrida.SetDataBinding(DGVa01D, "tbla01")
        CType(CType(BindingContext(DGVa01D, "tbla01"), CurrencyManager).List, DataView).AllowNew = False   ' no new row: Mono's grid would edit row 0 of an empty read-only list on focus and throw
        CType(BindingContext(DGVa01D, "tbla01"), CurrencyManager).Refresh()   ' Mono's grid shows rows added to a table it is bound to only after a refresh

    End Sub
    ''' <summary>
    ''' Takes the last DataGrid1 row as target; if one is already set, the user must confirm
    ''' replacing it, since only one target is kept.
    ''' </summary>
    Private Sub DataGrida_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGrida.MouseUp
        If THin <> "" Then
            If MsgBox("切替後は一品目です。置き換えますか?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                Exit Sub
            End If
        End If
        THin = w1
        TSho = w2
        TChu = w3
        TDai = w4
        After_Hyoji()
    End Sub

    ''' <summary>
    ''' Enter reruns the search; Himoku_Ichiran builds its parameters on a new command each time.
    ''' </summary>
    Private Sub Sword_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Sword.KeyUp
        If e.KeyCode = Keys.Enter Then Himoku_Ichiran()
    End Sub

    ''' <summary>
    ''' Shows the hint on the title whenever the mouse moves over it, explaining that merging is per
    ''' bookkeeping item and a click switches it.
    ''' </summary>
    Private Sub Title_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Title.MouseMove

        ErrorProvider1.SetError(Title,
               "統合処理は記帳項目別に行います。記帳項目をクリックすると切り替ります。")

    End Sub

End Class
