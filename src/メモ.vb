Public Class メモ
    ' The memo (column 6) and entry kind (column 7) of row Dgv1Line of 記帳's day grid. Kicho_Shori
    ' stores a row in the table of its kind, and only when the kind is one of Sw_KichoPro.

    Private Sub メモ_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBox1.Text = DGV1T.Rows(Dgv1Line).Item(6)
        For k As Integer = 0 To 4
            ComboBox1.Items.Add(Sw_KichoPro(k))
        Next
        ComboBox1.SelectedItem = DGV1T.Rows(Dgv1Line).Item(7)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' メモ引用 writes the chosen memo into TextBox1 and the grid row.
        メモ引用.Show()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        DGV1T.Rows(Dgv1Line).Item(6) = TextBox1.Text
        DGV1T.Rows(Dgv1Line).Item(7) = ComboBox1.Text
        SwKicho = True
        MemoMap = False
        Dispose()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        MemoMap = False
        Dispose()
    End Sub
End Class
