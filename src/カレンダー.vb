Public Class カレンダー
    ' Picks a day for 記帳, 閲覧 (through Cur_Day) or 予算実績対比 (SwYosan = "Yosan", through its
    ' kitenbi). The caller's Activated handler shows the day once this form is gone.

    Private Sub カレンダー_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If SwYosan = "Yosan" Then
            MonthCalendar1.SetDate(予算実績対比.kitenbi.Text)
        Else
            MonthCalendar1.SetDate(Cur_Day)
        End If
    End Sub

    Private Sub MonthCalendar1_DateSelected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles MonthCalendar1.DateSelected
        Dim Picked As String = e.Start.ToString("yyyy\/MM\/dd")
        If SwYosan = "Yosan" Then
            予算実績対比.kitenbi.Text = Picked
            SwYosan = ""
        Else
            Cur_Day = Picked
        End If
        Dispose()
    End Sub

    Private Sub カレンダー_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Closed without a day: the next calendar must not write to 予算実績対比.
        SwYosan = ""
    End Sub
End Class
