Option Strict Off
Option Explicit On
Public Class 利用者登録
    Private SwMod As Boolean
    Private SwDel As Boolean
    ' Grid rows marked "Deleted" by the right-click path, after the user's password was checked.
    Private DelRows As New List(Of Integer)
    Private Cur_User As String
    Private DGV601D As DataSet
    Private DGV601T As DataTable
    Private DGV601C1name As DataColumn
    Private DGV601C1alias As DataColumn
    Private DGV601C1title As DataColumn
    Private Tbl6style1 As DataGridTableStyle
    Private CSC(10) As DataGridColumnStyle
    Private Sub 利用者登録_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim iName, iAlias, iTitle As Object
        'Create New DataSet, DataTable, DataViews(after InitializeForm and create columns) ----------
        SwMod = False '変更チェックＳｗ
        DataGrid1.RowHeaderWidth = 20
        DataGrid1.SetDataBinding(DGV601D, "tbl601")
        DGV601D = New DataSet("Dt601")
        DGV601T = New DataTable("Tbl601")
        DGV601C1name = DGV601T.Columns.Add("利用者ID")
        DGV601C1alias = DGV601T.Columns.Add("愛称")
        DGV601C1title = DGV601T.Columns.Add("タイトル")

        '-------------   Start set table values -------------------

        '    Add Table to the DataSet
        DGV601D.Tables.Add(DGV601T)
        'Clear DataGrid
        DGV601T.Clear()
        DataGrid1.Refresh()

        'Add TableCollumnStyles to DataGridTableStyle
        '---------------------------------------------
        Tbl6style1 = New DataGridTableStyle
        ' The style takes effect only while MappingName equals the table name.
        Tbl6style1.MappingName = DGV601T.TableName


        DataGrid1.TableStyles.Add(Tbl6style1)

        '----- Start  Define Each Colum Style ----------------
        CSC(0) = New DataGridTextBoxColumn
        CSC(0).MappingName = "利用者ID"
        CSC(0).HeaderText = "利用者ID"
        CSC(0).Width = 100
        Tbl6style1.GridColumnStyles.Add(CSC(0))
        'Second Column

        CSC(1) = New DataGridTextBoxColumn
        CSC(1).MappingName = "愛称"
        CSC(1).HeaderText = "愛称"
        CSC(1).Width = 120
        Tbl6style1.GridColumnStyles.Add(CSC(1))


        'Third Column

        CSC(2) = New DataGridTextBoxColumn
        CSC(2).MappingName = "タイトル"
        CSC(2).HeaderText = "タイトル(利用目的)"
        CSC(2).Width = 300
        Tbl6style1.GridColumnStyles.Add(CSC(2))
        Cur_User = Reg_Name(Reg_Current)
        For i = 1 To Reg_Cnt
            iName = Reg_Name(i)
            iAlias = Reg_Alias(i)
            iTitle = Reg_Title(i)

            DGV601T.Rows.Add(iName, iAlias, iTitle)
        Next i
        iName = ""
        ' Ten blank rows give room for new users, so at most ten can be added per save.
        For i = 1 To 10
            DGV601T.Rows.Add(iName, iName, iName)

        Next i
        ' "tbl601" finds table "Tbl601" because DataSet table lookup ignores case when only one
        ' name matches.
        DataGrid1.SetDataBinding(DGV601D, "tbl601")
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        'DGV 行
        Dim DGV As Integer
        Dim T As String
        Dim Name1(), Alias1(), Title1(), Pswd1(), Folder1(), BkUpFolder1(), PswdGen1(), Opt1() As String
        Dim tmpName As String
        Dim tmp As Integer
        Dim rtn As Integer
        Dim tmpPath As String
        Dim Deleting As New List(Of Integer)

        'Create next working arrays --------------------------------
        'DGV+1
        i = CInt(Reg_Cnt)
        ReDim Name1(i), Alias1(i), Pswd1(i), Folder1(i), BkUpFolder1(i), PswdGen1(i), Title1(i), Opt1(i)
        'Save Date before registration
        For j = 1 To Reg_Cnt
            Name1(j) = Reg_Name(j)
            Alias1(j) = Reg_Alias(j)
            Title1(j) = Reg_Title(j)
            Pswd1(j) = Reg_Pswd(j)
            Folder1(j) = Reg_Folder(j)
            BkUpFolder1(j) = Reg_BkUpFolder(j)
            PswdGen1(j) = Reg_PswdGen(j)
            Opt1(j) = Reg_Opt(j)
        Next
        JJ = 0

        For DGV = 0 To DGV601T.Rows.Count - 1
            tmpName = CStr(DGV601T.Rows(DGV)(0))
            T = CStr(DGV601T.Rows(DGV)(1))
            ' Stops at the first row whose ID and nickname are both empty. Later rows are never
            ' saved, so a gap left in the grid drops every row below it.
            If tmpName = "" And T = "" Then
                Exit For
            End If
            ' Grid rows are never removed, only marked "Deleted", so grid row DGV still matches
            ' slot DGV+1 of the 1-based snapshot arrays taken above.
            ' Only a row marked by the right-click path is deleted; "Deleted" typed into the cell is
            ' taken as an ID below.
            If tmpName = "Deleted" And DelRows.Contains(DGV) Then 'この行は項目の削除
                i = DGV + 1 'Reg_Name array値 は+1している
                rtn = MsgBox(Name1(i) & " " & Alias1(i) & " が使用していたデータとバックアップフォルダを削除しますか　?　 ＜注意＞削除すると復活はできません", MsgBoxStyle.YesNo)
                ' The folders are deleted only after the register is saved, below.
                If rtn = vbYes Then
                    Deleting.Add(i)
                End If
            Else
                If tmpName = "" Then
                    MsgBox("利用者IDは必須です")
                    Reg_Get()
                    Return
                End If
                ' Crypt_Sub is used here only to check the ID's characters; the encrypted result
                ' is not kept.
                Pswd = tmpName : Crypt_Sub()
                If PswdErr Then 'Pswd 暗号化にエラーがあった場合、PswdErrChr に＜異常チェッカー > が入っている
                    MsgBox(PswdErrChr & "は使えない文字です(利用者Idは大小英字、数字と_-で構成してください)")
                    Reg_Get()
                    Return
                End If

                'Name1 : same name check
                i = DGV + 1
                If i <= Reg_Cnt Then
                    ' Rows that were loaded from the register keep their old ID, so their
                    ' password, folders and options, matched by name below, stay attached.
                    If tmpName <> Name1(i) Then
                        MsgBox("利用者は変更できません　無視します")
                        tmpName = Name1(i)
                    End If
                End If

                ' Blank rows never match, because tmpName is non-empty at this point.
                For tmp = 0 To DGV601T.Rows.Count - 1
                    T = CStr(DGV601T.Rows(tmp)(0))
                    If tmpName = T AndAlso DGV <> tmp Then
                        'ID check error-------------------
                        MsgBox("同じIDは登録できません")
                        Reg_Get()
                        Exit Sub
                    End If
                Next

                'Title 設定----------------------------------------
                '
                T = CStr(DGV601T.Rows(DGV)(2))
                If T = "" Then
                    DGV601T.Rows(DGV)(2) = My_Title
                End If

                ' JJ counts kept rows, so the register is rebuilt without gaps. For example, with
                ' 3 users where row 1 is "Deleted", users 2 and 3 become slots 1 and 2. A later row
                ' that fails a check above reloads the register (Reg_Get) before returning.
                JJ = JJ + 1
                i = JJ
                'Reg_Name,Alias,Pswd,Folder,BkUpFolder,....Register -------------
                ReDim Preserve Reg_Name(i)
                ReDim Preserve Reg_Alias(i)
                ReDim Preserve Reg_Pswd(i)
                ReDim Preserve Reg_Folder(i)
                ReDim Preserve Reg_BkUpFolder(i)
                ReDim Preserve Reg_PswdGen(i)
                ReDim Preserve Reg_Title(i)
                ReDim Preserve Reg_Opt(i)

                Reg_Name(i) = tmpName
                Reg_Alias(i) = DGV601T.Rows(DGV)(1)
                Reg_Title(i) = DGV601T.Rows(DGV)(2)
                Reg_PswdGen(i) = 0  '標準
                ' A new user gets an empty password and empty folders, plus options built from the
                ' current switches. An existing user's values are copied from the snapshot by the
                ' name match below.
                Reg_Pswd(i) = "" : Reg_Folder(i) = "" : Reg_BkUpFolder(i) = ""
                Reg_Opt(i) = Sw & "@" & SwH & "@" & SwCtl & "@" & Shimekiribi & "@@@@@"
                For j = 1 To Reg_Cnt
                    If Reg_Name(i) = Name1(j) Then
                        Reg_Pswd(i) = Pswd1(j)
                        Reg_Folder(i) = Folder1(j)
                        Reg_BkUpFolder(i) = BkUpFolder1(j)
                        Reg_Opt(i) = Opt1(j)
                        Exit For
                    End If
                Next
            End If  '削除でない時

        Next

        'JJ head-------------------------------------------------------------------
        ' With no row kept the Reg_ arrays are untouched, so the register stays as it was.
        If JJ = 0 Then
            MsgBox("利用者は最低一名は登録してください")
            Return
        End If
        Reg_Cnt = JJ
        Reg_Put()
        For Each i In Deleting
            For Each tmpPath In {Folder1(i), BkUpFolder1(i)}
                Try
                    System.IO.Directory.Delete(tmpPath, True)
                Catch ex As Exception
                    If tmpPath <> "" Then MsgBox(tmpPath & " を削除できませんでした")
                End Try
            Next
        Next
        Reg_Get()
        'Trace Current User
        j = 0
        ' j stays 0 if the current user was deleted. The application then ends, as it does when
        ' the user's position has moved.
        For i = 1 To Reg_Cnt
            If Cur_User = Reg_Name(i) Then
                j = i
            End If
        Next
        If Reg_Current <> j Then
            MsgBox("利用者テーブルの変更がされました　一旦終了します")
            End
        End If
        Dispose()
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If SwMod Then
            i = MsgBox("修正されています　無視しますか　", MsgBoxStyle.YesNo)
            If i = vbNo Then
                Return
            End If
        End If
        Dispose()
    End Sub

    Private Sub DataGrid1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGrid1.MouseClick
        Dim ht As System.Windows.Forms.DataGrid.HitTestInfo = CType(sender, System.Windows.Forms.DataGrid).HitTest(e.X, e.Y)
        Dim cell As System.Windows.Forms.DataGridCell = DataGrid1.CurrentCell
        ' The row comes from the current cell, not the click position, so the user has to select a
        ' row before right-clicking.
        Dim row As Integer = cell.RowNumber
        Dim tmpPswd As String
        ' The add-new row (row = Rows.Count) has no table row behind it.
        If e.Button = Windows.Forms.MouseButtons.Right AndAlso row < DGV601T.Rows.Count Then
            '        DGV1の行の場所がデータ行なら、DGV1から選択された項目を削除
            i = MsgBox("ユーザ　" & DGV601T.Rows(row)(0) & "　を削除しますか?", MsgBoxStyle.YesNo)
            If i = vbYes Then
                tmpPswd = InputBox("削除する利用者のパスワードをいれてください")
                PswdErr = False
                j = 0
                For i = 0 To Reg_Cnt
                    If Reg_Name(i) = DGV601T.Rows(row)(0) Then
                        j = i
                        Exit For
                    End If
                Next
                ' j must be the row's own slot (row + 1): otherwise the ID is not in the register
                ' (for example a blank or new row) or was typed over another user's, and the method
                ' returns without a message.
                If j <> row + 1 Then
                    Return
                End If
                ' Decrypt_Sub turns PswdAngo into Pswd, which is then compared with the typed
                ' password.
                PswdAngo = Reg_Pswd(j) : Decrypt_Sub()
                If Pswd = tmpPswd Then
                    DGV601T.Rows(row)(0) = "Deleted"
                    DelRows.Add(row)

                    SwMod = True : SwDel = True
                Else
                    MsgBox("パスワードが違います　削除は受け付けられません")
                End If
            End If
        End If
        ' This is set on every click, so after any click Button2 asks before discarding.
        SwMod = True
    End Sub
End Class
