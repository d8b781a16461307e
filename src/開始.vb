' Start screen that shows the household-account title, the registered device's folders and a
' slideshow of the JPEG files in Fol, and hands control to the other screens from its menu. New
' checks the device, closes the database and makes sure the backup folders exist. Load, and every
' later Activated, run Map_start, which fills the labels, lists the pictures, opens the database
' and starts Timer1. Timer1_Tick then refreshes the date and time and moves to the next picture.
' Navigation menu items stop the timer and dispose this form before calling the next screen's
' start routine.
Imports System.IO

Public Class 開始
    ''' <summary>
    ''' New sets this True. Load runs Map_start and then the first Activated follows, so that first
    ''' Activated only clears the flag instead of repeating the work; later activations refresh the
    ''' screen.
    ''' </summary>
    Dim SwLoad As Boolean
#Region "開始,初期処理"
    Private Sub 開始_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If SwLoad Then
            SwLoad = False
        Else
            Bkup_Sw = ""
            If Reg_Dev = "None" Then
            Else
                Map_start()
            End If
        End If
    End Sub
    Private Sub 開始_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' With no device registered New has left the form disabled with its timer off, as Activated does.
        If Reg_Dev = "None" Then Exit Sub
        Map_start()
    End Sub

    ''' <summary>
    ''' Path of the picture last chosen by Timer1_Tick. It stays empty until a tick finds pictures,
    ''' and the right-click delete uses it.
    ''' </summary>
    Private PictW As String
    Private Sub Map_start()
        If My_Title = "我が家の家計簿　おまかせ" Then
            My_Title = "家計簿３９"
        End If
        Title.Text = My_Title
        Label4.Text = Reg_Alias(Reg_Current)   'Reg_Aliasは初期設定の時設定している筈
        Label5.Text = Reg_Folder(Reg_Current)
        Label6.Text = Reg_BkUpFolder(Reg_Current)
        Dim NowTimeU As Date
        Dim onerecix As Integer
        Dim strDate As String = ""
        ' Iss counts the JPEG files and haikei_pic holds them at indexes 1 to Iss, leaving slot 0
        ' unused. If Fol cannot be read, the exception is swallowed and Iss stays 0, so no
        ' slideshow runs.
        Iss = 0
        Try
            Dim stFiles As String() = Directory.GetFiles(Fol, "*.jpg")
            For Each fiName As String In stFiles
                strDate = fiName
                Iss += 1
                ReDim Preserve haikei_pic(Iss)
                haikei_pic(Iss) = fiName
            Next
        Catch ex As Exception
        End Try
        ' A 1 ms interval makes the first tick show the clock and a picture almost at once; the
        ' tick then resets it to 3000.
        Me.Timer1.Interval = 1
        Me.Timer1.Enabled = True
        NextMap = "開始"
        MapCheck()
        NowTimeU = Now
        strDate = NowTimeU
        ' The culture's date-time string is split on its space into date and time. The later
        ' splits on ":" and "/" assume the time is h:m:s and the date uses slashes.
        Dim strdays() As String = strDate.Split(" ")
        If Cur_Day = "" Then
            Cur_Day = strdays(0)
        End If
        Open_Mdb()
        ' Deletes Zandaka rows whose day is later than today's date string. OleDb binds "?" by
        ' position, so the name "@day" does not matter.
        MdbCmd = New System.Data.OleDb.OleDbCommand("delete from Zandaka  where day>?", MdbCon)
        MdbCmd.Parameters.AddWithValue("@day", strdays(0))
        onerecix = MdbCmd.ExecuteNonQuery()
        strDate = strdays(1)
        strdays = strDate.Split(":")
        If Iss > 0 Then
            ' Jss = seconds mod Iss, so the starting picture depends on the clock. For example, 47
            ' s with Iss = 5 gives 47 - 9*5 = 2, and the first tick advances this to picture 3.
            Jss = CInt(Val(strdays(2)) - Int(Val(strdays(2)) / Iss) * Iss)
        End If
        strDate = strdays(0)
        strdays = strDate.Split("/")
        ' Timer1_Tick computes the weekday again on every tick, so it follows the date past midnight.
        Youbi = WeekdayName(Weekday(NowTimeU), False, FirstDayOfWeek.System)
    End Sub
#End Region

#Region "開始,タイマー"
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' An empty Reg_Dev stops the tick here; the "None" case is handled in New by disabling the
        ' timer.
        If Reg_Dev = "" Then
            Exit Sub
        End If
        ' Assigning Now to a String formats it with the current culture, and CDate parses it back
        ' for the weekday.
        Dim NowTimeU As String = Now
        Dim strDate As String = NowTimeU
        Dim strdays() As String = strDate.Split(" ")
        Youbi = WeekdayName(Weekday(CDate(NowTimeU)), False, FirstDayOfWeek.System)
        Label2.Text = "今日は" & strdays(0) & "　" & Youbi & "　時刻は" & strdays(1) & "です"
        If Iss > 0 Then
            ' Jss cycles from 1 to Iss and wraps. With Iss = 3 the pictures go 1, 2, 3, 1.
            Jss += 1
            If Jss > Iss Then
                Jss = 1
            End If
            PictW = haikei_pic(Jss)
            ' Load failures, such as a file deleted by the right-click handler, are ignored and
            ' the previous image stays.
            Try
                If NowTimeU = "" Then
                Else
                    PictureBox1.Load(PictW)
                End If
            Catch ex As Exception
            End Try
        End If
        Me.Timer1.Interval = 3000
    End Sub
#End Region

#Region "メニュー処理"
    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        ' The timer is stopped first so no tick reaches the form after it is disposed; the same
        ' order is used by every screen-switching item.
        Timer1.Enabled = False
        Me.Visible = False
        Me.Enabled = False
        Me.Dispose()
        Map_Niishi_Start()
    End Sub

    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        Timer1.Enabled = False
        Me.Visible = False
        Me.Enabled = False
        Me.Dispose()
        Map_Kicho_Start()
    End Sub

    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        Timer1.Enabled = False
        Me.Visible = False
        Me.Enabled = False
        Me.Dispose()
        Map_Etsuran_Start()
    End Sub
    Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem11.Click
        ' Closes the connection that Map_start opened before the program ends.
        MdbCon.Close()
        Owari_Owari()
    End Sub

    Private Sub MenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        NextMap = "初期設定"
        MapCheck()
        If SwMapInit Then
            初期設定.Show()
        Else
            初期設定.Visible = True
            初期設定.Enabled = True
        End If
    End Sub
    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        ' Refresh repaints the label before the backup form appears.
        Label1.Text = "データベースのバックアップ実行中"
        Me.Refresh()
        バックアップ.Show()
    End Sub
    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        リストア.Show()
    End Sub
    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        バックアップ管理.Show()
    End Sub
    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        検索.Show()
    End Sub
    Private Sub PictureBox1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseUp
        If (e.Button = MouseButtons.Right) Then
            ' The timer is paused while the question is open so the picture cannot change under
            ' the user, and it is resumed afterwards whatever the answer.
            Timer1.Enabled = False
            Dim responce As MsgBoxResult = MsgBox("この画像を消しますか？", MsgBoxStyle.YesNo)
            ' PictW is empty while no picture of haikei has been shown: there is nothing to delete.
            If (responce = MsgBoxResult.Yes) And PictW <> "" Then
                ' The deleted path stays in haikei_pic until Map_start runs again. Loading it then
                ' throws, and the Catch in Timer1_Tick absorbs it.
                File.Delete(PictW)
            End If
            Timer1.Enabled = True
        End If
    End Sub
    Private Sub MenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem13.Click
        画像取込.Show()
    End Sub
    Private Sub MenuItem9_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
        Dim newVal As String = InputBox("変更するタイトルを入れてください　全角で15文字以内が適当です", "タイトル変更", My_Title)
        ' InputBox returns an empty string on Cancel, so cancelling and entering nothing both
        ' leave the title as it is.
        If newVal = "" Then
            Exit Sub
        End If
        ' The title is stored as full-width characters, and Reg_Put saves the changed Reg_Title.
        newVal = StrConv(newVal, VbStrConv.Wide)
        My_Title = newVal
        Reg_Title(Reg_Current) = My_Title
        Reg_Put()
        Title.Text = My_Title
    End Sub

    Private Sub MenuItem16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem16.Click
        Timer1.Enabled = False
        Me.Visible = False
        Me.Enabled = False
        Me.Dispose()
        Map_yosan_Settei_Start()
    End Sub
    Private Sub MenuItem17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem17.Click
        Timer1.Enabled = False
        Me.Visible = False
        Me.Enabled = False
        Me.Dispose()
        Map_yosan_Taihi_Start()
    End Sub
#End Region

#Region "環境定義関連"
    Private Sub MenuItem20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem20.Click
        利用者登録.Show()
    End Sub

    Private Sub MenuItem22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem22.Click
        パスワード.Show()
    End Sub

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        SwLoad = True
        Label3.Text = Version_No
        Bkup_Sw = "Sta"
        ' With no device registered, the form stays disabled with its timer off and only the
        ' directory setup is shown; the backup steps below are skipped.
        If Reg_Dev = "None" Then
            Timer1.Enabled = False
            Me.Enabled = False
            ディレクトリ設定.Show()
            Exit Sub
        End If
        V_3_7_Check()
        If Sw_Vup_Check Then Exit Sub   '3.74から3.75への顧客の対策
        ' The backup folder and its AutoBackup_Before subfolder are created if missing, before
        ' Backup_Reflesh runs.
        BkupTo = BackUp_Dev & BkUpDbDir
        If Not Directory.Exists(BkupTo) Then
            Directory.CreateDirectory(BkupTo)
        End If

        BkupTo &= "\AutoBackup_Before"
        If Not Directory.Exists(BkupTo) Then
            Directory.CreateDirectory(BkupTo)
        End If
        Backup_Reflesh()
    End Sub
#End Region

    Private Sub MenuItem15_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem15.Click
        Bkup_Sw = "Sta"
        ディレクトリ設定.Show()
    End Sub

    Private Sub MenuItem21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem21.Click
        ' Process.Start opens HelpUrl with the system's default handler.
        System.Diagnostics.Process.Start(HelpUrl) 'ヘルプサイト
    End Sub
    Private Sub MenuItem23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem23.Click
        System.Diagnostics.Process.Start("http://www.devsite.example/")
    End Sub
    Private Sub V_3_7_Check()
        Close_Mdb()
    End Sub

    Private Sub MenuItem24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem24.Click
        費目変換.Show()
    End Sub

    Private Sub MenuItem25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem25.Click
        Dim nama As Integer = MsgBox("利用環境を初期値化します。初期値化すると利用者や装置の登録を消去して再設定する必要があります。良いですか　? ", MsgBoxStyle.YesNo)
        ' MsgBox returns a MsgBoxResult, and it compares correctly after being stored in an
        ' Integer.
        If nama = MsgBoxResult.Yes Then
            ' DeleteSetting removes this application's whole section of saved VB settings. The
            ' program then exits, so the next start begins without a registered setup.
            DeleteSetting(Reg_Appl)
            MsgBox("初期値化が終わりました。いったん終わりますので、再度起動してください")
            Application.Exit()
        End If
    End Sub

End Class
