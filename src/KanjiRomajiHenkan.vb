' Converts Japanese text, including kanji, into romaji. It asks an Excel instance created through
' COM for the text's phonetic reading, then spells that reading out with lookup tables.
' KanjiRomajiFirst must run first: it starts Excel and fills the shared module arrays and the h
' string. KanjiRomaji then uses them, and KanjiRomajiLast quits Excel. Inside KanjiRomaji the
' reading becomes hiragana, VIHENKAN merges う゛ into ヴ, each character is mapped to romaji or to a
' narrow character, NHENKAN trims the doubled n, and THENKAN folds small-kana spellings into
' digraphs and doubled consonants.
Option Explicit On
Imports VB = Microsoft.VisualBasic
Module KanjiRomajiHenkan

    ''' <summary>
    ''' Late-bound Excel application object; its GetPhonetic supplies the reading that KanjiRomaji
    ''' converts.
    ''' </summary>
    Public XlApp
    ''' <summary>
    ''' Set once KanjiRomajiFirst has run, so later calls skip setup until KanjiRomajiLast clears
    ''' it.
    ''' </summary>
    Public SwKanjiRomaji As Boolean
    ''' <summary>
    ''' True only when Excel could be created; when False, KanjiRomaji returns at once and leaves
    ''' its argument as it was.
    ''' </summary>
    Public SwKanjiRomajiOk As Boolean
    Public nmax As Short
    ''' <summary>
    ''' Romaji for each kana, indexed by that kana's 1-based position in h, e.g. position 6 (か)
    ''' gives ka; small kana map to spellings with l that THENKAN later rewrites.
    ''' </summary>
    Public b1(120) As String
    ''' <summary>
    ''' h1 holds spellings built from b1 output, and h2 holds the same-index replacement that
    ''' THENKAN puts in their place; only indexes 1 to nmax are filled.
    ''' </summary>
    Public h1(120) As String
    Public h2(120) As String
    ''' <summary>
    ''' Lookup string: kana first, then full-width digits, letters and symbols, then refused
    ''' characters; a character's position in it decides how KanjiRomaji treats that character.
    ''' </summary>
    Public h As String
    Public hlen As Short
    Public herrlen As Short


    ''' <summary>
    ''' Repeat calls do nothing while the flag is set. The flag is set before Excel is tried, so a
    ''' failed start is not retried until KanjiRomajiLast clears it. The tables are filled either
    ''' way.
    ''' </summary>
    Public Function KanjiRomajiFirst()
        'ローマ字への変換の仕掛け VBAの変数をセットする
        If SwKanjiRomaji = True Then Exit Function
        SwKanjiRomaji = True
        Dim errExcelObj As Exception
        Try
            XlApp = CreateObject("Excel.Application")
            SwKanjiRomajiOk = True
        Catch errExcelObj
            SwKanjiRomajiOk = False
        End Try
        b1(1) = "a"
        b1(2) = "i"
        b1(3) = "u"
        b1(4) = "e"
        b1(5) = "o"
        b1(6) = "ka"
        b1(7) = "ki"
        b1(8) = "ku"
        b1(9) = "ke"
        b1(10) = "ko"
        b1(11) = "sa"
        b1(12) = "shi"
        b1(13) = "su"
        b1(14) = "se"
        b1(15) = "so"
        b1(16) = "ta"
        b1(17) = "chi"
        b1(18) = "tsu"
        b1(19) = "te"
        b1(20) = "to"
        b1(21) = "na"
        b1(22) = "ni"
        b1(23) = "nu"
        b1(24) = "ne"
        b1(25) = "no"
        b1(26) = "ha"
        b1(27) = "hi"
        b1(28) = "fu"
        b1(29) = "he"
        b1(30) = "ho"
        b1(31) = "ma"
        b1(32) = "mi"
        b1(33) = "mu"
        b1(34) = "me"
        b1(35) = "mo"
        b1(36) = "ya"
        b1(37) = "yu"
        b1(38) = "yo"
        b1(39) = "ra"
        b1(40) = "ri"
        b1(41) = "ru"
        b1(42) = "re"
        b1(43) = "ro"
        b1(44) = "wa"
        b1(45) = "nn"
        b1(46) = "la"
        b1(47) = "li"
        b1(48) = "lu"
        b1(49) = "le"
        b1(50) = "lo"
        b1(51) = "lya"
        b1(52) = "lyu"
        b1(53) = "lyo"
        b1(54) = "ltsu"
        b1(55) = "pa"

        b1(56) = "pi"
        b1(57) = "pu"
        b1(58) = "pe"
        b1(59) = "po"
        b1(60) = "ga"
        b1(61) = "gi"
        b1(62) = "gu"
        b1(63) = "ge"
        b1(64) = "go"
        b1(65) = "za"
        b1(66) = "ji"
        b1(67) = "zu"
        b1(68) = "ze"
        b1(69) = "zo"
        b1(70) = "da"
        b1(71) = "di"
        b1(72) = "du"
        b1(73) = "de"
        b1(74) = "do"
        b1(75) = "ba"
        b1(76) = "bi"
        b1(77) = "bu"
        b1(78) = "be"
        b1(79) = "bo"
        b1(80) = "wo"
        b1(81) = "vu"


        h = "あいうえおかきくけこさしすせそたちつてとなにぬねのはひふへほ"
        h += "まみむめもやゆよらりるれろわんぁぃぅぇぉゃゅょっ"
        h += "ぱぴぷぺぽがぎぐげござじずぜぞだぢづでどばびぶべぼをヴ"

        ' Taken before the non-kana characters are appended, so hlen equals the 81 kana above and
        ' matches b1's last index.
        hlen = CType(h.Length, Short)
        h += "０１２３４５６７８９ＡＢＣＤＥＦＧＨＩＪＫＬＭＮＯＰＱＲＳＴＵＶＷＸＹＺ"
        h += "ａｂｃｄｅｆｇｈｉｋｊｋｌｍｎｏｐｑｒｓｔｕｖｗｘｙｚ"
        h += "　ー！＃＄％’（）＝～｜－＾￥‘｛＋－＊｝＜＞？＿「」・。／、［］：；，．＠"
        ' Taken before ＆ is appended, so ＆, or anything added after it, lands beyond herrlen and
        ' triggers the refusal message.
        herrlen = CType(h.Length, Short)
        h += "＆"

        ' THENKAN tries patterns from index 1 upward, so a pattern must come after any longer
        ' pattern that contains it; ile at 105 follows every kile, shile and similar entry for
        ' this reason. Example: きゃ becomes ki plus lya, giving kilya, which index 1 turns into
        ' kya.
        h1(1) = "kilya"
        h2(1) = "kya"
        h1(2) = "kili"
        h2(2) = "kyi"
        h1(3) = "kilyu"
        h2(3) = "kyu"
        h1(4) = "kile"
        h2(4) = "kye"
        h1(5) = "kilyo"
        h2(5) = "kyo"

        h1(6) = "shilya"
        h2(6) = "sha"
        h1(7) = "shili"
        h2(7) = "syi"
        h1(8) = "shilyu"
        h2(8) = "shu"
        h1(9) = "shile"
        h2(9) = "she"
        h1(10) = "shilyo"
        h2(10) = "sho"

        h1(11) = "chilya"
        h2(11) = "cha"
        h1(12) = "chili"
        h2(12) = "cyi"
        h1(13) = "chilyu"
        h2(13) = "chu"
        h1(14) = "chile"
        h2(14) = "che"
        h1(15) = "chilyo"
        h2(15) = "cho"

        h1(16) = "tsula"
        h2(16) = "tsa"
        h1(17) = "tsuli"
        h2(17) = "tsi"
        h1(18) = "tsule"
        h2(18) = "tse"
        h1(19) = "tsulo"
        h2(19) = "tso"

        h1(20) = "telya"
        h2(20) = "tha"
        h1(21) = "teli"
        h2(21) = "thi"
        h1(22) = "telyu"
        h2(22) = "thu"
        h1(23) = "tele"
        h2(23) = "the"
        h1(24) = "telyo"
        h2(24) = "tho"

        h1(25) = "tola"
        h2(25) = "twa"
        h1(26) = "toli"
        h2(26) = "twi"
        h1(27) = "tolu"
        h2(27) = "twu"
        h1(28) = "tole"
        h2(28) = "twe"
        h1(29) = "tolo"
        h2(29) = "two"

        h1(30) = "nilya"
        h2(30) = "nya"
        h1(31) = "nili"
        h2(31) = "nyi"
        h1(32) = "nilyu"
        h2(32) = "nyu"
        h1(33) = "nile"
        h2(33) = "nye"
        h1(34) = "nilyo"
        h2(34) = "nyo"

        h1(35) = "hilya"
        h2(35) = "hya"
        h1(36) = "hili"
        h2(36) = "hyi"
        h1(37) = "hilyu"
        h2(37) = "hyu"
        h1(38) = "hile"
        h2(38) = "hye"
        h1(39) = "hilyo"
        h2(39) = "hyo"

        h1(40) = "fula"
        h2(40) = "fa"
        h1(41) = "fuli"
        h2(41) = "fi"
        h1(42) = "fulu"
        h2(42) = "fwu"
        h1(43) = "fule"
        h2(43) = "fe"
        h1(44) = "fulo"
        h2(44) = "fo"

        h1(45) = "fulya"
        h2(45) = "fya"
        h1(46) = "fulyu"
        h2(46) = "fyu"
        h1(47) = "fulyo"
        h2(47) = "fyo"

        h1(48) = "milya"
        h2(48) = "mya"
        h1(49) = "mili"
        h2(49) = "myi"
        h1(50) = "milyu"
        h2(50) = "myu"
        h1(51) = "mile"
        h2(51) = "mye"
        h1(52) = "milyo"
        h2(52) = "myo"

        h1(53) = "rilya"
        h2(53) = "rya"
        h1(54) = "rili"
        h2(54) = "ryi"
        h1(55) = "rilyu"
        h2(55) = "ryu"
        h1(56) = "rile"
        h2(56) = "rye"
        h1(57) = "rilyo"
        h2(57) = "ryo"

        ' kuli and kule sit here, since each pattern that holds uli, ule or ulo must come before
        ' those three, which close the list.
        h1(58) = "kuli"
        h2(58) = "qwi"
        h1(59) = "kule"
        h2(59) = "qwe"

        h1(60) = "gilya"
        h2(60) = "gya"
        h1(61) = "gili"
        h2(61) = "gyi"
        h1(62) = "gilyu"
        h2(62) = "gyu"
        h1(63) = "gile"
        h2(63) = "gye"
        h1(64) = "gilyo"
        h2(64) = "gyo"

        h1(65) = "gula"
        h2(65) = "gwa"
        h1(66) = "guli"
        h2(66) = "gwi"
        h1(67) = "gulu"
        h2(67) = "gwu"
        h1(68) = "gule"
        h2(68) = "gwe"
        h1(69) = "gulo"
        h2(69) = "gwo"

        h1(70) = "jilya"
        h2(70) = "ja"
        h1(71) = "jilyu"
        h2(71) = "ju"
        h1(72) = "jile"
        h2(72) = "je"
        h1(73) = "jilyo"
        h2(73) = "jo"

        h1(74) = "dilya"
        h2(74) = "dya"
        h1(75) = "dili"
        h2(75) = "dyi"
        h1(76) = "dilyu"
        h2(76) = "dyu"
        h1(77) = "dile"
        h2(77) = "dye"
        h1(78) = "dilyo"
        h2(78) = "dyo"

        h1(79) = "delya"
        h2(79) = "dha"
        h1(80) = "deli"
        h2(80) = "dhi"
        h1(81) = "delyu"
        h2(81) = "dhu"
        h1(82) = "dele"
        h2(82) = "dhe"
        h1(83) = "delyo"
        h2(83) = "dho"

        h1(84) = "dola"
        h2(84) = "dwa"
        h1(85) = "doli"
        h2(85) = "dwi"
        h1(86) = "dolu"
        h2(86) = "dwu"
        h1(87) = "dole"
        h2(87) = "dwe"
        h1(88) = "dolo"
        h2(88) = "dwo"

        h1(89) = "bilya"
        h2(89) = "bya"
        h1(90) = "bili"
        h2(90) = "byi"
        h1(91) = "bilyu"
        h2(91) = "byu"
        h1(92) = "bile"
        h2(92) = "bye"
        h1(93) = "bilyo"
        h2(93) = "byo"

        h1(94) = "pilya"
        h2(94) = "pya"
        h1(95) = "pili"
        h2(95) = "pyi"
        h1(96) = "pilyu"
        h2(96) = "pyu"
        h1(97) = "pile"
        h2(97) = "pye"
        h1(98) = "pilyo"
        h2(98) = "pyo"

        h1(99) = "jili"
        h2(99) = "jyi"
        h1(100) = "vula"
        h2(100) = "va"
        h1(101) = "vuli"
        h2(101) = "vi"
        h1(102) = "vulu"
        h2(102) = "vu"
        h1(103) = "vule"
        h2(103) = "ve"
        h1(104) = "vulo"
        h2(104) = "vo"

        h1(105) = "ile"
        h2(105) = "ye"

        h1(106) = "kula"
        h2(106) = "qwa"
        h1(107) = "kulu"
        h2(107) = "qwu"
        h1(108) = "kulo"   : h2(108) = "qwo"

        h1(109) = "uli"
        h2(109) = "wi"
        h1(110) = "ule"
        h2(110) = "we"
        h1(111) = "ulo"
        h2(111) = "who"
        ' nmax bounds THENKAN's scan and must be raised when pairs are added; the arrays hold at
        ' most index 120.
        nmax = 111

    End Function
    ''' <summary>
    ''' Quits Excel only if KanjiRomajiFirst ran, then clears the setup flag so that a later
    ''' KanjiRomajiFirst starts Excel and refills the tables again.
    ''' </summary>
    Public Function KanjiRomajiLast()
        If SwKanjiRomaji = False Then Exit Function
        SwKanjiRomaji = False
        If SwKanjiRomajiOk Then XlApp.Quit()
        XlApp = Nothing
    End Function
    ''' <summary>
    ''' str is passed ByRef and is overwritten with the hiragana reading, so the caller's variable
    ''' no longer holds the original text; the romaji comes back as the return value.
    ''' </summary>
    Public Function KanjiRomaji(ByRef str As String)
        If SwKanjiRomajiOk = False Then Exit Function
        str = XlApp.GetPhonetic(str)

        Dim j As Short
        Dim s As String

        ' The reading is converted to hiragana so that the single kana table in h covers it.
        str = VB.Strings.StrConv(str, VbStrConv.Hiragana)

        If str = "" Then
            KanjiRomaji = ""
            Exit Function
        End If

        ' う゛ pairs are merged into one ヴ before the per-character pass, since h only holds ヴ.
        s = VIHENKAN(str)

        j = Len(s)
        Dim r As String
        r = ""
        Dim p As String
        Dim n As Short
        For i As Short = 1 To j
            p = VB.Mid(s, i, 1)
            ' n is the character's position in h. 1 to hlen gives a b1 spelling, and hlen+1 to
            ' herrlen gives a narrowed copy. Beyond herrlen a message is shown and a narrowed
            ' full-width space is added. 0, meaning not in h, drops the character.
            n = InStr(h, p)
            If n > 0 Then
                If n > hlen Then
                    If n > herrlen Then
                        MsgBox(p & " この文字は使用できません")
                        p = "　"
                    End If
                    r += StrConv(p, VbStrConv.Narrow)
                Else
                    r += b1(n)
                End If
            End If
        Next i


        ' Example: せんねん arrives here as sennnenn, which NHENKAN turns into sennen.
        r = NHENKAN(r)

        KanjiRomaji = THENKAN(r)


    End Function

    ''' <summary>
    ''' Each pass tries every h1 pattern once in table order, replacing only its first occurrence,
    ''' so repeated digraphs need further passes. Passes continue while an l remains and stop after
    ''' ten. Any l that no pattern removes, including one from a typed letter l, keeps the loop
    ''' going until that cap.
    ''' </summary>
    Private Function THENKAN(ByRef str As String) As String

        Dim s As String
        Dim r As String

        r = ""
        s = str
        Dim i As Short
        Dim m As Short
        Dim ej As Short
        Dim flg As Boolean

        flg = False
        Do While flg = False
            r = ""
            ' m starts at 0 as a Short default and counts passes for the cap below.
            m += 1

            For i = 1 To nmax '*s111  .... s113

                ej = InStr(s, h1(i))     '*s113
                If ej > 0 Then
                    r = VB.Left(s, ej - 1)
                    r += h2(i)
                    r += VB.Right(s, Len(s) - Len(h1(i)) - ej + 1)
                    s = r
                End If
            Next i       '*s113

            Dim yj As Boolean
            yj = False
            ' Each ltsu, which comes from っ, is replaced by the character after it, doubling that
            ' consonant: choltsuto becomes chotto. An ltsu at the very end is simply dropped,
            ' because Mid yields nothing there.
            Do While yj = False        '*p114    .... p115
                ej = InStr(s, "ltsu")   '*s115
                If ej = 0 Then '*s115c  ... s116
                    r = s
                    yj = True
                Else
                    '  *s115j ... p115
                    r = VB.Left(s, ej - 1)
                    r += VB.Mid(s, ej + 4, 1)
                    r += VB.Right(s, Len(s) - ej - 3)
                    s = r
                End If
            Loop     '116 115


            ' r holds the pass's full result at this point, since the ltsu loop always finishes
            ' with r equal to s.
            If InStr(r, "l") <> 0 And m < 10 Then
                s = r
            Else
                flg = True
            End If
        Loop
        THENKAN = r
    End Function

    ''' <summary>
    ''' Replaces each う followed by ゛ with the single ヴ, scanning on from the last hit; the string
    ''' shrinks by one per replacement. Example: う゛ぁ becomes ヴぁ, which maps to vu plus la, giving
    ''' vula, and ends as va. str is ByRef, so the caller's string changes too.
    ''' </summary>
    Private Function VIHENKAN(ByRef str As String) As String
        Dim ichar As Short

        Dim b As Boolean
        Dim s As String

        b = False
        While b = False

            ' ichar starts at 0 as a Short default, so the first search begins at character 1.
            ichar = InStr(ichar + 1, str, "う゛")
            If ichar = 0 Then
                VIHENKAN = str
                b = True
                Exit While
            End If

            s = VB.Left(str, ichar - 1)
            s += "ヴ"
            s += VB.Mid(str, ichar + 2, Len(str) - ichar - 1)
            str = s
        End While
    End Function

    ''' <summary>
    ''' Trims the nn that ん yields. nn before a vowel is kept so it stays distinct from n followed
    ''' by that vowel; nn at the end or before a consonant becomes n. Example: in sennnenn, the nn
    ''' at 3 is followed by n, giving sennenn and resuming at 5. The next nn is at 6, the last two
    ''' characters, giving sennen.
    ''' </summary>
    Private Function NHENKAN(ByRef str As String) As String

        Dim s As String
        Dim nnichi, s1len As Short

        Dim i As Short = 1
        Dim jyotai As Boolean
        jyotai = False
        While jyotai = False
            nnichi = InStr(i, str, "nn")
            s1len = Len(str)
            If nnichi = 0 Then
                NHENKAN = str
                jyotai = True
                Exit Function
            End If
            If nnichi = s1len - 1 Then

                s = Mid(str, 1, nnichi - 1) + "n"
                NHENKAN = s
                jyotai = True
                Exit Function
            End If

            If Mid(str, nnichi + 2, 1) Like "[aiueo]" Then
                s = str
            Else
                s = Mid(str, 1, nnichi - 1) + "n" + Mid(str, nnichi + 2, s1len - nnichi - 1)
            End If
            str = s
            ' Resume past the kept or trimmed n so that the same pair is not found again.
            i = nnichi + 2
        End While
    End Function


End Module
