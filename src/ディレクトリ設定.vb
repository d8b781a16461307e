' Lets the user choose a storage drive and a backup drive for the current user, prepares the data
' folders on them, then reopens the database and passes control to the screen selected by Bkup_Sw.
' Button1_Click builds folder names from the drive roots. It then reuses an existing folder, seeds
' a new one from files in the working directory (Http_DownLoad), or copies the previous folder's
' contents across (Folder_Settei). The fields Dirnm, FromDir, ToDir, SwMove and SWOK carry paths
' and results between these methods, so each must be set before the method that reads it runs.
Imports System.IO

Public Class ディレクトリ設定
    Dim SWOK As Boolean
    Dim nmdb() As String = {"Kakeibo1.k2k", "Kakeibo1.kbo"}
    Dim FromDir As String
    Dim ToDir As String
    Dim Dirnm As String
    Dim BkupDirnm As String
    Dim SwMove As Boolean
    ''' <summary>
    ''' Each existing drive root goes into both lists. The stored devices are then written into the
    ''' boxes' text even if they are not in the list, and the labels show the current user's stored
    ''' folders.
    ''' </summary>
    Private Sub ディレクトリ設定_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim drvnamary() As String = Directory.GetLogicalDrives()
        Dim drvname As String
        For Each drvname In drvnamary
            If (Directory.Exists(drvname)) Then
                ' A device ends in its separator, as Windows' "D:\" does; Mono lists mount points without it.
                If Not drvname.EndsWith(Path.DirectorySeparatorChar) Then drvname &= Path.DirectorySeparatorChar
                ComboBox1.Items.Add(drvname)
                ComboBox2.Items.Add(drvname)
            End If
        Next


        ComboBox1.Text = Reg_Dev
        ComboBox2.Text = BackUp_Dev
        Label3.Text = Reg_Folder(Reg_Current)
        Label4.Text = Reg_BkUpFolder(Reg_Current)

        Label5.Text = "ユーザー " + Reg_Alias(Reg_Current)
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Dim ans As Integer
        ' The same-drive warning appears only when an item is selected in the storage list.
        If ComboBox1.SelectedItem <> "" And ComboBox1.Text = ComboBox2.Text Then
            ans = MsgBox("保管する装置とバックアップ装置は別にすることを推奨します　このままで良いですか", MsgBoxStyle.YesNo)
            If ans = vbNo Then Exit Sub
        End If

        Dirnm = Reg_Folder(Reg_Current)
        BkupDirnm = Reg_BkUpFolder(Reg_Current)
        ' A new storage folder is worked out only when none is stored or the selected drive
        ' differs from Reg_Dev.
        If Dirnm = "" Or Reg_Dev <> ComboBox1.SelectedItem Then
            If Bkup_Sw = "R" Or Bkup_Sw = "U" Or Bkup_Sw = "Sta" Then
                ' Example: drive E:\ gives E:\K2Kakeibo for user 1, and E:\K2Kakeibo_ab for
                ' another user whose Reg_Name is ab. The root already ends in its separator, so
                ' none is added.
                If Reg_Current = 1 Then
                    Dirnm = ComboBox1.SelectedItem & "K2Kakeibo"
                Else
                    Dirnm = ComboBox1.SelectedItem & "K2Kakeibo_" & Reg_Name(Reg_Current)
                End If
                Dim kdb As String = Dirnm & "\KakeiboDb"
                If Directory.Exists(kdb) Then
                    ans = MsgBox("指定された装置には、すでに家計簿があります " & Dirnm & " そのまま使いますか?　　　はい=そのまま使う　　　いいえ:初期化(空に)する(以前のデータが消滅します)　　　キャンセル:処理取り止め", MsgBoxStyle.YesNoCancel)
                    ' Cancel stops here, saving nothing; Yes goes to Finish, so the new drive is
                    ' recorded and the save below still runs.
                    If ans = vbCancel Then Exit Sub
                    If ans = vbYes Then
                        GoTo Finish
                    End If
                    ' No deletes the whole existing folder and everything in it, then seeds it
                    ' again from the working directory.
                    If ans = vbNo Then
                        Directory.Delete(Dirnm, True)
                        Directory.CreateDirectory(Dirnm)
                        Http_DownLoad()
                        GoTo Finish
                    End If
                Else
                    ' There is no KakeiboDb on the new drive, so the user's previously stored
                    ' folder, if it still exists, becomes the copy source.
                    FromDir = Reg_Folder(Reg_Current)
                    If Directory.Exists(FromDir) Then
                        ans = MsgBox("今まで使っていたデータがあります " & FromDir & " コピーしますか ?　　　 はい:コピーする(以前のデータも残しています　削除はご自分でしてください)    いいえ:空の状態で作成する　　　キャンセル:処理取り止め", MsgBoxStyle.YesNoCancel)
                        ' This cancel, like the one above, leaves without saving anything.
                        If ans = vbCancel Then
                            Exit Sub
                        Else
                            If ans = vbYes Then
                                SwMove = False
                                FromDir = Reg_Folder(Reg_Current)
                                ToDir = Dirnm
                                Folder_Settei()
                                ' A file that could not be copied leaves the new folder unregistered.
                                If SWOK = False Then Exit Sub
                            Else
                                Http_DownLoad()

                            End If

                        End If
                    Else
                        Http_DownLoad()
                    End If
                End If

            End If
' This is also reached when Bkup_Sw is not R, U or Sta. In that case Dirnm keeps the stored
' folder, while Reg_Dev still takes the newly selected drive.
Finish:
            Reg_Dev = ComboBox1.SelectedItem
        End If

        ' The backup folder follows the same naming with _BkUp. An existing folder is kept as it
        ' is, and nothing is copied into it.
        If BkupDirnm = "" Or BackUp_Dev <> ComboBox2.SelectedItem Then
            If Bkup_Sw = "B" Or Bkup_Sw = "U" Or Bkup_Sw = "Sta" Then
                If Reg_Current = 1 Then
                    BkupDirnm = ComboBox2.SelectedItem & "K2Kakeibo_BkUp"
                Else
                    BkupDirnm = ComboBox2.SelectedItem & "K2Kakeibo_BkUp_" & Reg_Name(Reg_Current)
                End If
                If Directory.Exists(BkupDirnm) = False Then
                    Directory.CreateDirectory(BkupDirnm)
                End If

            End If
        End If
        BackUp_Dev = ComboBox2.SelectedItem
        ' Any open MdbCon is closed and its flag cleared before the new folders are stored and
        ' Open_Mdb runs.
        If SwMdbCon Then
            MdbCon.Close()
            SwMdbCon = False
        End If

        Reg_Folder(Reg_Current) = Dirnm
        Reg_BkUpFolder(Reg_Current) = BkupDirnm
        Reg_Put()

        Cureent_User_Set_Shori()
        Open_Mdb()
        ' The form is disposed before the next screen opens. Sta returns without opening one, and
        ' any value not listed re-enables 開始.
        Dispose()
        Select Case Bkup_Sw
            Case "B"
                バックアップ.Show()
            Case "R"
                リストア.Show()
            Case "S"
                バックアップ管理.Show()
            Case "U"
                Map_kaishi_Start()
            Case "G"
                画像取込.Show()
            Case "Sta"
                Exit Sub
            Case Else
                開始.Enabled = True

        End Select

    End Sub
    ''' <summary>
    ''' Nothing is fetched from the network here. The nmdb files and the images No1.jpg to No50.jpg
    ''' are copied from the current working directory into SubDir(0) and SubDir(1) under Dirnm. A
    ''' file already at the target is never overwritten. Missing images are skipped, but an nmdb
    ''' file is copied whenever it is absent at the target. Errors while creating folders are
    ''' ignored.
    ''' </summary>
    Private Sub Http_DownLoad()

        Dim FromDir As String = Directory.GetCurrentDirectory()
        Dim fm As String
        Dim tm As String
        Dim fnm As String
        Dim tdir As String
        Try
            System.IO.Directory.CreateDirectory(Dirnm)
        Catch ex As Exception
        End Try

        tdir = Dirnm + SubDir(0)
        Try
            System.IO.Directory.CreateDirectory(tdir)
        Catch ex As Exception
        End Try

        For i = 0 To UBound(nmdb, 1)
            tm = tdir + "\" + nmdb(i)
            If System.IO.File.Exists(tm) = False Then
                fm = FromDir & "\" & nmdb(i)
                System.IO.File.Copy(fm, tm)

            End If
        Next i

        tdir = Dirnm + SubDir(1)
        Try
            System.IO.Directory.CreateDirectory(tdir)
        Catch ex As Exception
        End Try
        For i = 1 To 50
            fnm = "No" + CStr(i) + ".jpg"
            tm = tdir + "\" + fnm
            fm = FromDir & "\" & fnm
            If System.IO.File.Exists(fm) = True Then
                If System.IO.File.Exists(tm) = False Then
                    System.IO.File.Copy(fm, tm)
                End If
            End If
        Next i
    End Sub
    ''' <summary>
    ''' SWOK ends False if any nmdb file is missing from SubDir(0). It ends True as soon as one of
    ''' No1.jpg to No9.jpg is found in SubDir(1). If none is found, SubDir(2) is created when
    ''' missing and SWOK ends False.
    ''' </summary>
    Private Sub Folder_Check()
        Dim tdir As String
        Dim fnm As String
        Dim tm As String
        Dim i As Integer
        SWOK = True
        tdir = Dirnm + SubDir(0)
        For i = 0 To UBound(nmdb, 1)
            tm = tdir + "\" + nmdb(i)
            If System.IO.File.Exists(tm) = False Then
                SWOK = False : Exit Sub
            End If
        Next i
        tdir = Dirnm + SubDir(1)
        For i = 1 To 9
            fnm = "No" + CStr(i) + ".jpg"
            tm = tdir + "\" + fnm
            If System.IO.File.Exists(tm) Then
                SWOK = True : Exit Sub
            End If
        Next i
        tdir = Dirnm + SubDir(2)
        If System.IO.Directory.Exists(tdir) = False Then
            System.IO.Directory.CreateDirectory(tdir)
        End If
        SWOK = False
    End Sub
    ''' <summary>
    ''' Remote addresses are Url followed by the same SubDir entry and a "/" plus the file name.
    ''' DownloadFile blocks, so Refresh repaints Label7 with each target path before every transfer.
    ''' </summary>
    Private Sub Http_Dl()
        Dim wc As New System.Net.WebClient()
        Dim fm As String
        Dim tm As String
        Dim tdir As String
        Dim fnm As String
        Dim i As Integer

        For i = 0 To UBound(SubDir, 1)
            tdir = Dirnm + SubDir(i)
            If System.IO.Directory.Exists(tdir) = False Then
                System.IO.Directory.CreateDirectory(tdir)
            End If
        Next
        Label6.Visible = True
        Label7.Visible = True
        Label8.Visible = True
        tdir = Dirnm + SubDir(0)
        For i = 0 To UBound(nmdb, 1)
            fm = Url & SubDir(0) & "/" & nmdb(i)
            tm = tdir + "\" + nmdb(i)
            Label7.Text = tm
            Me.Refresh()
            ' The old file is deleted before downloading and download errors are swallowed, so a
            ' failed transfer leaves no file at tm.
            If File.Exists(tm) Then
                File.Delete(tm)
            End If
            Try
                wc.DownloadFile(fm, tm)
            Catch ex As Exception

            End Try

        Next i

        tdir = Dirnm + SubDir(1)
        For i = 1 To 9
            fnm = "No" + CStr(i) + ".jpg"
            fm = Url & SubDir(1) & "/" & fnm
            tm = tdir + "\" + fnm
            Label7.Text = tm
            Me.Refresh()
            Try
                If File.Exists(tm) Then
                    File.Delete(tm)
                End If
                wc.DownloadFile(fm, tm)
            Catch ex As Exception
            End Try
        Next i


        Label7.Text = "設定完了"

    End Sub

    ''' <summary>
    ''' Leaves without storing anything. For U the login form is shown again at 422 by 352; every
    ''' other value goes to Map_kaishi_Start.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dispose()
        If Bkup_Sw = "U" Then
            LoginForm1.Visible = True
            LoginForm1.Width = 422
            LoginForm1.Height = 352
            Exit Sub
        End If
        Map_kaishi_Start()
    End Sub
    ''' <summary>
    ''' Copies every file in the first three SubDir folders of FromDir to the same folders under
    ''' ToDir, or moves them when SwMove is set. Nothing happens if ToDir already exists, and SWOK
    ''' then stays True.
    ''' </summary>
    Private Sub Folder_Settei()

        Dim srcdir As String
        Dim fromfil As String
        Dim tofr As String
        Dim tdir As String
        SWOK = True
        If System.IO.Directory.Exists(ToDir) = False Then
            System.IO.Directory.CreateDirectory(ToDir)

            For j = 1 To 3
                tdir = ToDir + SubDir(j - 1)

                If System.IO.Directory.Exists(tdir) = False Then
                    System.IO.Directory.CreateDirectory(tdir)
                End If
                ' A source subfolder that was never made (Shiryo before any attachment) is made empty.
                srcdir = FromDir + SubDir(j - 1)
                System.IO.Directory.CreateDirectory(srcdir)
                For Each fromfil In System.IO.Directory.GetFiles(srcdir)
                    ' The file name is the part after the last "\" (or "/", which Mono's paths also hold).
                    Dim ary() As String = fromfil.Split("\"c, "/"c)
                    tofr = ToDir + SubDir(j - 1) + "\" + ary(UBound(ary, 1))
                    If SwMove Then
                        File.Move(fromfil, tofr)
                    Else
                        ' A file already present at the target is left as it is.
                        If File.Exists(tofr) = False Then
                            Try
                                System.IO.File.Copy(fromfil, tofr, False)
                            Catch ex As Exception
                                MsgBox(fromfil & " をコピーできませんでした　" & ex.Message)
                                ' The loop carries on with the remaining files, and the False
                                ' value tells Button1_Click not to register the new folder.
                                SWOK = False
                            End Try
                        End If

                    End If


                Next
            Next
        End If

    End Sub

End Class
