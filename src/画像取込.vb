Imports System.IO

Public Class 画像取込

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If OpenFileDialog1.ShowDialog() <> DialogResult.OK Then
            Exit Sub
        End If
        ' 開始 shows every Fol\*.jpg in turn.
        Directory.CreateDirectory(Fol)
        ' Directory.CreateDirectory does nothing when Fol already exists, and File.Copy with True
        ' overwrites a picture of the same name.
        For Each f As String In OpenFileDialog1.FileNames
            File.Copy(f, Fol & "\" & Path.GetFileName(f), True)
            ListBox1.Items.Add(f)
        Next
        ' The count covers the whole list, so pictures from earlier imports in the same showing
        ' are counted too.
        Label1.Text = ListBox1.Items.Count & " 枚の画像を取り込みました"
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Bkup_Sw = "G"
        ディレクトリ設定.Show()
        Dispose()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dispose()
    End Sub
End Class
