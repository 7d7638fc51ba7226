' Turns the character before the caret in tbIVD or tbKana into a hex code, searches the in-memory
' arrayMJGJ records by Unicode, MJ, Koseki or Juuki value, and maps those numbers back to a code.
' The *Search5 routines fill the parallel mj* arrays and the intSearchCount field. The
' SearchDataDisplay routines then read them, clear FlowLayoutPanel1 and hand the count to one of
' the LBControlCreate5 builders. A search must therefore run before any display, and DataDisplay
' relies entirely on what the last search left behind. SelectCharUnicodeIVD also stores the picked
' base code and its selector in the shared strSelect fields for use outside these routines.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    '参照によるコマンド用

    Private Function SelectCharUnicodeIVD() As String
        Try
            Dim strTmp1 As String = "" '一文字を格納
            Dim intTmpClick As Integer '一文字を得る為に
            Dim tmp1 As String = "" '一度に取得した一文字
            Dim HLSPair As String = ""   '二文字高位低位
            Dim HPair As String = ""    '二文字高位
            Dim strSelect As String = ""    '二文字の文字

            Dim encBE As System.Text.Encoding = System.Text.Encoding.BigEndianUnicode

            With tbIVD
                ' The caret index is used as an exclusive end: the code reads backwards from it,
                ' so the target character must sit just before the caret.
                intTmpClick = .SelectionStart
                ' At index 0 there is nothing before the caret, so no code can be read. HPair
                ' stays empty, which also makes the shared fields set after the With block empty.
                If intTmpClick = 0 Then 'カーソル位置0は現在操作中のテキストボックスを確定できない
                    If .Text.Length = 0 Then '文字が何も表示されていない時
                        Call MessageBox.Show("検索の対象となる文字を入力してください。" & ControlChars.CrLf &
                                             "カーソルは対象となる文字の直後にします。", "検索文字",
                                             MessageBoxButtons.OK, MessageBoxIcon.Information,
                                             MessageBoxDefaultButton.Button1)
                    Else
                        Call MessageBox.Show("カーソルを移動してください。" & ControlChars.CrLf &
                                             "カーソルは検索の対象となる文字の直後にします。", "カーソル位置",
                                             MessageBoxButtons.OK, MessageBoxIcon.Information,
                                             MessageBoxDefaultButton.Button1)
                    End If
                    tbLANBENEX.Select()
                    HPair = ""
                Else
                    ' Takes the single UTF-16 unit before the caret, which may be half of a
                    ' surrogate pair.
                    .Select(intTmpClick - 1, 1)
                    tmp1 = .SelectedText    '一字取得

                    ' BigEndianUnicode's default replacement fallback encodes a lone surrogate
                    ' half as U+FFFD. A result of FFFD therefore means the caret sits after the
                    ' second half of a pair, and two units must be read instead.
                    If Text2CodeBytes(tmp1, encBE) = "FFFD" Then '文字化け
                        .Select(intTmpClick - 2, 2)
                        HLSPair = .SelectedText '二文字取得

                        ' A pair whose code begins with DB40 is taken as the selector, so the base
                        ' character lies before it. For example, with a BMP kanji followed by such
                        ' a pair and the caret at 3: unit 2 gives FFFD, units 1–2 start with DB40,
                        ' and unit 0 becomes the base.
                        If (Text2CodeBytes(HLSPair, encBE)).IndexOf("DB40") = 0 Then
                            strSelect = Text2CodeBytes(HLSPair, encBE)
                            strSelect = SPair2Unicode(strSelect)

                            ' The base is first read as one unit at three before the caret. If
                            ' that unit is itself half of a pair (FFFD again), the two units
                            ' ending just before the selector are read instead. With too few
                            ' characters, Select gets a negative start and throws
                            ' ArgumentOutOfRangeException; the catch then returns empty and leaves
                            ' the shared fields unchanged.
                            .Select(intTmpClick - 3, 1)
                            strTmp1 = .SelectedText
                            HPair = Text2CodeBytes(strTmp1, encBE)
                            If Text2CodeBytes(strTmp1, encBE) = "FFFD" Then
                                .Select(intTmpClick - 4, 2)
                                strTmp1 = .SelectedText
                                HPair = Text2CodeBytes(strTmp1, encBE)
                                HPair = SPair2Unicode(HPair)
                            End If
                        Else
                            ' Without a DB40 prefix, the pair is itself the base supplementary
                            ' character, so strSelect stays empty and no selector is recorded.
                            .Select(intTmpClick - 2, 2)
                            strTmp1 = .SelectedText
                            HPair = Text2CodeBytes(strTmp1, encBE)
                            HPair = SPair2Unicode(HPair)
                        End If
                    Else
                        ' A normal BMP character needs no pairing; its own code is the base.
                        .Select(intTmpClick - 1, 1)
                        strTmp1 = .SelectedText
                        HPair = Text2CodeBytes(strTmp1, encBE)
                    End If
                End If

                ' Runs in every branch, including after the tbLANBENEX.Select() in the caret-at-0
                ' case, before the caret is put back where the user left it.
                .Focus()
                '選択制御しないと反転表示される
                .Select(intTmpClick, 0) '(開始,長さ)
            End With

            ' These fields are written only when no exception occurred. HPair holds the base code
            ' and strSelect holds the selector code.
            strSelectUCS = HPair
            strSelectLANBENEX = strSelect

            ' Joined with "_", the separator the dicLANBENEX values are split on; a character without a
            ' selector gives just its code.
            If strSelectLANBENEX = "" Then
                strSelectUnicode = strSelectUCS
            Else
                strSelectUnicode = strSelectUCS & "_" & strSelectLANBENEX
            End If

            ' Only the base code is returned. Given to UnicodeLANBENEXSearch5, it matches every
            ' row of that base, whatever selector was typed.
            Return HPair

        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Uses the same backward caret read as SelectCharUnicodeIVD, but on tbKana. The selector code
    ''' it finds is computed and dropped, and no shared fields are written, so only the base code
    ''' comes out.
    ''' </summary>
    Private Function SelectCharText() As String
        Try
            Dim strTmp1 As String = "" '一文字を格納
            Dim intTmpClick As Integer '一文字を得る為に
            Dim tmp1 As String = "" '一度に取得した一文字
            Dim HLSPair As String = ""   '二文字高位低位
            Dim HPair As String = ""    '二文字高位
            Dim strSelect As String = ""    '二文字の文字

            Dim encBE As System.Text.Encoding = System.Text.Encoding.BigEndianUnicode

            With tbKana
                intTmpClick = .SelectionStart
                If intTmpClick = 0 Then 'カーソル位置0は現在操作中のテキストボックスを確定できない
                    If .Text.Length = 0 Then '文字が何も表示されていない時
                        Call MessageBox.Show("検索の対象となる文字を入力してください。" & ControlChars.CrLf &
                                             "カーソルは対象となる文字の直後にします。", "検索文字",
                                             MessageBoxButtons.OK, MessageBoxIcon.Information,
                                             MessageBoxDefaultButton.Button1)
                    Else
                        Call MessageBox.Show("カーソルを移動してください。" & ControlChars.CrLf &
                                             "カーソルは検索の対象となる文字の直後にします。", "カーソル位置",
                                             MessageBoxButtons.OK, MessageBoxIcon.Information,
                                             MessageBoxDefaultButton.Button1)
                    End If
                    tbLANBENEX.Select()
                    HPair = ""
                Else
                    .Select(intTmpClick - 1, 1)
                    tmp1 = .SelectedText    '一字取得

                    If Text2CodeBytes(tmp1, encBE) = "FFFD" Then '文字化け
                        .Select(intTmpClick - 2, 2)
                        HLSPair = .SelectedText '二文字取得

                        If (Text2CodeBytes(HLSPair, encBE)).IndexOf("DB40") = 0 Then
                            strSelect = Text2CodeBytes(HLSPair, encBE)
                            strSelect = SPair2Unicode(strSelect)

                            .Select(intTmpClick - 3, 1)
                            strTmp1 = .SelectedText
                            HPair = Text2CodeBytes(strTmp1, encBE)
                            If Text2CodeBytes(strTmp1, encBE) = "FFFD" Then
                                .Select(intTmpClick - 4, 2)
                                strTmp1 = .SelectedText
                                HPair = Text2CodeBytes(strTmp1, encBE)
                                HPair = SPair2Unicode(HPair)
                            End If
                        Else
                            .Select(intTmpClick - 2, 2)
                            strTmp1 = .SelectedText
                            HPair = Text2CodeBytes(strTmp1, encBE)
                            HPair = SPair2Unicode(HPair)
                        End If
                    Else
                        .Select(intTmpClick - 1, 1)
                        strTmp1 = .SelectedText
                        HPair = Text2CodeBytes(strTmp1, encBE)
                    End If
                End If

                .Focus()
                '選択制御しないと反転表示される
                .Select(intTmpClick, 0) '(開始,長さ)
            End With

            Return HPair

        Catch ex As Exception
            Return ""
        End Try
    End Function

    Private Sub SearchDataDisplay5(strCharUnicode As String)
        Try
            ' The count is reset before the search, so a search that throws and is caught inside
            ' still reads as no hit here.
            intSearchCount = 0
            Call UnicodeLANBENEXSearch5(strCharUnicode)
            If intSearchCount = 0 Then  '該当なし
                Call MessageBox.Show("該当なし", "IVS検索")
            ElseIf TabControl1.SelectedTab.Name <> "" Then
                FlowLayoutPanel1.Controls.Clear()

                Select Case TabControl1.SelectedTab.Name
                    Case "TabPage2"
                        Call LBControlCreate5UCS(intSearchCount)
                    Case "TabPage3"
                        Call LBControlCreate5MJ(intSearchCount)
                    Case "TabPage4"
                        Call LBControlCreate5Koseki(intSearchCount)
                    Case "TabPage5"
                        Call LBControlCreate5Juuki(intSearchCount)
                End Select
            Else
                Call LBControlCreate5BushuYomi(intSearchCount)
            End If
        Catch ex As Exception
            Call MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub SearchDataDisplay5MJ(strCharUnicode As String)
        Try
            intSearchCount = 0
            Call UnicodeLANBENEXSearch5(strCharUnicode)

            ' The panel is cleared before the count is checked, so a search with no hits leaves it
            ' empty, unlike SearchDataDisplay5.
            FlowLayoutPanel1.Controls.Clear()
            If intSearchCount = 0 Then  '該当なし
                Call MessageBox.Show("該当なし", "IVS検索")
            Else
                Call LBControlCreate5MJ(intSearchCount)
            End If
        Catch ex As Exception
            Call MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub SearchDataDisplay5BushuYomi(strCharUnicode As String)
        Try
            intSearchCount = 0
            Call UnicodeLANBENEXSearch5(strCharUnicode)
            If intSearchCount = 0 Then  '該当なし
                Call MessageBox.Show("該当なし", "IVS検索")
            Else
                ' The panel is cleared only when there are hits, so a miss keeps the previous
                ' results on screen.
                FlowLayoutPanel1.Controls.Clear()
                Call LBControlCreate5BushuYomi(intSearchCount)
            End If
        Catch ex As Exception
            Call MessageBox.Show(ex.Message)
        End Try
    End Sub


    Private Sub DataDisplay(intSerchCount As Integer)
        Try
            ' Shows whatever the last search left in intSearchCount and the mj arrays, always with
            ' the MJ builder. Clearing comes first, so zero hits leaves the panel empty.
            FlowLayoutPanel1.Controls.Clear()
            If intSearchCount = 0 Then  '該当なし
                Call MessageBox.Show("該当なし", "IVS検索")
            Else
                Call LBControlCreate5MJ(intSearchCount)
            End If
        Catch ex As Exception
            Call MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the mj arrays with every record whose dicUnicode matches the built pattern, sorted by
    ''' dicLANBENEX, and sets intSearchCount.
    ''' </summary>
    Private Sub UnicodeLANBENEXSearch5(strUnicode As String)
        Try
            ' Only this search clears ListBox1; the MJ, Koseki and Juuki searches leave it as it
            ' is.
            ListBox1.Items.Clear()
            intSearchCount = 0

            ' In Like only ?, *, # and [ ] are wildcards; "+" and "_" are literal. dicUnicode holds
            ' UCS & "_:U+" & IVS, e.g. "U+4E00_:U+4E00_E0100", or "_:U+4E00_E0101" for an IVS-only
            ' row, so 4E00 becomes *U+4E00_* and finds every row of that base.
            strUnicode = "*U+" + strUnicode + "_*"
            ' The query is deferred: each Count below and the For Each loop enumerate arrayMJGJ
            ' again. Sorting by dicLANBENEX puts a base-only row, whose selector is empty, before
            ' its variants.
            Dim query = From MJGJ In arrayMJGJ
                        Where MJGJ.dicUnicode Like strUnicode
                        Order By MJGJ.dicLANBENEX
                        Select MJGJ

            ' With zero matches, ReDim to -1 gives zero-length arrays and the loop never runs. All
            ' eight arrays share one index, so element i of each one describes the same record.
            ReDim mjID(query.Count - 1)
            ReDim mjUnicode(query.Count - 1)
            ReDim mjMJ(query.Count - 1)
            ReDim mjKoseki(query.Count - 1)
            ReDim mjJuuki(query.Count - 1)
            ReDim mjUCS(query.Count - 1)
            ReDim mjLANBENEX(query.Count - 1)
            ReDim mjMapPUP(query.Count - 1)
            Dim i As Integer = 0
            For Each mj As MJGJ In query
                mjID(i) = mj.dicID
                mjUnicode(i) = mj.dicUnicode
                mjMJ(i) = mj.dicMJ
                mjKoseki(i) = mj.dicKoseki
                mjJuuki(i) = mj.dicJuuki
                mjUCS(i) = mj.dicUCS
                mjLANBENEX(i) = mj.dicLANBENEX

                If mjUCS(i) <> "" Then
                    UnicodeToChar(mjUCS(i).Substring(2))
                ElseIf mjLANBENEX(i) <> "" Then
                    Dim enc As System.Text.Encoding = System.Text.Encoding.Unicode
                    Dim bsUnicode As Byte()
                    Dim strUni As String = ""
                    Dim strUni2 As String
                    For Each strUni2 In mjLANBENEX(i).Split(System.Convert.ToChar("_"))
                        bsUnicode = UnicodeByteData(strUni2)
                        strUni += enc.GetString(bsUnicode)
                    Next
                End If
                i += 1
            Next
            ' The count is set only after every row is copied. If the copy throws partway, the
            ' count stays 0, which the display routines treat as no hit.
            intSearchCount = i
        Catch ex As Exception
            Call MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub MJSearch5(strMJNumber As String)
        Try
            intSearchCount = 0

            ' An exact match on dicMJ with no Order By, so results keep arrayMJGJ order. The
            ' arrays are filled in the same way as in UnicodeLANBENEXSearch5.
            Dim query = From MJGJ In arrayMJGJ
                        Where MJGJ.dicMJ = strMJNumber
                        Select MJGJ
            ReDim mjID(query.Count - 1)
            ReDim mjUnicode(query.Count - 1)
            ReDim mjMJ(query.Count - 1)
            ReDim mjKoseki(query.Count - 1)
            ReDim mjJuuki(query.Count - 1)
            ReDim mjUCS(query.Count - 1)
            ReDim mjLANBENEX(query.Count - 1)
            ReDim mjMapPUP(query.Count - 1)
            Dim i As Integer = 0
            For Each mj As MJGJ In query
                mjID(i) = mj.dicID
                mjUnicode(i) = mj.dicUnicode
                mjMJ(i) = mj.dicMJ
                mjKoseki(i) = mj.dicKoseki
                mjJuuki(i) = mj.dicJuuki
                mjUCS(i) = mj.dicUCS
                mjLANBENEX(i) = mj.dicLANBENEX
                If mjUCS(i) <> "" Then
                    UnicodeToChar(mjUCS(i).Substring(2))
                ElseIf mjLANBENEX(i) <> "" Then
                    Dim enc As System.Text.Encoding = System.Text.Encoding.Unicode
                    Dim bsUnicode As Byte()
                    Dim strUni As String = ""
                    Dim strUni2 As String
                    For Each strUni2 In mjLANBENEX(i).Split(System.Convert.ToChar("_"))
                        bsUnicode = UnicodeByteData(strUni2)
                        strUni += enc.GetString(bsUnicode)
                    Next
                End If
                i += 1
            Next
            intSearchCount = i
        Catch ex As Exception
            Call MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub KosekiSearch5(strKosekiNumber As String)
        Try
            intSearchCount = 0

            '戸籍統合文字番号
            Dim query = From MJGJ In arrayMJGJ
                        Where MJGJ.dicKoseki Like strKosekiNumber
                        Select MJGJ
            ' The match uses Like with the caller's string unchanged, so any ?, * or # in it act
            ' as wildcards, while a plain number matches only exactly.
            ReDim mjID(query.Count - 1)
            ReDim mjUnicode(query.Count - 1)
            ReDim mjMJ(query.Count - 1)
            ReDim mjKoseki(query.Count - 1)
            ReDim mjJuuki(query.Count - 1)
            ReDim mjUCS(query.Count - 1)
            ReDim mjLANBENEX(query.Count - 1)
            ReDim mjMapPUP(query.Count - 1)
            Dim i As Integer = 0
            For Each mj As MJGJ In query
                mjID(i) = mj.dicID
                mjUnicode(i) = mj.dicUnicode
                mjMJ(i) = mj.dicMJ
                mjKoseki(i) = mj.dicKoseki
                mjJuuki(i) = mj.dicJuuki
                mjUCS(i) = mj.dicUCS
                mjLANBENEX(i) = mj.dicLANBENEX
                If mjUCS(i) <> "" Then
                    UnicodeToChar(mjUCS(i).Substring(2))
                ElseIf mjLANBENEX(i) <> "" Then
                    Dim enc As System.Text.Encoding = System.Text.Encoding.Unicode
                    Dim bsUnicode As Byte()
                    Dim strUni As String = ""
                    Dim strUni2 As String
                    For Each strUni2 In mjLANBENEX(i).Split(System.Convert.ToChar("_"))
                        bsUnicode = UnicodeByteData(strUni2)
                        strUni += enc.GetString(bsUnicode)
                    Next
                End If
                i += 1
            Next
            intSearchCount = i
        Catch ex As Exception
            Call MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub JuukiSearch5(strJuukiCode As String)
        Try
            intSearchCount = 0

            '住基ネット統合文字番号
            Dim query = From MJGJ In arrayMJGJ
                        Where MJGJ.dicJuuki = strJuukiCode
                        Select MJGJ
            ' An exact comparison on the input as given. Unlike JuukiCodeToUnicodeSearch, the
            ' input is not uppercased here.
            ReDim mjID(query.Count - 1)
            ReDim mjUnicode(query.Count - 1)
            ReDim mjMJ(query.Count - 1)
            ReDim mjKoseki(query.Count - 1)
            ReDim mjJuuki(query.Count - 1)
            ReDim mjUCS(query.Count - 1)
            ReDim mjLANBENEX(query.Count - 1)
            ReDim mjMapPUP(query.Count - 1)
            Dim i As Integer = 0
            For Each mj As MJGJ In query
                mjID(i) = mj.dicID
                mjUnicode(i) = mj.dicUnicode
                mjMJ(i) = mj.dicMJ
                mjKoseki(i) = mj.dicKoseki
                mjJuuki(i) = mj.dicJuuki
                mjUCS(i) = mj.dicUCS
                mjLANBENEX(i) = mj.dicLANBENEX
                If mjUCS(i) <> "" Then
                    UnicodeToChar(mjUCS(i).Substring(2))
                ElseIf mjLANBENEX(i) <> "" Then
                    Dim enc As System.Text.Encoding = System.Text.Encoding.Unicode
                    Dim bsUnicode As Byte()
                    Dim strUni As String = ""
                    Dim strUni2 As String
                    For Each strUni2 In mjLANBENEX(i).Split(System.Convert.ToChar("_"))
                        bsUnicode = UnicodeByteData(strUni2)
                        strUni += enc.GetString(bsUnicode)
                    Next
                End If
                i += 1
            Next
            intSearchCount = i
        Catch ex As Exception
            Call MessageBox.Show(ex.Message)
        End Try
    End Sub

    'ＭＪ番号
    Private Function MJNumberToUnicodeSearch(strMJNumber As String) As String
        Try
            Dim query = From MJGJ In arrayMJGJ
                        Where MJGJ.dicMJ = strMJNumber
                        Select MJGJ
            ' Every match is visited and the last one wins. dicLANBENEX is preferred and returned
            ' whole, while dicUCS loses its first two characters (U+4E00 becomes 4E00). No match
            ' gives empty.
            Dim strUCS As String = ""
            For Each mj As MJGJ In query
                If mj.dicLANBENEX <> "" Then
                    strUCS = mj.dicLANBENEX
                ElseIf mj.dicUCS <> "" Then
                    strUCS = mj.dicUCS.Substring(2)
                Else
                    strUCS = ""
                End If
            Next
            Return strUCS
        Catch ex As Exception
            Return ""
        End Try
    End Function

    '住基番号
    Private Function JuukiCodeToUnicodeSearch(strS As String) As String
        Try
            ' The input is uppercased before the exact comparison, so lowercase input finds rows
            ' whose dicJuuki is stored in upper case.
            strS = strS.ToUpper() '大文字変換
            '住基ネット統合文字番号
            Dim query = From MJGJ In arrayMJGJ
                        Where MJGJ.dicJuuki = strS
                        Select MJGJ
            Dim strUCS As String = ""
            ' Uses the same rule as MJNumberToUnicodeSearch: the last match wins, dicLANBENEX is
            ' preferred, and no match gives empty.
            For Each mj As MJGJ In query
                If mj.dicLANBENEX <> "" Then
                    strUCS = mj.dicLANBENEX
                ElseIf mj.dicUCS <> "" Then
                    strUCS = mj.dicUCS.Substring(2)
                Else
                    strUCS = ""
                End If
            Next
            Return strUCS
        Catch ex As Exception
            Return ""
        End Try
    End Function

    '戸籍統合文字番号
    Private Function KosekiNumberToUnicodeSearch(strS As String) As String
        Try
            ' An exact equality match, unlike KosekiSearch5, which applies Like to the same field.
            Dim query = From MJGJ In arrayMJGJ
                        Where MJGJ.dicKoseki = strS
                        Select MJGJ
            Dim strUCS As String = ""
            For Each mj As MJGJ In query
                If mj.dicLANBENEX <> "" Then
                    strUCS = mj.dicLANBENEX
                ElseIf mj.dicUCS <> "" Then
                    strUCS = mj.dicUCS.Substring(2)
                Else
                    strUCS = ""
                End If
            Next
            Return strUCS
        Catch ex As Exception
            Return ""
        End Try
    End Function

End Class
