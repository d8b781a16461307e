Imports System.IO
Imports System.Data.OleDb
Public Class 添付ファイル
    ''' <summary>
    ''' FullPath holds the copied destination after Button1 but the original source after Button2,
    ''' and Shiryo_Insert stores whichever was set last.
    ''' </summary>
    Dim Dir As String, Dev As String, SHiryoNm As String, FullPath As String
    Dim a As String, b As String, ww As String
    Dim wq() As String
    Dim SwNameOk As Boolean

    Private Sub 添付ファイル_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.title.Font = 開始.Title.Font
        TextBox1.ImeMode = ImeMode.Hiragana
        TextBox1.Focus()
        Call File_Open()
    End Sub

    ''' <summary>
    ''' Copies the chosen file into the folder Reg_Folder(Reg_Current) + SubDir(2), naming it with
    ''' Cur_Day (slashes removed) directly followed by the file name, then records it through
    ''' Shiryo_Insert.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim DataF As String, ans%

        If TextBox2.Text = "" Then Exit Sub     ' ファイル未選択
        b = TextBox2.Text
        ' Splitting on both separators makes the last element the bare file name, so a path ending
        ' in a separator yields an empty name.
        wq = b.Split("\"c, "/"c)
        b = wq(UBound(wq))
        SHiryoNm = b           ' 資料名取出し

        DataF = Cur_Day.Replace("/", "")

        a = TextBox2.Text
        SwNameOk = False

        ' The loop only repeats after New_Name supplies a new name, and each pass rebuilds the
        ' target path, so a new name that also exists prompts again.
        Do While SwNameOk = False
            b = Reg_Folder(Reg_Current) + SubDir(2) + "\" + DataF + SHiryoNm
            FullPath = b

            If File.Exists(b) Then
                ans = MsgBox("すでにファイルが存在しています　はい=置き換える　いいえ=名前を変えて取り込む キャンセル=取込みを止める", MsgBoxStyle.YesNoCancel)

                If ans = vbYes Then

                    ' The old file is deleted first because File.Copy without overwrite fails on
                    ' an existing target, and the old Shiryo row is deleted so the insert does not
                    ' duplicate it.
                    File.Delete(b)           ' 同名のファイル消去
                    File.Copy(a, b)

                    MdbCmd = New OleDbCommand("delete from Shiryo where day=? and shiryoFileNm=?", MdbCon)
                    MdbCmd.Parameters.AddWithValue("?", Cur_Day)
                    MdbCmd.Parameters.AddWithValue("?", SHiryoNm)
                    MdbCmd.ExecuteNonQuery()

                    Call Shiryo_Insert()
                    SwNameOk = True

                ElseIf ans = vbCancel Then
                    SwNameOk = True
                    Exit Sub
                Else
                    Call New_Name()
                    If SwNameOk = True Then Exit Sub
                End If

            Else
                '存在しない場合の処理
                DataF = Reg_Folder(Reg_Current) + SubDir(2)

                If Directory.Exists(DataF) = False Then Directory.CreateDirectory(DataF)

                File.Copy(a, b)
                Call Shiryo_Insert()
                SwNameOk = True
            End If

        Loop

        ' The cancel and abandon-rename paths exit before this point, so the form stays open for
        ' another choice.
        Me.Dispose()

    End Sub

    Private Sub New_Name()
        Dim a As String, w() As String
        ' For "a.b.txt", w(0) is "a" and the extension is "txt", so entering "a2" gives "a2.txt"
        ' and the middle ".b" is not carried over.
        w = SHiryoNm.Split(".")

        a = InputBox("名前に数字の付加番をつけてください　変更無しは取込みを中止します", "名前変更", w(0))

        ' An unchanged name, or Cancel (an empty name), sets SwNameOk, and the caller then leaves
        ' without copying.
        If a = w(0) Or a = "" Then
            SwNameOk = True
            Exit Sub
        End If

        a = a.Replace("\", "")      '通常の名前にすると日付が付かなくなる

        If UBound(w) > 0 Then
            SHiryoNm = a + "." + w(UBound(w))
        Else
            SHiryoNm = a
        End If
    End Sub

    ''' <summary>
    ''' Registers the file where it already is, with no copy and no date prefix, so the row points
    ''' at the original location.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If TextBox2.Text = "" Then Exit Sub     ' ファイル未選択
        a = TextBox2.Text
        FullPath = a
        wq = a.Split("\"c, "/"c)
        SHiryoNm = wq(UBound(wq))           ' 資料名取出し

        Call Shiryo_Insert()
        Me.Dispose()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' The memo is converted to full-width before insertion, and on a failed insert the error shows
    ''' and the 日誌 list is left unchanged.
    ''' </summary>
    Private Sub Shiryo_Insert()
        TextBox1.Text = StrConv(TextBox1.Text, VbStrConv.Wide)
        ww = "'" + Cur_Day + "','" + SHiryoNm + "','" + TextBox1.Text + "','" + FullPath + "'"

        MdbCmd = New OleDbCommand("insert into Shiryo values(?,?,?,?)", MdbCon)
        MdbCmd.Parameters.AddWithValue("?", Cur_Day)
        MdbCmd.Parameters.AddWithValue("?", SHiryoNm)
        MdbCmd.Parameters.AddWithValue("?", TextBox1.Text)
        MdbCmd.Parameters.AddWithValue("?", FullPath)

        Try
            MdbCmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("添付資料情報 Insert Error = Tbl=Shiryo Data=" + ww, MsgBoxStyle.OkOnly)
            Exit Sub
        End Try

        ww = "めも「" + TextBox1.Text + "」　ファイル名「" + SHiryoNm + "」"

        日誌.ComboBox1.Items.Add(ww)
        日誌.Label1.Visible = True : 日誌.ComboBox1.Visible = True : 日誌.Button1.Visible = True : 日誌.Button2.Visible = True
        ' Itenp and both arrays grow together, so one index refers to the same attachment's path
        ' and name.
        Itenp += 1
        ReDim Preserve TenpFullPath(Itenp)
        TenpFullPath(Itenp) = FullPath
        ReDim Preserve TenpShiryoNm(Itenp)
        TenpShiryoNm(Itenp) = SHiryoNm

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Call File_Open()
    End Sub

    Sub File_Open()
        Dim ofd As New OpenFileDialog()

        'フォルダを指定する
        ofd.InitialDirectory = "c:\"
        ofd.Filter = _
            "すべて|*.*"
        'ダイアログを閉じる前に現在のディレクトリを復元するようにする
        ofd.RestoreDirectory = True

        'ダイアログを表示する
        ofd.ShowDialog()

        ' If the dialog is cancelled, FileName stays empty, so Button1 and Button2 return at their
        ' empty-text check.
        TextBox2.Text = ofd.FileName
        TextBox1.Focus()
    End Sub

End Class
