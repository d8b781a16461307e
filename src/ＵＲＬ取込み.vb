Public Class ＵＲＬ取込み

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If TextBox1.Text = "" Then
            MsgBox("ＵＲＬを入れてください")
            Exit Sub
        End If
        TextBox2.Text = StrConv(TextBox2.Text, VbStrConv.Wide)

        ' FullPath "URL" marks a link row; shiryoFileNm holds the link itself.
        Open_Mdb()
        MdbCmd = New OleDb.OleDbCommand("insert into Shiryo values(?,?,?,?)", MdbCon)
        MdbCmd.Parameters.AddWithValue("?", Cur_Day)
        MdbCmd.Parameters.AddWithValue("?", TextBox1.Text)
        MdbCmd.Parameters.AddWithValue("?", TextBox2.Text)
        MdbCmd.Parameters.AddWithValue("?", "URL")
        MdbCmd.ExecuteNonQuery()
        MdbCmd.Dispose()

        ' 日誌 does not reload its list, so the new line and its array entries are added here.
        日誌.ComboBox1.Items.Add("めも「" & TextBox2.Text & "」　ＵＲＬ「" & TextBox1.Text & "」")
        Itenp += 1
        ReDim Preserve TenpFullPath(Itenp)
        TenpFullPath(Itenp) = "URL"
        ReDim Preserve TenpShiryoNm(Itenp)
        TenpShiryoNm(Itenp) = TextBox1.Text
        日誌.Label1.Visible = True
        日誌.ComboBox1.Visible = True
        日誌.Button1.Visible = True
        日誌.Button2.Visible = True
        Me.Dispose()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Dispose()
    End Sub
End Class
