' Loads the character tables into shared arrays when the form opens, sets up fonts and controls,
' and looks up the character just before the caret in the input box, including any variation
' selector after it. The loaders split built-in text data into rows on "/" and into fields on ",".
' They append records to arrayMJGJ and arrayBushuKakuYomi through the shared index counter, so
' MJGJSplit_01 must run before the other four. The search button reads the caret character through
' SelectCharUnicode, which also leaves its parts in strSelectUCS, strSelectLANBENEX and
' strSelectUnicode. It then runs UnicodeLANBENEXSearch5 and builds the result controls from
' intSearchCount. Two helpers convert between code points and UTF-16 surrogate pairs.
Imports System.Text


Partial Public Class Form1
    Inherits Form


    'FORM SIZE


    'リリース判定用


    'Font


    '部首配列


    'MJinfo用
    '検索ダイアログでDeadCheck用のデータがあるか否か

    'MJ602.GJMujiKakuShinki用


    'Unicode→IVS変換
    Private Function UnicodeToLANBENEX(ByVal intU As Integer) As String
        ' Splits a supplementary code point into its UTF-16 pair. For 20B9F: 20B9F - 10000 =
        ' 10B9F, 10B9F \ 400 = 42 and 10B9F Mod 400 = 39F, which gives D842 and DF9F. The
        ' arithmetic gives a real pair only for 10000 through 10FFFF. A value that ChrW rejects
        ' ends in the catch and returns an empty string.
        Try
            Dim p1 As Integer = ((intU - &H10000) \ &H400 + &HD800) 'Pairsの上位サロゲート
            Dim p2 As Integer = ((intU - &H10000) Mod &H400 + &HDC00) 'Pairsの下位サロゲート
            Return ChrW(p1) & ChrW(p2)
        Catch ex As Exception
            Return ""
        End Try
    End Function

    'Pairs→Unicode
    Private Function SPToUnicode(ByVal HS As String, ByVal LS As String) As String
        Try
            ' HS and LS are the high and low units written as hex text, such as "DB40" and "DD00",
            ' not the characters themselves.
            Dim intHS As Integer = Convert.ToInt32(HS, 16)
            Dim intLS As Integer = Convert.ToInt32(LS, 16)

            Dim intOffset As Integer = &H10000
            Dim intShiftBias As Integer = &H400

            ' Inverse of UnicodeToLANBENEX: DB40 and DD00 give 10000 + 340 * 400 + 100 = E0100,
            ' returned as upper-case hex without leading zeros. Input that is not hex returns an
            ' empty string.
            Return Convert.ToString(intOffset + (intHS - &HD800) * intShiftBias + (intLS - &HDC00), 16).ToUpper
        Catch ex As Exception
            Return ""
        End Try
    End Function


    ''' <summary>
    ''' Every step sits in one Try, so any exception shows its message and skips the rest of the
    ''' setup, including the tab removal, LBPCreate and the OS-dependent sizes.
    ''' </summary>
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Try
            ' The tables and the stroke list are built only when checkDicData is False. The three
            ' Split calls fill the arrays before BushuListCreate and BushuKakuTableCreate run.
            If checkDicData = False Then
                MJBushuSplit()
                MJGJSplit()
                MJInfoSplit()
                'MJBushu
                BushuListCreate()


                'MJ602.GJMujiKakuShinki
                BushuKakuTableCreate()


                '総画数の設定
                With cmbSoukaku
                    ' Adds 71 entries, "0" through "70", as strings.
                    For i As Integer = 0 To 70
                        .Items.Add(i.ToString)
                    Next
                End With
            End If


            'IVS検索
            tbLANBENEX.Enabled = True
            tbLANBENEX.Visible = True

            ' Only the LANBENEX box is usable; the IVD box is disabled and hidden.
            tbIVD.Enabled = False
            tbIVD.Visible = False


            tbLANBENEX.Select(0, tbLANBENEX.Text.Length)
            ' The fonts use whatever name MJFont holds when Load runs. A family name that is not
            ' installed makes the Font constructor fall back to a default family instead of
            ' failing.
            tbLANBENEX.Font = New Font(MJFont, 18, FontStyle.Regular)
            tbUnicode.Font = New Font(MJFont, 12, FontStyle.Regular)
            tbMJNumber.Font = New Font(MJFont, 12, FontStyle.Regular)
            tbKoseki.Font = New Font(MJFont, 12, FontStyle.Regular)
            tbJuuki.Font = New Font(MJFont, 12, FontStyle.Regular)


            cmbBushu.Font = New Font(BushuFont, 12, FontStyle.Regular)


            'その他のMJⅰnfoはIVSしか対応していないので
            'MJⅰnfo用のタブをすべて削除

            With TabControl1
                ' Removes the page at index 1 four times, so the four pages after the first are
                ' removed. With fewer than five pages, RemoveAt throws and Load stops at the
                ' catch.
                For i As Integer = 0 To 3
                    .TabPages.RemoveAt(1)
                Next
            End With


            'MJワイルドカード
            rbLANBENEX.Checked = True
            ' The counter starts disabled at 1 and takes the form background so that it looks
            ' inactive.
            With NumUpDown
                .Enabled = False
                .Value = 1
                .BackColor = Me.BackColor
            End With


            '各種検索結果用ラベル・ボタン・ボックスの作成
            LBPCreate()

            'CursorをtbIVSの末尾に移動
            With tbLANBENEX
                ' Turns the select-all above into a caret at the end of the text, which is where
                ' SelectCharUnicode reads the character from.
                .Select(.Text.Length, 0)
            End With


            ' Gives the box focus so that typing starts there.
            tbLANBENEX.Select()


            'OSの判定
            Dim osVer As System.Version = System.Environment.OSVersion.Version

            ' Version 6.1 gets the fixed 800 by 680 size and the WIN7 font sizes. Any other
            ' version keeps the designer size and uses the default sizes. checkWIN7 records which
            ' branch ran.
            If osVer.Major = 6 AndAlso osVer.Minor = 1 Then
                'Windows7
                Me.Width = 800
                Me.Height = 680

                intPoint = WIN7MANFONTSIZE
                intDicPoint = WIN7DICFONTSIZE
                checkWIN7 = True
            Else
                intPoint = MANFONTSIZE
                intDicPoint = DICFONTSIZE
                checkWIN7 = False
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Looks for an installed family whose Name equals MFONT. On a match MJFont becomes MFONT;
    ''' otherwise it becomes SFONT and an information message is shown. In both cases the four text
    ''' boxes get new 18 and 12 point fonts, but tbUnicode and cmbBushu are left as they are.
    ''' </summary>
    Private Sub FontSetting()
        Try
            'DWPI明朝の有無チェック

            Dim checkFamily As Boolean = False
            Dim fonts As New System.Drawing.Text.InstalledFontCollection()

            ' Exit For stops at the first match, and the name comparison is case-sensitive.
            For Each fontFamily As System.Drawing.FontFamily In fonts.Families
                If fontFamily.Name = MFONT Then
                    checkFamily = True
                    Exit For
                End If
            Next

            If checkFamily = True Then
                MJFont = MFONT
                tbLANBENEX.Font = New Font(MJFont, 18)
                tbMJNumber.Font = New Font(MJFont, 12)
                tbJuuki.Font = New Font(MJFont, 12)
                tbKoseki.Font = New Font(MJFont, 12)
            Else
                MJFont = SFONT
                tbLANBENEX.Font = New Font(SFONT, 18)
                tbMJNumber.Font = New Font(SFONT, 12)
                tbJuuki.Font = New Font(SFONT, 12)
                tbKoseki.Font = New Font(SFONT, 12)

                MessageBox.Show("Hanyo-Denshi用フォント「IPAmj明朝」がないため、" & vbCrLf &
                            "テキストボックスのフォントは「ＭＳ 明朝」で表示されます。" & vbCrLf & vbCrLf &
                            "※「ＭＳ 明朝」はIVSに対応していません。" & vbCrLf &
                            "※ [ツール]-[設定]の画面でフォント名を変更することができます。",
                            "フォント",
                            MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' With checkRelease True, the path is under the executable's folder; otherwise it is under a
    ''' fixed absolute folder. The folder and file are joined with a backslash before Path.Combine,
    ''' so "Data" and "a.txt" end in "\Data\a.txt". Any exception shows its message and returns an
    ''' empty string.
    ''' </summary>
    Private Function FileNameFullPath(ByVal strFolderName As String, ByVal strFileName As String) As String
        Try
            If checkRelease = True Then
                Return IO.Path.Combine(Application.StartupPath, strFolderName & "\" & strFileName)
            Else
                Return IO.Path.Combine("C:\Users\devuser\Documents\VS_2013\HanyoDenshi\MojiJoho5_110\", strFolderName & "\" & strFileName)
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return ""
        End Try
    End Function


    ''' <summary>
    ''' Only moves focus back to the LANBENEX box.
    ''' </summary>
    Private Sub btKanaSplit_Click(sender As Object, e As EventArgs) Handles btKanaSplit.Click
        Try
            tbLANBENEX.Select()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub


    Private Sub btIVDSplit_Click(sender As Object, e As EventArgs) Handles btIVDSplit.Click
    End Sub


#Region "検索"

    '「部」一覧の作成
    Private Sub MJBushuSplit()
        '部首表 v5.0
        Try
            ' Each "/"-separated row needs at least five comma fields, and field 4 is passed both
            ' wrapped in underscores and raw. A short row throws; the message is shown and the
            ' remaining rows are not read, so their slots stay Nothing.
            Dim mjB As New MJBushu5
            Dim strSplits() As String = mjB.TextData.Replace(vbCr, "").Split("/")

            ' ReDim without Preserve discards anything already in arrayBushu and sizes it to
            ' exactly the row count.
            ReDim arrayBushu(0 To strSplits.Length - 1)
            For i = 0 To strSplits.Length - 1
                Dim strS As String() = strSplits(i).Split(",")
                arrayBushu(i) = New MJBushu(strS(0), "_" & strS(4) & "_", strS(1), strS(2), strS(3), strS(4))
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub


#Region "MJGJ検索"
    ''' <summary>
    ''' The order matters. MJGJSplit_01 sizes both arrays to its own row count, and each later
    ''' loader grows them with ReDim Preserve and keeps writing at index. Each loader catches its
    ''' own exceptions, so one failing table does not stop the ones after it.
    ''' </summary>
    Private Sub MJGJSplit()
        Try
            MJGJSplit_01()
            MJGJSplit_02()
            MJGJSplit_03()
            KanaSplit()
            GJSplit()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub MJGJSplit_01()
        Try
            ' Keeps element 0 while cutting both arrays to one slot; the next ReDim then sizes
            ' them to exactly this table's row count.
            ReDim Preserve arrayMJGJ(0 To 0)
            ReDim Preserve arrayBushuKakuYomi(0 To 0)

            Dim mjG01 As New MJ602_01
            Dim strSplitData As String() = mjG01.TextData.Replace(vbCr, "").Split("/")

            ReDim Preserve arrayMJGJ(0 To strSplitData.Length - 1)
            ReDim Preserve arrayBushuKakuYomi(0 To strSplitData.Length - 1)
            For i As Integer = 0 To strSplitData.Length - 1
                Dim strS() As String = strSplitData(i).Split(",")
                ' Writes at the shared index, not at i, so rows land wherever index already
                ' points. Each row needs fields 0 to 12. The third MJGJ argument joins fields 2
                ' and 3, so "A" and "4E00" give "A_:U+4E00".
                arrayMJGJ(index) = New MJGJ(strS(0), strS(1), strS(2) & "_:U+" & strS(3), strS(2), strS(3),
                                            strS(4), strS(5))

                '部首画カラムの処理
                Dim strBushuKaku As String = "_" & strS(7) & "_" & strS(8) & "_" & strS(9) & "_" & strS(10) & "_"
                ' Readings separated by "・" become underscore-separated, so "あ・い" is stored as
                ' "_あ_い_". Fields 7 to 10 are likewise joined as "_f7_f8_f9_f10_", which puts an
                ' underscore on both sides of every value.
                Dim strYomi As String = strS(12).Replace("・", "_")

                'GJ, MJU
                Dim intSoukaku As Integer = 0
                ' An empty total-stroke field is stored as "_0_" with 0 strokes. Any other value
                ' goes through CInt, and a non-numeric one throws, shows the message and leaves
                ' the rest of this table unread.
                If strS(11) = "" Then
                    strS(11) = "0"
                    intSoukaku = 0
                Else
                    intSoukaku = CInt(strS(11))
                End If

                '8-26開始
                'GJ, MJU, Kana, LANBENEX
                arrayBushuKakuYomi(index) = New BushuKakuYomi(strS(0), strS(1), strS(2), strS(3),
                                                              strBushuKaku, "_" & strS(11) & "_",
                                                              "_" & strYomi & "_",
                                                              intSoukaku)
                ' index is a field shared by all five loaders and is not reset here, so it carries
                ' the running total into the next table.
                index += 1
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub MJGJSplit_02()
        Try
            Dim mjG02 As New MJ602_02
            Dim strSplitData As String() = mjG02.TextData.Replace(vbCr, "").Split("/")

            ' Grows both arrays by this table's row count. With 100 slots (UBound 99) and 50 rows,
            ' the new UBound is 149, which is exactly enough for index 100 through 149.
            ReDim Preserve arrayMJGJ(0 To UBound(arrayMJGJ) + strSplitData.Length)
            ReDim Preserve arrayBushuKakuYomi(0 To UBound(arrayBushuKakuYomi) + strSplitData.Length)
            For i As Integer = 0 To strSplitData.Length - 1
                Dim strS() As String = strSplitData(i).Split(",")
                arrayMJGJ(index) = New MJGJ(strS(0), strS(1), strS(2) & "_:U+" & strS(3), strS(2), strS(3),
                                            strS(4), strS(5))

                '部首画カラムの処理
                Dim strBushuKaku As String = "_" & strS(7) & "_" & strS(8) & "_" & strS(9) & "_" & strS(10) & "_"
                Dim strYomi As String = strS(12).Replace("・", "_")

                'GJ, MJU
                Dim intSoukaku As Integer = 0
                If strS(11) = "" Then
                    strS(11) = "0"
                    intSoukaku = 0
                Else
                    intSoukaku = CInt(strS(11))
                End If

                '8-26開始
                'GJ, MJU, Kana, LANBENEX
                arrayBushuKakuYomi(index) = New BushuKakuYomi(strS(0), strS(1), strS(2), strS(3),
                                                              strBushuKaku, "_" & strS(11) & "_",
                                                              "_" & strYomi & "_",
                                                              intSoukaku)
                index += 1
            Next

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub MJGJSplit_03()
        Try
            ' Uses the same thirteen-field row format and append rule as MJGJSplit_02; only the
            ' source text differs.
            Dim mjG03 As New MJ602_03
            Dim strSplitData As String() = mjG03.TextData.Replace(vbCr, "").Split("/")

            ReDim Preserve arrayMJGJ(0 To UBound(arrayMJGJ) + strSplitData.Length)
            ReDim Preserve arrayBushuKakuYomi(0 To UBound(arrayBushuKakuYomi) + strSplitData.Length)
            For i As Integer = 0 To strSplitData.Length - 1
                Dim strS() As String = strSplitData(i).Split(",")
                arrayMJGJ(index) = New MJGJ(strS(0), strS(1), strS(2) & "_:U+" & strS(3), strS(2), strS(3),
                                            strS(4), strS(5))

                '部首画カラムの処理
                Dim strBushuKaku As String = "_" & strS(7) & "_" & strS(8) & "_" & strS(9) & "_" & strS(10) & "_"
                Dim strYomi As String = strS(12).Replace("・", "_")

                'GJ, MJU
                Dim intSoukaku As Integer = 0
                If strS(11) = "" Then
                    strS(11) = "0"
                    intSoukaku = 0
                Else
                    intSoukaku = CInt(strS(11))
                End If

                '8-26開始
                'GJ, MJU, Kana, LANBENEX
                arrayBushuKakuYomi(index) = New BushuKakuYomi(strS(0), strS(1), strS(2), strS(3),
                                                              strBushuKaku, "_" & strS(11) & "_",
                                                              "_" & strYomi & "_",
                                                              intSoukaku)
                index += 1
            Next

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    'Kana対応表の処理
    Private Sub KanaSplit()
        Try
            ' Reads the kana table with the same row format and appends it after the three MJ602
            ' tables.
            Dim mjKana As New MJIH_01
            Dim strSplitData As String() = mjKana.TextData.Replace(vbCr, "").Split("/")

            ReDim Preserve arrayMJGJ(0 To UBound(arrayMJGJ) + strSplitData.Length)
            ReDim Preserve arrayBushuKakuYomi(0 To UBound(arrayBushuKakuYomi) + strSplitData.Length)
            For i As Integer = 0 To strSplitData.Length - 1
                Dim strS() As String = strSplitData(i).Split(",")
                arrayMJGJ(index) = New MJGJ(strS(0), strS(1), strS(2) & "_:U+" & strS(3), strS(2), strS(3),
                                            strS(4), strS(5))

                '部首画カラムの処理
                Dim strBushuKaku As String = "_" & strS(7) & "_" & strS(8) & "_" & strS(9) & "_" & strS(10) & "_"
                Dim strYomi As String = strS(12).Replace("・", "_")

                'GJ, MJU
                Dim intSoukaku As Integer = 0
                If strS(11) = "" Then
                    strS(11) = "0"
                    intSoukaku = 0
                Else
                    intSoukaku = CInt(strS(11))
                End If

                '8-26開始
                'GJ, MJU, Kana, LANBENEX
                arrayBushuKakuYomi(index) = New BushuKakuYomi(strS(0), strS(1), strS(2), strS(3),
                                                              strBushuKaku, "_" & strS(11) & "_",
                                                              "_" & strYomi & "_",
                                                              intSoukaku)
                index += 1
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    'GJ対応表の処理
    Private Sub GJSplit()
        Try
            ' Runs last, so its rows take the highest indexes in both arrays.
            Dim gj622 As New DWPI_01
            Dim strSplitData As String() = gj622.TextData.Replace(vbCr, "").Split("/")

            ReDim Preserve arrayMJGJ(0 To UBound(arrayMJGJ) + strSplitData.Length)
            ReDim Preserve arrayBushuKakuYomi(0 To UBound(arrayBushuKakuYomi) + strSplitData.Length)
            For i As Integer = 0 To strSplitData.Length - 1
                Dim strS() As String = strSplitData(i).Split(",")
                arrayMJGJ(index) = New MJGJ(strS(0), strS(1), strS(2) & "_:U+" & strS(3), strS(2), strS(3),
                                            strS(4), strS(5))

                '部首画カラムの処理
                Dim strBushuKaku As String = "_" & strS(7) & "_" & strS(8) & "_" & strS(9) & "_" & strS(10) & "_"
                Dim strYomi As String = strS(12).Replace("・", "_")

                'GJ, MJU
                Dim intSoukaku As Integer = 0
                If strS(11) = "" Then
                    strS(11) = "0"
                    intSoukaku = 0
                Else
                    intSoukaku = CInt(strS(11))
                End If

                '8-26開始
                'GJ, MJU, Kana, LANBENEX
                arrayBushuKakuYomi(index) = New BushuKakuYomi(strS(0), strS(1), strS(2), strS(3),
                                                              strBushuKaku, "_" & strS(11) & "_",
                                                              "_" & strYomi & "_",
                                                              intSoukaku)
                index += 1
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub


#End Region

    'MJInfo
    Private Sub MJInfoSplit()
    End Sub


#End Region


    Private Sub Form1_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed

    End Sub


#Region "IVS検索 (MJとPairs)"
    Private Sub btIVS検索_Click(sender As Object, e As EventArgs) Handles btIVS検索.Click

        Try
            ' SelectCharUnicode returns only the base code. An empty result, from a caret at the
            ' start or from a failure, skips the search entirely.
            Dim strSelectChar As String = SelectCharUnicode()
            If strSelectChar <> "" Then

                UnicodeLANBENEXSearch5(strSelectChar)

                ' Only a single hit is checked. When the code before the first underscore of the
                ' LANBENEX entry differs from the UCS entry with its first two characters dropped, the
                ' search is repeated with that code. An LANBENEX entry without an underscore makes
                ' Substring throw, which the catch reports.
                If intSearchCount = 1 Then
                    Dim UCS, LANBENEX As String

                    UCS = mjUCS(0)
                    LANBENEX = mjLANBENEX(0)
                    If LANBENEX <> "" Then
                        If UCS.Substring(2) = LANBENEX.Substring(0, LANBENEX.IndexOf("_")) Then
                            'GRとMJ番号に対応する文字が同じ
                        Else
                            '対象文字（LANBENEX）をGR文字に対応するものに変更
                            strSelectChar = LANBENEX.Substring(0, LANBENEX.IndexOf("_"))
                            UnicodeLANBENEXSearch5(strSelectChar)
                        End If
                    End If
                End If

                If intSearchCount = 0 Then
                    MessageBox.Show("該当なし", "IVS検索")
                Else
                    ' LBControlCreate5 receives the current hit count; when the retry above ran,
                    ' that is the count from the second search.
                    LBControlCreate5(intSearchCount)
                End If
            End If

            ' The label is updated only for a nonzero count, so a zero result leaves the earlier
            ' number on screen.
            If intSearchCount <> 0 Then
                lbSearchCount.Text = "(  " & intSearchCount.ToString & "  )"
            End If

            btIVS検索.Focus()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    'Kanaの見出しの検索
    Private Function KanaCheck(strChar As String) As Boolean
        Try
            Dim blnResult As Boolean = False

            'UcsKanaかどうか
            If strChar <> "" Then
                ' The result of CharToUnicode is read as hex. The bounds are exclusive, so only
                ' 3041 through 3096 count. Empty input, or a result that is not hex, gives False.
                Dim intTarget As Integer = Convert.ToInt32(CharToUnicode(strChar), 16)
                Dim intUnicodeStart As Integer = Convert.ToInt32("3040", 16)
                Dim intUnicodeEND As Integer = Convert.ToInt32("3097", 16)

                If intTarget < intUnicodeEND And intTarget > intUnicodeStart Then
                    blnResult = True
                End If
            End If

            Return blnResult

        Catch ex As Exception
            Return False
        End Try
    End Function


    'Hentai Kana
    Private Function HentaiKanaCheck(strUnicode As String) As Boolean
        Try
            Dim blnResult As Boolean = False

            If strUnicode <> "" Then
                ' Takes the code as hex text, not as a character. With exclusive bounds, only
                ' 1B001 through 1B11E give True.
                Dim intTarget As Integer = Convert.ToInt32(strUnicode, 16)
                Dim intUnicodeStart As Integer = Convert.ToInt32("1B000", 16)
                Dim intUnicodeEND As Integer = Convert.ToInt32("1B11F", 16)

                If intTarget < intUnicodeEND And intTarget > intUnicodeStart Then
                    blnResult = True
                End If
            End If

            Return blnResult

        Catch ex As Exception
            Return False
        End Try
    End Function


    'カーソル前一文字を選択
    Private Function SelectChar() As String

        Try
            Dim intPos As Integer = 0
            Dim strResult As String = ""

            ' Works on tbKana, not tbLANBENEX, and leaves the character before the caret selected
            ' instead of restoring the caret. A caret at position 0 returns an empty string. For a
            ' character outside the basic plane, only its low surrogate is returned.
            With tbKana
                intPos = .SelectionStart

                If intPos <> 0 Then
                    .Select(intPos - 1, 1)
                    strResult = .SelectedText
                End If
            End With

            Return strResult
        Catch ex As Exception
            Return ""
        End Try
    End Function

    'カーソル前の一文字の文字コードを取得する
    Private Function SelectCharUnicode() As String

        Try
            Dim strResult As String = ""

            Dim intPos As Integer = 0
            Dim strChar As String = ""
            Dim strLANBENEXPart As String = ""
            Dim strUCSPart As String = ""
            Dim strLANBENEXChar As String = ""

            Dim encBE As Encoding = Encoding.BigEndianUnicode

            With tbLANBENEX
                'カーソルの位置
                intPos = .SelectionStart
                If intPos <> 0 Then
                    .Select(intPos - 1, 1)
                    strChar = .SelectedText

                    ' A single unit that comes back as "FFFD" is taken as the low half of a pair.
                    ' Trace for base 845B followed by selector DB40 DD00, caret at 3: unit 2 gives
                    ' FFFD, and units 1 and 2 start with DB40. The selector therefore goes through
                    ' SPair2Unicode into strLANBENEXPart. Unit 0 is not FFFD, so strUCSPart
                    ' becomes "845B".
                    If Text2CodeBytes(strChar, encBE) = "FFFD" Then

                        .Select(intPos - 2, 2)
                        strLANBENEXChar = .SelectedText

                        '(13-00107 追加)
                        If Text2CodeBytes(strLANBENEXChar, encBE).IndexOf("DB40") = 0 Then
                            strLANBENEXPart = Text2CodeBytes(strLANBENEXChar, encBE)
                            strLANBENEXPart = SPair2Unicode(strLANBENEXPart)

                            .Select(intPos - 3, 1)
                            strChar = .SelectedText

                            strUCSPart = Text2CodeBytes(strChar, encBE)

                            ' If the base is itself a pair, the unit before the selector is again
                            ' FFFD, and the base is read from the two units ending there. Near the
                            ' start of the text a negative start makes Select throw; the catch
                            ' then returns an empty string without updating the three shared
                            ' fields.
                            If Text2CodeBytes(strChar, encBE) = "FFFD" Then
                                .Select(intPos - 4, 2)
                                strChar = .SelectedText

                                strUCSPart = Text2CodeBytes(strChar, encBE)
                                strUCSPart = SPair2Unicode(strUCSPart)
                            End If
                        Else

                            ' A pair that does not start with DB40 is a supplementary character
                            ' with no selector, so strLANBENEXPart stays empty.
                            .Select(intPos - 2, 2)
                            strChar = .SelectedText

                            strUCSPart = Text2CodeBytes(strChar, encBE)
                            strUCSPart = SPair2Unicode(strUCSPart)

                        End If


                    Else
                        .Select(intPos - 1, 1)
                        strChar = .SelectedText
                        strUCSPart = Text2CodeBytes(strChar, encBE)
                    End If
                Else
                    ' Caret at position 0: the message depends on whether the box is empty, and
                    ' the empty strUCSPart makes the caller skip the search.
                    If .Text.Length = 0 Then
                        MessageBox.Show("検索の対象となる文字を入力してください。" & vbCrLf & "カーソルは対象となる文字の直後にします。",
                                        "検索文字",
                                        MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                    Else
                        MessageBox.Show("カーソルを移動してください。" & vbCrLf & "カーソルは検索の対象となる文字の直後にします。",
                                        "カーソル位置",
                                        MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)

                    End If

                    tbLANBENEX.Select()
                    strUCSPart = ""
                End If

                ' Puts a plain caret back at the original position, because the selections above
                ' moved it.
                .Focus()
                .Select(intPos, 0)
            End With

            ' These fields keep the parsed parts for other code. strSelectUnicode is either the
            ' base code alone, or the base code, an underscore and the selector code.
            strSelectUCS = strUCSPart
            strSelectLANBENEX = strLANBENEXPart

            If strSelectLANBENEX = "" Then
                strSelectUnicode = strSelectUCS
            Else
                strSelectUnicode = strSelectUCS & "_" & strSelectLANBENEX
            End If

            ' Only the base code is returned; the selector reaches the search through
            ' strSelectLANBENEX.
            Return strUCSPart
        Catch ex As Exception
            Return ""
        End Try
    End Function

#End Region


End Class
