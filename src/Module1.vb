Option Strict Off
Imports System.Data.OleDb
Imports DAO
Module Module1

    ''' <summary>
    ''' Alphabet for Crypt_Sub and Decrypt_Sub. Each Pswd character is encoded by its 1-based
    ''' position in this string, so changing or reordering it makes every stored PswdAngo decode to
    ''' different text.
    ''' </summary>
    Public Const Pstr As String = " ad-b3ZcVe_f4hNjKlMn8o7pqSsRT5vW0xYz2A9BDCEgFHIkJLmO1P6uQrtUwXyiG"
    '''暗号用
    Public Date_Back() As String
    Public Date_Back_Cnt As Integer
    Public Meisai_himoku, Meisai_Himoku_Dai, Meisai_Himoku_Chu, Meisai_Himoku_Sho As String
    Public Meisai_Himoku_NewVer As Boolean
    Public Meisai_date As String
    Public Meisai_Sw As String
    Public Meisai_SwCtl As String
    Public Meisai_Gaku As String

    Public Sw_TogouShori_Bkup As Boolean
    Public Sw_TaishoGaiSel As Boolean
    Public TaishoGaiHimoku() As String
    Public SW_DateErr As Boolean
    Public Sw_Vup_Check As Boolean
    Public SW_Table_Version_Up_Check As Boolean
    Public Sw_Ichiran_Reflesh As Boolean
    Public Url As String
    Public ChkUrl As String() = {"http://mirror1.example/K2Kakeibo/", _
                "http://mirror2.example/K2Kakeibo/", _
                 "http://www.kakeibo-site.example/K2Kakeibo/"}
    Public Sw_FirstUse As Boolean
    Public TenpFullPath() As String
    Public TenpShiryoNm() As String
    Public Itenp As Integer
    Public SubDir As String() = {"\KakeiboDb",
                                      "\haikei",
                          "\Shiryo"}
    Public VerNo As New Version(Windows.Forms.Application.ProductVersion)

    Public PswdAngo As String
    Public Pswd As String
    Public PswdErr As Boolean
    Public PswdErrChr As String
    Public FirstLogin As Boolean
    Public SwNinsho As Boolean

    Public RekijitsuYM As String
    Public Rekijitsu As Integer
    Public SwYosan As String
    Public Youbi As String
    Public Req_Keisan As String
    Public Hokan_Keisan As String
    Public Bef_ent As String

    Public Sw_Check_Dir As Boolean
    ''' <summary>
    ''' The row count an insert is expected to report; Kicho_Shori compares ExecuteNonQuery's result
    ''' with it.
    ''' </summary>
    Public RcdOK As Integer = 1

    Public KanaSel As String
    Public RomajiSel As String
    Public HimokuSel As String

    Public DbDir As String = "K2Kakeibo"
    Public BkUpDbDir As String = "K2Kakeibo_BackUP"
    Public BkUpSubDbDir As String
    Public BkupFrom As String
    Public BkupTo As String
    Public Bkup_count As Integer
    Public Reg_Dev As String
    Public BackUp_Dev As String

    Public Sw_Memo As String = "c"
    Public Bkup_Sw As String = "B"

    ''' <summary>
    ''' Sw_KichoPro, Tbl_Henkan, Tbl_Himoku and Tbl_Kiroku are index-aligned. Kicho_Shori finds a
    ''' row's kubun text here and uses the same index into Tbl_Kiroku, so all four must keep the
    ''' same six entries in the same order.
    ''' </summary>
    Public Sw_KichoPro() As String = {"現金支出の記帳", "振込支出の記帳", "収入の記帳",
                                       "繰入の記帳", "残高の記帳", "予算の記帳"}
    Public Tbl_Henkan() As String = {"GenkinHenkan",
                                     "FurikomiHenkan",
                                     "NyukinHenkan",
                        "kuriireHenkan",
                        "ZanHenkan",
                        "YosanHenkan"}
    Public Tbl_Himoku() As String = {"GenkinHimoku",
                                         "FurikomiHimoku",
                             "NyukinHimoku",
                    "KuriireHimoku",
                    "ZanHimoku",
                    "YosanHimoku"}
    ''' <summary>
    ''' Both kinds at indexes 0 and 1 go to Kiroku and both at 2 and 3 go to Nyukin. Loops over this
    ''' array, such as Delete_Shori, therefore visit those two tables twice.
    ''' </summary>
    Public Tbl_Kiroku() As String = {"Kiroku",
                                     "Kiroku",
                                     "Nyukin",
                                     "Nyukin",
                                     "Zandaka",
                                     "Yosan"}


    Public Reg_Appl As String = "Kakeibo1"
    Public Reg_Key As String = "Zentaza"
    Public My_Title As String = "我が家の家計簿　おまかせ"
    ''' <summary>
    ''' Held as text but used as a number through Option Strict Off conversions: ReDim sizes, loop
    ''' bounds and comparisons with 0 all convert it.
    ''' </summary>
    Public Reg_Cnt As String
    ''' <summary>
    ''' The Reg_ arrays hold per-user settings, sized Reg_Cnt+1 and used from index 1. Reg_Get fills
    ''' them, VUP_Rinji_shori supplies a default user 1, Reg_Put writes them back, and Reg_Current
    ''' picks the active user.
    ''' </summary>
    Public Reg_Name() As String
    Public Reg_Alias() As String
    Public Reg_Folder() As String
    Public Reg_Pswd() As String
    Public Reg_BkUpFolder() As String
    Public Reg_PswdGen() As String
    Public Reg_Title() As String
    ''' <summary>
    ''' Each entry has the form Sw@SwH@SwCtl@Shimekiribi@flag@@@@, where flag "0" or "1" is
    ''' Sw_TaishoGaiSel; Cureent_User_Set_Shori unpacks it.
    ''' </summary>
    Public Reg_Opt() As String
    Public Reg_Current As Integer = 0
    Public ProNo As Integer = 0

    Public Sw_Mnt As String
    Public Zan_Keisanbi As String
    ''' <summary>
    ''' Date and amount of the reference balance. Saishin_Zan_Get loads them, and Kitenbi_Zan_Keisan
    ''' moves the amount forward or back from this date to another.
    ''' </summary>
    Public Zan_Chokkinbi As String = ""
    Public Zan_Chokkin As Integer = 0

    Public MemoMap As Boolean
    Public SwKicho As Boolean

    Public Cur_Day As String
    Public Acc_Ctr As Integer
    Public IG, II, JJ As Integer
    Public SwGrap As String

    Public De_IG, De_II, De_JJ, Nyu_IG, Nyu_II, Nyu_JJ, Sum_IG, Sum_II, Sum_JJ As Integer
    Public haikei_pic() As String
    ''' <summary>
    ''' Module-wide counters shared by many subs. j carries a flag from Zandaka_Hyoji back to
    ''' Modoshi_Shori, where 999 means a stored balance row was found.
    ''' </summary>
    Public i, j, k As Integer
    Public i1, i2, i3, j1, j2, j3 As Integer
    Public Iss, Jss As Integer
    Public Fol As String
    Public FolMdb As String
    ''' <summary>
    ''' 1-based list of the form names MapCheck has recorded, with IInitMap as its count. A name's
    ''' first appearance is what makes the Map_ subs call Show rather than only re-enable the form.
    ''' </summary>
    Public InitMap() As String
    Public IInitMap As Integer
    Public NextMap As String
    Public SwMapInit As Boolean
    Public SwMdbCon As Boolean = False
    ''' <summary>
    ''' One shared connection, command and reader serve every database sub here. Only one data
    ''' reader may be open on an OleDb connection at a time, which is why each sub closes MdbReader
    ''' before issuing the next command.
    ''' </summary>
    Public MdbCon As New OleDbConnection
    Public MdbCmd As OleDbCommand
    Public MdbReader As OleDbDataReader
    Public SWDentaku As Boolean

    Public Hdr(15) As String
    ''' <summary>
    ''' Defaults for the first three Reg_Opt fields. Cureent_User_Set_Shori or the old-version
    ''' branch of Reg_Get overwrite them.
    ''' </summary>
    Public Sw As String = "d"
    Public SwH As String = "b"
    Public SwCtl As String = "chu"

    Public Kg(14) As Integer
    Public G_Ctr(10000, 14) As Integer
    Public G_Name1(10000), G_Name2(10000), G_Name3(10000) As String
    Public DeG_Ctr(10000, 14) As Integer
    Public DeG_Name1(10000), DeG_Name2(10000), DeG_Name3(10000) As String
    Public NyuG_Ctr(10000, 14) As Integer
    Public NyuG_Name1(10000), NyuG_Name2(10000), NyuG_Name3(10000) As String
    Public SumG_Ctr(10, 14) As Integer
    Public SumG_Name1(10), SumG_Name2(10), SumG_Name3(10) As String
    ''' <summary>
    ''' Data for the 記帳 grid, bound as table "tbl1". DGV1T rows hold meisai, himoku, the formatted
    ''' amount, himokuSho, himokuChu, himokuDai, memo and kubun in that order, as Modoshi_Shori adds
    ''' them and Kicho_Shori reads them by index 0 to 7.
    ''' </summary>
    Public DGV1D As DataSet
    Public DGV1T As DataTable
    Public DGV1C0 As DataColumn
    Public DGV1C1 As DataColumn
    Public DGV1C2 As DataColumn
    Public DGV1C3 As DataColumn
    Public DGV1C4 As DataColumn
    Public DGV1C5 As DataColumn
    Public DGV1C6 As DataColumn
    Public DGV1C7 As DataColumn
    Public Dgv1Line As Integer
    Public Tbl1style1 As DataGridTableStyle
    Public Col1Style0 As DataGridColumnStyle
    Public Col1style1 As DataGridColumnStyle
    Public Col1style2 As DataGridColumnStyle
    Public Col1style3 As DataGridColumnStyle
    Public Col1style4 As DataGridColumnStyle
    Public Col1style5 As DataGridColumnStyle
    Public Col1style6 As DataGridColumnStyle
    Public Col1style7 As DataGridColumnStyle

    ''' <summary>
    ''' The fourth Reg_Opt field, read with Val, so a non-numeric value gives 0.
    ''' </summary>
    Public Shimekiribi As Integer = 0

    Public HelpUrl As String = "http://www.kakeibo-site.example/kakeibomanualV3.pdf"

    ''' <summary>
    ''' Compared with the first "@" field of the stored Version setting to choose Reg_Get's
    ''' old-format branch.
    ''' </summary>
    Public Old_Version_No As String = "V2.1"
    Public Version_No As String = ""

    ''' <summary>
    ''' Encodes Pswd into PswdAngo, three characters per input character: a random two-digit offset
    ''' jtaisho, then the Pstr character at position jtaisho+pl, where pl is the input character's
    ''' position in Pstr. For example, pl=5 with offset 12 gives "12" followed by Pstr's 17th
    ''' character. A character absent from Pstr, or found only as its first character, is still
    ''' encoded but is collected in PswdErrChr and sets PswdErr.
    ''' </summary>
    Sub Crypt_Sub()
        Dim ch, ps1, pstr1, pstr2, j, k As String
        Dim x1, y1, j1, pl, plt, jtaisho, rnd1, i As Integer
        pstr1 = Pstr
        plt = Len(Pstr)
        pstr2 = Pstr & Pstr
        j1 = Len(Pswd)
        PswdAngo = ""

        PswdErr = False
        PswdErrChr = ""
        For i = 1 To j1
            ch = Mid(Pswd, i, 1)
            pl = InStr(pstr1, ch)
            If pl < 2 Then
                PswdErr = True
                PswdErrChr = PswdErrChr & ch
            End If
            ' Rnd()*100 is rounded into an Integer, then reduced modulo plt by subtracting whole
            ' multiples, so jtaisho starts in the range 0 to plt-1.
            rnd1 = Rnd() * 100
            jtaisho = rnd1 - Int(rnd1 / plt) * plt
            ' Draws again until the shifted position stays inside one copy of Pstr. jtaisho=0
            ' always qualifies because pl never exceeds plt, so the loop ends.
            Do Until jtaisho + pl <= plt
                jtaisho = Int(Rnd() * 100)
                jtaisho = jtaisho - Int(jtaisho / plt) * plt
            Loop
            ' Format "00" gives two digits for any offset below 100, and Decrypt_Sub reads fixed
            ' three-character groups on that basis.
            PswdAngo = PswdAngo & Format(jtaisho, "00") & Mid(pstr2, jtaisho + pl, 1)
        Next
    End Sub
    ''' <summary>
    ''' Inverse of Crypt_Sub. It reads PswdAngo in three-character groups and takes the first two as
    ''' the offset. It then searches y1 from 1 to the length of Pstr for the first position where
    ''' doubled Pstr, at offset+y1, holds the group's third character, and appends Pstr's y1th
    ''' character. In the Crypt_Sub example, group "12" plus Pstr's 17th character matches at y1=5
    ''' and restores the original character. An empty PswdAngo leaves Pswd empty.
    ''' </summary>
    Sub Decrypt_Sub()
        Dim ch, k As String
        Dim x1, y1 As Long
        Dim pstr1 As String
        Dim pstr2, ps1, buf1 As String
        Dim pslt, jtaisho2, jl2, pl2 As Integer
        pstr1 = Pstr
        ' Doubling Pstr lets offset+y1 run up to twice its length without Mid reading past the
        ' end.
        pstr2 = Pstr & Pstr
        pslt = Len(Pstr)
        jl2 = Len(PswdAngo)
        Pswd = ""
        x1 = 1
        Do Until x1 >= jl2

            pl2 = x1
            x1 = x1 + 3
            buf1 = Mid(PswdAngo, pl2, 3)
            jtaisho2 = Val(Mid(buf1, 1, 2))
            k = ""

            y1 = 1
            ' Stops at the first match; if nothing matches within the length of Pstr, the group
            ' adds nothing to Pswd.
            Do While k = "" And y1 <= pslt
                If Mid(pstr2, jtaisho2 + y1, 1) = Mid(buf1, Len(buf1), 1) Then
                    k = Mid(pstr1, y1, 1)
                    Pswd = Pswd & k
                End If
                y1 = y1 + 1
            Loop
        Loop
    End Sub
    ''' <summary>
    ''' Sets SwMapInit True and appends NextMap to InitMap on its first appearance, or sets it False
    ''' when the name was recorded before. With IInitMap at 0 the search is skipped and the list
    ''' starts at index 1. It uses the shared counter i1.
    ''' </summary>
    Sub MapCheck()
        For i1 = 1 To IInitMap
            If NextMap = InitMap(i1) Then
                SwMapInit = False
                Exit Sub
            End If
        Next i1
        IInitMap = IInitMap + 1
        ReDim Preserve InitMap(IInitMap)
        InitMap(IInitMap) = NextMap
        SwMapInit = True
    End Sub
    ''' <summary>
    ''' Opens the database file through DAO instead of the shared OleDb connection and widens the
    ''' Shiryo table's shiryoFileNm and FullPath columns to 254 characters. Open_Mdb calls it before
    ''' the shared connection is opened.
    ''' </summary>
    Sub Table_Version_Check()
        Dim db As DAO.Database
        Dim Buf As String

        Dim dbe As New DAO.DBEngine
        Dim mSpace As DAO.Workspace
        mSpace = dbe.Workspaces(0)

        Buf = ""

        ' FolMdb must already name the database file, as Cureent_User_Set_Shori sets it.
        db = mSpace.OpenDatabase(FolMdb)

        Buf = "ALTER TABLE Shiryo ALTER COLUMN shiryoFileNm TEXT(254);"
        db.Execute(Buf)
        Buf = "ALTER TABLE Shiryo ALTER COLUMN FullPath TEXT(254);"
        db.Execute(Buf)

        db.Close()


    End Sub
    ''' <summary>
    ''' Opens the shared connection. Once SwMdbCon is True, every later call returns at once. On the
    ''' first call it checks that Reg_Dev &amp; DbDir exists; if not, it shows the 初期設定依頼 form and
    ''' returns with SwMdbCon still False, so the check runs again next time.
    ''' </summary>
    Sub Open_Mdb()
        Dim Iopen As Boolean = False

        If SwMdbCon = True Then
            Exit Sub

        End If

        If Sw_Check_Dir = False Then
            Dim DirNm As String = Reg_Dev & DbDir
            Iopen = System.IO.Directory.Exists(DirNm)

            If Not Iopen Then
                初期設定依頼.Show()
                Exit Sub
            End If

        End If

        ' The flag is set before the call, so the widening is attempted only once even if it
        ' throws.
        If SW_Table_Version_Up_Check = False Then
            SW_Table_Version_Up_Check = True
            Table_Version_Check()
        End If

        Sw_Check_Dir = True
        SwMdbCon = True

        MdbCon.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & FolMdb & ";Persist Security Info=False"
        MdbCon.Open()


    End Sub
    ''' <summary>
    ''' Has no body, so the connection Open_Mdb opens stays open; the Open_Mdb and Close_Mdb pairs
    ''' in this module take effect only through Open_Mdb's first call.
    ''' </summary>
    Sub Close_Mdb()

    End Sub

    ''' <summary>
    ''' Removes every row dated Cur_Day from each table in Tbl_Kiroku, passing the day as a
    ''' parameter. A failure on one table shows a message and moves on to the next. Kicho_Shori
    ''' calls this first so that a day's entries are rewritten in full rather than appended.
    ''' </summary>
    Sub Delete_Shori()
        Dim Buf1, Buf2 As String
        Dim k, j As Integer

        Open_Mdb()

        Buf1 = Cur_Day

        For k = 0 To UBound(Tbl_Kiroku)

            Try
                MdbCmd = New OleDbCommand("delete from " & Tbl_Kiroku(k) & _
                        " where day=?", MdbCon)
                MdbCmd.Parameters.AddWithValue("?", If(Buf1, ""))
                j = MdbCmd.ExecuteNonQuery()

            Catch ex As Exception
                MsgBox("前回分削除エラー")
            Finally


            End Try
            MdbCmd.Dispose()

        Next k

        Close_Mdb()

    End Sub

    ''' <summary>
    ''' Rebuilds the 記帳 grid for Cur_Day. It clears the data set, adds the day's Nyukin rows, then
    ''' its Kiroku rows, then the day's balance row through Zandaka_Hyoji, and binds the grid to
    ''' "tbl1". When no stored balance exists for the day, Kitenbi_Zan_Keisan runs from
    ''' Zan_Chokkinbi and Zan_Chokkin, which must already hold a reference balance.
    ''' </summary>
    Sub Modoshi_Shori()
        Dim Buf1, Buf2, Buf3, Buf4, Buf5, Buf6, Buf7, Buf8, Buf9, Buf10 As String
        Dim k As Integer

        Open_Mdb()

        Buf1 = Cur_Day
        '前回分復帰処理
        DGV1D.Clear()
        DGV1T.Clear()
        記帳.DataGrid1.CaptionText = "記帳日 " & Buf1 & _
           " 各行の左端クリックはメモと記帳変更、その後右クリックは削除"

        MdbCmd = MdbCon.CreateCommand()
        MdbCmd.CommandText = "SELECT * FROM Nyukin where day=?"
        MdbCmd.Parameters.AddWithValue("?", If(Buf1, ""))

        MdbReader = MdbCmd.ExecuteReader()
        While (MdbReader.Read())

            Buf2 = MdbReader("gaku")
            ' Right-aligns the amount in 12 characters. 1234567 formats as "1,234,567", and after
            ' the 16 leading spaces its last 12 characters are three spaces plus that text. An
            ' amount of 0 formats to empty text and shows as 12 spaces.
            Buf3 = Space(16) + Format(Val(Buf2), "###,###,###")
            '  0123456789012345   12桁切り出し
            Buf4 = MdbReader("himoku")
            Buf5 = MdbReader("meisai")
            Buf6 = MdbReader("himokuSho")
            Buf7 = MdbReader("himokuChu")
            Buf8 = MdbReader("himokuDai")
            Buf9 = MdbReader("memo")
            Buf10 = MdbReader("kubun")

            DGV1T.Rows.Add(Buf5, Buf4, Buf3.Substring(Len(Buf3) - 12, 12), Buf6, Buf7, Buf8, Buf9, Buf10)

        End While
        MdbReader.Close()

        MdbCmd.Dispose()


        MdbCmd = MdbCon.CreateCommand()
        MdbCmd.CommandText = "SELECT * FROM Kiroku where day=?"
        MdbCmd.Parameters.AddWithValue("?", If(Buf1, ""))

        MdbReader = MdbCmd.ExecuteReader()
        ' The later test does not read this count, because Zandaka_Hyoji resets j to 0 and sets
        ' 999 only when it finds a balance row.
        j = 100
        While (MdbReader.Read())
            j = j + 1

            Buf2 = MdbReader("gaku")
            Buf3 = Space(16) + Format(Val(Buf2), "###,###,###")
            '  0123456789012345   12桁切り出し
            Buf4 = MdbReader("himoku")
            Buf5 = MdbReader("meisai")
            Buf6 = MdbReader("himokuSho")
            Buf7 = MdbReader("himokuChu")
            Buf8 = MdbReader("himokuDai")
            Buf9 = MdbReader("memo")
            Buf10 = MdbReader("kubun")

            DGV1T.Rows.Add(Buf5, Buf4, Buf3.Substring(Len(Buf3) - 12, 12), Buf6, Buf7, Buf8, Buf9, Buf10)

        End While
        MdbReader.Close()
        MdbCmd.Dispose()

        Zandaka_Hyoji()
        ' 999 means Zandaka_Hyoji already added a stored balance. Otherwise the balance is
        ' computed for this day and Zandaka_Hyoji is called once more.
        If j <> 999 Then
            Zan_Keisanbi = Buf1
            Kitenbi_Zan_Keisan()
            Zandaka_Hyoji()
        End If

        記帳.DataGrid1.SetDataBinding(DGV1D, "tbl1")
        ' Mono's grid shows rows added to a table it is bound to only after a refresh.
        CType(記帳.BindingContext(DGV1D, "tbl1"), CurrencyManager).Refresh()

        Close_Mdb()

    End Sub
    ''' <summary>
    ''' Performs the same rebuild as Modoshi_Shori, but reads Kiroku before Nyukin through
    ''' Tbl_Kiroku, so rows appear in the other order. It binds the grid without the refresh.
    ''' </summary>
    Sub Modoshi_Shori_V3Testchu()
        Dim Buf1, Buf2, Buf3, Buf4, Buf5, Buf6, Buf7, Buf8, Buf9, Buf10 As String
        Dim k As Integer

        Open_Mdb()

        Buf1 = Cur_Day
        '前回分復帰処理
        DGV1D.Clear()
        DGV1T.Clear()
        記帳.DataGrid1.CaptionText = "記帳日 " & Buf1 & _
           " 各行の左クリックはメモと記帳変更　右クリックは削除"

        For k = 0 To 3 Step 2   ' Tbl_Kiroku(0 To 3) is Kiroku, Kiroku, Nyukin, Nyukin
            MdbCmd = MdbCon.CreateCommand()
            MdbCmd.CommandText = "SELECT * FROM " & Tbl_Kiroku(k) & " where day=?"
            MdbCmd.Parameters.AddWithValue("?", If(Buf1, ""))

            MdbReader = MdbCmd.ExecuteReader()
            While (MdbReader.Read())

                Buf2 = MdbReader("gaku")
                Buf3 = Space(16) + Format(Val(Buf2), "###,###,###")
                Buf4 = MdbReader("himoku")
                Buf5 = MdbReader("meisai")
                Buf6 = MdbReader("himokuSho")
                Buf7 = MdbReader("himokuChu")
                Buf8 = MdbReader("himokuDai")
                Buf9 = MdbReader("memo")
                Buf10 = MdbReader("kubun")

                DGV1T.Rows.Add(Buf5, Buf4, Buf3.Substring(Len(Buf3) - 12, 12), Buf6, Buf7, _
                               Buf8, Buf9, Buf10)

            End While
            MdbReader.Close()

            MdbCmd.Dispose()

        Next k
        Zandaka_Hyoji()
        If j <> 999 Then
            Zan_Keisanbi = Buf1
            Kitenbi_Zan_Keisan()
            Zandaka_Hyoji()
        End If

        記帳.DataGrid1.SetDataBinding(DGV1D, "tbl1")

        Close_Mdb()

    End Sub

    ''' <summary>
    ''' Loads the reference balance from the first row Zandakalast returns; with no rows, the date
    ''' becomes empty and the amount 0. It does not call Open_Mdb, so the shared connection must
    ''' already be open.
    ''' </summary>
    Sub Saishin_Zan_Get()

        Dim Buf2 As String = ""

        MdbCmd = MdbCon.CreateCommand()

        MdbCmd.CommandText = "SELECT * FROM Zandakalast "
        MdbReader = MdbCmd.ExecuteReader()

        Zan_Chokkinbi = ""
        Zan_Chokkin = 0
        While (MdbReader.Read())

            Zan_Chokkinbi = MdbReader("day")
            Buf2 = MdbReader("gaku")

            Zan_Chokkin = Val(Buf2)
            Exit While
        End While

        MdbReader.Close()

        MdbCmd.Dispose()

    End Sub
    ''' <summary>
    ''' Appends at most one Zandaka row for Cur_Day to DGV1T without clearing it, and reports the
    ''' result through j: 0 when no row was found, 999 when one was added.
    ''' </summary>
    Sub Zandaka_Hyoji()
        ''残高記帳データBack
        Dim Buf1, Buf2, Buf3, Buf4, Buf5, Buf6, Buf7, Buf8, Buf9, Buf10 As String
        Dim k As Integer

        Open_Mdb()

        Buf1 = Cur_Day

        MdbCmd = MdbCon.CreateCommand()
        MdbCmd.CommandText = "SELECT * FROM Zandaka where day=?"
        MdbCmd.Parameters.AddWithValue("?", If(Buf1, ""))

        MdbReader = MdbCmd.ExecuteReader()
        j = 0
        While (MdbReader.Read())

            Buf2 = MdbReader("gaku")
            Buf3 = Space(16) + Format(Val(Buf2), "###,###,###")
            Buf4 = MdbReader("himoku")
            Buf5 = MdbReader("meisai")
            j = 999

            Buf6 = MdbReader("himokuSho")
            Buf7 = MdbReader("himokuChu")
            Buf8 = MdbReader("himokuDai")
            Buf9 = MdbReader("memo")
            Buf10 = MdbReader("kubun")

            DGV1T.Rows.Add(Buf5, Buf4, Buf3.Substring(Len(Buf3) - 12, 12), Buf6, Buf7, Buf8, Buf9, Buf10)

            Exit While
        End While
        MdbReader.Close()

        MdbCmd.Dispose()

    End Sub
    ''' <summary>
    ''' Saves the grid for Cur_Day. Delete_Shori first removes all of the day's stored rows, then
    ''' each DGV1T row is inserted into the table chosen by its kubun. The steps run without a
    ''' transaction, so a row whose insert fails stays missing after the delete. Each such failure
    ''' shows a message and the loop continues.
    ''' </summary>
    Sub Kicho_Shori()

        Dim k_DB_KeyDay, k_DB_himoku, k_DB_meisai, k_DB_gaku, k_DB_kubun As String
        Dim k_DB_himokuSho, k_DB_himokuChu, k_DB_himokuDai, k_DB_memo As String
        Dim k_Insert_Data As String

        SwKicho = False

        Dim k As Integer
        ' Uses Tbl_Henkan's upper bound as the number of entry kinds, which holds while the four
        ' parallel arrays have the same length.
        Dim Max_K As Integer = UBound(Tbl_Henkan)
        Dim Sw_Kubun_Pro As Boolean
        Dim nRecordsA As Integer

        Delete_Shori()

        Open_Mdb()

        j = DGV1T.Rows.Count - 1
        MdbCmd = MdbCon.CreateCommand()
        k_DB_KeyDay = Cur_Day

        For i = 0 To j

            Try
                ' A DBNull cell cannot convert to String, so such a row goes to the Catch and is
                ' not saved.
                k_DB_meisai = DGV1T.Rows(i).Item(0)
                k_DB_himoku = DGV1T.Rows(i).Item(1)
                k_DB_gaku = DGV1T.Rows(i).Item(2)
                k_DB_himokuSho = DGV1T.Rows(i).Item(3)
                k_DB_himokuChu = DGV1T.Rows(i).Item(4)
                k_DB_himokuDai = DGV1T.Rows(i).Item(5)
                k_DB_memo = DGV1T.Rows(i).Item(6)
                k_DB_kubun = DGV1T.Rows(i).Item(7)

                ' Built only for the error message below; the insert itself uses parameters.
                k_Insert_Data = "'" & k_DB_KeyDay & "','" & k_DB_himoku & _
                        "','" & k_DB_meisai & "','" & k_DB_gaku & "','" & k_DB_himokuSho & _
                         "','" & k_DB_himokuChu & "','" & k_DB_himokuDai & "','" & k_DB_memo & _
                       "','" & k_DB_kubun & "'"

                Sw_Kubun_Pro = False
                ' Finds the kubun's index in Sw_KichoPro; for example "収入の記帳" at index 2 sends the
                ' row to Tbl_Kiroku(2), Nyukin.
                For k = 0 To Max_K
                    If k_DB_kubun = Sw_KichoPro(k) Then
                        Sw_Kubun_Pro = True
                        Exit For
                    End If
                Next k

                ' A kubun matching none of the six kinds is skipped and marked with 99 instead of
                ' a row count.
                If Sw_Kubun_Pro = False Then
                    nRecordsA = 99

                Else
                    ' No column list is given, so the nine values are bound by position to the
                    ' target table's columns in that table's own order.
                    MdbCmd = New OleDbCommand("insert into " & Tbl_Kiroku(k) & _
                    " values(?,?,?,?,?,?,?,?,?)", MdbCon)
                    For Each Prm As String In New String() {k_DB_KeyDay, k_DB_himoku, k_DB_meisai, k_DB_gaku, _
                            k_DB_himokuSho, k_DB_himokuChu, k_DB_himokuDai, k_DB_memo, k_DB_kubun}
                        MdbCmd.Parameters.AddWithValue("?", If(Prm, ""))
                    Next

                    nRecordsA = MdbCmd.ExecuteNonQuery()

                End If

                If nRecordsA <> RcdOK Then

                End If

            Catch ex As Exception
                MsgBox("記帳 Insert Error 02 ===" & nRecordsA & " " & k & _
                      "  Tbl=" & Tbl_Kiroku(k) & " Data=" & k_Insert_Data)

            End Try

        Next i

        MdbCmd.Dispose()

        Close_Mdb()
    End Sub

    ''' <summary>
    ''' Shows the 記帳 form the first time. On later calls it re-enables the form and, if Ent_Kichobi
    ''' holds a date, reloads that day's rows into the grid.
    ''' </summary>
    Sub Map_Kicho_Start()

        NextMap = "記帳"
        MapCheck()
        If SwMapInit = True Then
            記帳.Show()
        Else
            記帳.Visible = True
            記帳.Enabled = True

            Dim ss As String
            ss = Trim(記帳.Ent_Kichobi.Text)
            If ss = "" Then
                Exit Sub
            Else
                Cur_Day = ss
                Open_Mdb()
                Modoshi_Shori()
                Close_Mdb()
            End If
        End If


    End Sub
    ''' <summary>
    ''' This sub and the Map_ subs after it follow one pattern: Show on a name's first appearance as
    ''' recorded by MapCheck, otherwise make the existing form visible and enabled.
    ''' </summary>
    Sub Map_Etsuran_Start()
        NextMap = "閲覧"
        MapCheck()
        If SwMapInit = True Then
            閲覧.Show()
        Else
            閲覧.Visible = True
            閲覧.Enabled = True
        End If
    End Sub
    Sub Map_Niishi_Start()
        NextMap = "日誌"
        MapCheck()
        If SwMapInit = True Then
            日誌.Show()
        Else
            日誌.Visible = True
            日誌.Enabled = True
        End If
    End Sub
    Sub Map_kaishi_Start()
        NextMap = "開始"
        MapCheck()
        SwMapInit = True        '常に初期値表示
        If SwMapInit = True Then
            開始.Show()
        Else
            開始.Visible = True
            開始.Enabled = True
        End If
    End Sub
    Sub Map_yosan_Settei_Start()
        NextMap = "予算設定"
        MapCheck()
        If SwMapInit = True Then
            予算設定.Show()
        Else
            予算設定.Visible = True
            予算設定.Enabled = True
        End If
    End Sub
    Sub Map_yosan_Taihi_Start()
        NextMap = "予算実績対比"
        MapCheck()
        If SwMapInit = True Then
            予算実績対比.Show()
        Else
            予算実績対比.Visible = True
            予算実績対比.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Reads the stored settings. The Version value has the form version@title@..., and its second
    ''' field becomes My_Title. Old-version settings come from the single Device value, split on
    ''' "@", and leave Reg_Cnt at 0; otherwise the per-user values are read. VUP_Rinji_shori then
    ''' supplies a default user whenever Reg_Cnt is 0.
    ''' </summary>
    Sub Reg_Get()
        Dim Buf As String
        Dim Buf2 As String = ""

        Buf = GetSetting(Reg_Appl, Reg_Key, "Version", "None")
        If Buf <> "None" Then
            Dim fields() As String = Buf.Split("@")
            My_Title = fields(1)
        End If

        ' Settings stored by the old version take its branch; any other, or none, are read as this
        ' version's (no Reg_Cnt stored means first use).
        Buf2 = Version_No
        If Buf.Split("@")(0) = Old_Version_No Then Buf2 = Old_Version_No
        Select Case Buf2
            Case Old_Version_No
                Buf = GetSetting(Reg_Appl, Reg_Key, "Device", "None")
                Dim fields() As String = Buf.Split("@")
                ' A Device value without "@" is taken whole as Reg_Dev, with no BackUp_Dev set.
                If UBound(fields) > 0 Then
                    Reg_Dev = fields(0)
                    BackUp_Dev = fields(1)
                    If UBound(fields) > 1 Then
                        Sw = fields(2)
                        SwH = fields(3)
                        SwCtl = fields(4)
                        ' A stored "yobi1" is replaced by the default "chu".
                        If SwCtl = "yobi1" Then
                            SwCtl = "chu"
                        End If
                        Shimekiribi = Val(fields(3))
                    End If
                Else
                    Reg_Dev = Buf
                End If

                Reg_Cnt = 0

            Case Version_No

                Buf = GetSetting(Reg_Appl, Reg_Key, "Reg_Cnt", "None")
                ' Val gives 0 for the "None" default, which marks first use.
                Reg_Cnt = Val(Buf)

                If Reg_Cnt = 0 Then
                    Sw_FirstUse = True

                Else

                    ReDim Reg_Name(Reg_Cnt)
                    ReDim Reg_Alias(Reg_Cnt)
                    ReDim Reg_Pswd(Reg_Cnt)
                    ReDim Reg_Folder(Reg_Cnt)
                    ReDim Reg_BkUpFolder(Reg_Cnt)
                    ReDim Reg_PswdGen(Reg_Cnt)
                    ReDim Reg_Title(Reg_Cnt)
                    ReDim Reg_Opt(Reg_Cnt)

                    ' Keys are numbered from 1, such as "Reg_Name1" and "Reg_Folder1", matching
                    ' what Reg_Put writes.
                    For i = 1 To Reg_Cnt
                        Reg_Name(i) = GetSetting(Reg_Appl, Reg_Key, "Reg_Name" & i, "")
                        Reg_Pswd(i) = GetSetting(Reg_Appl, Reg_Key, "Reg_Pswd" & i, "")
                        Reg_Folder(i) = GetSetting(Reg_Appl, Reg_Key, "Reg_Folder" & i, "")
                        Reg_BkUpFolder(i) = GetSetting(Reg_Appl, Reg_Key, "Reg_BkUpFolder" & i, "")
                        Reg_PswdGen(i) = GetSetting(Reg_Appl, Reg_Key, "Reg_PswdGen" & i, "")
                        Reg_Title(i) = GetSetting(Reg_Appl, Reg_Key, "Reg_Title" & i, "")
                        Reg_Opt(i) = GetSetting(Reg_Appl, Reg_Key, "Reg_Opt" & i, "")
                        Reg_Alias(i) = GetSetting(Reg_Appl, Reg_Key, "Reg_Alias" & i, "")
                    Next

                End If

            Case Else   ''初めてのRegデータ作成時

                Reg_Cnt = 0
                Sw_FirstUse = True
        End Select

        VUP_Rinji_shori()

    End Sub
    ''' <summary>
    ''' When no user is registered, it creates user 1 as ADMIN with an empty Reg_Pswd. The folders
    ''' are formed from Reg_Dev and BackUp_Dev, and the title and current switches are packed into
    ''' Reg_Opt. It then makes user 1 current. With users already present it changes nothing.
    ''' </summary>
    Sub VUP_Rinji_shori()

        If Reg_Cnt = 0 Then
            Reg_Current = 1
            Reg_Cnt = 1

            ReDim Reg_Name(Reg_Cnt)
            ReDim Reg_Alias(Reg_Cnt)
            ReDim Reg_Pswd(Reg_Cnt)
            ReDim Reg_Folder(Reg_Cnt)
            ReDim Reg_BkUpFolder(Reg_Cnt)
            ReDim Reg_PswdGen(Reg_Cnt)
            ReDim Reg_Title(Reg_Cnt)
            ReDim Reg_Opt(Reg_Cnt)

            Reg_Name(1) = "ADMIN"
            Reg_Alias(1) = "大蔵大臣"
            Reg_Pswd(1) = ""
            Reg_Title(1) = My_Title
            Reg_Folder(1) = Reg_Dev & DbDir
            Reg_BkUpFolder(1) = BackUp_Dev & BkUpDbDir
            Reg_PswdGen(1) = 0

            Dim Buf As String
            If Sw_TaishoGaiSel = False Then
                Buf = "0"
            Else
                Buf = "1"
            End If
            ' Packs the options in the order Cureent_User_Set_Shori reads them; the module
            ' defaults give "d@b@chu@0@0@@@@".
            Reg_Opt(1) = Sw & "@" & SwH & "@" & SwCtl & "@" & Shimekiribi & "@" & Buf & "@@@@"
        End If

    End Sub
    ''' <summary>
    ''' Writes the Version value as Version_No@My_Title@Yob1, so the next Reg_Get takes the
    ''' current-version branch. It then writes the count and each user's values under numbered keys.
    ''' Values already stored for users beyond Reg_Cnt are left in place.
    ''' </summary>
    Sub Reg_Put()
        Dim Buf As String = Version_No & "@" & My_Title & "@" & "Yob1"

        SaveSetting(Reg_Appl, Reg_Key, "Version", Buf)
        SaveSetting(Reg_Appl, Reg_Key, "Reg_Cnt", Reg_Cnt)

        For i = 1 To Reg_Cnt

            SaveSetting(Reg_Appl, Reg_Key, "Reg_Name" & i, Reg_Name(i))
            SaveSetting(Reg_Appl, Reg_Key, "Reg_Alias" & i, Reg_Alias(i))
            SaveSetting(Reg_Appl, Reg_Key, "Reg_Pswd" & i, Reg_Pswd(i))
            SaveSetting(Reg_Appl, Reg_Key, "Reg_Folder" & i, Reg_Folder(i))
            SaveSetting(Reg_Appl, Reg_Key, "Reg_BkUpFolder" & i, Reg_BkUpFolder(i))
            Buf = Reg_PswdGen(i)
            SaveSetting(Reg_Appl, Reg_Key, "Reg_PswdGen" & i, Buf)
            SaveSetting(Reg_Appl, Reg_Key, "Reg_Title" & i, Reg_Title(i))
            SaveSetting(Reg_Appl, Reg_Key, "Reg_Opt" & i, Reg_Opt(i))

        Next

    End Sub
    ''' <summary>
    ''' Deletes only the Device value, which just Reg_Get's old-version branch reads.
    ''' </summary>
    Sub Reg_Del()
        DeleteSetting(Reg_Appl, Reg_Key, "Device")
    End Sub

    ''' <summary>
    ''' Moves Zan_Chokkin from Zan_Chokkinbi to Zan_Keisanbi by applying the daily per-kind totals
    ''' from GenNyuSum. 現金支出の記帳 lowers the balance and every other kind raises it, with signs
    ''' reversed when moving back in time. Days are compared as text, so they must be stored in a
    ''' form that sorts like dates.
    ''' </summary>
    Sub Kitenbi_Zan_Keisan()
        Dim Buf, Buf1, Buf2, Buf3, Buf4, Buf5, Buf6, Buf7, Buf8, Buf9 As String
        Dim Zan_Keisanbi2 As String = ""
        Dim jogen, goka As String
        Dim ii As Integer
        Dim fSw As Boolean
        Dim Buf2a, Buf3a, Buf4a As String

        ' "up" walks forward and skips the reference day, whose totals the balance already
        ' contains. "down" walks back, undoing every day after the target up to and including the
        ' reference day, but not the target day itself. Equal days give "up" with only the
        ' reference day in range, so the balance is unchanged.
        If Zan_Keisanbi < Zan_Chokkinbi Then

            jogen = Zan_Chokkinbi
            goka = Zan_Keisanbi
            Buf1 = "down"
        Else
            goka = Zan_Chokkinbi
            jogen = Zan_Keisanbi
            Buf1 = "up"

        End If

        Open_Mdb()

        Try

            MdbCmd = MdbCon.CreateCommand()
            MdbCmd.CommandText = "SELECT * FROM GenNyuSum where day BETWEEN ? and ?"
            MdbCmd.Parameters.AddWithValue("?", If(goka, ""))
            MdbCmd.Parameters.AddWithValue("?", If(jogen, ""))

            MdbReader = MdbCmd.ExecuteReader()
            While (MdbReader.Read())
                Zan_Keisanbi2 = MdbReader("day")
                fSw = True
                If Zan_Keisanbi = Zan_Keisanbi2 And Buf1 = "down" Then fSw = False
                If Zan_Chokkinbi = Zan_Keisanbi2 And Buf1 = "up" Then fSw = False


                If fSw = True Then
                    Buf2 = MdbReader("kubun")
                    Buf5 = MdbReader("gakuの合計の合計")

                    ' Example going up from 10000: a 現金支出の記帳 total of 3000 and a 収入の記帳 total of
                    ' 5000 give 10000 - 3000 + 5000 = 12000. Going down, the same 3000 is negated
                    ' first, giving 10000 - (-3000) = 13000.
                    If Buf2 = "現金支出の記帳" Then
                        ii = Val(Buf5)
                        If Buf1 = "down" Then ii = ii * -1
                        Zan_Chokkin = Zan_Chokkin - ii
                    Else
                        ii = Val(Buf5)
                        If Buf1 = "down" Then ii = ii * -1
                        Zan_Chokkin = Zan_Chokkin + ii

                    End If
                End If
            End While
            MdbReader.Close()
            MdbCmd.Dispose()

        Catch ex As Exception
            ' On error, the balance keeps whatever rows were applied before the failure.
            MsgBox("Modelu1 残高計算エラー")
        Finally
        End Try

        ' The reference date becomes the later of the two days.
        Zan_Chokkinbi = jogen

        ' The computed balance is not stored, so a balance recorded on that day is kept.
        Buf2 = "当日残高" : Buf3 = "当日残高"
        Buf4 = Zan_Chokkin : Buf5 = " " : Buf6 = " " : Buf7 = " " : Buf8 = "自動計算残高" : Buf9 = "残高の記帳"

        Buf2a = "'" & Zan_Keisanbi2 & "','" & Buf3 & "','" & Buf2 & "','" & Buf4 & "','" & Buf5 & "','" & _
            Buf6 & "','" & Buf7 & "','" & Buf8 & "','" & Buf9 & "'"

        MdbCmd.Dispose()

        Close_Mdb()
    End Sub
    ''' <summary>
    ''' Copies BkupFrom and its folders into BkupTo, mapping each path by dropping the Reg_Dev
    ''' prefix except its final character. Only files not yet present are copied; each is listed in
    ''' the バックアップ form and counted in Bkup_count. Existing files are never overwritten.
    ''' </summary>
    Sub Copy_Shori()

        Close_Mdb()
        Dim Buf1, Buf2 As String

        Dim Max As Integer = 1
        Dim Dir_kekka(Max) As String
        Dim SubDir, Sour1, Buf, fromDir, toDir As String

        Dir_kekka(Max) = BkupFrom
        ' Max is read once when the For starts, so this pass lists only BkupFrom's direct
        ' subfolders; folders nested deeper are not added.
        For i = 1 To Max
            fromDir = Dir_kekka(i)
            For Each SubDir In System.IO.Directory.GetDirectories(fromDir)
                If SubDir <> "" Then
                    Max = Max + 1
                    ReDim Preserve Dir_kekka(Max)
                    Dir_kekka(Max) = SubDir
                End If
            Next SubDir
        Next i

        If Not System.IO.Directory.Exists(BkupTo) Then
            System.IO.Directory.CreateDirectory(BkupTo)
            System.IO.File.SetAttributes(BkupTo, _
            System.IO.File.GetAttributes(BkupFrom))
        End If

        Bkup_count = 0

        バックアップ.ListBox1.Items.Clear()

        For i = 1 To Max
            fromDir = Dir_kekka(i)
            ' With Reg_Dev "D:\" (length 3) and folder "D:\K2Kakeibo\KakeiboDb", Mid from position
            ' 3 gives "\K2Kakeibo\KakeiboDb", which is appended to BkupTo. BkupFrom therefore must
            ' lie under Reg_Dev.
            toDir = BkupTo & Mid(fromDir, Len(Reg_Dev))

            If Not System.IO.Directory.Exists(toDir) Then
                System.IO.Directory.CreateDirectory(toDir)
                System.IO.File.SetAttributes(BkupTo, _
                System.IO.File.GetAttributes(BkupFrom))
            End If
            For Each Sour1 In System.IO.Directory.GetFiles(fromDir)
                Buf = Sour1
                Buf1 = BkupTo & Mid(Buf, Len(Reg_Dev))
                If Not System.IO.File.Exists(Buf1) Then
                    System.IO.File.Copy(Buf, Buf1, False)
                    バックアップ.ListBox1.Items.Add(Buf)
                    Bkup_count = Bkup_count + 1
                End If
            Next
        Next i

        Open_Mdb()

    End Sub
    ''' <summary>
    ''' Ensures the backup root and its AutoBackup_After folder exist, mirrors the data folder there
    ''' through Backup_Reflesh, then exits the application.
    ''' </summary>
    Sub Owari_Owari()

        BkupTo = BackUp_Dev & BkUpDbDir
        If Not System.IO.Directory.Exists(BkupTo) Then
            System.IO.Directory.CreateDirectory(BkupTo)

        End If
        BkupTo = BkupTo & "\AutoBackup_After"
        If Not System.IO.Directory.Exists(BkupTo) Then
            System.IO.Directory.CreateDirectory(BkupTo)
        End If
        Call Backup_Reflesh()
        Application.Exit()
    End Sub
    ''' <summary>
    ''' Mirrors Reg_Dev &amp; DbDir into BkupTo, which the caller sets. Missing files are copied,
    ''' and existing ones are overwritten whenever their last-write times differ, in either
    ''' direction. If the data folder is missing, it only shows a message.
    ''' </summary>
    Sub Backup_Reflesh()

        BkupFrom = Reg_Dev & DbDir
        If Not System.IO.Directory.Exists(BkupFrom) Then
            MsgBox(BkupFrom & " がありませんのでバックアップは取れません")
            Exit Sub
        End If

        Dim Max As Integer = 1
        Dim Dir_kekka(Max) As String
        Dim Buf1, Buf2, Buf3, Buf4, SubDir, Sour1, Buf, fromDir, toDir As String

        Dir_kekka(Max) = BkupFrom

        For i = 1 To Max
            fromDir = Dir_kekka(i)
            For Each SubDir In System.IO.Directory.GetDirectories(fromDir)
                If SubDir <> "" Then
                    Max = Max + 1
                    ReDim Preserve Dir_kekka(Max)
                    Dir_kekka(Max) = SubDir
                End If
            Next SubDir
        Next i

        Close_Mdb()
        For i = 1 To Max
            fromDir = Dir_kekka(i)
            toDir = BkupTo & Mid(fromDir, Len(Reg_Dev))
            If Not System.IO.Directory.Exists(toDir) Then
                System.IO.Directory.CreateDirectory(toDir)
                System.IO.File.SetAttributes(BkupTo, _
                System.IO.File.GetAttributes(BkupFrom))
            End If
            For Each Sour1 In System.IO.Directory.GetFiles(fromDir)
                Buf = Sour1
                Buf1 = BkupTo & Mid(Buf, Len(Reg_Dev))
                If Not System.IO.File.Exists(Buf1) Then
                    System.IO.File.Copy(Buf, Buf1, False)
                Else
                    ' The times are compared as their String forms, so differences finer than that
                    ' text shows are not seen.
                    Buf2 = System.IO.File.GetLastWriteTime(Buf)
                    Buf3 = System.IO.File.GetLastWriteTime(Buf1)
                    If Buf2 <> Buf3 Then
                        System.IO.File.Copy(Buf, Buf1, True)
                    End If
                End If
            Next
        Next i

        Open_Mdb()

    End Sub

    ''' <summary>
    ''' Restores from a backup. It lists BkupFrom\DbDir, then deletes BkupTo with everything in it
    ''' and recreates it. Each backup file is copied to Reg_Dev plus its path relative to BkupFrom,
    ''' but only where no file exists there yet. Restored files are listed in the リストア form and
    ''' counted in Bkup_count.
    ''' </summary>
    Sub ReCopy_Shori()
        Dim Sour, Sour1, Buf, Term() As String

        Dim Max As Integer = 1
        Dim Dir_kekka(Max) As String
        Dim Buf1, Buf3, Buf4, SubDir As String
        Dim Buf2, period As Integer

        Close_Mdb()

        ' Skips BkupFrom and the separator after it. With "E:\K2Kakeibo_BackUP" (19 characters),
        ' period is 20, so "E:\K2Kakeibo_BackUP\K2Kakeibo\KakeiboDb" becomes "K2Kakeibo\KakeiboDb"
        ' and is placed under Reg_Dev.
        period = BkupFrom.Length + 1
        Dim fromDir As String
        Dim toDir As String

        fromDir = BkupFrom & "\" & DbDir
        Dir_kekka(Max) = fromDir

        For i = 1 To Max
            fromDir = Dir_kekka(i)
            For Each SubDir In System.IO.Directory.GetDirectories(fromDir)
                If SubDir <> "" Then
                    Max = Max + 1
                    ReDim Preserve Dir_kekka(Max)
                    Dir_kekka(Max) = SubDir
                End If
            Next SubDir
        Next i

        If System.IO.Directory.Exists(BkupTo) = True Then
            ' This delete is recursive, so BkupTo must name a folder whose entire contents may be
            ' discarded.
            System.IO.Directory.Delete(BkupTo, True)

        End If

        If Not System.IO.Directory.Exists(BkupTo) Then
            System.IO.Directory.CreateDirectory(BkupTo)
            System.IO.File.SetAttributes(BkupTo, _
            System.IO.File.GetAttributes(BkupFrom))

        End If


        Bkup_count = 0

        リストア.ListBox1.Items.Clear()

        For i = 1 To Max
            fromDir = Dir_kekka(i)
            Buf = Dir_kekka(i)
            Buf2 = Buf.Length - period
            Buf3 = Buf.Substring(period, Buf2)
            Buf1 = Reg_Dev & Buf3
            If Not System.IO.Directory.Exists(Buf1) Then
                System.IO.Directory.CreateDirectory(Buf1)
                System.IO.File.SetAttributes(BkupTo, _
                System.IO.File.GetAttributes(BkupFrom))
            End If
            Dim strpath2 As String
            For Each Sour1 In System.IO.Directory.GetFiles(fromDir)

                Buf2 = Sour1.Length - period
                Buf3 = Sour1.Substring(period, Buf2)
                Buf4 = Reg_Dev & Buf3

                If Not System.IO.File.Exists(Buf4) Then
                    System.IO.File.Copy(Sour1, Buf4, False)
                    リストア.ListBox1.Items.Add(Buf4)
                    Bkup_count = Bkup_count + 1
                End If
            Next

        Next i

        Open_Mdb()


    End Sub
    ''' <summary>
    ''' Evaluates the amount expression in Req_Keisan with +, - and *, doing multiplication first,
    ''' and writes the integer result back. The original text goes to Hokan_Keisan and Bef_ent. Text
    ''' with no operator after its first character is left unchanged, and a "/", "%" or "X" after
    ''' the first character is refused with a message.
    ''' </summary>
    Sub Keisan()

        Dim Term() As String
        Dim Buf2, Buf3, hokan, Goka As String
        Dim ikeisan, SUM As Integer


        hokan = Req_Keisan
        Hokan_Keisan = ""

        i = hokan.IndexOfAny("/%X")         '掛け算は*です
        If i > 0 Then
            MsgBox("ここでは割り算はできません 掛け算は*です")
            Exit Sub
        End If

        i = hokan.IndexOfAny("+-*")
        If i < 1 Then
            Exit Sub
        End If

        Hokan_Keisan = hokan
        Bef_ent = hokan

        ' Both signs become one separator so the terms can be split; the sign before each term is
        ' recovered later by its position in the original text.
        hokan = hokan.Replace("+", "@")
        hokan = hokan.Replace("-", "@")
        Dim kiri() As String = hokan.Split("@")
        Dim migi() As String
        Dim SW_Keisan() As String
        k = 0
        SUM = 0
        Goka = ""
        ReDim SW_Keisan(UBound(kiri) + 1)

        For i = 0 To UBound(kiri)
            ' k advances past each term and the operator after it, so Req_Keisan's character at
            ' index k-1 is that operator. For "100+20*3-5", it is "+" after "100" and "-" after
            ' "20*3". The last term keeps the previous sign, and SUM is 100 + 60 - 5 = 155.
            k = k + kiri(i).Length
            migi = kiri(i).Split("*")
            ikeisan = Val(migi(0))
            For j = 1 To UBound(migi)
                ' Val returns a Double, so a product outside the Integer range raises an overflow
                ' when stored back in ikeisan.
                ikeisan = ikeisan * Val(migi(j))
            Next j
            k = k + 1
            If k < Req_Keisan.Length Then
                Goka = Req_Keisan.Substring(k - 1, 1)
            End If

            kiri(i) = ikeisan
            SW_Keisan(i + 1) = Goka
        Next i

        SUM = Val(kiri(0))
        For i = 1 To UBound(kiri)
            Select Case SW_Keisan(i)
                Case "+"
                    SUM = SUM + Val(kiri(i))
                Case "-"
                    SUM = SUM - Val(kiri(i))
            End Select

        Next i

        ' "#########" shows no digits for 0, so a zero result becomes empty text.
        Req_Keisan = Format(SUM, "#########")
    End Sub

    ''' <summary>
    ''' Sets Rekijitsu to the number of days in the month given by RekijitsuYM, text of the form
    ''' year/month. February has 29 days when the year divides by 4, with 2000 kept at 29 and 2100
    ''' set to 28. "2024/2" gives 29 and "2023/2" gives 28. Text without "/" has no month part and
    ''' raises an index error on Rd1(1).
    ''' </summary>
    Sub Rekijitsu_sub()
        Dim Rd1() As String
        Dim m1, y1 As Integer
        Dim i1 As Integer
        Dim String1 As String

        String1 = RekijitsuYM
        y1 = 0
        m1 = 0
        Rd1 = String1.Split("/")
        y1 = Val(Rd1(0))
        m1 = Val(Rd1(1))

        If m1 = 4 Or m1 = 6 Or m1 = 9 Or m1 = 11 Then
            Rekijitsu = 30
        ElseIf m1 = 2 Then
            If y1 = Int(y1 / 4) * 4 Then
                Rekijitsu = 29
            Else
                Rekijitsu = 28
            End If
            If y1 = 2000 Then Rekijitsu = 29
            If y1 = 2100 Then Rekijitsu = 28
        Else
            Rekijitsu = 31
        End If

    End Sub
    ''' <summary>
    ''' Applies the same year rule to a whole year: 366 days when the year in RekijitsuYM divides by
    ''' 4, with 2000 and 2100 set explicitly, otherwise 365. Only the part before "/" is used.
    ''' </summary>
    Sub RekijitsuY_sub()
        Dim Rd1() As String
        Dim y1 As Integer
        Dim i1 As Integer
        Dim String1 As String

        String1 = RekijitsuYM
        y1 = 0
        Rd1 = String1.Split("/")
        y1 = Val(Rd1(0))

        If y1 = Int(y1 / 4) * 4 Then
            Rekijitsu = 366
        Else
            Rekijitsu = 365
        End If
        If y1 = 2000 Then Rekijitsu = 366
        If y1 = 2100 Then Rekijitsu = 365
    End Sub
    ''' <summary>
    ''' Applies user Reg_Current. It unpacks Reg_Opt into Sw, SwH, SwCtl, Shimekiribi and
    ''' Sw_TaishoGaiSel and sets My_Title. It then derives Reg_Dev, DbDir, BackUp_Dev, BkUpDbDir,
    ''' FolMdb and Fol from the stored folders. A Reg_Current below 1, or a folder that cannot be
    ''' split, ends the program after a message.
    ''' </summary>
    Sub Cureent_User_Set_Shori()


        If Reg_Current < 1 Then
            MsgBox("Error 001" & Reg_Current)
            End
        End If

        Dim options() As String
        Dim Buf As String

        Buf = Reg_Opt(Reg_Current)
        options = Buf.Split("@")
        Sw = options(0)
        SwH = options(1)
        SwCtl = options(2)
        ' With more than three fields, the fourth is read as Shimekiribi and the fifth sets
        ' Sw_TaishoGaiSel: "0" clears it and anything else sets it.
        If options.Length > 3 Then
            Shimekiribi = Val(options(3))
            If options(4) = "0" Then
                Sw_TaishoGaiSel = False
            Else
                Sw_TaishoGaiSel = True
            End If
        End If


        My_Title = Reg_Title(Reg_Current)

        ' The device is all before the last "\" or "/": "D:\" on Windows, "/" or a folder here.
        Dim fields() As String = System.Text.RegularExpressions.Regex.Split(Reg_Folder(Reg_Current), "(?<=[\\/])(?=[^\\/]*$)")
        Try
            Reg_Dev = fields(0)
            ' fields(1) is the last folder name, and a trailing "\" is added so Reg_Dev & DbDir
            ' names the folder; "D:\K2Kakeibo" gives Reg_Dev "D:\" and DbDir "K2Kakeibo\". A
            ' folder with no separator yields one field, so this line throws and the Catch ends
            ' the program.
            DbDir = fields(1) & "\"
            fields = System.Text.RegularExpressions.Regex.Split(Reg_BkUpFolder(Reg_Current), "(?<=[\\/])(?=[^\\/]*$)")
            BackUp_Dev = fields(0)
            BkUpDbDir = fields(1) & "\"
            ' Open_Mdb and Table_Version_Check both open this path, in the KakeiboDb subfolder of
            ' the user's folder.
            FolMdb = Reg_Folder(Reg_Current) & "\KakeiboDb\kakeibo1.k2k"
            Fol = System.IO.Path.Combine(Reg_Folder(Reg_Current), "haikei")

        Catch ex As Exception
            MsgBox(Reg_Folder(Reg_Current) & " フォルダ設定ができていません===" & Bkup_Sw)
            End

        Finally

        End Try

    End Sub
End Module
