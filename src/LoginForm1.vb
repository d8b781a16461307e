Public Class LoginForm1
    ''' <summary>
    ''' Kept in a field so the named mutex stays held while the form lives; WaitOne(0) returns at
    ''' once, and False means another copy owns it.
    ''' </summary>
    Dim objDubleExe As System.Threading.Mutex

    Private Sub LoginForm1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        objDubleExe = New System.Threading.Mutex(False, "K2Kakeibo")
        If objDubleExe.WaitOne(0, False) = False Then
            MsgBox("すでに起動しています")
            Application.Exit()
            Exit Sub
        End If


        ' For example, Major 1, Minor 2 and Build 30 give "V1.2.30".
        Version_No = "V" & VerNo.Major & "." & VerNo.Minor & "." & VerNo.Build

        Label5.Text = Version_No

        Button1.Visible = False
        PasswordLabel.Visible = False
        TextBox2.Visible = False
        Call KanjiRomajiFirst()
        Call Reg_Get()

        If Reg_Cnt = 0 Then
            Sw_FirstUse = True
        End If

        If Sw_FirstUse = True Then
            Bkup_Sw = "U"
            FirstLogin = True
            Me.Visible = False
            ' Zero size keeps the form out of sight while only the setup window is used.
            Me.Width = 0
            Me.Height = 0

            ディレクトリ設定.Title.Text = "利用環境の初期設定"
            ディレクトリ設定.Show()
            Exit Sub
        Else
            Dim Sw_Nyuryoku As Boolean
            Sw_Nyuryoku = False
            For i = 1 To Reg_Cnt
                ListBox1.Items.Add(Reg_Name(i) & " " & Reg_Alias(i) & " " & Reg_Title(i))
            Next i
            ' A single user with no password starts without a click.
            If Reg_Cnt = 1 AndAlso Reg_Pswd(1) = "" Then
                Reg_Current = 1
                Call Cureent_User_Set_Shori_Call()

                SwNinsho = True

            End If
        End If

    End Sub
    ''' <summary>
    ''' 開始, shown from Load, gets no Activated on Mono: there the window manager activates a form
    ''' after Show, and this form, shown after its Load, takes the activation. It is handed on to 開始
    ''' once, so that 開始 skips this first activation and reloads on the next, as on Windows.
    ''' Start_Main's zero size does not take there either (the window manager holds the form to the
    ''' size that its fixed border asked for, or to Mono's smallest), and a form hidden before the
    ''' window manager has shown it is shown all the same: so it hides here, once shown.
    ''' </summary>
    Private Sub LoginForm1_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If SwNinsho And Not Enabled Then
            SwNinsho = False
            開始.Activate()
            Hide()
        End If
    End Sub
    Private Sub Cureent_User_Set_Shori_Call()

        If System.IO.Directory.Exists(Reg_Folder(Reg_Current)) = False Then
            If Sw_FirstUse = True Then
                Reg_Folder(Reg_Current) = ""
                Reg_Put()
            Else

                Dim Ret As Integer
                Ret = MsgBox("保管しているデータが見つかりません 使用する装置に搭載または接続していますか? ", MsgBoxStyle.YesNo)
                If Ret = vbYes Then
                    Ret = MsgBox("新しく設定しますが良いですか?", MsgBoxStyle.YesNo)
                    If Ret = vbYes Then
                        Reg_Folder(Reg_Current) = ""
                        Reg_Put()

                    Else
                        Ret = MsgBox("利用環境を初期値化することもできます。初期値化(利用者や装置の登録を消去して再設定する)しますか ?  ", MsgBoxStyle.YesNo)
                        If Ret = vbYes Then
                            ' DeleteSetting removes every stored setting under Reg_Appl, so all
                            ' users and folders must be registered again.
                            DeleteSetting(Reg_Appl)
                            MsgBox("初期値化が終わりました。いったん終わりますので、再度起動してください")
                            Application.Exit()
                            Exit Sub
                        End If
                        MsgBox("一旦終了します")
                        Application.Exit()
                        Exit Sub
                    End If

                Else

                    MsgBox("搭載を確認してやり直してください 一旦終了します")
                    Application.Exit()
                    Exit Sub
                End If
            End If
        End If

        ' An empty folder, set by first use or by the user choosing to reset, sends the user to
        ' folder setup instead of the main screen.
        If Reg_Folder(Reg_Current) = "" Then
            Bkup_Sw = "U"
            FirstLogin = True
            Me.Visible = False
            Me.Width = 0
            Me.Height = 0
            ディレクトリ設定.Show()
            Exit Sub
        End If
        Call Cureent_User_Set_Shori()
        Call Start_Main()
    End Sub
    Private Sub Start_Main()
        Me.Visible = False
        Me.Enabled = False
        ' The border goes first: under Mono a bordered form made smaller than its frame gets a negative
        ' client height, and painting its background then fails (GDI+ GenericError).
        Me.FormBorderStyle = FormBorderStyle.None
        Me.Width = 0
        Me.Height = 0
        Me.Refresh()

        Call Map_kaishi_Start()

    End Sub

    Private Sub ListBox1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListBox1.MouseUp
        Dim tmp As String
        Label2.Text = ListBox1.SelectedItem
        tmp = ""
        ' Each list item is "name alias title", so only the text before the first space is
        ' compared with Reg_Name; a name that contains a space never matches.
        Label2.Text = Label2.Text.Split(" "c)(0)
        For i = 1 To Reg_Cnt
            If Label2.Text = Reg_Name(i) Then
                Reg_Current = i
                If Reg_Pswd(i) = "" Then
                    Button1.Visible = True
                    Cureent_User_Set_Shori_Call()
                Else
                    PasswordLabel.Visible = True
                    TextBox2.Visible = True
                    TextBox2.Focus()
                End If

                Exit For
            End If
        Next i

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Cureent_User_Set_Shori_Call starts the main screen itself, or folder setup instead.
        Cureent_User_Set_Shori_Call()
    End Sub

    ''' <summary>
    ''' Only Enter checks the password; any other key clears the error text.
    ''' </summary>
    Private Sub TextBox2_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox2.KeyUp
        If e.KeyCode = Keys.Enter Then
            PswdErr = False
            ' The stored password is encrypted; Decrypt_Sub is fed through PswdAngo and the plain
            ' text is compared via Pswd.
            PswdAngo = Reg_Pswd(Reg_Current)
            Call Decrypt_Sub()
            If Pswd = TextBox2.Text Then
                Cureent_User_Set_Shori_Call()
                SwNinsho = False
            Else
                Label3.Text = "パスワード　エラー"
            End If
        Else
            Label3.Text = ""
        End If
    End Sub
End Class
