' Holds the record classes for the character dictionaries and the form handlers that switch
' between search modes, build the kana grid, open the enlarged-glyph window and run the GJ-number
' search. Switching modes shows and hides the search buttons and input boxes, removes or re-adds
' TabPage2 to TabPage5, and clears the result panel so nothing from the old mode stays on screen.
' The kana grid's 55 cells are indexed in KanaIndex, and clicks on them are tracked through
' intKanaIndex. The expansion menus turn a label's name into an index into the mj* arrays. The GJ
' search fills the parallel bs* arrays and sets the page count on NumUpDown. Every handler catches
' its own exceptions and shows the message in a box, so a failure stops only that handler.
Imports System.Text
Imports System.Runtime.InteropServices

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'MJ文字情報クラス
    Private Class MJBushu
        ''' <summary>
        ''' Every field is a string exactly as passed in, stroke counts included, so nothing here is
        ''' parsed or checked.
        ''' </summary>
        Public dicID As String
        Public dicKakusuu As String
        Public dicUnicode As String
        Public dicBushu As String
        Public dicBushuMei As String
        Public dicBushuKakusuu As String
        ''' <summary>
        ''' All six parameters are strings, so the compiler can't catch swapped arguments; callers
        ''' must keep the order id, stroke count, Unicode, radical, radical name, radical stroke
        ''' count.
        ''' </summary>
        Public Sub New(id As String, kakusuu As String, unicode As String, bushu As String, bushumei As String, bushukakusuu As String)
            dicID = id
            dicKakusuu = kakusuu
            dicUnicode = unicode
            dicBushu = bushu
            dicBushuMei = bushumei
            dicBushuKakusuu = bushukakusuu
        End Sub
    End Class

    'IVD情報クラス
    Private Class IVD
        ''' <summary>
        ''' One IVD entry: ID, LANBENEX, category and info text.
        ''' </summary>
        Public dicID As String
        Public dicLANBENEX As String
        Public dicCategory As String
        Public dicInfo As String
        ''' <summary>
        ''' Positional string constructor: id, LANBENEX, category, info.
        ''' </summary>
        Public Sub New(id As String, lanbenex As String, category As String, info As String)
            dicID = id
            dicLANBENEX = lanbenex
            dicCategory = category
            dicInfo = info
        End Sub
    End Class

    'かな文字情報クラス
    Private Class Kana
        ''' <summary>
        ''' Each field is stored as given; no field is parsed or validated.
        ''' </summary>
        Public dicID As String
        Public dicMJ As String
        Public dicCharName As String
        Public dicUnicode As String
        Public dicMoji As String
        Public dicMojiUnicode As String
        Public dicOnka As String
        Public dicKoseki As String
        Public dicGaku As String
        ''' <summary>
        ''' All nine parameters are strings in positional order, so a swapped argument compiles and
        ''' fails silently.
        ''' </summary>
        Public Sub New(id As String, mj As String, charname As String, unicode As String, moji As String, mojiunicode As String, onka As String, koseki As String, gaku As String)
            dicID = id
            dicMJ = mj
            dicCharName = charname
            dicUnicode = unicode
            dicMoji = moji
            dicMojiUnicode = mojiunicode
            dicOnka = onka
            dicKoseki = koseki
            dicGaku = gaku
        End Sub
    End Class

    'MJGJ情報クラス
    Private Class MJGJ
        ''' <summary>
        ''' One MJ/GJ record, holding the Unicode value, UCS code and LANBENEX sequence together.
        ''' </summary>
        Public dicID As String
        Public dicMJ As String
        Public dicUnicode As String
        Public dicUCS As String
        Public dicLANBENEX As String
        Public dicKoseki As String
        Public dicJuuki As String
        ''' <summary>
        ''' Seven positional strings: id, MJ, Unicode, UCS, LANBENEX, koseki, juuki.
        ''' </summary>
        Public Sub New(id As String, mj As String, unicode As String, ucs As String, lanbenex As String, koseki As String, juuki As String)
            dicID = id
            dicMJ = mj
            dicUnicode = unicode
            dicUCS = ucs
            dicLANBENEX = lanbenex
            dicKoseki = koseki
            dicJuuki = juuki
        End Sub
    End Class

    'MJ文字部首読み/画数情報クラス
    Private Class BushuKakuYomi
        Public dicID As String
        Public dicMJ As String
        Public dicUCS As String
        Public dicLANBENEX As String
        Public dicBushu As String
        Public dicSoukaku As String
        Public dicYomi As String
        ''' <summary>
        ''' Integer copy of the total stroke count, kept beside the string dicSoukaku; GJSearch5
        ''' copies it into bsIntkaku.
        ''' </summary>
        Public dicIntSoukaku As Integer
        ''' <summary>
        ''' The last argument is the only non-string one and fills dicIntSoukaku.
        ''' </summary>
        Public Sub New(id As String, mj As String, ucs As String, lanbenex As String, bushu As String, soukaku As String, yomi As String, intkaku As Integer)
            dicID = id
            dicMJ = mj
            dicUCS = ucs
            dicLANBENEX = lanbenex
            dicBushu = bushu
            dicSoukaku = soukaku
            dicYomi = yomi
            dicIntSoukaku = intkaku
        End Sub
    End Class

    'かな50音カーソル
    Private Sub btKanaIndexTable_Click(sender As Object, e As EventArgs) Handles btKanaIndexTable.Click
        ' Rebuilds the kana grid on demand; any error comes back as a message box.
        Try
            Kana50TableCreate()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub Kana50TableCreate()
        Dim strKana50 As String
        Dim i As Integer
        Try
            '50音の作成
            strKana50 = "んわらやまはなたさかあ＊ゐり＊みひにちしきい＊＊るゆむふぬつすくう＊ゑれ＊めへねてせけえ＊をろよもほのとそこお"
            '配列に格納
            For i = 0 To 54
                KanaIndex(i) = strKana50.Substring(i, 1)
            Next
            '表示
            ListBox2.Items.Clear()
            For i = 0 To 54
                ' The list shows 1-based positions, e.g. "1: ん" and "12: ＊", which match the LKana
                ' label numbers.
                ListBox2.Items.Add(i + 1 & ": " & KanaIndex(i))
            Next
            ' Called only after all 55 KanaIndex entries are set.
            KanaTableCreate()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub KanaTableCreate()
        Try
            LKanaControl()
            KanaLabelCreate()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The Handles list leaves out LKana12, 15, 23, 24, 34, 37 and 45, which are exactly the "＊"
    ''' positions (indexes 11, 14, 22, 23, 33, 36, 44) in the grid string, so blank cells never
    ''' raise this event.
    ''' </summary>
    Private Sub LabelKana_Click(sender As Object, e As EventArgs) Handles LKana1.Click, LKana2.Click, LKana3.Click, LKana4.Click, LKana5.Click, LKana6.Click, LKana7.Click, LKana8.Click, LKana9.Click, LKana10.Click, LKana11.Click, LKana13.Click, LKana14.Click, LKana16.Click, LKana17.Click, LKana18.Click, LKana19.Click, LKana20.Click, LKana21.Click, LKana22.Click, LKana25.Click, LKana26.Click, LKana27.Click, LKana28.Click, LKana29.Click, LKana30.Click, LKana31.Click, LKana32.Click, LKana33.Click, LKana35.Click, LKana36.Click, LKana38.Click, LKana39.Click, LKana40.Click, LKana41.Click, LKana42.Click, LKana43.Click, LKana44.Click, LKana46.Click, LKana47.Click, LKana48.Click, LKana49.Click, LKana50.Click, LKana51.Click, LKana52.Click, LKana53.Click, LKana54.Click, LKana55.Click
        Dim strLabelName As String
        Dim LKanaArrayIndex As Integer

        Try
            strLabelName = CType(sender, Label).Name
            ' "LKana" is five characters, so the rest of the name is the 1-based number; "LKana21"
            ' gives index 20 (い).
            LKanaArrayIndex = System.Convert.ToInt32(strLabelName.Substring(5, strLabelName.Length - 5)) - 1
            'クリックされたラベルの前と今回のデータ取得index
            LKana(intKanaIndex).BackColor = FlowLayoutPanel1.BackColor
            LKana(LKanaArrayIndex).BackColor = Color.LightGray
            intKanaIndex = LKanaArrayIndex
            If KanaIndex(LKanaArrayIndex) <> "＊" Then
                '読みが一つならば
            Else
                '該当データが無ければ
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub btYomiClear_Click(sender As Object, e As EventArgs) Handles btYomiClear.Click
        Try
            tbYomi.Text = ""
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub btSoukakuClear_Click(sender As Object, e As EventArgs) Handles btSoukakuClear.Click
        Try
            cmbSoukaku.Text = ""
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub btBushuClear_Click(sender As Object, e As EventArgs) Handles btBushuClear.Click
        Try
            ' Resets to the first item instead of blanking the text; if the combo has no items
            ' this throws and the message box shows it.
            cmbBushu.SelectedIndex = 0
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub cbIVD_CheckedChanged(sender As Object, e As EventArgs) Handles cbIVD.CheckedChanged
        Dim i As Integer
        Try
            If cbIVD.Checked Then
                btIVS検索.Enabled = False
                btIVS検索.Visible = False
                btIVD検索.Enabled = True
                btIVD検索.Visible = True
                With TabControl1
                    ' Removing index 1 four times drops the four pages after the first. With fewer
                    ' than five pages RemoveAt throws, and the rest of the handler, including the
                    ' panel clear, is skipped.
                    For i = 0 To 3
                        .TabPages.RemoveAt(1)
                    Next
                End With
            Else
                btIVS検索.Enabled = True
                btIVS検索.Visible = True
                btIVD検索.Enabled = False
                btIVD検索.Visible = False
                With TabControl1
                    ' Unchecking appends the four pages at the end in fixed order, which restores
                    ' the layout only if the first page is the one left.
                    .TabPages.Add(TabPage2)
                    .TabPages.Add(TabPage3)
                    .TabPages.Add(TabPage4)
                    .TabPages.Add(TabPage5)
                End With
            End If
            ' Clears results and the count so hits from the previous mode aren't left showing
            ' under the new one.
            FlowLayoutPanel1.Controls.Clear()
            lbSearchCount.Text = ""
            tbLANBENEX.Select()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub cbKana_CheckedChanged(sender As Object, e As EventArgs) Handles cbKana.CheckedChanged
        Dim i As Integer
        Try
            If cbKana.Checked Then
                btIVS検索.Enabled = False
                btIVS検索.Visible = False
                btIVD検索.Enabled = False
                btIVD検索.Visible = False
                btKana検索.Enabled = True
                btKana検索.Visible = True
                With TabControl1
                    For i = 0 To 3
                        .TabPages.RemoveAt(1)
                    Next
                End With
                ' The kana grid is rebuilt each time kana mode is entered, before the input box is
                ' seeded.
                Kana50TableCreate()
                With tbLANBENEX
                    ' Seeds the input with あ and moves the caret to the end so typing appends.
                    .Text = "あ"
                    .Select(.Text.Length, 0)    '文字列挿入後カーソル制御
                End With
            Else
                btIVS検索.Enabled = True
                btIVS検索.Visible = True
                btIVD検索.Enabled = True
                btIVD検索.Visible = True
                btKana検索.Enabled = False
                btKana検索.Visible = False
                With TabControl1
                    .TabPages.Add(TabPage2)
                    .TabPages.Add(TabPage3)
                    .TabPages.Add(TabPage4)
                    .TabPages.Add(TabPage5)
                End With
                ' Leaving kana mode rebuilds the radical/stroke table as well as the tabs.
                BushuKakuTableCreate()
            End If
            FlowLayoutPanel1.Controls.Clear()
            lbSearchCount.Text = ""
            tbLANBENEX.Select()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub rbLANBENEX_CheckedChanged(sender As Object, e As EventArgs) Handles rbLANBENEX.CheckedChanged
        Dim i As Integer
        Try
            ' CheckedChanged fires on both check and uncheck, so the else branch removes the same
            ' four pages this branch adds; the two must stay paired.
            If rbLANBENEX.Checked = True Then
                btIVS検索.Enabled = True
                btIVS検索.Visible = True
                btIVD検索.Enabled = False
                btIVD検索.Visible = False
                btKana検索.Enabled = False
                btKana検索.Visible = False
                tbLANBENEX.Enabled = True
                tbLANBENEX.Visible = True
                tbIVD.Enabled = False
                tbIVD.Visible = False
                tbKana.Enabled = False
                tbKana.Visible = False
                With TabControl1
                    .TabPages.Add(TabPage2)
                    .TabPages.Add(TabPage3)
                    .TabPages.Add(TabPage4)
                    .TabPages.Add(TabPage5)
                End With
                NumUpDown.Enabled = True
                tbKana.Visible = False
                With tbLANBENEX
                    .Visible = True
                    ' The text is selected, the font swapped, then the caret moved to the end, so
                    ' the selection does not survive the font change.
                    .Select(0, .Text.Length)    '全選択にする
                    .Font = New Font(MJFont, 18, FontStyle.Regular) '18ptでは、三十画は小さい
                    .Select(.Text.Length, 0)
                End With
            Else
                btIVS検索.Enabled = False
                btIVS検索.Visible = False
                With TabControl1
                    For i = 0 To 3
                        .TabPages.RemoveAt(1)
                    Next
                End With
            End If
            FlowLayoutPanel1.Controls.Clear()
            lbSearchCount.Text = ""
            lbCharInfo.Text = ""
            tbLANBENEX.Focus()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub llbVersion_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llbVersion.LinkClicked
        Try
            frmVersion.Show()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub btFormat_Click(sender As Object, e As EventArgs) Handles btFormat.Click
        Dim strMJ As String = "MJ000001"
        Dim ucs As String = "U+8888"
        Dim outText As String

        Try
            ' {0,-20} left-aligns in a 20-character field: "MJ000001" (8 chars) gets 12 trailing
            ' spaces, then "UCS: ", then "U+8888" padded to 10, giving a 35-character line.
            outText = String.Format("{0,-20}", strMJ) & "UCS: " & String.Format("{0,-10}", ucs)
            lbCharInfo.Text = outText
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub ContextMenuStrip5_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip5.Opening
        Dim Control As System.Windows.Forms.Control
        Dim i As Integer
        Dim strControlName As String
        Dim LHentaiArrayIndex As Integer

        Try
            Control = ContextMenuStrip5.SourceControl
            strControlName = Control.Name
            ' The first six characters of the source control's name are skipped and the rest is
            ' read as a 1-based number; a non-numeric remainder throws FormatException, which
            ' shows in the message box.
            LHentaiArrayIndex = System.Convert.ToInt32(strControlName.Substring(6, strControlName.Length - 6)) - 1
            ' Resets the first intSearchCount labels before marking the chosen one yellow, so
            ' intSearchCount must not exceed the length of LHentai.
            For i = 0 To intSearchCount - 1
                LHentai(i).BackColor = FlowLayoutPanel1.BackColor
            Next
            LHentai(LHentaiArrayIndex).BackColor = Color.Yellow
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub tsmCopyHentaiKana_Click(sender As Object, e As EventArgs) Handles tsmCopyHentaiKana.Click
        Dim Control As System.Windows.Forms.Control
        Dim strControlName As String
        Dim LHentaiArrayIndex As Integer

        Try
            Control = ContextMenuStrip5.SourceControl
            strControlName = Control.Name
            LHentaiArrayIndex = System.Convert.ToInt32(strControlName.Substring(6, strControlName.Length - 6)) - 1
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub tsmLANBENEXExpansion_Click(sender As Object, e As EventArgs) Handles tsmLANBENEXExpansion.Click
        Dim Control As System.Windows.Forms.Control
        Dim strControlName As String
        Dim intAryIndex As Integer

        Try
            Control = ContextMenuStrip2.SourceControl
            strControlName = Control.Name
            ' Skips the first seven characters of ContextMenuStrip2's source control name; the
            ' remaining 1-based number becomes the 0-based index into the mj* arrays.
            intAryIndex = System.Convert.ToInt32(strControlName.Substring(7, strControlName.Length - 7)) - 1
            LANBENEXExpansion(intAryIndex)
            ' blFontChar makes Show run only once; Activate runs every time to bring the existing
            ' window to the front.
            If blFontChar = False Then
                frmFontChar.Show()
                blFontChar = True
            End If
            frmFontChar.Activate()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub tsmHentaiExpansion_Click(sender As Object, e As EventArgs) Handles tsmHentaiExpansion.Click
        Dim Control As System.Windows.Forms.Control
        Dim strControlName As String
        Dim LHentaiArrayIndex As Integer

        Try
            Control = ContextMenuStrip5.SourceControl
            strControlName = Control.Name
            LHentaiArrayIndex = System.Convert.ToInt32(strControlName.Substring(6, strControlName.Length - 6)) - 1
            ' Same show-once-then-activate sequence as the LANBENEX expansion, without filling the
            ' label first.
            If blFontChar = False Then
                frmFontChar.Show()
                blFontChar = True
            End If
            frmFontChar.Activate()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub LANBENEXExpansion(intIndex As Integer)
        Dim ExpansionChar As String
        Try
            ' The glyph comes from mjUCS or mjLANBENEX at this index, and the window title comes
            ' from mjMJ at the same index, so all three arrays must be aligned.
            ExpansionChar = LANBENEXExpansionChar(intIndex)
            frmFontChar.Text = mjMJ(intIndex)
            With frmFontChar.lbExpansion
                .Text = ExpansionChar
                ' checkWIN7 selects 200pt rather than 220pt for the enlarged glyph.
                If checkWIN7 Then
                    .Font = New Font(MJFont, 200, FontStyle.Regular)      'W7限定
                Else
                    .Font = New Font(MJFont, 220, FontStyle.Regular)      'W10
                End If
                ' The expanded character is also kept in strExpansionChar, so it stays available
                ' after this call.
                strExpansionChar = ExpansionChar
            End With
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Picks the plain UCS code when present, otherwise the LANBENEX sequence, and returns "" if
    ''' anything throws.
    ''' </summary>
    Private Function LANBENEXExpansionChar(i As Integer) As String
        Dim strValue As String
        Try
            strValue = ""
            If mjUCS(i) <> "" Then
                ' Drops the two-character prefix, e.g. "U+8888" becomes "8888".
                strValue = mjUCS(i).Substring(2)
            ElseIf mjLANBENEX(i) <> "" Then
                strValue = mjLANBENEX(i)    'ucs4で表現
            End If
            ' When both fields are empty, strValue stays "" and that is what UnicodeToString
            ' receives.
            LANBENEXExpansionChar = UnicodeToString(strValue)  'ucsに直接UCS文字をchrWする感じ
        Catch ex As Exception
            ' Any exception, including an index past the arrays, yields an empty string instead of
            ' a message.
            LANBENEXExpansionChar = ""
        End Try
    End Function

    '部首/総画数検索内容確定
    Private Sub btBushuSoukaku_MouseHover(sender As Object, e As EventArgs) Handles btBushuSoukaku.MouseHover
        Try
            ' Hover moves focus onto the button and leave hands it back to the reading box, so the
            ' next keystrokes go to the input.
            btBushuSoukaku.Focus()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub btBushuSoukaku_MouseLeave(sender As Object, e As EventArgs) Handles btBushuSoukaku.MouseLeave
        Try
            tbYomi.Focus()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    '入力内容をフォーカス
    Private Sub btIVS検索_MouseHover(sender As Object, e As EventArgs) Handles btIVS検索.MouseHover
        Try
            btIVS検索.Focus()
            ' Focus ends on the button but passes through tbLANBENEX on the way, so that box's
            ' Enter and Leave events fire in between.
            tbLANBENEX.Focus()
            btIVS検索.Focus()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub btIVS検索_MouseLeave(sender As Object, e As EventArgs) Handles btIVS検索.MouseLeave
        Try
            ' Leaving the button always returns focus to the LANBENEX input.
            tbLANBENEX.Focus()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub btIVD検索_MouseHover(sender As Object, e As EventArgs) Handles btIVD検索.MouseHover
        Try
            btIVD検索.Focus()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub btIVD検索_MouseLeave(sender As Object, e As EventArgs) Handles btIVD検索.MouseLeave
        Try
            ' Hover and leave alternate focus between the IVD button and tbIVD.
            tbIVD.Focus()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub btKana検索_MouseHover(sender As Object, e As EventArgs) Handles btKana検索.MouseHover
        Try
            btKana検索.Focus()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub btKana検索_MouseLeave(sender As Object, e As EventArgs) Handles btKana検索.MouseLeave
        Try
            ' Hover and leave alternate focus between the kana button and tbKana.
            tbKana.Focus()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub btUnicodeIVS検索_MouseHover(sender As Object, e As EventArgs) Handles btUnicodeIVS検索.MouseHover
        Try
            btUnicodeIVS検索.Focus()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub btUnicodeIVS検索_MouseLeave(sender As Object, e As EventArgs) Handles btUnicodeIVS検索.MouseLeave
        Try
            ' Hover and leave alternate focus between the Unicode button and tbUnicode.
            tbUnicode.Focus()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    'GJ番号検索
    Private Sub BT_GJListView_Click(sender As Object, e As EventArgs) Handles BT_GJListView.Click
        Dim strGJNumber As String
        Try
            ' With Like, "*GJ*" matches any dicMJ that contains "GJ" anywhere.
            strGJNumber = "*GJ*"
            GJSearch5(strGJNumber)
            LBBushuYomiControl()
            BushuLabelPictureBoxCreate(NumUpDown.Value)
            ' The page spinner is enabled, set back to page 1 and highlighted once the results are
            ' loaded.
            With NumUpDown
                .Enabled = True
                .Value = 1
                .BackColor = Color.Yellow
            End With
            btBushuSoukaku.Focus()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' GJ番号検索
    ''' </summary>
    Private Sub GJSearch5(strGJNumber As String)
        Dim i As Integer
        ' The query is deferred, so each Count call and the For Each loop run it again over
        ' arrayBushuKakuYomi; the array must not change between them.
        Dim getBushuKakuYomi =
                  From dic In arrayBushuKakuYomi
                    Where dic.dicMJ Like strGJNumber
                      Order By dic.dicMJ Ascending
          Select dic
        Try
            With ListBox1
                .Items.Clear()
            End With
            intBushuYomiCount = 0
            '初期化
            ReDim bsID(getBushuKakuYomi.Count - 1)
            ReDim bsUCS(getBushuKakuYomi.Count - 1)
            ReDim bsLANBENEX(getBushuKakuYomi.Count - 1)
            ReDim bsMJ(getBushuKakuYomi.Count - 1)
            ReDim bsBushu(getBushuKakuYomi.Count - 1)
            ReDim bsUchikaku(getBushuKakuYomi.Count - 1)
            ReDim bsSoukaku(getBushuKakuYomi.Count - 1)
            ReDim bsYomi(getBushuKakuYomi.Count - 1)
            ReDim bsIntkaku(getBushuKakuYomi.Count - 1)
            ' intBushuYomiCount doubles as the write index, so the bs* arrays stay aligned slot by
            ' slot with the sorted matches.
            For Each strDic In getBushuKakuYomi
                bsID(intBushuYomiCount) = strDic.dicID
                bsUCS(intBushuYomiCount) = strDic.dicUCS
                bsLANBENEX(intBushuYomiCount) = strDic.dicLANBENEX
                bsMJ(intBushuYomiCount) = strDic.dicMJ
                bsBushu(intBushuYomiCount) = strDic.dicBushu
                bsSoukaku(intBushuYomiCount) = strDic.dicSoukaku
                bsYomi(intBushuYomiCount) = strDic.dicYomi
                bsIntkaku(intBushuYomiCount) = strDic.dicIntSoukaku
                If bsUCS(intBushuYomiCount) <> "" Then
                    UnicodeToChar(bsUCS(intBushuYomiCount).Substring(2))
                ElseIf bsLANBENEX(intBushuYomiCount) <> "" Then
                    'ucsに直接UCS文字をchrWする感じ
                    Dim enc As Encoding = Encoding.Unicode
                    Dim bytes() As Byte
                    Dim strResult As String = ""
                    'strCodes()の下に全部格納し改行
                    Dim strCodes() As String = bsLANBENEX(intBushuYomiCount).Split(Convert.ToChar("_"))
                    For i = 0 To strCodes.Length - 1
                        bytes = UnicodeByteData(strCodes(i))
                        strResult &= enc.GetString(bytes)
                    Next
                End If
                intBushuYomiCount += 1
            Next

            ' With no matches the count label shows a bare "0" and the method returns before
            ' NumUpDown.Maximum is changed.
            If intBushuYomiCount = 0 Then
                MessageBox.Show("該当なし")
                lbBushuYomiCount.Text = intBushuYomiCount.ToString
                Exit Sub
            End If
            lbBushuYomiCount.Text = "(  " + intBushuYomiCount.ToString + "  )"
            lbNUMMax.Text = ""
            ' Pages are found by rounding up; with a page size of 100, 250 matches give
            ' Ceiling(2.5) = 3.
            Dim limit As Double = System.Math.Ceiling(intBushuYomiCount / BY_CHARCOUNT)
            With NumUpDown
                .Maximum = limit
                ' The range text is shown only when there is more than one page, so a single page
                ' leaves lbNUMMax blank.
                If limit > 1 Then
                    lbNUMMax.Text = "1 - " + limit.ToString
                End If
            End With

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

End Class
