''' <summary>
''' Lets the user edit the list of items left out of totals and set the monthly closing day. The
''' constructor loads the list from the registry, or two defaults if none is stored, and keeps a
''' copy in SaveMoto so closing without saving can detect edits. Saving checks the day and looks for
''' duplicates, then stores the sorted non-blank lines and sets the shared Shimekiribi and
''' Sw_TaishoGaiSel.
''' </summary>
Public Class 集計費目と締め日の設定と変更
    Dim SaveMoto As String

    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化処理を追加します。
        If Shimekiribi = 0 Then Shimekiribi = 1
        TextBox2.Text = Format(Shimekiribi, "###")

        Dim ii As Integer = 0
        Dim Res As String = GetSetting(Reg_Appl, Reg_Key, "TaishogaiHimoku", "None")
        ' "None" comes back when the registry value has never been saved.
        If Res = "None" Or Res = "" Then
            TextBox1.Text = "預金" & vbCrLf & _
                            "貯金" & vbCrLf
            SaveMoto = TextBox1.Text
        Else
            TextBox1.Text = Res
            SaveMoto = Res
        End If

    End Sub

    '変更せずに
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        If SaveMoto <> TextBox1.Text Then
            If MsgBox("変更されていますが無視しますか", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                Exit Sub
            End If
        End If

        Me.Close()
    End Sub

    '変更したとき
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' Val reads leading digits, so "15日" gives 15, while plain text gives 0 and is rejected.
        ' The closing day is taken only once the item list is accepted below.
        If Val(TextBox2.Text) > 0 And Val(TextBox2.Text) < 32 Then
        Else
            MsgBox("締切日は１～３１の間にしてください")
            Exit Sub
        End If

        TextBox1.Text = TextBox1.Text & vbCrLf
        Dim Saki As Integer
        Dim Ato As Integer
        Dim EdLine() As String

        EdLine = TextBox1.Lines
        Saki = 0
        Ato = 0
        Dim hantei As Boolean
        Array.Sort(EdLine)
        For Saki = 0 To UBound(EdLine) - 1
            For Ato = Saki + 1 To UBound(EdLine)
                ' Every pair is compared, so an item listed three times gives three messages
                ' before saving is refused.
                If EdLine(Saki) <> "" And EdLine(Saki) = EdLine(Ato) Then
                    MsgBox("集計除外品目に重複があります>>>" & EdLine(Saki))
                    hantei = True
                End If
            Next
        Next
        If hantei = True Then Exit Sub
        Shimekiribi = CInt(Val(TextBox2.Text))

        TextBox1.Text = ""
        ' Blank lines are dropped and each kept item ends with vbCrLf, the same form as the
        ' default text.
        For Saki = 0 To UBound(EdLine)
            If EdLine(Saki) <> "" Then TextBox1.Text = TextBox1.Text & EdLine(Saki) & vbCrLf
        Next

        SaveSetting(Reg_Appl, Reg_Key, "TaishogaiHimoku", TextBox1.Text)

        Me.Close()

        ' Close does not end this method, so the flag is still set.
        Sw_TaishoGaiSel = True

    End Sub
End Class
