Option Explicit On

Imports System.Text

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds one cell per search hit, for entries 0 to intSearchCount - 1 of the bs* arrays, and
    ''' reuses the preallocated PBushuYomi or LBushuYomi control at the same slot. It does no
    ''' paging, so slot i shows entry i directly, unlike the overload that takes a page number.
    ''' </summary>
    Private Sub BushuLabelPictureBoxCreate()


        Try

            ' Clearing first takes every cell from the previous build out of the panel, so only
            ' this search's cells remain. The control objects stay in their arrays and are
            ' reconfigured below.
            FlowLayoutPanel2.Controls.Clear()


            ' Suspends the form's layout while controls are added. ResumeLayout(False) followed by
            ' PerformLayout after the loop forces a single layout pass at the end.
            Me.SuspendLayout()

            For intBYIndex As Integer = 0 To intSearchCount - 1

                ' Entries with neither a UCS nor an LANBENEX code get a picture box loaded from
                ' MJNumberToPNG. All others get a text label.
                If bsUCS(intBYIndex) = "" And bsLANBENEX(intBYIndex) = "" Then

                    ' The name must be "PBushuYomi" plus the 1-based slot.
                    ' PictureBoxBushuYomi_Click and PictureBoxBushuYomi_MouseEnter cut the first
                    ' 10 characters and parse the rest, so slot 0 becomes "PBushuYomi1" and parses
                    ' back to 0.
                    PBushuYomi(intBYIndex).Name = "PBushuYomi" & Convert.ToString(intBYIndex + 1)

                    PBushuYomi(intBYIndex).Size = New System.Drawing.Size(39, 39)
                    PBushuYomi(intBYIndex).Margin = New System.Windows.Forms.Padding(0, 0, 0, 0)
                    PBushuYomi(intBYIndex).SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
                    PBushuYomi(intBYIndex).BackColor = Me.FlowLayoutPanel1.BackColor
                    PBushuYomi(intBYIndex).BorderStyle = System.Windows.Forms.BorderStyle.None
                    PBushuYomi(intBYIndex).ContextMenuStrip = Me.ContextMenuStrip1
                    PBushuYomi(intBYIndex).Cursor = System.Windows.Forms.Cursors.Default

                    PBushuYomi(intBYIndex).Enabled = True

                    ' The box stays hidden while its image, font and colour are set and while it
                    ' is added to the panel. It is shown only once it sits in FlowLayoutPanel2.
                    PBushuYomi(intBYIndex).Visible = False

                    ' The PictureBox loads its image from the location that MJNumberToPNG returns
                    ' for this entry's MJ code.
                    PBushuYomi(intBYIndex).ImageLocation = MJNumberToPNG(bsMJ(intBYIndex))
                    PBushuYomi(intBYIndex).Font = New Font(MJFont, 20, FontStyle.Regular)
                    PBushuYomi(intBYIndex).ForeColor = Color.Black

                    FlowLayoutPanel2.Controls.Add(PBushuYomi(intBYIndex))  'flowLayoutPanel2への追加

                    PBushuYomi(intBYIndex).Visible = True


                Else

                    ' Same naming rule as the picture boxes. LabelBushuYomi_Click and
                    ' LabelBushuYomi_MouseEnter parse the digits that follow the 10-character
                    ' prefix "LBushuYomi".
                    LBushuYomi(intBYIndex).Name = "LBushuYomi" & Convert.ToString(intBYIndex + 1)

                    ' FlowLayoutPanel2 places its children in the order they were added, so this
                    ' Location does not decide where the label appears.
                    LBushuYomi(intBYIndex).Location = New System.Drawing.Point(10, 10)
                    LBushuYomi(intBYIndex).Size = New System.Drawing.Size(39, 39)
                    LBushuYomi(intBYIndex).TextAlign = System.Drawing.ContentAlignment.MiddleCenter
                    LBushuYomi(intBYIndex).BackColor = Me.FlowLayoutPanel1.BackColor
                    LBushuYomi(intBYIndex).BorderStyle = System.Windows.Forms.BorderStyle.None
                    LBushuYomi(intBYIndex).AutoSize = False

                    LBushuYomi(intBYIndex).ContextMenuStrip = Me.ContextMenuStrip1
                    LBushuYomi(intBYIndex).Cursor = System.Windows.Forms.Cursors.Default

                    LBushuYomi(intBYIndex).Enabled = True

                    LBushuYomi(intBYIndex).Visible = False

                    LBushuYomi(intBYIndex).Font = New Font(MJFont, 30, FontStyle.Regular)
                    LBushuYomi(intBYIndex).ForeColor = Color.Blue

                    FlowLayoutPanel2.Controls.Add(LBushuYomi(intBYIndex))  'flowLayoutPanel2への追加

                    LBushuYomi(intBYIndex).Visible = True

                End If

            Next intBYIndex

            Me.FlowLayoutPanel2.AutoScroll = True

            Me.ResumeLayout(False)
            Me.PerformLayout()


        Catch ex As Exception
            ' Any exception is shown as a message, and the method ends with only the cells added
            ' so far in the panel.
            MessageBox.Show(ex.Message)
        End Try

    End Sub


    ''' <summary>
    ''' Builds one page of the full entry list using labels only. intValue is the 1-based page from
    ''' NumUpDown, and slot i on that page shows entry (page - 1) * BY_CHARCOUNT + i.
    ''' </summary>
    Private Sub BushuLabelPictureBoxCreate(intValue As Integer)

        Try

            ListBox3.Items.Clear()           'テスト用リストボックスクリア

            FlowLayoutPanel2.Controls.Clear()


            Me.SuspendLayout()

            ' Converts the page number to 0-based. For example, page 3 with slot 5 maps to entry 2
            ' * BY_CHARCOUNT + 5.
            intValue -= 1
            Dim intBIndex As Integer = 0

            For intBYIndex As Integer = 0 To BY_CHARCOUNT - 1

                ' Slots past the last entry are skipped, so the final page can be partly filled.
                ' Valid entry indexes run from 0 to intBushuYomiCount - 1.
                If (intValue * BY_CHARCOUNT) + intBYIndex <= (intBushuYomiCount - 1) Then

                    LBushuYomi(intBYIndex).Name = "LBushuYomi" & Convert.ToString(intBYIndex + 1)
                    LBushuYomi(intBYIndex).Size = New System.Drawing.Size(48, 44)

                    LBushuYomi(intBYIndex).Margin = New System.Windows.Forms.Padding(0, 0, 0, 0)
                    LBushuYomi(intBYIndex).TextAlign = System.Drawing.ContentAlignment.MiddleCenter
                    LBushuYomi(intBYIndex).BackColor = Me.FlowLayoutPanel1.BackColor
                    LBushuYomi(intBYIndex).BorderStyle = System.Windows.Forms.BorderStyle.None
                    LBushuYomi(intBYIndex).Cursor = System.Windows.Forms.Cursors.Default
                    LBushuYomi(intBYIndex).Enabled = True

                    LBushuYomi(intBYIndex).Visible = False
                    ' The point size comes from intDicPoint, unlike the fixed 30-point size used
                    ' by the search-result builder above.
                    LBushuYomi(intBYIndex).Font = New Font(MJFont, intDicPoint, FontStyle.Regular)

                    'MJフォントにより漢字の色を登録  GJ フォント='黒' MJ09 フォント = '赤' MJ フォント='青'
                    Dim strMJFontType As String = bsMJ(intValue * BY_CHARCOUNT + intBYIndex)
                    ' "GJ" is tested before "MJ09". A code that does not start with "GJ" must be
                    ' at least four characters long, otherwise Substring(0, 4) throws, and the
                    ' Catch below shows the message and ends the build for the rest of the page.
                    If strMJFontType.Substring(0, 2) = "GJ" Then
                        LBushuYomi(intBYIndex).ForeColor = Color.Black
                    ElseIf strMJFontType.Substring(0, 4) = "MJ09" Then
                        LBushuYomi(intBYIndex).ForeColor = Color.Red
                    Else
                        LBushuYomi(intBYIndex).ForeColor = Color.Blue
                    End If


                    Dim strTempCode As String = ""
                    ' Here the UCS code wins when both are set, and its first two characters are
                    ' dropped. bsLANBENEX values are used whole. The click handler tries LANBENEX first.
                    If bsUCS(intValue * BY_CHARCOUNT + intBYIndex) <> "" Then
                        strTempCode = bsUCS(intValue * BY_CHARCOUNT + intBYIndex).Substring(2)
                    ElseIf bsLANBENEX(intValue * BY_CHARCOUNT + intBYIndex) <> "" Then
                        strTempCode = bsLANBENEX(intValue * BY_CHARCOUNT + intBYIndex)
                    End If
                    ' UnicodeToString turns the chosen code into the text the label displays. When
                    ' neither code is set, an empty string is passed.
                    LBushuYomi(intBYIndex).Text = UnicodeToString(strTempCode)


                    FlowLayoutPanel2.Controls.Add(LBushuYomi(intBYIndex))  'flowLayoutPanel2への追加

                    LBushuYomi(intBYIndex).Visible = True

                End If
            Next intBYIndex

            Me.FlowLayoutPanel2.AutoScroll = True

            Me.ResumeLayout(False)
            Me.PerformLayout()

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Builds one label per radical, for entries 0 to intBushuCount - 1 of bkBushu, reusing the
    ''' LBushu controls. Both callers in this file run BushuKakuSearch5 and LBushuControl first, so
    ''' the arrays hold the current filter before the labels are built.
    ''' </summary>
    Private Sub BushuKakuLabelCreate()

        Try

            FlowLayoutPanel2.Controls.Clear()

            Me.SuspendLayout()

            For intBKIndex As Integer = 0 To intBushuCount - 1

                ' LabelS_Click cuts the 6-character prefix "LBushu" and parses the rest, so the
                ' name must stay "LBushu" plus the 1-based index.
                LBushu(intBKIndex).Name = "LBushu" & Convert.ToString(intBKIndex + 1)
                LBushu(intBKIndex).Location = New System.Drawing.Point(10, 10)
                LBushu(intBKIndex).Size = New System.Drawing.Size(30, 29)
                LBushu(intBKIndex).TextAlign = System.Drawing.ContentAlignment.MiddleCenter
                LBushu(intBKIndex).BackColor = Me.FlowLayoutPanel1.BackColor
                LBushu(intBKIndex).BorderStyle = System.Windows.Forms.BorderStyle.None
                LBushu(intBKIndex).AutoSize = False
                LBushu(intBKIndex).Cursor = System.Windows.Forms.Cursors.Default
                LBushu(intBKIndex).Enabled = True
                LBushu(intBKIndex).Visible = False

                'flowLayoutPanel2への追加
                FlowLayoutPanel2.Controls.Add(LBushu(intBKIndex))

                LBushu(intBKIndex).Text = bkBushu(intBKIndex)
                LBushu(intBKIndex).Font = New Font(YFONT, 20, FontStyle.Regular)
                LBushu(intBKIndex).ForeColor = Color.Black
                LBushu(intBKIndex).Visible = True

            Next intBKIndex

            Me.FlowLayoutPanel2.AutoScroll = True

            Me.ResumeLayout(False)
            Me.PerformLayout()

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Handles clicks on the radical labels. It recovers the 0-based index from the name suffix
    ''' ("LBushu12" gives 11), moves the gray highlight from the previously selected label to this
    ''' one, and mirrors the choice in cmbBushu.
    ''' </summary>
    Private Sub LabelS_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LBushu1.Click, LBushu2.Click, LBushu3.Click, LBushu4.Click, LBushu5.Click, LBushu6.Click, LBushu7.Click, LBushu8.Click, LBushu9.Click, LBushu10.Click, LBushu11.Click, LBushu12.Click, LBushu13.Click, LBushu14.Click, LBushu15.Click, LBushu16.Click, LBushu17.Click, LBushu18.Click, LBushu19.Click, LBushu20.Click, LBushu21.Click, LBushu22.Click, LBushu23.Click, LBushu24.Click, LBushu25.Click, LBushu26.Click, LBushu27.Click, LBushu28.Click, LBushu29.Click, LBushu30.Click, LBushu31.Click, LBushu32.Click, LBushu33.Click, LBushu34.Click, LBushu35.Click, LBushu36.Click, LBushu37.Click, LBushu38.Click, LBushu39.Click, LBushu40.Click, LBushu41.Click, LBushu42.Click, LBushu43.Click, LBushu44.Click, LBushu45.Click, LBushu46.Click, LBushu47.Click, LBushu48.Click, LBushu49.Click, LBushu50.Click, LBushu51.Click, LBushu52.Click, LBushu53.Click, LBushu54.Click, LBushu55.Click, LBushu56.Click, LBushu57.Click, LBushu58.Click, LBushu59.Click, LBushu60.Click, LBushu61.Click, LBushu62.Click, LBushu63.Click, LBushu64.Click, LBushu65.Click, LBushu66.Click, LBushu67.Click, LBushu68.Click, LBushu69.Click, LBushu70.Click, LBushu71.Click, LBushu72.Click, LBushu73.Click, LBushu74.Click, LBushu75.Click, LBushu76.Click, LBushu77.Click, LBushu78.Click, LBushu79.Click, LBushu80.Click, LBushu81.Click, LBushu82.Click, LBushu83.Click, LBushu84.Click, LBushu85.Click, LBushu86.Click, LBushu87.Click, LBushu88.Click, LBushu89.Click, LBushu90.Click, LBushu91.Click, LBushu92.Click, LBushu93.Click, LBushu94.Click, LBushu95.Click, LBushu96.Click, LBushu97.Click, LBushu98.Click, LBushu99.Click, LBushu100.Click, LBushu101.Click, LBushu102.Click, LBushu103.Click, LBushu104.Click, LBushu105.Click, LBushu106.Click, LBushu107.Click, LBushu108.Click, LBushu109.Click, LBushu110.Click, LBushu111.Click, LBushu112.Click, LBushu113.Click, LBushu114.Click, LBushu115.Click, LBushu116.Click, LBushu117.Click, LBushu118.Click, LBushu119.Click, LBushu120.Click, LBushu121.Click, LBushu122.Click, LBushu123.Click, LBushu124.Click, LBushu125.Click, LBushu126.Click, LBushu127.Click, LBushu128.Click, LBushu129.Click, LBushu130.Click, LBushu131.Click, LBushu132.Click, LBushu133.Click, LBushu134.Click, LBushu135.Click, LBushu136.Click, LBushu137.Click, LBushu138.Click, LBushu139.Click, LBushu140.Click, LBushu141.Click, LBushu142.Click, LBushu143.Click, LBushu144.Click, LBushu145.Click, LBushu146.Click, LBushu147.Click, LBushu148.Click, LBushu149.Click, LBushu150.Click, LBushu151.Click, LBushu152.Click, LBushu153.Click, LBushu154.Click, LBushu155.Click, LBushu156.Click, LBushu157.Click, LBushu158.Click, LBushu159.Click, LBushu160.Click, LBushu161.Click, LBushu162.Click, LBushu163.Click, LBushu164.Click, LBushu165.Click, LBushu166.Click, LBushu167.Click, LBushu168.Click, LBushu169.Click, LBushu170.Click, LBushu171.Click, LBushu172.Click, LBushu173.Click, LBushu174.Click, LBushu175.Click, LBushu176.Click, LBushu177.Click, LBushu178.Click, LBushu179.Click, LBushu180.Click, LBushu181.Click, LBushu182.Click, LBushu183.Click, LBushu184.Click, LBushu185.Click, LBushu186.Click, LBushu187.Click, LBushu188.Click, LBushu189.Click, LBushu190.Click, LBushu191.Click, LBushu192.Click, LBushu193.Click, LBushu194.Click, LBushu195.Click, LBushu196.Click, LBushu197.Click, LBushu198.Click, LBushu199.Click, LBushu200.Click, LBushu201.Click, LBushu202.Click, LBushu203.Click, LBushu204.Click, LBushu205.Click, LBushu206.Click, LBushu207.Click, LBushu208.Click, LBushu209.Click, LBushu210.Click, LBushu211.Click, LBushu212.Click, LBushu213.Click, LBushu214.Click, LBushu215.Click

        Try

            Dim strLabelBushu As String = CType(sender, Label).Name
            Dim intBushuIndex As Integer = Convert.ToInt32(strLabelBushu.Substring(6, strLabelBushu.Length - 6)) - 1
            ' Me.intBushuIndex is the field holding the previous selection, while the local
            ' variable of the same name holds the new one. The old label is reset before the field
            ' is overwritten.
            LBushu(Me.intBushuIndex).BackColor = Me.FlowLayoutPanel1.BackColor
            LBushu(intBushuIndex).BackColor = Color.LightGray
            Me.intBushuIndex = intBushuIndex
            ' Setting SelectedIndex raises cmbBushu's SelectedIndexChanged event whenever the
            ' value actually changes, so any handler attached to it runs from here.
            Me.cmbBushu.SelectedIndex = intBushuIndex
            FlowLayoutPanel2.Focus()    'スクロールのためフォーカス設定
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Converts the reading box to katakana. StrConv's Katakana and Hiragana options need a
    ''' Japanese locale, which is why the locale ID 1041 is passed.
    ''' </summary>
    Private Sub btKatakana_Click(sender As Object, e As EventArgs) Handles btKatakana.Click
        Try
            tbYomi.Text = StrConv(tbYomi.Text, VbStrConv.Katakana, 1041)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same conversion as btKatakana_Click, but to hiragana.
    ''' </summary>
    Private Sub btHiragana_Click(sender As Object, e As EventArgs) Handles btHiragana.Click
        Try
            tbYomi.Text = StrConv(tbYomi.Text, VbStrConv.Hiragana, 1041)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Only moves focus to btBushuSoukaku. No search runs when the stroke count changes.
    ''' </summary>
    Private Sub cmbSoukaku_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbSoukaku.SelectedIndexChanged
        Try
            btBushuSoukaku.Focus()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Turns a stroke-count choice into the underscore-delimited pattern that BushuKakuSearch5
    ''' takes. It then reruns the three radical steps in this order: search, LBushuControl, then the
    ''' label build that reads their results.
    ''' </summary>
    Private Sub BushuKakuSearch(ByVal strBushuKaku As String)

        Try

            ' "すべて" becomes the pattern "_*_", and any other value is wrapped in underscores, so
            ' "3" becomes "_3_".
            If strBushuKaku = "すべて" Then
                strBushuKaku = "_*_"
            Else
                strBushuKaku = "_" & strBushuKaku & "_"
            End If

            BushuKakuSearch5(strBushuKaku)
            LBushuControl()
            BushuKakuLabelCreate()

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Builds the complete radical table with the "_*_" pattern, the same pattern BushuKakuSearch
    ''' uses for "すべて".
    ''' </summary>
    Private Sub BushuKakuTableCreate()

        Try

            BushuKakuSearch5("_*_")

            LBushuControl()

            BushuKakuLabelCreate()

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Handles clicks on text cells. It finds the entry behind the clicked label and highlights it,
    ''' and stores strSelectMJ and strSelectUnicode for use elsewhere. Depending on the mode it may
    ''' run a variant search into FlowLayoutPanel1, and then it writes the radicals, total strokes
    ''' and readings to lbCharInfo.
    ''' </summary>
    Private Sub LabelBushuYomi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LBushuYomi1.Click, LBushuYomi2.Click, LBushuYomi3.Click, LBushuYomi4.Click, LBushuYomi5.Click, LBushuYomi6.Click, LBushuYomi7.Click, LBushuYomi8.Click, LBushuYomi9.Click, LBushuYomi10.Click, LBushuYomi11.Click, LBushuYomi12.Click, LBushuYomi13.Click, LBushuYomi14.Click, LBushuYomi15.Click, LBushuYomi16.Click, LBushuYomi17.Click, LBushuYomi18.Click, LBushuYomi19.Click, LBushuYomi20.Click, LBushuYomi21.Click, LBushuYomi22.Click, LBushuYomi23.Click, LBushuYomi24.Click, LBushuYomi25.Click, LBushuYomi26.Click, LBushuYomi27.Click, LBushuYomi28.Click, LBushuYomi29.Click, LBushuYomi30.Click, LBushuYomi31.Click, LBushuYomi32.Click, LBushuYomi33.Click, LBushuYomi34.Click, LBushuYomi35.Click, LBushuYomi36.Click, LBushuYomi37.Click, LBushuYomi38.Click, LBushuYomi39.Click, LBushuYomi40.Click, LBushuYomi41.Click, LBushuYomi42.Click, LBushuYomi43.Click, LBushuYomi44.Click, LBushuYomi45.Click, LBushuYomi46.Click, LBushuYomi47.Click, LBushuYomi48.Click, LBushuYomi49.Click, LBushuYomi50.Click, LBushuYomi51.Click, LBushuYomi52.Click, LBushuYomi53.Click, LBushuYomi54.Click, LBushuYomi55.Click, LBushuYomi56.Click, LBushuYomi57.Click, LBushuYomi58.Click, LBushuYomi59.Click, LBushuYomi60.Click, LBushuYomi61.Click, LBushuYomi62.Click, LBushuYomi63.Click, LBushuYomi64.Click, LBushuYomi65.Click, LBushuYomi66.Click, LBushuYomi67.Click, LBushuYomi68.Click, LBushuYomi69.Click, LBushuYomi70.Click, LBushuYomi71.Click, LBushuYomi72.Click, LBushuYomi73.Click, LBushuYomi74.Click, LBushuYomi75.Click, LBushuYomi76.Click, LBushuYomi77.Click, LBushuYomi78.Click, LBushuYomi79.Click, LBushuYomi80.Click, LBushuYomi81.Click, LBushuYomi82.Click, LBushuYomi83.Click, LBushuYomi84.Click, LBushuYomi85.Click, LBushuYomi86.Click, LBushuYomi87.Click, LBushuYomi88.Click, LBushuYomi89.Click, LBushuYomi90.Click, LBushuYomi91.Click, LBushuYomi92.Click, LBushuYomi93.Click, LBushuYomi94.Click, LBushuYomi95.Click, LBushuYomi96.Click, LBushuYomi97.Click, LBushuYomi98.Click, LBushuYomi99.Click, LBushuYomi100.Click, LBushuYomi101.Click, LBushuYomi102.Click, LBushuYomi103.Click, LBushuYomi104.Click, LBushuYomi105.Click, LBushuYomi106.Click, LBushuYomi107.Click, LBushuYomi108.Click, LBushuYomi109.Click, LBushuYomi110.Click, LBushuYomi111.Click, LBushuYomi112.Click, LBushuYomi113.Click, LBushuYomi114.Click, LBushuYomi115.Click, LBushuYomi116.Click, LBushuYomi117.Click, LBushuYomi118.Click, LBushuYomi119.Click, LBushuYomi120.Click

        Try

            Dim strLabelBushuYomi As String = CType(sender, Label).Name
            ' "LBushuYomi" is 10 characters long, so "LBushuYomi7" yields slot 6.
            Dim intBushuIndex As Integer = Convert.ToInt32(strLabelBushuYomi.Substring(10, strLabelBushuYomi.Length - 10)) - 1
            ' Both arrays are reset at the previous slot, because the last selected cell may have
            ' been either a label or a picture box.
            LBushuYomi(Me.intBushuYomiIndex).BackColor = Me.FlowLayoutPanel1.BackColor
            PBushuYomi(Me.intBushuYomiIndex).BackColor = Me.FlowLayoutPanel1.BackColor
            LBushuYomi(intBushuIndex).BackColor = Color.LightGray
            Me.intBushuYomiIndex = intBushuIndex

            ' The slot plus the page offset gives the entry, matching the paging in
            ' BushuLabelPictureBoxCreate(intValue). NumUpDown.Value must still be the page that
            ' was built.
            Dim intMjIndex As Integer = Convert.ToInt32(NumUpDown.Value - 1) * BY_CHARCOUNT + intBushuIndex
            strSelectMJ = bsMJ(intMjIndex)

            Dim strTempCode As String = ""
            ' The priority here is the reverse of the page builder's: the LANBENEX code comes
            ' first, then the UCS code with its first two characters removed.
            If bsLANBENEX(intMjIndex) <> "" Then
                strTempCode = bsLANBENEX(intMjIndex)
            ElseIf bsUCS(intMjIndex) <> "" Then
                strTempCode = bsUCS(intMjIndex).Substring(2)
            End If

            strSelectUnicode = strTempCode

            Dim strBaseCode As String
            ' BaseUnicode derives the code used for searching. An empty result skips the search
            ' branches in both modes.
            strBaseCode = BaseUnicode(strTempCode)

            ' IVD mode runs no search here. It only shows intSearchCount as it currently stands,
            ' and a count of zero produces the "該当なし" message.
            If Me.rbIVD.Checked = True Then

                If strBaseCode <> "" Then
                    If intSearchCount = 0 Then
                        Me.lbSearchCount.Text = ""
                        MessageBox.Show("該当なし", "IVD検索")
                    Else
                        Me.lbSearchCount.Text = ("(  " & intSearchCount.ToString & "  )")
                    End If
                End If

            Else


                If strBaseCode <> "" Then
                    ' Every mode other than IVD searches by the base code, shows the hit count,
                    ' and then LBControlCreate5UCS builds that many result controls.
                    UnicodeLANBENEXSearch5(strBaseCode)
                    lbSearchCount.Text = ("(  " & intSearchCount.ToString & "  )")
                    LBControlCreate5UCS(intSearchCount)
                End If

            End If

            '部首の取得
            Dim strBushu() As String = bsBushu(intMjIndex).Split("_")    'にょう,土,三       　画数:数値　でソートされる
            ' Each non-empty field of bsBushu is an index into arrayBushu and is rendered as
            ' "radical (strokes画 id) ". blBushu puts ", " before every entry except the first, so
            ' "_4_7_" produces two entries joined by ", ".
            Dim sbBushu As New StringBuilder
            Dim blBushu As Boolean = False
            For intIndex As Integer = 0 To strBushu.Length - 1
                If strBushu(intIndex) <> "" Then
                    If blBushu = False Then
                        blBushu = True
                    Else
                        sbBushu.Append(", ")
                    End If
                    ' CInt throws on a non-numeric field. The Catch then shows the message, and
                    ' lbCharInfo keeps its previous text.
                    Dim intBI As Integer = CInt(strBushu(intIndex))
                    sbBushu.Append(arrayBushu(intBI).dicBushu)
                    sbBushu.Append(" (")
                    sbBushu.Append(arrayBushu(intBI).dicBushuKakusuu)
                    sbBushu.Append("画 ")
                    sbBushu.Append(arrayBushu(intBI).dicID)
                    sbBushu.Append(") ")
                End If
            Next

            '音読み、訓読みの取得
            Dim strYomi() As String = bsYomi(intMjIndex).Split("_")

            Dim strOn As String = "音 : "
            Dim strKun As String = "訓 : "

            For intIndex As Integer = 0 To strYomi.Length - 1           '読み取得

                If strYomi(intIndex) <> "" Then

                    ' Only the first character of a reading decides whether it counts as 音 or 訓.
                    Dim strTemp As Char = CChar(strYomi(intIndex).Substring(0, 1))

                    If Not IsHiragana(strTemp) Then
                        strOn &= strYomi(intIndex) & "・"
                    Else
                        strKun &= strYomi(intIndex) & "・"
                    End If
                End If
            Next
            ' If a kind has no readings, this trims the trailing space of "音 : " or "訓 : " instead
            ' of a separator.
            strOn = strOn.Substring(0, strOn.Length - 1)        'さいごの1文字削除
            strKun = strKun.Substring(0, strKun.Length - 1)

            ' Only the first two lines of the text differ between the modes, and the IVD text is
            ' prefixed with "(参考)". If neither radio button is checked, lbCharInfo keeps its
            ' previous text.
            If Me.rbLANBENEX.Checked = True Then
                lbCharInfo.Text = bsMJ(intMjIndex) & vbCrLf & "部首 : " & sbBushu.ToString & vbCrLf & "総画数 : " & bsIntkaku(intMjIndex) & vbCrLf & strOn & vbCrLf & strKun
            ElseIf Me.rbIVD.Checked = True Then
                lbCharInfo.Text = "(参考) " & bsMJ(intMjIndex) & " の文字情報" & vbCrLf & "部首 : " & sbBushu.ToString & vbCrLf & "総画数 : " & bsIntkaku(intMjIndex) & vbCrLf & strOn & vbCrLf & strKun
            End If


            FlowLayoutPanel2.Focus()    'スクロールのためフォーカス設定

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Builds the hover tooltip using the same name parsing and page offset as the click handler,
    ''' but shows only the readings. Here intMjIndex holds the slot and intBushuIndex holds the
    ''' entry, the reverse of the click handler's naming.
    ''' </summary>
    Private Sub LabelBushuYomi_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles LBushuYomi1.MouseEnter, LBushuYomi2.MouseEnter, LBushuYomi3.MouseEnter, LBushuYomi4.MouseEnter, LBushuYomi5.MouseEnter, LBushuYomi6.MouseEnter, LBushuYomi7.MouseEnter, LBushuYomi8.MouseEnter, LBushuYomi9.MouseEnter, LBushuYomi10.MouseEnter, LBushuYomi11.MouseEnter, LBushuYomi12.MouseEnter, LBushuYomi13.MouseEnter, LBushuYomi14.MouseEnter, LBushuYomi15.MouseEnter, LBushuYomi16.MouseEnter, LBushuYomi17.MouseEnter, LBushuYomi18.MouseEnter, LBushuYomi19.MouseEnter, LBushuYomi20.MouseEnter, LBushuYomi21.MouseEnter, LBushuYomi22.MouseEnter, LBushuYomi23.MouseEnter, LBushuYomi24.MouseEnter, LBushuYomi25.MouseEnter, LBushuYomi26.MouseEnter, LBushuYomi27.MouseEnter, LBushuYomi28.MouseEnter, LBushuYomi29.MouseEnter, LBushuYomi30.MouseEnter, LBushuYomi31.MouseEnter, LBushuYomi32.MouseEnter, LBushuYomi33.MouseEnter, LBushuYomi34.MouseEnter, LBushuYomi35.MouseEnter, LBushuYomi36.MouseEnter, LBushuYomi37.MouseEnter, LBushuYomi38.MouseEnter, LBushuYomi39.MouseEnter, LBushuYomi40.MouseEnter, LBushuYomi41.MouseEnter, LBushuYomi42.MouseEnter, LBushuYomi43.MouseEnter, LBushuYomi44.MouseEnter, LBushuYomi45.MouseEnter, LBushuYomi46.MouseEnter, LBushuYomi47.MouseEnter, LBushuYomi48.MouseEnter, LBushuYomi49.MouseEnter, LBushuYomi50.MouseEnter, LBushuYomi51.MouseEnter, LBushuYomi52.MouseEnter, LBushuYomi53.MouseEnter, LBushuYomi54.MouseEnter, LBushuYomi55.MouseEnter, LBushuYomi56.MouseEnter, LBushuYomi57.MouseEnter, LBushuYomi58.MouseEnter, LBushuYomi59.MouseEnter, LBushuYomi60.MouseEnter, LBushuYomi61.MouseEnter, LBushuYomi62.MouseEnter, LBushuYomi63.MouseEnter, LBushuYomi64.MouseEnter, LBushuYomi65.MouseEnter, LBushuYomi66.MouseEnter, LBushuYomi67.MouseEnter, LBushuYomi68.MouseEnter, LBushuYomi69.MouseEnter, LBushuYomi70.MouseEnter, LBushuYomi71.MouseEnter, LBushuYomi72.MouseEnter, LBushuYomi73.MouseEnter, LBushuYomi74.MouseEnter, LBushuYomi75.MouseEnter, LBushuYomi76.MouseEnter, LBushuYomi77.MouseEnter, LBushuYomi78.MouseEnter, LBushuYomi79.MouseEnter, LBushuYomi80.MouseEnter, LBushuYomi81.MouseEnter, LBushuYomi82.MouseEnter, LBushuYomi83.MouseEnter, LBushuYomi84.MouseEnter, LBushuYomi85.MouseEnter, LBushuYomi86.MouseEnter, LBushuYomi87.MouseEnter, LBushuYomi88.MouseEnter, LBushuYomi89.MouseEnter, LBushuYomi90.MouseEnter, LBushuYomi91.MouseEnter, LBushuYomi92.MouseEnter, LBushuYomi93.MouseEnter, LBushuYomi94.MouseEnter, LBushuYomi95.MouseEnter, LBushuYomi96.MouseEnter, LBushuYomi97.MouseEnter, LBushuYomi98.MouseEnter, LBushuYomi99.MouseEnter, LBushuYomi100.MouseEnter, LBushuYomi101.MouseEnter, LBushuYomi102.MouseEnter, LBushuYomi103.MouseEnter, LBushuYomi104.MouseEnter, LBushuYomi105.MouseEnter, LBushuYomi106.MouseEnter, LBushuYomi107.MouseEnter, LBushuYomi108.MouseEnter, LBushuYomi109.MouseEnter, LBushuYomi110.MouseEnter, LBushuYomi111.MouseEnter, LBushuYomi112.MouseEnter, LBushuYomi113.MouseEnter, LBushuYomi114.MouseEnter, LBushuYomi115.MouseEnter, LBushuYomi116.MouseEnter, LBushuYomi117.MouseEnter, LBushuYomi118.MouseEnter, LBushuYomi119.MouseEnter, LBushuYomi120.MouseEnter

        Try

            Dim strLabelBushuYomi As String = CType(sender, Label).Name
            Dim intMjIndex As Integer = Convert.ToInt32(strLabelBushuYomi.Substring(10, strLabelBushuYomi.Length - 10)) - 1
            Dim intBushuIndex As Integer = Convert.ToInt32(NumUpDown.Value - 1) * BY_CHARCOUNT + intMjIndex
            Dim strYomi() As String = bsYomi(intBushuIndex).Split("_")
            Dim strOn As String = "音 : "
            Dim strKun As String = "訓 : "
            For intIndex As Integer = 0 To strYomi.Length - 1           '読み取得
                If strYomi(intIndex) <> "" Then
                    Dim strTemp As Char = CChar(strYomi(intIndex).Substring(0, 1))
                    If Not IsHiragana(strTemp) Then
                        strOn &= strYomi(intIndex) & "・"
                    Else
                        strKun &= strYomi(intIndex) & "・"
                    End If
                End If
            Next
            strOn = strOn.Substring(0, strOn.Length - 1)
            strKun = strKun.Substring(0, strKun.Length - 1)
            ' The tooltip is rebuilt on every hover, so it always reflects the entry on the page
            ' currently shown.
            ToolTip2.SetToolTip(LBushuYomi(intMjIndex), strOn & vbCrLf & strKun)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Handles clicks on picture cells. In IVD mode it stops at once with a message. Otherwise it
    ''' highlights the cell, runs MJSearch5 on the entry's MJ code, rebuilds FlowLayoutPanel1 from
    ''' the hits, and fills lbCharInfo.
    ''' </summary>
    Private Sub PictureBoxBushuYomi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PBushuYomi1.Click, PBushuYomi2.Click, PBushuYomi3.Click, PBushuYomi4.Click, PBushuYomi5.Click, PBushuYomi6.Click, PBushuYomi7.Click, PBushuYomi8.Click, PBushuYomi9.Click, PBushuYomi10.Click, PBushuYomi11.Click, PBushuYomi12.Click, PBushuYomi13.Click, PBushuYomi14.Click, PBushuYomi15.Click, PBushuYomi16.Click, PBushuYomi17.Click, PBushuYomi18.Click, PBushuYomi19.Click, PBushuYomi20.Click, PBushuYomi21.Click, PBushuYomi22.Click, PBushuYomi23.Click, PBushuYomi24.Click, PBushuYomi25.Click, PBushuYomi26.Click, PBushuYomi27.Click, PBushuYomi28.Click, PBushuYomi29.Click, PBushuYomi30.Click, PBushuYomi31.Click, PBushuYomi32.Click, PBushuYomi33.Click, PBushuYomi34.Click, PBushuYomi35.Click, PBushuYomi36.Click, PBushuYomi37.Click, PBushuYomi38.Click, PBushuYomi39.Click, PBushuYomi40.Click, PBushuYomi41.Click, PBushuYomi42.Click, PBushuYomi43.Click, PBushuYomi44.Click, PBushuYomi45.Click, PBushuYomi46.Click, PBushuYomi47.Click, PBushuYomi48.Click, PBushuYomi49.Click, PBushuYomi50.Click, PBushuYomi51.Click, PBushuYomi52.Click, PBushuYomi53.Click, PBushuYomi54.Click, PBushuYomi55.Click, PBushuYomi56.Click, PBushuYomi57.Click, PBushuYomi58.Click, PBushuYomi59.Click, PBushuYomi60.Click, PBushuYomi61.Click, PBushuYomi62.Click, PBushuYomi63.Click, PBushuYomi64.Click, PBushuYomi65.Click, PBushuYomi66.Click, PBushuYomi67.Click, PBushuYomi68.Click, PBushuYomi69.Click, PBushuYomi70.Click, PBushuYomi71.Click, PBushuYomi72.Click, PBushuYomi73.Click, PBushuYomi74.Click, PBushuYomi75.Click, PBushuYomi76.Click, PBushuYomi77.Click, PBushuYomi78.Click, PBushuYomi79.Click, PBushuYomi80.Click, PBushuYomi81.Click, PBushuYomi82.Click, PBushuYomi83.Click, PBushuYomi84.Click, PBushuYomi85.Click, PBushuYomi86.Click, PBushuYomi87.Click, PBushuYomi88.Click, PBushuYomi89.Click, PBushuYomi90.Click, PBushuYomi91.Click, PBushuYomi92.Click, PBushuYomi93.Click, PBushuYomi94.Click, PBushuYomi95.Click, PBushuYomi96.Click, PBushuYomi97.Click, PBushuYomi98.Click, PBushuYomi99.Click, PBushuYomi100.Click, PBushuYomi101.Click, PBushuYomi102.Click, PBushuYomi103.Click, PBushuYomi104.Click, PBushuYomi105.Click, PBushuYomi106.Click, PBushuYomi107.Click, PBushuYomi108.Click, PBushuYomi109.Click, PBushuYomi110.Click, PBushuYomi111.Click, PBushuYomi112.Click, PBushuYomi113.Click, PBushuYomi114.Click, PBushuYomi115.Click, PBushuYomi116.Click, PBushuYomi117.Click, PBushuYomi118.Click, PBushuYomi119.Click, PBushuYomi120.Click

        Try

            ' The check runs before the highlight, so in IVD mode the selection and strSelectMJ
            ' stay as they were.
            If rbIVD.Checked Then
                MessageBox.Show("該当なし", "IVD検索")
                Return
            End If

            Dim strPictureBoxBushu As String = CType(sender, PictureBox).Name
            Dim intBushuIndex As Integer = Convert.ToInt32(strPictureBoxBushu.Substring(10, strPictureBoxBushu.Length - 10)) - 1
            LBushuYomi(Me.intBushuYomiIndex).BackColor = Me.FlowLayoutPanel1.BackColor
            PBushuYomi(Me.intBushuYomiIndex).BackColor = Me.FlowLayoutPanel1.BackColor
            PBushuYomi(intBushuIndex).BackColor = Color.LightGray
            Me.intBushuYomiIndex = intBushuIndex

            Dim intMjIndex As Integer = Convert.ToInt32(NumUpDown.Value - 1) * BY_CHARCOUNT + intBushuIndex
            Dim strMJCode As String = bsMJ(intMjIndex)
            strSelectMJ = strMJCode
            MJSearch5(strMJCode)
            ' FlowLayoutPanel1 is cleared after MJSearch5 has set intSearchCount and before
            ' LBControlCreate5MJ rebuilds it with that many controls.
            FlowLayoutPanel1.Controls.Clear()
            LBControlCreate5MJ(intSearchCount)

            '部首の取得
            Dim strBushu() As String = bsBushu(intMjIndex).Split("_")    'にょう,土,三       　画数:数値　でソートされる
            Dim strBushuKanji As String = ""

            For intIndex As Integer = 0 To strBushu.Length - 1
                If strBushu(intIndex) <> "" Then
                    Dim intBI As Integer = CInt(strBushu(intIndex))
                    ' The format here is "strokes画 radical(id)", which differs from the label
                    ' click handler, and every entry ends in " ,".
                    strBushuKanji &= (arrayBushu(intBI).dicBushuKakusuu) & "画 " & (arrayBushu(intBI).dicBushu) & "(" & (arrayBushu(intBI).dicID) & ")"
                    strBushuKanji &= " ,"
                End If
            Next

            ' Drops only the final comma, which leaves a trailing space. An entry with no radicals
            ' leaves the string empty, so Substring(0, -1) throws, the Catch ends the handler, and
            ' lbCharInfo is not updated.
            strBushuKanji = strBushuKanji.Substring(0, strBushuKanji.Length - 1)

            '音読み、訓読みの取得
            Dim strYomi() As String = bsYomi(intMjIndex).Split("_")
            Dim strOn As String = "音 : "
            Dim strKun As String = "訓 : "
            For intIndex As Integer = 0 To strYomi.Length - 1           '読み取得
                If strYomi(intIndex) <> "" Then
                    Dim strTemp As Char = CChar(strYomi(intIndex).Substring(0, 1))
                    If Not IsHiragana(strTemp) Then
                        strOn &= strYomi(intIndex) & "・"
                    Else
                        strKun &= strYomi(intIndex) & "・"
                    End If
                End If
            Next
            strOn = strOn.Substring(0, strOn.Length - 1)        'さいごの1文字削除
            strKun = strKun.Substring(0, strKun.Length - 1)
            ' The text is written the same way in every mode, because IVD mode has already
            ' returned above.
            lbCharInfo.Text = bsMJ(intMjIndex) & vbCrLf & "部首 : " & strBushuKanji & vbCrLf & "総画数 : " & bsIntkaku(intMjIndex) & vbCrLf & strOn & vbCrLf & strKun
            FlowLayoutPanel2.Focus()    'スクロールのためフォーカス設定

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Builds the same readings tooltip as LabelBushuYomi_MouseEnter, attached to the picture box
    ''' at the hovered slot.
    ''' </summary>
    Private Sub PictureBoxBushuYomi_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PBushuYomi1.MouseEnter, PBushuYomi2.MouseEnter, PBushuYomi3.MouseEnter, PBushuYomi4.MouseEnter, PBushuYomi5.MouseEnter, PBushuYomi6.MouseEnter, PBushuYomi7.MouseEnter, PBushuYomi8.MouseEnter, PBushuYomi9.MouseEnter, PBushuYomi10.MouseEnter, PBushuYomi11.MouseEnter, PBushuYomi12.MouseEnter, PBushuYomi13.MouseEnter, PBushuYomi14.MouseEnter, PBushuYomi15.MouseEnter, PBushuYomi16.MouseEnter, PBushuYomi17.MouseEnter, PBushuYomi18.MouseEnter, PBushuYomi19.MouseEnter, PBushuYomi20.MouseEnter, PBushuYomi21.MouseEnter, PBushuYomi22.MouseEnter, PBushuYomi23.MouseEnter, PBushuYomi24.MouseEnter, PBushuYomi25.MouseEnter, PBushuYomi26.MouseEnter, PBushuYomi27.MouseEnter, PBushuYomi28.MouseEnter, PBushuYomi29.MouseEnter, PBushuYomi30.MouseEnter, PBushuYomi31.MouseEnter, PBushuYomi32.MouseEnter, PBushuYomi33.MouseEnter, PBushuYomi34.MouseEnter, PBushuYomi35.MouseEnter, PBushuYomi36.MouseEnter, PBushuYomi37.MouseEnter, PBushuYomi38.MouseEnter, PBushuYomi39.MouseEnter, PBushuYomi40.MouseEnter, PBushuYomi41.MouseEnter, PBushuYomi42.MouseEnter, PBushuYomi43.MouseEnter, PBushuYomi44.MouseEnter, PBushuYomi45.MouseEnter, PBushuYomi46.MouseEnter, PBushuYomi47.MouseEnter, PBushuYomi48.MouseEnter, PBushuYomi49.MouseEnter, PBushuYomi50.MouseEnter, PBushuYomi51.MouseEnter, PBushuYomi52.MouseEnter, PBushuYomi53.MouseEnter, PBushuYomi54.MouseEnter, PBushuYomi55.MouseEnter, PBushuYomi56.MouseEnter, PBushuYomi57.MouseEnter, PBushuYomi58.MouseEnter, PBushuYomi59.MouseEnter, PBushuYomi60.MouseEnter, PBushuYomi61.MouseEnter, PBushuYomi62.MouseEnter, PBushuYomi63.MouseEnter, PBushuYomi64.MouseEnter, PBushuYomi65.MouseEnter, PBushuYomi66.MouseEnter, PBushuYomi67.MouseEnter, PBushuYomi68.MouseEnter, PBushuYomi69.MouseEnter, PBushuYomi70.MouseEnter, PBushuYomi71.MouseEnter, PBushuYomi72.MouseEnter, PBushuYomi73.MouseEnter, PBushuYomi74.MouseEnter, PBushuYomi75.MouseEnter, PBushuYomi76.MouseEnter, PBushuYomi77.MouseEnter, PBushuYomi78.MouseEnter, PBushuYomi79.MouseEnter, PBushuYomi80.MouseEnter, PBushuYomi81.MouseEnter, PBushuYomi82.MouseEnter, PBushuYomi83.MouseEnter, PBushuYomi84.MouseEnter, PBushuYomi85.MouseEnter, PBushuYomi86.MouseEnter, PBushuYomi87.MouseEnter, PBushuYomi88.MouseEnter, PBushuYomi89.MouseEnter, PBushuYomi90.MouseEnter, PBushuYomi91.MouseEnter, PBushuYomi92.MouseEnter, PBushuYomi93.MouseEnter, PBushuYomi94.MouseEnter, PBushuYomi95.MouseEnter, PBushuYomi96.MouseEnter, PBushuYomi97.MouseEnter, PBushuYomi98.MouseEnter, PBushuYomi99.MouseEnter, PBushuYomi100.MouseEnter, PBushuYomi101.MouseEnter, PBushuYomi102.MouseEnter, PBushuYomi103.MouseEnter, PBushuYomi104.MouseEnter, PBushuYomi105.MouseEnter, PBushuYomi106.MouseEnter, PBushuYomi107.MouseEnter, PBushuYomi108.MouseEnter, PBushuYomi109.MouseEnter, PBushuYomi110.MouseEnter, PBushuYomi111.MouseEnter, PBushuYomi112.MouseEnter, PBushuYomi113.MouseEnter, PBushuYomi114.MouseEnter, PBushuYomi115.MouseEnter, PBushuYomi116.MouseEnter, PBushuYomi117.MouseEnter, PBushuYomi118.MouseEnter, PBushuYomi119.MouseEnter, PBushuYomi120.MouseEnter

        Try

            Dim strPictureBoxBushuYomi As String = CType(sender, PictureBox).Name
            Dim intMjIndex As Integer = Convert.ToInt32(strPictureBoxBushuYomi.Substring(10, strPictureBoxBushuYomi.Length - 10)) - 1
            Dim intBushuIndex As Integer = Convert.ToInt32(NumUpDown.Value - 1) * BY_CHARCOUNT + intMjIndex

            Dim strYomi() As String = bsYomi(intBushuIndex).Split("_")
            Dim strOn As String = "音 : "
            Dim strKun As String = "訓 : "

            For intIndex As Integer = 0 To strYomi.Length - 1
                If strYomi(intIndex) <> "" Then
                    Dim strTemp As Char = CChar(strYomi(intIndex).Substring(0, 1))
                    If Not IsHiragana(strTemp) Then
                        strOn &= strYomi(intIndex) & "・"
                    Else
                        strKun &= strYomi(intIndex) & "・"
                    End If
                End If
            Next

            strOn = strOn.Substring(0, strOn.Length - 1)
            strKun = strKun.Substring(0, strKun.Length - 1)
            ToolTip2.SetToolTip(PBushuYomi(intMjIndex), strOn & vbCrLf & strKun)

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Returns True only for code points strictly between 0x3040 and 0x3097, with both limits
    ''' excluded. So "あ" (0x3042) counts, while katakana such as "カ" (0x30AB) does not. Any
    ''' exception gives False.
    ''' </summary>
    Private Function IsHiragana(ByVal ch As Char) As Boolean

        Try

            Dim blRtn As Boolean = False

            If ch <> "" Then

                ' CharToUnicode returns hex text such as "3042", which is parsed back to an
                ' integer in base 16.
                Dim intChar As Integer = Convert.ToInt32(CharToUnicode(ch), 16)

                'ひらがな判定
                Dim intHStart As Integer = Convert.ToInt32("3040", 16)
                Dim intHEnd As Integer = Convert.ToInt32("3097", 16)

                If intChar < intHEnd And intChar > intHStart Then
                    blRtn = True
                End If

            End If

            Return blRtn

        Catch

            Return False

        End Try

    End Function

    ''' <summary>
    ''' Converts a string to uppercase 4-digit hex code units separated by spaces. The UTF-16LE
    ''' bytes are paired into code units, and a high surrogate is merged with the following unit
    ''' through SPToUnicode. For "あ" the bytes are 42 and 30, and the result is "3042".
    ''' </summary>
    Private Function CharToUnicode(ByVal te As String) As String

        Try

            Dim bytes As Byte() = System.Text.Encoding.Unicode.GetBytes(te)
            Dim strHigh As String = ""
            Dim strLow As String = ""
            ' The upper bound bytes.Length gives bytes.Length + 1 slots, more than the
            ' bytes.Length / 2 that get filled. At least one slot therefore stays Nothing, and in
            ' VB Nothing compares equal to "", which ends the loop below.
            Dim moji() As String = New String(bytes.Length) {}
            Dim intValue As Integer = 0

            For intIndex As Integer = 0 To bytes.Length - 2 Step 2
                ' Pads each byte to two hex digits. "00" & "3" becomes "003", and keeping the last
                ' two characters leaves "03".
                strHigh = "00" & System.Convert.ToString(bytes(intIndex), 16).ToUpper
                strLow = "00" & System.Convert.ToString(bytes(intIndex + 1), 16).ToUpper
                strHigh = strHigh.Substring(strHigh.Length - 2, 2)
                strLow = strLow.Substring(strLow.Length - 2, 2)
                ' UTF-16LE stores the low-order byte first, so the second byte holds the
                ' high-order half and is written first.
                moji(intValue) = strLow & strHigh
                intValue = intValue + 1
            Next intIndex

            Dim strUnicode As String = ""
            Dim strSpUnicode As String = ""
            Dim intIndex2 As Integer = 0

            Do Until moji(intIndex2) = ""
                Dim intMoji As Integer = Convert.ToInt32(moji(intIndex2), 16)
                ' 55295 and 56320 are 0xD7FF and 0xDC00, so the test matches high surrogates
                ' 0xD800 to 0xDBFF. The extra increment makes the pair use up two slots.
                If intMoji > 55295 And intMoji < 56320 Then
                    strSpUnicode = SPToUnicode(moji(intIndex2), moji(intIndex2 + 1))
                    strUnicode &= strSpUnicode & " "
                    intIndex2 = intIndex2 + 1
                Else
                    strSpUnicode = moji(intIndex2)
                    strUnicode &= strSpUnicode & " "
                End If
                intIndex2 += 1
            Loop

            Return strUnicode.Trim

        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return ""
        End Try

    End Function

    ''' <summary>
    ''' Rebuilds the page for the new NumUpDown value, but only when blNumUpDown is already True. A
    ''' change that arrives while the flag is False is skipped and only sets the flag. Every change
    ''' also re-enables the control.
    ''' </summary>
    Private Sub NumUpDown_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDown.ValueChanged

        Try

            If blNumUpDown = True Then BushuLabelPictureBoxCreate(CInt(NumUpDown.Value))
            ' Because this line re-enables the control, btBushuIndexTable_Click has to set Enabled
            ' = False after it changes Value.
            NumUpDown.Enabled = True
            blNumUpDown = True

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Fills cmbBushu from the radical arrays that BushuSearch5 produces. Item 0 always reads
    ''' "指定なし". Every other item reads "strokes画  :  radical", with "・name" appended when bkBushuMei
    ''' is set, so item i corresponds to radical index i.
    ''' </summary>
    Private Sub BushuListCreate()

        Try

            BushuSearch5()

            For intBushu As Integer = 0 To intBushuCount - 1
                If intBushu = 0 Then
                    cmbBushu.Items.Add("指定なし")
                ElseIf bkBushuMei(intBushu) <> "" Then
                    cmbBushu.Items.Add(bkBushuKakusuu(intBushu) & "画  :  " & bkBushu(intBushu) & "・" & bkBushuMei(intBushu))
                Else
                    cmbBushu.Items.Add(bkBushuKakusuu(intBushu) & "画  :  " & bkBushu(intBushu))
                End If
            Next

            ' Selecting item 0 raises SelectedIndexChanged whenever the index actually changes.
            Me.cmbBushu.SelectedIndex = 0

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Looks up one MJ code in arrayBushuKakuYomi with LINQ and writes the raw record to ListBox2.
    ''' It then writes the radicals, total strokes and readings to lbCharInfo, using the same
    ''' radical format as LabelBushuYomi_Click.
    ''' </summary>
    Private Sub BushuSoukakuSearch5MJ(strMJNumber As String)

        Try

            ListBox2.Items.Clear()

            'MJの検索
            Dim queMJ = From p In arrayBushuKakuYomi Where p.dicMJ = strMJNumber Select p
            ' ElementAt(0) takes only the first match, so duplicate codes after it are ignored.
            ' When there is no match it throws, and the Catch shows the message with lbCharInfo
            ' unchanged.
            Dim dic = queMJ.ElementAt(0)
            ' Writes the record's MJ code, radical field, total strokes and readings as one line
            ' joined by ":".
            ListBox2.Items.Add(dic.dicMJ & ":" & dic.dicBushu & ":" & dic.dicIntSoukaku.ToString & ":" & dic.dicYomi)

            '部首の取得
            Dim strBushu() As String = dic.dicBushu.Split("_")    'にょう,土,三       　画数:数値　でソートされる
            Dim strBushuKanji As String = ""
            Dim blBushu As Boolean = False
            For intIndex As Integer = 0 To strBushu.Length - 1
                If strBushu(intIndex) <> "" Then
                    If blBushu = False Then
                        blBushu = True
                    Else
                        strBushuKanji &= ", "
                    End If
                    Dim intBushu As Integer = CInt(strBushu(intIndex))
                    strBushuKanji &= (arrayBushu(intBushu).dicBushu) & " (" & (arrayBushu(intBushu).dicBushuKakusuu) & "画 " & (arrayBushu(intBushu).dicID) & ") "
                End If
            Next

            '音読み、訓読みの取得
            Dim strYomi() As String = dic.dicYomi.Split("_")
            Dim strOn As String = "音 : "
            Dim strKun As String = "訓 : "
            For intIndex As Integer = 0 To strYomi.Length - 1
                If strYomi(intIndex) <> "" Then
                    Dim strTemp As Char = CChar(strYomi(intIndex).Substring(0, 1))
                    If Not IsHiragana(strTemp) Then
                        strOn &= strYomi(intIndex) & "・"
                    Else
                        strKun &= strYomi(intIndex) & "・"
                    End If
                End If
            Next

            strOn = strOn.Substring(0, strOn.Length - 1)
            strKun = strKun.Substring(0, strKun.Length - 1)


            '文字情報表示
            lbCharInfo.Text = dic.dicMJ & vbCrLf & "部首 : " & strBushuKanji & vbCrLf & "総画数 : " & dic.dicIntSoukaku.ToString & vbCrLf & strOn & vbCrLf & strKun

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub


    ''' <summary>
    ''' Switches to the radical index view. NumUpDown is pinned to page 1 and disabled, the count
    ''' labels are blanked, and FlowLayoutPanel2 is rebuilt with every radical.
    ''' </summary>
    Private Sub btBushuIndexTable_Click(sender As Object, e As EventArgs) Handles btBushuIndexTable.Click

        Try

            With NumUpDown
                ' Value is set while the old range is still in force, before Maximum and Minimum
                ' narrow to 1. A change can raise ValueChanged, which may rebuild page 1 and
                ' re-enable the control, so Enabled = False comes last.
                .Value = 1
                .Maximum = 1
                .Minimum = 1
                ' BackColor on the right is the form's own, so the disabled control takes on the
                ' form's colour.
                .BackColor = BackColor
                .Enabled = False
            End With

            lbBushuYomiCount.Text = ""
            lbNUMMax.Text = ""
            ' BushuKakuTableCreate clears the panel again through BushuKakuLabelCreate, so the
            ' cells are also removed here even if the radical search fails.
            FlowLayoutPanel2.Controls.Clear()

            BushuKakuTableCreate()

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub


End Class
