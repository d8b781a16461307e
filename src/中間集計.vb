''' <summary>
''' Totals the amounts in Module1.DGV1T by category and shows one row per group in DataGrid1. On
''' load, each source row with a non-empty column 7 becomes a backslash-joined key of columns 7, 5,
''' 4 and 3, followed by the amount from column 2. The keys are sorted into srt and a blank end
''' marker is added after them. Hyoji_Shori sums the amounts while the group key, cut at the level
''' in SWCtl, stays the same. The buttons change that level and rebuild the table, and a key release
''' or Button4 disposes the form.
''' </summary>
Public Class 中間集計

    Dim w1, w2, w3, w4, w5 As String
    Dim wq(), srt() As String
    Dim i0, i1 As Integer
    ''' <summary>
    ''' Grouping level for Hyoji_Shori: "D" groups by the first two key fields, "C" (the starting
    ''' value) by three, and any other value by four.
    ''' </summary>
    Dim SWCtl As String = "C"

    Dim DGV801D As DataSet
    Dim DGV801T As DataTable
    Dim DGV801Ckbn, DGV801Cd, DGV801Cc, DGV801Cs, DGV801Ckin As DataColumn
    Dim Tblstyle0 As DataGridTableStyle
    Dim ColStylekbn, Colstyled, Colstylec, Colstyles, Colstylekin As DataGridColumnStyle

    ''' <summary>
    ''' Releasing any key while the form has focus closes it.
    ''' </summary>
    Private Sub 中間集計_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        Me.Dispose()
    End Sub

    Private Sub 中間集計_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.DataGrid1.RowHeaderWidth = 25
        DataGrid1.SetDataBinding(DGV801D, "tbl8")
        DGV801D = New DataSet("Dt8")
        DGV801T = New DataTable("Tbl8")

        DGV801Ckbn = DGV801T.Columns.Add("区分")
        DGV801Cd = DGV801T.Columns.Add("項目　大")
        DGV801Cc = DGV801T.Columns.Add("項目　中")
        DGV801Cs = DGV801T.Columns.Add("項目　小")
        DGV801Ckin = DGV801T.Columns.Add("金額")

        DGV801D.Tables.Add(DGV801T)

        Tblstyle0 = New DataGridTableStyle
        Tblstyle0.MappingName = DGV801T.TableName
        DataGrid1.TableStyles.Add(Tblstyle0)

        ColStylekbn = New DataGridTextBoxColumn
        ColStylekbn.MappingName = "区分"
        ColStylekbn.HeaderText = "区分"
        ColStylekbn.Width = 110
        Tblstyle0.GridColumnStyles.Add(ColStylekbn)

        Colstyled = New DataGridTextBoxColumn
        Colstyled.MappingName = "項目　大"
        Colstyled.HeaderText = "項目　大"
        Colstyled.Width = 80
        Tblstyle0.GridColumnStyles.Add(Colstyled)

        Colstylec = New DataGridTextBoxColumn
        Colstylec.MappingName = "項目　中"
        Colstylec.HeaderText = "項目　中"
        Colstylec.Width = 90
        Tblstyle0.GridColumnStyles.Add(Colstylec)

        Colstyles = New DataGridTextBoxColumn
        Colstyles.MappingName = "項目　小"
        Colstyles.HeaderText = "項目　小"
        Colstyles.Width = 90
        Tblstyle0.GridColumnStyles.Add(Colstyles)

        Colstylekin = New DataGridTextBoxColumn
        Colstylekin.MappingName = "金額"
        Colstylekin.HeaderText = "金額"
        Colstylekin.Width = 80
        Tblstyle0.GridColumnStyles.Add(Colstylekin)

        DataGrid1.SetDataBinding(DGV801D, "tbl8")

        ' srt is filled from index 1, so index 0 stays Nothing. Array.Sort puts Nothing first, so
        ' indexes 1 to i1 still hold the keys in order.
        i1 = 0
        For i = 0 To Module1.DGV1T.Rows.Count - 1
            w1 = Module1.DGV1T.Rows(i)(7)
            w5 = Module1.DGV1T.Rows(i)(2)
            w2 = Module1.DGV1T.Rows(i)(5)
            w3 = Module1.DGV1T.Rows(i)(4)
            w4 = Module1.DGV1T.Rows(i)(3)
            If w1 <> "" Then
                i1 = i1 + 1
                ReDim Preserve srt(i1)
                srt(i1) = w1 + "\" + w2 + "\" + w3 + "\" + w4 + "\" + w5
            End If
        Next
        If srt IsNot Nothing Then
            Array.Sort(srt)
        End If
        ' The end marker splits into five empty fields, so its group key differs from the last
        ' real one and forces the final group to be written. Its own group is never written. With
        ' no source rows it is the only entry and the table stays empty.
        i1 = i1 + 1
        ReDim Preserve srt(i1)
        srt(i1) = "\\\\"
        Hyoji_Shori()

    End Sub

    Private Sub Hyoji_Shori()

        Dim w As String
        Dim Kin0 As Integer

        Kin0 = 0
        w2 = ""
        DGV801T.Clear()
        Dim wq0(), wq1() As String
        ' wq1 holds the fields of the last row written. Starting it with only empty fields means
        ' no label is blanked on the first row.
        Dim wv As String = "\\\\\"
        wq1 = wv.Split("\"c)
        For i = 1 To i1
            w1 = srt(i)
            wq = w1.Split("\"c)
            Select Case SWCtl
                Case "D"
                    ' The trailing separators keep every key at four fields once split, with the
                    ' unused levels left empty.
                    w3 = wq(0) + "\" + wq(1) + "\\"
                    Label1.Text = "記帳欄の大区分単位の集計"
                Case "C"
                    w3 = wq(0) + "\" + wq(1) + "\" + wq(2) + "\"
                    Label1.Text = "記帳欄の中区分単位の集計"
                Case Else
                    w3 = wq(0) + "\" + wq(1) + "\" + wq(2) + "\" + wq(3)
                    Label1.Text = "記帳欄の小区分単位の集計"
            End Select
            w4 = wq(4)
            If w3 <> w2 Then
                ' A group whose total is zero is not written, and wq1 then keeps the last row that
                ' was.
                If Kin0 <> 0 Then
                    wq0 = w2.Split("\"c)
                    w = Format(Kin0, "###,###,###")
                    ' Pads the amount to 12 characters. For example, 1234567 formats as
                    ' "1,234,567" (9 characters), so 3 spaces are put in front.
                    w = "              ".Substring(1, 12 - w.Length) + w
                    ' Leading fields that match the previous written row are blanked, so each
                    ' parent label shows only once.
                    If wq1(0) = wq0(0) And wq1(1) = wq0(1) And wq1(2) = wq0(2) Then
                        wq0(0) = ""
                        wq0(1) = ""
                        wq0(2) = ""
                    ElseIf wq1(0) = wq0(0) And wq1(1) = wq0(1) Then
                        wq0(0) = ""
                        wq0(1) = ""
                    ElseIf wq1(0) = wq0(0) Then
                        wq0(0) = ""
                    End If
                    DGV801T.Rows.Add(wq0(0), wq0(1), wq0(2), wq0(3), w)
                    wq1 = w2.Split("\"c)
                End If
                w2 = w3
                Kin0 = 0
            End If
            ' Commas are removed so that Val reads the whole number and not just the digits before
            ' the first comma.
            w4 = w4.Replace(",", "")
            Kin0 = Kin0 + Val(w4)
        Next
        Me.DataGrid1.SetDataBinding(DGV801D, "tbl8")
        CType(BindingContext(DGV801D, "tbl8"), CurrencyManager).Refresh()   ' Mono's grid shows rows added to a table it is bound to only after a refresh

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Each button sets the level and rebuilds the table from the same sorted keys.
        SWCtl = "D"
        Hyoji_Shori()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        SWCtl = "C"
        Hyoji_Shori()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        SWCtl = "S"
        Hyoji_Shori()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Me.Dispose()
    End Sub

End Class
