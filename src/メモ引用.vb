''' <summary>
''' Shows the user a pick list of memo texts and copies the chosen one into the current row of DGV1T
''' (row Dgv1Line) and into メモ.TextBox1. The Sw_Memo mode picks which of that row's columns 5, 4, 3
''' and 1 filter the memokensaku table. Dai_Set, Chu_Set and Sho_Set append conditions to the shared
''' Sel and values to Prm in matching order. Memo_List then runs the query and clears Prm, so every
''' caller first resets Sel to "". Below a separator line, the list also holds column-6 memos from
''' all grid rows that are not already listed.
''' </summary>
Public Class メモ引用
    Dim w As String
    Dim w1 As String
    Dim Sel As String
    ''' <summary>
    ''' Values for the positional ? placeholders in Sel, in the same order as the placeholders.
    ''' </summary>
    Dim Prm As New List(Of String)

    Private Sub メモ流用_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Sel = ""
        ' Case Else covers "c" and any unrecognised mode, which filters by the first two columns.
        Select Case Sw_Memo
            Case "a"
                RadioButton1.Checked = True
                Sel = ""
            Case "d"
                RadioButton2.Checked = True
                Dai_Set()
            Case "s"
                RadioButton4.Checked = True
                Sel = ""
                Dai_Set()
                Sel = Sel & " and "
                Chu_Set()
                Sel = Sel & " and "
                Sho_Set()
            Case Else
                RadioButton3.Checked = True
                Dai_Set()
                Sel = Sel & " and "
                Chu_Set()
        End Select
        Memo_List()
    End Sub

    Sub Dai_Set()
        w = DGV1T.Rows(Dgv1Line).Item(5)
        Sel = Sel & " himokudai=? "
        Prm.Add(w)
    End Sub
    Sub Chu_Set()
        w = DGV1T.Rows(Dgv1Line).Item(4)
        Sel = Sel & " himokuchu=? "
        Prm.Add(w)
    End Sub
    ''' <summary>
    ''' Adds two placeholders, so w must go into Prm before w1 to bind to himokusho and himoku
    ''' respectively.
    ''' </summary>
    Sub Sho_Set()
        w = DGV1T.Rows(Dgv1Line).Item(3)
        w1 = DGV1T.Rows(Dgv1Line).Item(1)
        Sel = Sel & " himokusho=? and himoku=? "
        Prm.Add(w)
        Prm.Add(w1)
    End Sub

    Sub Memo_List()
        ListBox1.Items.Clear()
        MdbCmd = MdbCon.CreateCommand

        ' An empty Sel, as in mode "a", selects every memo with no WHERE clause.
        If Sel <> "" Then
            Sel = "select * from memokensaku where " & Sel
        Else
            Sel = "select * from memokensaku "
        End If

        MdbCmd = New OleDb.OleDbCommand(Sel, MdbCon)
        ' OleDb binds parameters by position, not by name, so Prm's order decides which value
        ' fills each ?.
        For Each prmValue As String In Prm
            MdbCmd.Parameters.AddWithValue("?", prmValue)
        Next
        Prm.Clear()
        MdbReader = MdbCmd.ExecuteReader
        Dim m As Integer = 0
        ' Slot 0 is never filled; kept memos sit at 1..m, so two non-blank rows give m = 2.
        Dim memo(1) As String

        Do Until MdbReader.Read = False
            w = MdbReader.Item("memo")
            ' Removing both half-width and full-width spaces makes whitespace-only memos count as
            ' empty and be skipped.
            w1 = w.Replace(" ", "")
            w1 = w1.Replace("　", "")
            If w1 <> "" Then
                w = UCase(w)
                ListBox1.Items.Add(w)
                m = m + 1
                ReDim Preserve memo(m)
                memo(m) = w
            End If
        Loop
        MdbReader.Close()
        MdbCmd.Dispose()

        ListBox1.Items.Add("＜＜＜＜＜以下　当日記帳分すべて＞＞＞＞＞")

        For j = 0 To DGV1T.Rows.Count - 1
            w = DGV1T.Rows(j).Item(6)
            If w <> "" Then
                i = 0
                For k = 1 To m
                    ' The comparison trims and upper-cases both sides, so "abc " in the grid
                    ' matches the listed "ABC".
                    If UCase(Trim(w)) = UCase(Trim(memo(k))) Then
                        i = 1
                        Exit For
                    End If
                Next
                If i = 0 Then
                    m = m + 1
                    ReDim Preserve memo(m)
                    w = Trim(w)
                    w1 = w.Replace(" ", "")
                    w1 = w1.Replace("　", "")
                    If w1 <> "" Then memo(m) = w
                    ListBox1.Items.Add(w)
                End If
            End If
        Next
        ' m stays 0 only when neither the query nor any grid row added a memo.
        If m = 0 Then
            ListBox1.Items.Add("メモ登録はありません")
        End If
    End Sub

    Private Sub ListBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.Click
        ' The chosen text goes to both the grid row and the memo screen before this form is
        ' disposed. The separator line, the no-memo notice and empty space are no memo.
        If ListBox1.SelectedItem Is Nothing OrElse ListBox1.SelectedItem = "＜＜＜＜＜以下　当日記帳分すべて＞＞＞＞＞" OrElse ListBox1.SelectedItem = "メモ登録はありません" Then Exit Sub
        DGV1T.Rows(Dgv1Line).Item(6) = ListBox1.SelectedItem
        メモ.TextBox1.Text = ListBox1.SelectedItem
        Dispose()
    End Sub

    Private Sub RadioButton3_Click1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.Click
        ' The mode is stored in Sw_Memo so the next opening of this form preselects the same
        ' filter.
        Sw_Memo = "c"
        Sel = ""
        Dai_Set()
        Sel = Sel & " and "
        Chu_Set()
        Memo_List()
    End Sub

    Private Sub RadioButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.Click
        Sw_Memo = "d"
        Sel = ""
        Dai_Set()
        Memo_List()
    End Sub

    Private Sub RadioButton4_Click1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton4.Click
        Sw_Memo = "s"
        Sel = ""
        Dai_Set()
        Sel = Sel & " and "
        Chu_Set()
        Sel = Sel & " and "
        Sho_Set()
        Memo_List()
    End Sub

    Private Sub RadioButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.Click
        Sw_Memo = "a"
        Sel = ""
        Memo_List()
    End Sub

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Closes the form without touching the grid row or the memo screen.
        Dispose()
    End Sub
End Class
