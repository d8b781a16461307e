''' <summary>
''' Imports a household-ledger CSV into the Kiroku table: Button2 reads the file line by line, skips
''' summary rows, normalises utility categories, reformats the date and inserts one record per
''' remaining line. The database is opened with Open_Mdb before the loop and closed with Close_Mdb
''' after it, and the MdbCon connection and MdbCmd command are shared with those routines.
''' </summary>
Public Class 初期設定
    Dim Dev As String
    Dim Swf As Integer
    Dim Dir As String
    Private Sub 初期設定_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBox1.Text = "E:\開発中プログラム\家計簿\kakeibo1\Data\csvfile.csv"
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' CSVファイル名
        Dim F2 As String
        F2 = TextBox1.Text
        ' csv ファイルの読込
        Dim Comma() As String
        ' The file is decoded with the system default code page, and Using closes the reader even
        ' if a row throws.
        Using sr As New System.IO.StreamReader(F2, System.Text.Encoding.Default)
        Dim line As String
        Dim j As Integer  '添字ポインター
        Dim msg As String  ' エラーメッセージ

        Dim SDate As String
        Dim Kamoku As String
        Dim S_naiyo As String
        Dim Azukari As String
        Dim Harai As String
        Dim Nyugin As String
        Dim Biko As String

        line = sr.ReadLine

        Open_Mdb()
        MdbCmd = MdbCon.CreateCommand
        ' II counts every line read, including skipped ones.
        II = 0
        JJ = 0

        While Not line Is Nothing

            II = II + 1
            Comma = Split(line, ",")


            Kamoku = Comma(2)
            ' If any of these words appears in column 2, i stays non-negative and the whole line
            ' is skipped without an insert.
            i = Kamoku.IndexOf("合計")
            If i < 0 Then
                i = Kamoku.IndexOf("繰延")
            End If
            If i < 0 Then
                i = Kamoku.IndexOf("残高")
            End If
            If i < 0 Then
                i = Kamoku.IndexOf("繰越")
            End If
            If i < 0 Then
                i = Kamoku.IndexOf("収入")
            End If
            If i < 0 Then
                i = Kamoku.IndexOf("引出")
            End If

            If i < 0 Then
                ' The first match among ガス, 電気, 電話 and 水道 wins, because the replaced Kamoku no
                ' longer contains the later words; for example 電気ガス代 becomes ガス.
                i = Kamoku.IndexOf("ガス")
                If i >= 0 Then
                    Kamoku = "ガス"
                End If

                i = Kamoku.IndexOf("電気")
                If i >= 0 Then
                    Kamoku = "電気"
                End If
                i = Kamoku.IndexOf("電話")
                If i >= 0 Then
                    Kamoku = "電話"
                End If
                i = Kamoku.IndexOf("水道")
                If i >= 0 Then
                    Kamoku = "水道"
                End If
                S_naiyo = Comma(4)
                ' This is the raw column 2 text, not the normalised Kamoku.
                Azukari = Comma(2)
                Harai = Comma(3)
                Nyugin = Comma(1)
                Biko = ""

                '日付の取り出し
                Dim Delim2() As String
                Delim2 = Split(Comma(0), "/")

                ' Month and day are zero-padded, so 2010/3/5 becomes 2010/03/05.
                SDate = Delim2(0) & "/" & Delim2(1).PadLeft(2, "0") & "/" & Delim2(2).PadLeft(2, "0")

                ' OleDb binds ? placeholders by position, so the AddWithValue order must match
                ' Kiroku's column order.
                Dim cmd As New System.Data.OleDb.OleDbCommand("insert into Kiroku  values(?,?,?,?,?,?,?)", MdbCon)
                cmd.Parameters.AddWithValue("@SDate", SDate)
                cmd.Parameters.AddWithValue("@Kamoku", Kamoku)
                cmd.Parameters.AddWithValue("@S_naiyo", S_naiyo)
                cmd.Parameters.AddWithValue("@Azukari", Azukari)
                cmd.Parameters.AddWithValue("@Harai", Harai)
                cmd.Parameters.AddWithValue("@Nyugin", Nyugin)
                cmd.Parameters.AddWithValue("@Biko", Biko)
                ' The previous command is disposed here, so only the latest one is left for the
                ' Dispose after the loop.
                MdbCmd.Dispose()
                MdbCmd = cmd

                Try
                    Dim row As Integer
                    row = MdbCmd.ExecuteNonQuery

                    ' JJ counts the inserts that fail or affect a row count other than one.
                    If row <> RcdOK Then
                        JJ = JJ + 1
                    End If

                Catch ex As Exception
                    JJ = JJ + 1
                End Try

            End If
            line = sr.ReadLine
        End While
        End Using

        MdbCmd.Dispose()
        Close_Mdb()
        Label2.Text = "入力=" & Format(II, "######") & " エラー=" & Format(JJ, "######")

    End Sub

End Class
