''' <summary>
''' Searches the diary text and the memos of spending and income for the typed words, and lists each
''' hit as its day, where it was found and its text. Button1 opens the database and then calls
''' Kensaku once for each table. Kensaku uses the shared MdbCon, MdbCmd and MdbReader, so Open_Mdb
''' must run first.
''' </summary>
Public Class 検索

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ListBox1.Items.Clear()
        Open_Mdb()
        Kensaku("SELECT day, honbun AS naiyo FROM Niishi where honbun like ? order by day", "日誌")
        Kensaku("SELECT day, memo AS naiyo FROM Kiroku where memo like ? order by day", "支出のメモ")
        Kensaku("SELECT day, memo AS naiyo FROM Nyukin where memo like ? order by day", "収入のメモ")
        If ListBox1.Items.Count = 0 Then
            ListBox1.Items.Add("「" & TextBox1.Text & "」は見つかりませんでした")
        End If
    End Sub

    Private Sub Kensaku(ByVal Sql As String, ByVal Basho As String)
        Dim w As String
        MdbCmd = New OleDb.OleDbCommand(Sql, MdbCon)
        ' The typed text is bound as a LIKE pattern with % on both sides, so it matches anywhere
        ' in the text.
        MdbCmd.Parameters.AddWithValue("?", "%" & TextBox1.Text & "%")
        MdbReader = MdbCmd.ExecuteReader()
        Do While MdbReader.Read()
            w = MdbReader("naiyo")
            ' Line breaks are flattened so that a multi-line entry stays on one list row: CR is
            ' dropped and LF becomes a space.
            ListBox1.Items.Add(MdbReader("day") & "　" & Basho & "　" & w.Replace(vbCr, "").Replace(vbLf, " "))
        Loop
        MdbReader.Close()
        MdbCmd.Dispose()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Dispose()
    End Sub
End Class
