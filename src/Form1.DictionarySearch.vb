' Searches an in-memory list of kanji records (arrayBushuKakuYomi) using Like patterns on the
' radical, total-stroke and reading strings, and sorts the hits by numeric stroke count. Each
' hit's fields are copied into the form-level bs* arrays, which are re-sized on every search and
' share one index per hit. The stroke searches leave the stroke range in minIntkaku and
' maxIntkaku, and the three-pattern search sets the hit count and page count. Comma-separated
' codes become text through UnicodeByteData, and LKanaControl must fill LKana before
' KanaLabelCreate lays the labels out.
Option Strict Off
Imports System.Text

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'LANBENEX

    '平仮名ボタン用


#Region " 部首検索"

    'IVS検索
    Private Sub AllBushuMaxMinKakusuu(ByVal strBushu As String)

        ' Collects the records whose whole dicBushu string matches the radical, stores them in the
        ' bs* arrays in stroke order, and reports the count and the stroke range; an empty
        ' argument selects all records.
        Try
            Me.ListBox1.Items.Clear()
            Me.minIntkaku = 0
            Me.maxIntkaku = 0
            Me.intSearchCount = 0

            ' Underscore is a literal in Like; only *, ?, # and [] are wildcards. So "140" becomes
            ' "_140_", which matches only a dicBushu equal to "_140_", while "_*_" matches any
            ' value that starts and ends with an underscore.
            If strBushu = "" Then
                strBushu = "_*_" '全て検索
            Else
                strBushu = "_" & strBushu & "_"
            End If

            ' q is deferred, so each q.Count() below and the For Each run the filter and sort over
            ' arrayBushuKakuYomi again.
            Dim q = From n In arrayBushuKakuYomi Where n.dicBushu Like strBushu Order By n.dicIntSoukaku Select n
            MessageBox.Show(q.Count.ToString)

            ' With no hits the bounds are 0 To -1, which gives empty arrays. The loop is then
            ' skipped, Min throws, the Catch shows the message, and minIntkaku and maxIntkaku stay
            ' 0.
            ReDim bsID(0 To q.Count() - 1)
            ReDim bsUCS(0 To q.Count() - 1)
            ReDim bsLANBENEX(0 To q.Count() - 1)
            ReDim bsMJ(0 To q.Count() - 1)
            ReDim bsBushu(0 To q.Count() - 1)
            ReDim bsUchikaku(0 To q.Count() - 1)
            ReDim bsSoukaku(0 To q.Count() - 1)
            ReDim bsYomi(0 To q.Count() - 1)
            ReDim bsIntkaku(0 To q.Count() - 1)

            Dim B As Integer = 0
            ' B is the shared index: the n-th hit in stroke order lands at slot n of every array
            ' assigned below, so one index reads one whole record across them.
            For Each a In q
                bsID(B) = a.dicID
                bsUCS(B) = a.dicUCS
                bsLANBENEX(B) = a.dicLANBENEX
                bsMJ(B) = a.dicMJ
                bsBushu(B) = a.dicBushu
                bsSoukaku(B) = a.dicSoukaku
                bsYomi(B) = a.dicYomi
                bsIntkaku(B) = a.dicIntSoukaku
                ' A record whose numeric stroke count is 0 is flagged by showing its dicMJ value.
                If bsIntkaku(B) = 0 Then
                    MessageBox.Show(bsMJ(B))
                End If
                B = B + 1
            Next

            ' Because the query is ordered by dicIntSoukaku, Min and Max are the first and last
            ' elements; for example, hits with 3, 5 and 9 strokes show "3:9".
            Me.minIntkaku = bsIntkaku.Min
            Me.maxIntkaku = bsIntkaku.Max
            MessageBox.Show(Me.minIntkaku.ToString & ":" & Me.maxIntkaku.ToString)
            Me.lbBushuYomiCount.Text = B.ToString

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Same collection as AllBushuMaxMinKakusuu, except the radical may appear anywhere in
    ''' dicBushu, and neither intSearchCount nor lbBushuYomiCount is touched.
    ''' </summary>
    Private Sub BushuMaxMinKakusuu(ByVal strBushu As String)

        Try
            Me.ListBox1.Items.Clear()
            Me.minIntkaku = 0
            Me.maxIntkaku = 0

            If strBushu = "" Then
                strBushu = "_*_" '全て検索
            Else
                ' For "140" the pattern is "*_140_*", which matches "_140_" and also a longer
                ' value such as "_12_140_" that contains it between underscores.
                strBushu = "*_" & strBushu & "_*" '前後あいまい検索
            End If

            Dim q = From n In arrayBushuKakuYomi Where n.dicBushu Like strBushu Order By n.dicIntSoukaku Select n


            ReDim bsID(0 To q.Count() - 1)
            ReDim bsUCS(0 To q.Count() - 1)
            ReDim bsLANBENEX(0 To q.Count() - 1)
            ReDim bsMJ(0 To q.Count() - 1)
            ReDim bsBushu(0 To q.Count() - 1)
            ReDim bsUchikaku(0 To q.Count() - 1)
            ReDim bsSoukaku(0 To q.Count() - 1)
            ReDim bsYomi(0 To q.Count() - 1)
            ReDim bsIntkaku(0 To q.Count() - 1)

            Dim B As Integer = 0
            For Each a In q
                bsID(B) = a.dicID
                bsUCS(B) = a.dicUCS
                bsLANBENEX(B) = a.dicLANBENEX
                bsMJ(B) = a.dicMJ
                bsBushu(B) = a.dicBushu
                bsSoukaku(B) = a.dicSoukaku
                bsYomi(B) = a.dicYomi
                bsIntkaku(B) = a.dicIntSoukaku
                If bsIntkaku(B) = 0 Then
                    MessageBox.Show(bsMJ(B))
                End If
                B = B + 1
            Next

            ' With no hits, Min throws here and the values stay at the 0 set before the search.
            Me.minIntkaku = bsIntkaku.Min
            Me.maxIntkaku = bsIntkaku.Max

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    'IVS検索
    Private Sub BushuSoukakuSearch5(ByVal strBushu As String, ByVal strSoukaku As String, ByVal strYomi As String)

        ' Finds records whose radicals, total strokes and readings match the three Like patterns,
        ' sorted by total strokes, then sets up paging of 80 per page.
        Try
            ' intBushuYomiCount is both the write index into the bs* arrays during the loop and
            ' the hit count used for paging afterward.
            Me.ListBox1.Items.Clear()
            Me.intBushuYomiCount = 0

            ' The patterns come in the stored forms' shape: "*_12_*" or "_*_" for dicBushu
            ' ("_140____"), "_8_" or "_*_" for dicSoukaku ("_12_"), "*_くず_*" or "*_*_*" for dicYomi.
            Dim q = From n In arrayBushuKakuYomi Where n.dicBushu Like strBushu _
                    And n.dicSoukaku Like strSoukaku And n.dicYomi Like strYomi _
                    Order By n.dicIntSoukaku _
                    Select n

            ReDim bsID(0 To q.Count() - 1)
            ReDim bsUCS(0 To q.Count() - 1)
            ReDim bsLANBENEX(0 To q.Count() - 1)
            ReDim bsMJ(0 To q.Count() - 1)
            ReDim bsBushu(0 To q.Count() - 1)
            ReDim bsUchikaku(0 To q.Count() - 1)
            ReDim bsSoukaku(0 To q.Count() - 1)
            ReDim bsYomi(0 To q.Count() - 1)
            ReDim bsIntkaku(0 To q.Count() - 1)

            For Each a In q
                ''IVS全検索
                bsID(intBushuYomiCount) = a.dicID
                bsUCS(intBushuYomiCount) = a.dicUCS
                bsLANBENEX(intBushuYomiCount) = a.dicLANBENEX
                bsMJ(intBushuYomiCount) = a.dicMJ
                bsBushu(intBushuYomiCount) = a.dicBushu
                bsSoukaku(intBushuYomiCount) = a.dicSoukaku
                bsYomi(intBushuYomiCount) = a.dicYomi
                bsIntkaku(intBushuYomiCount) = a.dicIntSoukaku
                ' A UCS value wins over LANBENEX. The first two characters are dropped before
                ' conversion.
                If bsUCS(intBushuYomiCount) <> "" Then
                    ' Substring(2) needs at least two characters; a shorter non-empty UCS value
                    ' throws and ends the whole search in the Catch.
                    UnicodeToChar(bsUCS(intBushuYomiCount).Substring(2))
                ElseIf bsLANBENEX(intBushuYomiCount) <> "" Then
                    Dim enc As Encoding = System.Text.Encoding.Unicode
                    Dim bytes() As Byte
                    Dim strResult As String = ""
                    ' The LANBENEX field holds underscore-separated codes. Each code becomes bytes that
                    ' are read as UTF-16LE and then joined.
                    Dim strCodes() As String = bsLANBENEX(intBushuYomiCount).Split(Convert.ToChar("_"))
                    For k As Integer = 0 To strCodes.Length - 1
                        bytes = UnicodeByteData(strCodes(k))
                        strResult = strResult & enc.GetString(bytes)
                    Next
                End If
                intBushuYomiCount += 1
            Next
            ' With no hits, lbNUMMax is cleared and NumUpDown.Maximum goes back to one page.
            If intBushuYomiCount = 0 Then
                MessageBox.Show("該当なし")
                lbBushuYomiCount.Text = intBushuYomiCount.ToString
                lbNUMMax.Text = ""
                Me.NumUpDown.Maximum = 1
                Exit Sub
            Else
                ' A non-zero count is shown in parentheses, for example "(  161  )". lbNUMMax is
                ' cleared so an old page range does not remain when all hits fit on one page.
                lbBushuYomiCount.Text = "(  " & intBushuYomiCount.ToString & "  )"
                lbNUMMax.Text = ""
                Dim numMax As Double
                ' The / operator divides as Double, so Ceiling rounds a partial page up. For
                ' example, 161 hits at 80 per page give 2.0125, so 3 pages and "1 - 3"; exactly 80
                ' hits give 1 page and leave lbNUMMax empty.
                numMax = Math.Ceiling(intBushuYomiCount / BY_CHARCOUNT)
                ' Assigning the Double to the Decimal Maximum compiles because Option Strict is
                ' Off. This caps the page selector at the page count.
                Me.NumUpDown.Maximum = numMax
                If numMax > 1 Then
                    lbNUMMax.Text = "1 - " & numMax.ToString
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

#End Region

#Region " ローマ字→漢字"

    ''' <summary>
    ''' Converts the comma-separated codes in tbRoma to text. Each piece becomes bytes through
    ''' UnicodeByteData, the bytes are decoded as UTF-16 little-endian, and the pieces are joined in
    ''' input order.
    ''' </summary>
    Private Sub btRoma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btRoma.Click
        Try
            Dim enc As Encoding = System.Text.Encoding.Unicode
            Dim strVar As String = Me.tbRoma.Text
            Dim byte漢() As Byte
            Dim str漢 As String = ""
            ' Empty input still yields one empty piece, and "a,,b" yields three pieces with an
            ' empty middle one; every piece goes to UnicodeByteData.
            Dim str漢If() As String = strVar.Split(Convert.ToChar(","))
            For i漢 As Integer = 0 To str漢If.Length - 1
                byte漢 = UnicodeByteData(str漢If(i漢))
                str漢 = str漢 & enc.GetString(byte漢)
            Next
            ' tbKaten is replaced only after every piece has converted; any exception leaves it
            ' unchanged and shows its message.
            Me.tbKaten.Text = str漢


        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

#End Region

#Region "仮名ボタン作成-Labelの配列生成"

    ''' <summary>
    ''' Creates 55 Label objects and stores them in LKana at indices 0 to 54 so other code can reach
    ''' them by index. LKana must already hold at least 55 slots, or an assignment throws into the
    ''' Catch.
    ''' </summary>
    Private Sub LKanaControl()
        Try
            Me.LKana1 = New System.Windows.Forms.Label
            Me.LKana2 = New System.Windows.Forms.Label
            Me.LKana3 = New System.Windows.Forms.Label
            Me.LKana4 = New System.Windows.Forms.Label
            Me.LKana5 = New System.Windows.Forms.Label
            Me.LKana6 = New System.Windows.Forms.Label
            Me.LKana7 = New System.Windows.Forms.Label
            Me.LKana8 = New System.Windows.Forms.Label
            Me.LKana9 = New System.Windows.Forms.Label
            Me.LKana10 = New System.Windows.Forms.Label
            Me.LKana11 = New System.Windows.Forms.Label
            Me.LKana12 = New System.Windows.Forms.Label
            Me.LKana13 = New System.Windows.Forms.Label
            Me.LKana14 = New System.Windows.Forms.Label
            Me.LKana15 = New System.Windows.Forms.Label
            Me.LKana16 = New System.Windows.Forms.Label
            Me.LKana17 = New System.Windows.Forms.Label
            Me.LKana18 = New System.Windows.Forms.Label
            Me.LKana19 = New System.Windows.Forms.Label
            Me.LKana20 = New System.Windows.Forms.Label
            Me.LKana21 = New System.Windows.Forms.Label
            Me.LKana22 = New System.Windows.Forms.Label
            Me.LKana23 = New System.Windows.Forms.Label
            Me.LKana24 = New System.Windows.Forms.Label
            Me.LKana25 = New System.Windows.Forms.Label
            Me.LKana26 = New System.Windows.Forms.Label
            Me.LKana27 = New System.Windows.Forms.Label
            Me.LKana28 = New System.Windows.Forms.Label
            Me.LKana29 = New System.Windows.Forms.Label
            Me.LKana30 = New System.Windows.Forms.Label
            Me.LKana31 = New System.Windows.Forms.Label
            Me.LKana32 = New System.Windows.Forms.Label
            Me.LKana33 = New System.Windows.Forms.Label
            Me.LKana34 = New System.Windows.Forms.Label
            Me.LKana35 = New System.Windows.Forms.Label
            Me.LKana36 = New System.Windows.Forms.Label
            Me.LKana37 = New System.Windows.Forms.Label
            Me.LKana38 = New System.Windows.Forms.Label
            Me.LKana39 = New System.Windows.Forms.Label
            Me.LKana40 = New System.Windows.Forms.Label
            Me.LKana41 = New System.Windows.Forms.Label
            Me.LKana42 = New System.Windows.Forms.Label
            Me.LKana43 = New System.Windows.Forms.Label
            Me.LKana44 = New System.Windows.Forms.Label
            Me.LKana45 = New System.Windows.Forms.Label
            Me.LKana46 = New System.Windows.Forms.Label
            Me.LKana47 = New System.Windows.Forms.Label
            Me.LKana48 = New System.Windows.Forms.Label
            Me.LKana49 = New System.Windows.Forms.Label
            Me.LKana50 = New System.Windows.Forms.Label
            Me.LKana51 = New System.Windows.Forms.Label
            Me.LKana52 = New System.Windows.Forms.Label
            Me.LKana53 = New System.Windows.Forms.Label
            Me.LKana54 = New System.Windows.Forms.Label
            Me.LKana55 = New System.Windows.Forms.Label

            ' Index i holds LKana(i + 1), which matches the name "LKana" & (i + 1) that
            ' KanaLabelCreate gives each label.
            Me.LKana(0) = Me.LKana1
            Me.LKana(1) = Me.LKana2
            Me.LKana(2) = Me.LKana3
            Me.LKana(3) = Me.LKana4
            Me.LKana(4) = Me.LKana5
            Me.LKana(5) = Me.LKana6
            Me.LKana(6) = Me.LKana7
            Me.LKana(7) = Me.LKana8
            Me.LKana(8) = Me.LKana9

            Me.LKana(9) = Me.LKana10
            Me.LKana(10) = Me.LKana11
            Me.LKana(11) = Me.LKana12
            Me.LKana(12) = Me.LKana13
            Me.LKana(13) = Me.LKana14
            Me.LKana(14) = Me.LKana15
            Me.LKana(15) = Me.LKana16
            Me.LKana(16) = Me.LKana17
            Me.LKana(17) = Me.LKana18

            Me.LKana(18) = Me.LKana19
            Me.LKana(19) = Me.LKana20
            Me.LKana(20) = Me.LKana21
            Me.LKana(21) = Me.LKana22
            Me.LKana(22) = Me.LKana23
            Me.LKana(23) = Me.LKana24
            Me.LKana(24) = Me.LKana25
            Me.LKana(25) = Me.LKana26
            Me.LKana(26) = Me.LKana27

            Me.LKana(27) = Me.LKana28
            Me.LKana(28) = Me.LKana29
            Me.LKana(29) = Me.LKana30
            Me.LKana(30) = Me.LKana31
            Me.LKana(31) = Me.LKana32
            Me.LKana(32) = Me.LKana33
            Me.LKana(33) = Me.LKana34
            Me.LKana(34) = Me.LKana35
            Me.LKana(35) = Me.LKana36

            Me.LKana(36) = Me.LKana37
            Me.LKana(37) = Me.LKana38
            Me.LKana(38) = Me.LKana39
            Me.LKana(39) = Me.LKana40
            Me.LKana(40) = Me.LKana41
            Me.LKana(41) = Me.LKana42
            Me.LKana(42) = Me.LKana43
            Me.LKana(43) = Me.LKana44
            Me.LKana(44) = Me.LKana45

            Me.LKana(45) = Me.LKana46
            Me.LKana(46) = Me.LKana47
            Me.LKana(47) = Me.LKana48
            Me.LKana(48) = Me.LKana49
            Me.LKana(49) = Me.LKana50
            Me.LKana(50) = Me.LKana51
            Me.LKana(51) = Me.LKana52
            Me.LKana(52) = Me.LKana53
            Me.LKana(53) = Me.LKana54
            Me.LKana(54) = Me.LKana55

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Refills FlowLayoutPanel2 with one label per KanaIndex entry, using the labels LKanaControl
    ''' created. LKanaControl must run first, and KanaIndex may have at most as many entries as
    ''' LKana, or the loop fails partway through.
    ''' </summary>
    Private Sub KanaLabelCreate()
        Try
            ' Clearing first lets repeated calls re-add the same label objects without duplicating
            ' them in the panel.
            Me.FlowLayoutPanel2.Controls.Clear()

            Me.SuspendLayout()

            Dim i As Integer
            For i = 0 To Me.KanaIndex.Length - 1
                LKana(i).Name = "LKana" & Convert.ToString(i + 1)
                ' FlowLayoutPanel places its children in the order they are added, so this
                ' Location does not decide where the label appears.
                LKana(i).Location = New System.Drawing.Point(10, 10)
                LKana(i).Size = New System.Drawing.Size(27, 40)
                LKana(i).TextAlign = ContentAlignment.MiddleCenter
                ' The labels take FlowLayoutPanel1's background color, not that of
                ' FlowLayoutPanel2, which holds them.
                LKana(i).BackColor = Me.FlowLayoutPanel1.BackColor
                LKana(i).BorderStyle = BorderStyle.None
                LKana(i).AutoSize = False
                LKana(i).Cursor = System.Windows.Forms.Cursors.Default
                LKana(i).Enabled = True
                LKana(i).Visible = False

                Dim s As String = ""
                ' The full-width asterisk marks an empty slot. The label is still added, with
                ' blank text, so the kana after it keep their places in the flow.
                If KanaIndex(i) = "＊" Then
                    s = ""
                Else
                    s = KanaIndex(i)
                End If
                LKana(i).Text = s


                ' A new 20-point Regular font in YFONT is created for each label on every call.
                LKana(i).Font = New System.Drawing.Font(YFONT, 20, System.Drawing.FontStyle.Regular)
                LKana(i).ForeColor = System.Drawing.Color.Black
                Me.FlowLayoutPanel2.Controls.Add(LKana(i))
                LKana(i).Visible = True
            Next
            Me.FlowLayoutPanel2.AutoScroll = False
            ' Layout is suspended on the form during the loop. ResumeLayout(False) skips the
            ' pending layout, and PerformLayout then runs it once for all the added labels.
            Me.ResumeLayout(False)
            Me.PerformLayout()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

End Class
