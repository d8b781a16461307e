Imports System.IO

''' <summary>
''' Array.Sort puts the folders in name order, so the yyyyMMdd-HHmmss folders that バックアップ creates
''' are listed oldest first.
''' </summary>
Public Class バックアップ管理
    Dim dirs() As String

    Private Sub バックアップ管理_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dir_List()
    End Sub

    Private Sub Dir_List()
        ' dirs keeps the folder of each line of ListBox1, in the same order.
        dirs = Directory.GetDirectories(Reg_BkUpFolder(Reg_Current))
        Array.Sort(dirs)
        ListBox1.Items.Clear()
        For Each d As String In dirs
            ' The time shown is the folder's last write time, which can differ from the time in
            ' its name. A full-width space separates it from the path.
            ListBox1.Items.Add(Format(Directory.GetLastWriteTime(d), "yyyy/MM/dd HH:mm:ss") & "　" & d)
        Next
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If ListBox1.SelectedIndices.Count = 0 Then
            MsgBox("削除するバックアップを選んでください")
            Exit Sub
        End If
        If MsgBox(ListBox1.SelectedIndices.Count & " 個のバックアップを削除しますか?　削除すると戻せません", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            Exit Sub
        End If
        ' The selected indices point into dirs from the last Dir_List. If a Directory.Delete
        ' throws, the loop stops: earlier folders stay deleted and the list is not reloaded.
        For Each i As Integer In ListBox1.SelectedIndices
            Directory.Delete(dirs(i), True)
        Next
        ' Reloading brings dirs and the list lines back into the same order after the deletions.
        Dir_List()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Bkup_Sw = "S"
        ディレクトリ設定.Show()
        Dispose()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dispose()
    End Sub
End Class
