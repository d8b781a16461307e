''' <summary>
''' Shows the rows of the Furikomi table in a grid and returns to the 開始 form. On load it copies its
''' colours and title font from 開始 and opens the database connection. It then builds an in-memory
''' table with six columns and fills it through Taisho_Hyoji. Both buttons close the connection and
''' hand control back to 開始 through Gamen_Sentei, so the connection opened at load must still be
''' open when either button is pressed.
''' </summary>
Public Class 銀行振込

    Private Sub 銀行振込_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Copies the look of 開始, so that form and its Title control must already exist when this
        ' form loads.
        Me.BackColor = 開始.BackColor
        Me.Title.ForeColor = 開始.Title.ForeColor
        Me.Title.Font = 開始.Title.Font

        'ＭＤＢファイルをオープン
        Call Open_Mdb()

        ' ******************************************************
        ' *** データグリッドの初期設定
        ' ******************************************************

        DataGrid1.RowHeaderWidth = 20

        ' データの接続
        DataGrid1.SetDataBinding(DGV10D, "tbl10")

        ' データセット
        DGV10D = New DataSet("Dt10")

        ' テーブル
        DGV10T = New DataTable("Tbl10")

        ' 列
        DGV10C1 = DGV10T.Columns.Add("項目")
        DGV10C2 = DGV10T.Columns.Add("金額")
        DGV10C3 = DGV10T.Columns.Add("銀行")
        DGV10C4 = DGV10T.Columns.Add("振替日")
        DGV10C5 = DGV10T.Columns.Add("費目小")
        DGV10C6 = DGV10T.Columns.Add("メモ")

        ' The table is added before Taisho_Hyoji runs, because that method adds rows to DGV10T and
        ' binds the grid to DGV10D by table name.
        DGV10D.Tables.Add(DGV10T)

        Call Taisho_Hyoji()

    End Sub

    ' ***************************************************************************
    ' *** 対象先一覧表示
    ' ***************************************************************************
    Private Sub Taisho_Hyoji()

        ' データグリッドの再描画
        DataGrid1.Refresh()

        ' レコードセットのインスタンス生成
        MdbCmd = MdbCon.CreateCommand()

        Dim SQL As String = ""
        MdbCmd.CommandText = "SELECT * FROM Furikomi "
        ' MdbCon must already be open here, which the Open_Mdb call in the load handler provides.
        MdbReader = MdbCmd.ExecuteReader()

        ' j counts the rows read, so three rows in Furikomi leave j at 3.
        i = 0
        j = 0

        While MdbReader.Read()

            j += 1

            ' CStr throws on a DBNull field, so himoku, kingaku and ginkou must be non-null.
            ' Values fill the first three columns in order; the other three stay empty. Amounts
            ' are held as text.
            Me.DGV10T.Rows.Add(New Object() {CStr(MdbReader("himoku")), CStr(MdbReader("kingaku")), CStr(MdbReader("ginkou"))})

        End While

        ' グリッドにセット
        DataGrid1.SetDataBinding(DGV10D, "tbl10")

        ' レコードセットを閉じる
        MdbReader.Close()

    End Sub

    ' ******************************************************
    ' *** 記帳しないで戻る
    ' ******************************************************
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' ＭＤＢファイルをクローズ
        Call Close_Mdb()
        ' ***** 遷移先の画面を設定 *****
        Call Gamen_Sentei()
    End Sub

    ' ******************************************************
    ' *** 遷移先の画面を設定
    ' ******************************************************
    Private Sub Gamen_Sentei()

        ' 初期処理モード設定
        NextMap = "開始"
        ' SwMapInit, read after MapCheck, decides whether 開始 is shown afresh or only made visible
        ' and enabled again.
        Call MapCheck()
        ' 初期処理
        If SwMapInit = True Then
            開始.Show()
        Else
            開始.Visible = True
            開始.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Does the same as Button2: it closes the database and returns to 開始.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' ＭＤＢファイルをクローズ
        Call Close_Mdb()
        ' ***** 遷移先の画面を設定 *****
        Call Gamen_Sentei()

    End Sub

    ''' <summary>
    ''' The grid's data source, created in the load handler and holding the single table DGV10T.
    ''' </summary>
    Private DGV10D As DataSet
    Private DGV10T As DataTable
    Private DGV10C1 As DataColumn
    Private DGV10C2 As DataColumn
    Private DGV10C3 As DataColumn
    Private DGV10C4 As DataColumn
    Private DGV10C5 As DataColumn
    Private DGV10C6 As DataColumn

End Class
