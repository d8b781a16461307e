' A diary screen that keeps one text entry per day and a list of attached files or web addresses
' for that day. It stores both in the Niishi and Shiryo tables, through a shared connection,
' command and reader. Picking a day or leaving the screen first calls Seni_Check, which saves the
' text for Cur_Day, before Cur_Day changes or another screen starts. DateSet bolds the calendar
' days of the shown month that have any stored data. Sw_Act and SwF make the first load run once;
' SwF is cleared again when the shown month changes.
Option Explicit On
Public Class 日誌
    Dim whokan As String
    ''' <summary>
    ''' Load sets this, so Activated does nothing until Seni_Check clears it; the next activation
    ''' then reloads the screen.
    ''' </summary>
    Dim Sw_Act As Boolean
    Dim w, ww As String
    ''' <summary>
    ''' Stops First_Pro from running again until a month change clears it in MonthCalendar1_MouseUp.
    ''' </summary>
    Dim SwF As Boolean
    Dim wq() As String
    ''' <summary>
    ''' Year and month of the calendar selection, with the year padded to four digits and the month
    ''' to two, joined by a slash; it forms the LIKE prefix in DateSet.
    ''' </summary>
    Dim StaYm As String
    ' 日誌
    Dim DtAri() As Date = {}
    ''' <summary>
    ''' Runs only when Sw_Act is False, which happens after a save by Seni_Check, such as when
    ''' another screen was opened.
    ''' </summary>
    Private Sub 日誌_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If Sw_Act Then Exit Sub
        Sw_Act = True
        First_Pro()
        Nishhi_Hyoji()
    End Sub
    Private Sub 日誌_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Sw_Act = True
        Me.BackColor = 開始.BackColor
        Title.ForeColor = 開始.Title.ForeColor
        Label1.ForeColor = 開始.Title.ForeColor
        kinyubi.ForeColor = 開始.Title.ForeColor
        ' With no day chosen yet, the date part before the first space of the calendar's today
        ' text becomes Cur_Day.
        If Cur_Day = "" Then
            w = CStr(MonthCalendar1.TodayDate)
            wq = w.Split(" ")
            Cur_Day = wq(0)
        End If
        First_Pro()
        Nishhi_Hyoji()
        TextBox1.ImeMode = ImeMode.Hiragana
        TextBox1.Focus()
    End Sub
    ''' <summary>
    ''' Shows the text and attachment list for Cur_Day. Only the first matching Niishi row is read;
    ''' the Shiryo query runs on the same command before it is disposed and the connection closed.
    ''' </summary>
    Private Sub Nishhi_Hyoji()
        Dim w, w1, w2, w3 As String
        TextBox1.Text = ""
        kinyubi.Text = "記入日　" & Cur_Day & "　" & WeekdayName(Weekday(Cur_Day))
        '-----------------------------------------------------------------------------------
        Open_Mdb()
        MdbCmd = MdbCon.CreateCommand
        MdbCmd.CommandText = "SELECT * FROM Niishi where day=?"
        MdbCmd.Parameters.AddWithValue("@day", Cur_Day)
        MdbReader = MdbCmd.ExecuteReader()
        Do While MdbReader.Read()
            j += 1
            ' 日記本文 
            TextBox1.Text = MdbReader("honbun")
            Exit Do
        Loop
        MdbReader.Close()
        w = ""
        Tenp_File_List()
        MdbCmd.Dispose()
        Close_Mdb()
        ' The attachment controls appear only when Tenp_File_List found rows, and the first entry
        ' is then preselected.
        If ComboBox1.Items.Count > 0 Then
            Label1.Visible = True
            ComboBox1.Visible = True
            Button1.Visible = True
            Button2.Visible = True
            ComboBox1.Text = ComboBox1.Items(0)
        Else
            Label1.Visible = False
            ComboBox1.Visible = False
            Button1.Visible = False
            Button2.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Fills the combo box and two parallel arrays from Shiryo rows for Cur_Day. The arrays start
    ''' at index 1, so combo index n matches array index n+1; with two rows, Itenp ends at 2. A
    ''' FullPath of "URL" marks a web address, whose address is held in shiryoFileNm.
    ''' </summary>
    Private Sub Tenp_File_List()
        ComboBox1.Items.Clear()
        ' Clears the parameters so the day value left from the earlier query on this shared
        ' command is not sent a second time.
        MdbCmd.Parameters.Clear()
        MdbCmd.CommandText = "SELECT * FROM Shiryo where day=?"
        MdbCmd.Parameters.AddWithValue("@day", Cur_Day)
        MdbReader = MdbCmd.ExecuteReader()
        Itenp = 0
        Do While MdbReader.Read()
            Itenp += 1
            ReDim Preserve TenpFullPath(Itenp)
            TenpFullPath(Itenp) = MdbReader("FullPath")
            w = MdbReader("memo")
            If TenpFullPath(Itenp) <> "URL" Then
                w = "めも「" & w & "」　ファイル名「" & MdbReader("shiryoFileNm") & "」"
            Else
                w = "めも「" & w & "」　ＵＲＬ「" & MdbReader("shiryoFileNm") & "」"
            End If
            ReDim Preserve TenpShiryoNm(Itenp)
            TenpShiryoNm(Itenp) = MdbReader("shiryoFileNm")
            ComboBox1.Items.Add(w)
        Loop
        MdbReader.Close()
        ComboBox1.Text = ""
        ComboBox1.SelectedItem = ""
        ComboBox1.Refresh()
    End Sub
    Private Sub First_Pro()
        If SwF Then Exit Sub
        SwF = True
        Open_Mdb()
        If Cur_Day = "" Then
            w = Now()
            wq = w.Split(" ")
            Cur_Day = wq(0)
        End If
        ' Splits the selection start on "/"; Val drops any trailing non-digits, so a month of "3"
        ' becomes "03".
        wq = Split(CStr(MonthCalendar1.SelectionRange.Start), "/")
        StaYm = Format(Val(wq(0)), "0000") & "/" & Format(Val(wq(1)), "00")
        DateSet()
    End Sub
    ''' <summary>
    ''' Reads days stored in either table that start with StaYm and sets them as the calendar's bold
    ''' dates. UNION ALL can list the same day twice, and the same date is simply bolded again.
    ''' </summary>
    Private Sub DateSet()
        Dim w1 As String
        w1 = StaYm & "/%"
        MdbCmd = MdbCon.CreateCommand
        MdbCmd.CommandText = "SELECT distinct day FROM Niishi where day like ? " & _
                             "UNION all select distinct day FROM Shiryo where day like ?"
        ' OleDb binds by position, so the repeated name still fills both placeholders in order.
        MdbCmd.Parameters.AddWithValue("@day", w1)
        MdbCmd.Parameters.AddWithValue("@day", w1)
        MdbReader = MdbCmd.ExecuteReader()
        j = 0
        DtAri = {}
        Do While MdbReader.Read()
            w1 = MdbReader("day")
            ReDim Preserve DtAri(j)
            DtAri(j) = w1
            j += 1
        Loop
        MdbReader.Close()
        MdbCmd.Dispose()
        MonthCalendar1.AnnuallyBoldedDates = DtAri
        MonthCalendar1.Refresh()
    End Sub
    Private Sub MonthCalendar1_DateSelected(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles MonthCalendar1.DateSelected
        ' Saves the text under the old Cur_Day before switching to the picked day.
        Seni_Check()
        Cur_Day = CStr(e.Start)
        Nishhi_Hyoji()
    End Sub
    ''' <summary>
    ''' Catches month navigation: when the selection's year and month differ from StaYm, it saves,
    ''' stores the new month and reruns First_Pro to reload the bold dates.
    ''' </summary>
    Private Sub MonthCalendar1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MonthCalendar1.MouseUp
        Dim w, w1 As String
        Dim iNo As Integer
        Dim wq() As String
        w = CStr(MonthCalendar1.SelectionRange.Start)
        wq = Split(w, "/")
        w = Format(Val(wq(0)), "0000") & "/" & Format(Val(wq(1)), "00")
        If w = StaYm Then Exit Sub
        Seni_Check()
        StaYm = w
        SwF = False
        First_Pro()
    End Sub
    Private Sub MenuItem3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        Seni_Check()
        MdbCon.Close()
        Owari_Owari()
    End Sub
    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Seni_Check()
        Me.Visible = False
        Me.Enabled = False
        Map_Etsuran_Start()
    End Sub
    Private Sub MenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        Seni_Check()
        Me.Visible = False
        Me.Enabled = False
        Map_Kicho_Start()
    End Sub
    ''' <summary>
    ''' Writes the diary text for Cur_Day. It inserts when no row exists and there is text or an
    ''' attachment. It deletes when the text is only full-width or ASCII spaces and there are no
    ''' attachments. Otherwise it updates with the untrimmed text. It then refreshes the bold dates
    ''' and clears Sw_Act.
    ''' </summary>
    Private Sub Seni_Check()
        Dim Tenp_Honbun As String
        Dim iStu As String()
        ' 日記本文のみ 追加　消去　更新
        Open_Mdb()
        Tenp_Honbun = TextBox1.Text
        MdbCmd = MdbCon.CreateCommand
        MdbCmd.CommandText = "SELECT * FROM Niishi where day=?"
        MdbCmd.Parameters.AddWithValue("@day", Cur_Day)
        MdbReader = MdbCmd.ExecuteReader()
        j = 0
        Do While MdbReader.Read()
            j += 1
            Exit Do
        Loop
        MdbReader.Close()
        MdbCmd.Dispose()
        If j < 1 Then
            ' A row is also created for a blank text when attachments exist, so the day still gets
            ' bolded.
            If 0 < Tenp_Honbun.Length Or ComboBox1.Items.Count <> 0 Then
                ww = "?,?"
                MdbCmd = New OleDb.OleDbCommand("insert into Niishi values(" & ww & ")", MdbCon)
                MdbCmd.Parameters.AddWithValue("@day", Cur_Day)
                MdbCmd.Parameters.AddWithValue("@honbun", Tenp_Honbun)
                MdbCmd.ExecuteNonQuery()
            End If
        Else
            Tenp_Honbun = Tenp_Honbun.Replace("　", "")
            Tenp_Honbun = Tenp_Honbun.Replace(" ", "")
            If Tenp_Honbun.Length = 0 And ComboBox1.Items.Count = 0 Then
                MdbCmd = New OleDb.OleDbCommand("delete from Niishi where day=?", MdbCon)
                MdbCmd.Parameters.AddWithValue("@day", Cur_Day)
                MdbCmd.ExecuteNonQuery()
            Else
                ww = " honbun=? where day=?"
                MdbCmd = New OleDb.OleDbCommand("update Niishi set " & ww, MdbCon)
                MdbCmd.Parameters.AddWithValue("@honbun", TextBox1.Text)
                MdbCmd.Parameters.AddWithValue("@day", Cur_Day)
                MdbCmd.ExecuteNonQuery()
            End If
        End If

        ' OK
        MdbCmd.Dispose()
        wq = Split(CStr(MonthCalendar1.SelectionRange.Start), "/")
        StaYm = Format(Val(wq(0)), "0000") & "/" & Format(Val(wq(1)), "00")
        DateSet()
        Sw_Act = False  ' ＯＫ
    End Sub

    Private Sub MenuItem4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        Seni_Check()
        Close_Mdb()
        Me.Visible = False
        Me.Enabled = False
        Map_kaishi_Start()
    End Sub
    Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem11.Click
        Seni_Check()
        Me.Visible = False
        Me.Enabled = False
        Map_yosan_Settei_Start()
    End Sub
    Private Sub MenuItem10_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
        Seni_Check()
        Me.Visible = False
        Me.Enabled = False
        Map_yosan_Taihi_Start()
    End Sub
    Private Sub MenuItem6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        System.Diagnostics.Process.Start(HelpUrl)
    End Sub
    ''' <summary>
    ''' The text is captured before the save and put back afterward, and then the attachment screen
    ''' opens.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button4.Click
        whokan = TextBox1.Text
        Seni_Check()
        TextBox1.Text = whokan
        添付ファイル.Show()
    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim i As Integer
        Dim w As String   ' 削除の為のファイル名
        Dim ww As String  ' 表示のための文字列 ユーザーにはフルパスとしては不要
        Dim Tenp_Nm As String       ' 一覧に表示されている字列
        Dim s As String

        ' Moves from the zero-based combo index to the one-based arrays; with no selection the
        ' index is -1, so i is 0 and nothing happens.
        i = ComboBox1.SelectedIndex + 1
        If i < 1 Then Exit Sub
        Tenp_Nm = TenpFullPath(i)    ' Shiryo FullPath Memo
        ww = TenpShiryoNm(i)     ' Shiryo Sub FolderリネームShiryoFileNm
        ' A web address entry is shown and deleted by its address; a file entry uses its full
        ' path.
        If Tenp_Nm = "URL" Then
            w = ww
        Else
            w = Tenp_Nm
        End If
        i = MsgBox(w & " 削除しますか", MsgBoxStyle.OkCancel)
        If i <> MsgBoxResult.Ok Then Exit Sub  ' ＯKだったら
        ' Shiryo フォルダの中のファイルの時削除
        i = Tenp_Nm.IndexOf("\Shiryo\")
        If i > 0 Then
            Try
                System.IO.File.Delete(Tenp_Nm)
            Catch ex As Exception
            End Try
        End If
        ' データベースから削除
        If Tenp_Nm = "URL" Then
            MdbCmd = New OleDb.OleDbCommand("delete from Shiryo where day=?" &
             " and shiryoFileNm=?", MdbCon)
        Else
            MdbCmd = New OleDb.OleDbCommand("delete from Shiryo where day=?" &
             " and fullpath=?", MdbCon)
        End If
        MdbCmd.Parameters.AddWithValue("@day", Cur_Day)
        MdbCmd.Parameters.AddWithValue("@name", w)
        MdbCmd.ExecuteNonQuery()
        '----------------------------------------------------------------------------
        Tenp_File_List()
        MdbCmd.Dispose()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim pi As New System.Diagnostics.ProcessStartInfo
        Dim tenp_Fall As String
        ' i is not declared here, so it uses a variable shared outside this method.
        If Itenp < 1 Then Exit Sub
        i = ComboBox1.SelectedIndex + 1
        If i < 1 Then Exit Sub
        tenp_Fall = TenpFullPath(i)
        If tenp_Fall = "" Then Exit Sub
        ' A web address opens with Process.Start on the address itself; a file opens through the
        ' shell's associated program, and launch errors are ignored.
        If tenp_Fall = "URL" Then
            System.Diagnostics.Process.Start(TenpShiryoNm(i))
            Exit Sub
        End If
        pi.FileName = tenp_Fall
        pi.UseShellExecute = True

        Try
            Dim myProcess As System.Diagnostics.Process
            myProcess = System.Diagnostics.Process.Start(pi)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Only empties the box; the change is written at the next Seni_Check, where an empty text
        ' with no attachments deletes the day's row.
        TextBox1.Text = ""
    End Sub

    Private Sub Button5_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button5.MouseEnter
        ' ErrorProvider is used to show a hint on hover, saying that a long entry can be saved
        ' partway and that saving on exit is automatic.
        ErrorProvider1.SetError(Button5, "日誌文が長くなったとき、現状を一旦" &
                 "保管します　終了時の保管は自動的に行ないます")
    End Sub

    Private Sub Button5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' Same save pattern as Button4_Click, ending with a confirmation message.
        whokan = TextBox1.Text
        Call Seni_Check()
        TextBox1.Text = whokan
        MsgBox("保管完了")
    End Sub

    ''' <summary>
    ''' Opens the search screen without saving first.
    ''' </summary>
    Private Sub MenuItem12_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem12.Click
        検索.Show()
    End Sub

    ''' <summary>
    ''' Opens the web address import screen without saving first.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button6.Click
        ＵＲＬ取込み.Show()

    End Sub
End Class
