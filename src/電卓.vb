Public Class 電卓
    ' Whole-number calculator for the amount of 記帳. Total holds the running result, Op the
    ' operator waiting for its right-hand number, and Entry is True while a number is being typed.
    Dim Total As Long
    Dim Op As String = ""
    Dim Entry As Boolean

    Private Sub Digit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button0.Click, Button1.Click, Button2.Click, Button3.Click, Button4.Click, Button5.Click, Button6.Click, Button7.Click, Button8.Click, Button9.Click
        If Not Entry Then
            TextBox1.Text = ""
            Entry = True
        End If
        ' Nine digits at most; CLng drops leading zeros.
        If TextBox1.Text.Length < 9 Then
            TextBox1.Text = CStr(CLng(TextBox1.Text & sender.Text))
        End If
    End Sub

    ' Applies the waiting operator to Total and the number on display.
    Private Sub Calc()
        Dim n As Long = CLng(TextBox1.Text)
        Select Case Op
            Case "+" : Total = Total + n
            Case "−" : Total = Total - n
            Case "×" : Total = Total * n
            Case "÷"
                If n = 0 Then
                    MsgBox("０では割れません")
                Else
                    Total = Total \ n
                End If
            Case Else : Total = n
        End Select
        TextBox1.Text = CStr(Total)
        Entry = False
    End Sub

    Private Sub Op_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPlus.Click, ButtonMinus.Click, ButtonMul.Click, ButtonDiv.Click
        If Entry Then Calc()
        Op = sender.Text
    End Sub

    Private Sub ButtonEq_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonEq.Click
        If Entry Then Calc()
        Op = ""
    End Sub

    Private Sub ButtonC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonC.Click
        Total = 0
        Op = ""
        Entry = False
        TextBox1.Text = "0"
    End Sub

    ''' <summary>
    ''' Hands the total to 記帳: its TextBox2_GotFocus writes Acc_Ctr into the amount box when
    ''' SWDentaku is set, so the amount box gets the focus after this form is gone.
    ''' </summary>
    Private Sub ButtonSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSend.Click
        If Entry Then Calc()
        Acc_Ctr = Total
        SWDentaku = True
        Dispose()
        記帳.TextBox2.Focus()
    End Sub
End Class
