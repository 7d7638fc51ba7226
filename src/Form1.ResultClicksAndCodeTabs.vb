' Handles clicks on the numbered result labels and picture boxes, the per-tab search buttons, the
' tab switch and the image context menu of the form. A click or double-click turns the sender's
' Name into a zero-based slot by cutting off a fixed-length prefix and subtracting 1. A click
' moves the yellow highlight using the shared intLLIndex, and a double-click decodes the hex code
' points stored for that slot into UTF-16 text and puts it on the clipboard. Each search button
' trims and checks its input and reduces it to a base code point with BaseUnicode. It then shows
' results or runs a key-specific search, and finally writes intSearchCount into lbSearchCount.
' intTabSelect, set on tab change, decides whether the copy routines also paste into tbLANBENEX.
Imports System.Text
Imports System.ComponentModel

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the bytes of strX in encoding enc as one uppercase hex string with two digits per
    ''' byte. For example "A" in Encoding.Unicode gives bytes 41 00, so the result is "4100". It
    ''' returns "" if encoding fails.
    ''' </summary>
    Private Function Text2CodeBytes(ByVal strX As String, ByVal enc As System.Text.Encoding) As String
        Try
            Dim strCodePoint As String = ""
            Dim code As String = ""

            Dim bytes() As Byte = enc.GetBytes(strX)
            For i As Integer = 0 To bytes.Length - 1
                ' Hex drops leading zeros, so a "00" prefix is added and the last two characters
                ' are kept. Byte 5 becomes "005" and then "05", which keeps every byte at exactly
                ' two digits.
                code = "00" & Hex(bytes(i))
                code = code.Substring(code.Length - 2, 2)
                strCodePoint = strCodePoint & code
            Next
            Return strCodePoint
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Combines a UTF-16 surrogate pair, given as eight hex digits (high half first), into the hex
    ''' of its code point. "D840DC0B" gives 0x10000 + 0x40*1024 + 0x0B = 0x2000B, returned as
    ''' "2000B". It returns "" when the input is shorter than eight characters or not hex.
    ''' </summary>
    Private Function SPair2Unicode(ByVal strU As String) As String
        Try
            Dim strH As String = strU.Substring(0, 4)
            Dim strL As String = strU.Substring(4, 4)
            Dim decH As Integer = Convert.ToInt32(strH, 16)
            Dim decL As Integer = Convert.ToInt32(strL, 16)
            ' The high offset is taken from 0xD800, written as &HD7FF + 1. The low offset is taken
            ' from 0xDC00, and each step of the high half is worth 1024 code points.
            Dim dec As Integer = &H10000 + (decH - &HD7FF - 1) * 1024 + (decL - &HDC00)
            Return Hex(dec)
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Shared Click handler for all sixty LabelLL controls.
    ''' </summary>
    Private Sub LabelLLS_Click(sender As Object, e As EventArgs) Handles LabelLL1.Click, LabelLL2.Click, LabelLL3.Click, LabelLL4.Click, LabelLL5.Click, LabelLL6.Click, LabelLL7.Click, LabelLL8.Click, LabelLL9.Click, LabelLL10.Click, LabelLL11.Click, LabelLL12.Click,
            LabelLL13.Click, LabelLL14.Click, LabelLL15.Click, LabelLL16.Click, LabelLL17.Click, LabelLL18.Click, LabelLL19.Click, LabelLL20.Click, LabelLL21.Click, LabelLL22.Click, LabelLL23.Click, LabelLL24.Click,
            LabelLL25.Click, LabelLL26.Click, LabelLL27.Click, LabelLL28.Click, LabelLL29.Click, LabelLL30.Click, LabelLL31.Click, LabelLL32.Click, LabelLL33.Click, LabelLL34.Click, LabelLL35.Click, LabelLL36.Click,
            LabelLL37.Click, LabelLL38.Click, LabelLL39.Click, LabelLL40.Click, LabelLL41.Click, LabelLL42.Click, LabelLL43.Click, LabelLL44.Click, LabelLL45.Click, LabelLL46.Click, LabelLL47.Click, LabelLL48.Click,
            LabelLL49.Click, LabelLL50.Click, LabelLL51.Click, LabelLL52.Click, LabelLL53.Click, LabelLL54.Click, LabelLL55.Click, LabelLL56.Click, LabelLL57.Click, LabelLL58.Click, LabelLL59.Click, LabelLL60.Click
        Try
            ' In kana mode a label click changes neither the highlight nor intLLIndex.
            If rbKana.Checked Then
                Return
            End If
            Dim strLbName As String = DirectCast(sender, Label).Name
            ' The fixed prefix is seven characters long, so "LabelLL12" yields "12" and slot 11. A
            ' slot past the ends of LL, PB or mjMJ throws, and the catch shows the message.
            Dim idx As Integer = Convert.ToInt32(strLbName.Substring(7, strLbName.Length - 7)) - 1
            ' The previous selection may have been highlighted on either a label or a picture box,
            ' because both share intLLIndex. So both are reset to the panel colour before the new
            ' label is marked.
            LL(intLLIndex).BackColor = FlowLayoutPanel1.BackColor
            PB(intLLIndex).BackColor = FlowLayoutPanel1.BackColor
            LL(idx).BackColor = Color.Yellow
            intLLIndex = idx
            ' Only LANBENEX mode runs the related search for the MJ value stored in this slot.
            ' Other modes only move the highlight.
            If rbLANBENEX.Checked Then
                BushuSoukakuSearch5MJ(mjMJ(idx))
            End If
            ' Focus goes back to the panel after each selection.
            FlowLayoutPanel1.Focus()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Shared DoubleClick handler for the LabelLL controls. Windows Forms raises Click before
    ''' DoubleClick, so the highlight has normally already moved by the time this runs.
    ''' </summary>
    Private Sub LabelLLS_DoubleClick(sender As Object, e As EventArgs) Handles LabelLL1.DoubleClick, LabelLL2.DoubleClick, LabelLL3.DoubleClick, LabelLL4.DoubleClick, LabelLL5.DoubleClick, LabelLL6.DoubleClick, LabelLL7.DoubleClick, LabelLL8.DoubleClick, LabelLL9.DoubleClick, LabelLL10.DoubleClick, LabelLL11.DoubleClick, LabelLL12.DoubleClick,
        LabelLL13.DoubleClick, LabelLL14.DoubleClick, LabelLL15.DoubleClick, LabelLL16.DoubleClick, LabelLL17.DoubleClick, LabelLL18.DoubleClick, LabelLL19.DoubleClick, LabelLL20.DoubleClick, LabelLL21.DoubleClick, LabelLL22.DoubleClick, LabelLL23.DoubleClick, LabelLL24.DoubleClick,
        LabelLL25.DoubleClick, LabelLL26.DoubleClick, LabelLL27.DoubleClick, LabelLL28.DoubleClick, LabelLL29.DoubleClick, LabelLL30.DoubleClick, LabelLL31.DoubleClick, LabelLL32.DoubleClick, LabelLL33.DoubleClick, LabelLL34.DoubleClick, LabelLL35.DoubleClick, LabelLL36.DoubleClick,
        LabelLL37.DoubleClick, LabelLL38.DoubleClick, LabelLL39.DoubleClick, LabelLL40.DoubleClick, LabelLL41.DoubleClick, LabelLL42.DoubleClick, LabelLL43.DoubleClick, LabelLL44.DoubleClick, LabelLL45.DoubleClick, LabelLL46.DoubleClick, LabelLL47.DoubleClick, LabelLL48.DoubleClick,
        LabelLL49.DoubleClick, LabelLL50.DoubleClick, LabelLL51.DoubleClick, LabelLL52.DoubleClick, LabelLL53.DoubleClick, LabelLL54.DoubleClick, LabelLL55.DoubleClick, LabelLL56.DoubleClick, LabelLL57.DoubleClick, LabelLL58.DoubleClick, LabelLL59.DoubleClick, LabelLL60.DoubleClick
        Try
            Dim strLbName As String = DirectCast(sender, Label).Name
            Dim idx As Integer = Convert.ToInt32(strLbName.Substring(7, strLbName.Length - 7)) - 1
            ' Only the LANBENEX mode copies, while the IVD and kana branches do nothing.
            If rbLANBENEX.Checked Then
                CopyFromTextBox_LANBENEX(idx)
            ElseIf rbIVD.Checked Then
            ElseIf rbKana.Checked Then
            End If
            ' Runs in every mode, including kana, where the Click handler returned early without
            ' touching intLLIndex.
            intLLIndex = idx
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Shared Click handler for the sixty LabelH controls, which highlight entries of LHentai.
    ''' </summary>
    Private Sub LabelHS_Click(sender As Object, e As EventArgs) Handles LabelH1.Click, LabelH2.Click, LabelH3.Click, LabelH4.Click, LabelH5.Click, LabelH6.Click, LabelH7.Click, LabelH8.Click, LabelH9.Click, LabelH10.Click, LabelH11.Click, LabelH12.Click,
            LabelH13.Click, LabelH14.Click, LabelH15.Click, LabelH16.Click, LabelH17.Click, LabelH18.Click, LabelH19.Click, LabelH20.Click, LabelH21.Click, LabelH22.Click, LabelH23.Click, LabelH24.Click,
            LabelH25.Click, LabelH26.Click, LabelH27.Click, LabelH28.Click, LabelH29.Click, LabelH30.Click, LabelH31.Click, LabelH32.Click, LabelH33.Click, LabelH34.Click, LabelH35.Click, LabelH36.Click,
            LabelH37.Click, LabelH38.Click, LabelH39.Click, LabelH40.Click, LabelH41.Click, LabelH42.Click, LabelH43.Click, LabelH44.Click, LabelH45.Click, LabelH46.Click, LabelH47.Click, LabelH48.Click,
            LabelH49.Click, LabelH50.Click, LabelH51.Click, LabelH52.Click, LabelH53.Click, LabelH54.Click, LabelH55.Click, LabelH56.Click, LabelH57.Click, LabelH58.Click, LabelH59.Click, LabelH60.Click
        Try
            Dim strLbName As String = DirectCast(sender, Label).Name
            ' The prefix "LabelH" is six characters, so "LabelH5" yields slot 4.
            Dim idx As Integer = Convert.ToInt32(strLbName.Substring(6, strLbName.Length - 6)) - 1
            Dim i As Integer
            ' This handler keeps no stored index. It clears the first intSearchCount entries of
            ' LHentai, so intSearchCount must not exceed the array's length, or the loop throws
            ' before the new highlight is set.
            For i = 0 To intSearchCount - 1
                LHentai(i).BackColor = FlowLayoutPanel1.BackColor
            Next
            ' A slot at or beyond intSearchCount still gets highlighted if LHentai has that
            ' element.
            LHentai(idx).BackColor = Color.Yellow
            FlowLayoutPanel1.Focus()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub LabelHS_DoubleClick(sender As Object, e As EventArgs) Handles LabelH1.DoubleClick, LabelH2.DoubleClick, LabelH3.DoubleClick, LabelH4.DoubleClick, LabelH5.DoubleClick, LabelH6.DoubleClick, LabelH7.DoubleClick, LabelH8.DoubleClick, LabelH9.DoubleClick, LabelH10.DoubleClick, LabelH11.DoubleClick, LabelH12.DoubleClick,
            LabelH13.DoubleClick, LabelH14.DoubleClick, LabelH15.DoubleClick, LabelH16.DoubleClick, LabelH17.DoubleClick, LabelH18.DoubleClick, LabelH19.DoubleClick, LabelH20.DoubleClick, LabelH21.DoubleClick, LabelH22.DoubleClick, LabelH23.DoubleClick, LabelH24.DoubleClick,
            LabelH25.DoubleClick, LabelH26.DoubleClick, LabelH27.DoubleClick, LabelH28.DoubleClick, LabelH29.DoubleClick, LabelH30.DoubleClick, LabelH31.DoubleClick, LabelH32.DoubleClick, LabelH33.DoubleClick, LabelH34.DoubleClick, LabelH35.DoubleClick, LabelH36.DoubleClick,
            LabelH37.DoubleClick, LabelH38.DoubleClick, LabelH39.DoubleClick, LabelH40.DoubleClick, LabelH41.DoubleClick, LabelH42.DoubleClick, LabelH43.DoubleClick, LabelH44.DoubleClick, LabelH45.DoubleClick, LabelH46.DoubleClick, LabelH47.DoubleClick, LabelH48.DoubleClick,
            LabelH49.DoubleClick, LabelH50.DoubleClick, LabelH51.DoubleClick, LabelH52.DoubleClick, LabelH53.DoubleClick, LabelH54.DoubleClick, LabelH55.DoubleClick, LabelH56.DoubleClick, LabelH57.DoubleClick, LabelH58.DoubleClick, LabelH59.DoubleClick, LabelH60.DoubleClick
        Try
            Dim strLbName As String = DirectCast(sender, Label).Name
            Dim idx As Integer = Convert.ToInt32(strLbName.Substring(6, strLbName.Length - 6)) - 1
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Shared Click handler for PictureBox1 to PictureBox60.
    ''' </summary>
    Private Sub PictureBoxS_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click, PictureBox2.Click, PictureBox3.Click, PictureBox4.Click, PictureBox5.Click, PictureBox6.Click, PictureBox7.Click, PictureBox8.Click, PictureBox9.Click, PictureBox10.Click, PictureBox11.Click, PictureBox12.Click,
              PictureBox13.Click, PictureBox14.Click, PictureBox15.Click, PictureBox16.Click, PictureBox17.Click, PictureBox18.Click, PictureBox19.Click, PictureBox20.Click, PictureBox21.Click, PictureBox22.Click, PictureBox23.Click, PictureBox24.Click,
              PictureBox25.Click, PictureBox26.Click, PictureBox27.Click, PictureBox28.Click, PictureBox29.Click, PictureBox30.Click, PictureBox31.Click, PictureBox32.Click, PictureBox33.Click, PictureBox34.Click, PictureBox35.Click, PictureBox36.Click,
              PictureBox37.Click, PictureBox38.Click, PictureBox39.Click, PictureBox40.Click, PictureBox41.Click, PictureBox42.Click, PictureBox43.Click, PictureBox44.Click, PictureBox45.Click, PictureBox46.Click, PictureBox47.Click, PictureBox48.Click,
              PictureBox49.Click, PictureBox50.Click, PictureBox51.Click, PictureBox52.Click, PictureBox53.Click, PictureBox54.Click, PictureBox55.Click, PictureBox56.Click, PictureBox57.Click, PictureBox58.Click, PictureBox59.Click, PictureBox60.Click
        Try
            If rbKana.Checked Then
                Return
            End If
            Dim strPBName As String = DirectCast(sender, PictureBox).Name
            ' "PictureBox" is ten characters, so "PictureBox7" yields slot 6.
            Dim idx As Integer = Convert.ToInt32(strPBName.Substring(10, strPBName.Length - 10)) - 1
            ' This handler uses intLLIndex, the same index the label handler and the menus keep.
            LL(intLLIndex).BackColor = FlowLayoutPanel1.BackColor
            PB(intLLIndex).BackColor = FlowLayoutPanel1.BackColor
            PB(idx).BackColor = Color.Yellow
            intLLIndex = idx
            ' Unlike the label click, this runs the MJ search in every mode except kana, which
            ' returned above.
            BushuSoukakuSearch5MJ(mjMJ(idx))
            FlowLayoutPanel1.Focus()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Shared DoubleClick handler for the picture boxes. It copies the text stored for the slot in
    ''' mjMapPUP.
    ''' </summary>
    Private Sub PictureBoxS_DoubleClick(sender As Object, e As EventArgs) Handles PictureBox1.DoubleClick, PictureBox2.DoubleClick, PictureBox3.DoubleClick, PictureBox4.DoubleClick, PictureBox5.DoubleClick, PictureBox6.DoubleClick, PictureBox7.DoubleClick, PictureBox8.DoubleClick, PictureBox9.DoubleClick, PictureBox10.DoubleClick, PictureBox11.DoubleClick, PictureBox12.DoubleClick,
              PictureBox13.DoubleClick, PictureBox14.DoubleClick, PictureBox15.DoubleClick, PictureBox16.DoubleClick, PictureBox17.DoubleClick, PictureBox18.DoubleClick, PictureBox19.DoubleClick, PictureBox20.DoubleClick, PictureBox21.DoubleClick, PictureBox22.DoubleClick, PictureBox23.DoubleClick, PictureBox24.DoubleClick,
              PictureBox25.DoubleClick, PictureBox26.DoubleClick, PictureBox27.DoubleClick, PictureBox28.DoubleClick, PictureBox29.DoubleClick, PictureBox30.DoubleClick, PictureBox31.DoubleClick, PictureBox32.DoubleClick, PictureBox33.DoubleClick, PictureBox34.DoubleClick, PictureBox35.DoubleClick, PictureBox36.DoubleClick,
              PictureBox37.DoubleClick, PictureBox38.DoubleClick, PictureBox39.DoubleClick, PictureBox40.DoubleClick, PictureBox41.DoubleClick, PictureBox42.DoubleClick, PictureBox43.DoubleClick, PictureBox44.DoubleClick, PictureBox45.DoubleClick, PictureBox46.DoubleClick, PictureBox47.DoubleClick, PictureBox48.DoubleClick,
              PictureBox49.DoubleClick, PictureBox50.DoubleClick, PictureBox51.DoubleClick, PictureBox52.DoubleClick, PictureBox53.DoubleClick, PictureBox54.DoubleClick, PictureBox55.DoubleClick, PictureBox56.DoubleClick, PictureBox57.DoubleClick, PictureBox58.DoubleClick, PictureBox59.DoubleClick, PictureBox60.DoubleClick
        Try
            Dim strPBName As String = DirectCast(sender, PictureBox).Name
            Dim idx As Integer = Convert.ToInt32(strPBName.Substring(10, strPBName.Length - 10)) - 1
            ' Calls the one-argument overload, which copies only and never pastes into tbLANBENEX.
            CopyFromTextBox_PUP(idx)
            ' Stores the slot in intPBIndex rather than in the intLLIndex used by the click
            ' handlers.
            intPBIndex = idx
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the character stored in mjUCS for slot i, without its two-character prefix. When copy
    ''' is True and the first tab is showing, it also pastes into tbLANBENEX.
    ''' </summary>
    Private Sub CopyFromTextBox_UCS(ByVal i As Integer, ByVal copy As Boolean)
        Try
            Dim enc As System.Text.Encoding = System.Text.Encoding.Unicode
            Dim strPickedString As String = ""
            Dim bytData() As Byte
            ' An empty mjUCS entry skips decoding and leads to the "no UCS" message below.
            If mjUCS(i) <> "" Then
                bytData = UnicodeByteData(mjUCS(i).Substring(2, mjUCS(i).Length - 2))
                strPickedString = enc.GetString(bytData)
            Else
                strPickedString = ""
            End If
            If strPickedString <> "" Then
                Dim data As New DataObject()
                If strPickedString.Length > 0 Then
                    data.SetData(DataFormats.Text, strPickedString)
                End If
                ' Passing True to SetDataObject keeps the data on the clipboard after the program
                ' exits.
                Clipboard.SetDataObject(data, True)
                With tbLANBENEX
                    ' Pasting needs both the copy flag and tab 0. Otherwise the text box only
                    ' receives focus.
                    If copy And intTabSelect = 0 Then
                        .Paste()
                    End If
                    .Select()
                End With
                MessageBox.Show("コピーしました。", "文字コピー")
            Else
                MessageBox.Show("実装したUCSがないため、コピーできません。", "文字コピー")
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the character stored in mjMapPUP for slot i to the clipboard, after dropping the
    ''' entry's first two characters and decoding the rest with UnicodeByteData. An empty entry
    ''' shows the "no UCS" message instead.
    ''' </summary>
    Private Sub CopyFromTextBox_PUP(ByVal i As Integer)
        Try
            Dim enc As System.Text.Encoding = System.Text.Encoding.Unicode
            Dim strPickedString As String = ""
            Dim bytData() As Byte
            If mjMapPUP(i) <> "" Then
                bytData = UnicodeByteData(mjMapPUP(i).Substring(2, mjMapPUP(i).Length - 2))
                strPickedString = enc.GetString(bytData)
            Else
                strPickedString = ""
            End If
            If strPickedString <> "" Then
                Dim data As New DataObject()
                If strPickedString.Length > 0 Then
                    data.SetData(DataFormats.Text, strPickedString)
                End If
                ' Nothing is pasted here, and tbLANBENEX does not receive focus.
                Clipboard.SetDataObject(data, True)
                MessageBox.Show("コピーしました。", "文字コピー")
            Else
                MessageBox.Show("実装したUCSがないため、コピーできません。", "文字コピー")
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same as the one-argument overload, but when copy is True and tab 0 is showing it also pastes
    ''' into tbLANBENEX, and it always gives that box focus after a successful copy.
    ''' </summary>
    Private Sub CopyFromTextBox_PUP(ByVal i As Integer, ByVal copy As Boolean)
        Try
            Dim enc As System.Text.Encoding = System.Text.Encoding.Unicode
            Dim strPickedString As String = ""
            Dim bytData() As Byte
            If mjMapPUP(i) <> "" Then
                bytData = UnicodeByteData(mjMapPUP(i).Substring(2, mjMapPUP(i).Length - 2))
                strPickedString = enc.GetString(bytData)
            Else
                strPickedString = ""
            End If
            If strPickedString <> "" Then
                Dim data As New DataObject()
                If strPickedString.Length > 0 Then
                    data.SetData(DataFormats.Text, strPickedString)
                End If
                Clipboard.SetDataObject(data, True)
                With tbLANBENEX
                    ' With copy False, or on any tab other than 0, the text stays on the clipboard
                    ' only.
                    If copy And intTabSelect = 0 Then
                        .Paste()
                    End If
                    .Select()
                End With
                MessageBox.Show("コピーしました。", "文字コピー")
            Else
                MessageBox.Show("実装したUCSがないため、コピーできません。", "文字コピー")
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Prefers the variation sequence in mjLANBENEX, whose underscore-separated hex code points are
    ''' decoded and joined in order. It falls back to the plain character in mjUCS, and shows the
    ''' no-LANBENEX message when neither gives any text.
    ''' </summary>
    Private Sub CopyFromTextBox_LANBENEX(ByVal i As Integer)
        Try
            Dim enc As System.Text.Encoding = System.Text.Encoding.Unicode
            Dim allChar As String = ""
            Dim bytData() As Byte
            If mjLANBENEX(i) <> "" Then
                ' Each part is decoded on its own and the results are appended in order.
                ' "845B_E0100" gives the two-unit text for U+845B followed by the surrogate pair
                ' DB40 DD00 for U+E0100.
                Dim allMJ() As String = mjLANBENEX(i).Split(Convert.ToChar("_"))
                For j As Integer = 0 To allMJ.Length - 1
                    bytData = UnicodeByteData(allMJ(j))
                    allChar += enc.GetString(bytData)
                Next
            ElseIf mjUCS(i) <> "" Then
                ' Substring(2) drops the first two characters of the mjUCS entry, and the
                ' remaining hex digits are decoded as one code point.
                bytData = UnicodeByteData(mjUCS(i).Substring(2))
                allChar = enc.GetString(bytData)
            End If
            If allChar <> "" Then
                Dim data As New DataObject()
                If allChar.Length > 0 Then
                    data.SetData(DataFormats.Text, allChar)
                End If
                ' The focus stays on tbLANBENEX after copying, but this routine never pastes.
                Clipboard.SetDataObject(data, True)
                tbLANBENEX.Select()
                MessageBox.Show("コピーしました。", "文字コピー")
            Else
                MessageBox.Show("実装したIVSがないため、コピーできません。", "文字コピー")
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Turns a hex code point string into little-endian UTF-16 bytes that Encoding.Unicode can
    ''' decode. Four digits give one code unit, and five or six digits give a surrogate pair. Text
    ''' that is not hex makes Convert.ToInt32 throw, and the catch returns an empty array.
    ''' </summary>
    Private Function UnicodeByteData(ByVal strUnicode As String) As Byte()
        Dim bx() As Byte
        Try
            ' For any length other than 4, 5 or 6 the Select Case matches nothing, and this
            ' one-element array is returned as it stands.
            ReDim bx(0)
            ' Parsing the whole string first means even the four-digit branch fails on non-hex
            ' text, although that branch parses its two halves separately.
            Dim nUnicode As Integer = Convert.ToInt32(strUnicode, 16)
            Select Case strUnicode.Length
                Case 4
                    Dim nH As Integer = Convert.ToInt32(strUnicode.Substring(0, 2), 16)
                    Dim nL As Integer = Convert.ToInt32(strUnicode.Substring(2, 2), 16)
                    ' The low byte comes first, as UTF-16LE needs. "3042" becomes {0x42, 0x30}.
                    bx = New Byte() {Convert.ToByte(nL), Convert.ToByte(nH)}
                Case 5, 6
                    Dim h As Integer = &H10000
                    Dim l As Integer = &H400
                    ' x is the high ten bits and y the low ten bits of the offset from 0x10000.
                    ' For "2000B", 0x1000B / 0x400 gives x = 0x40 and y = 0x0B.
                    Dim x As Integer = Convert.ToInt32(Math.Floor((nUnicode - h) / l))
                    Dim y As Integer = (nUnicode - h) Mod l
                    ' Adding 0xD800 to x gives the high surrogate and adding 0xDC00 to y gives the
                    ' low one. Each is then split into high and low bytes, so "2000B" becomes
                    ' {0x40, 0xD8, 0x0B, 0xDC}.
                    Dim nH As Integer = (x + &HD800) \ &H100
                    Dim nL As Integer = (x + &HD800) Mod &H100
                    Dim sH As Integer = (y + &HDC00) \ &H100
                    Dim sL As Integer = (y + &HDC00) Mod &H100
                    bx = New Byte() {Convert.ToByte(nL), Convert.ToByte(nH), Convert.ToByte(sL), Convert.ToByte(sH)}
            End Select
            Return bx
        Catch ex As Exception
            ' ReDim to -1 yields a zero-length array, which GetString turns into an empty string.
            ReDim bx(-1)
            Return bx
        End Try
    End Function

    Private Sub mnuSetup_Click(sender As Object, e As EventArgs)
    End Sub

    ''' <summary>
    ''' Shows the default instance of frmVersion without blocking the main form.
    ''' </summary>
    Private Sub mnuVersion_Click(sender As Object, e As EventArgs)
        Try
            frmVersion.Show()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub mnuExit_Click(sender As Object, e As EventArgs)
        Try
            Me.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Returns a fixed base address with strMJ and ".png" appended. strMJ is inserted exactly as
    ''' given, with no check of its form.
    ''' </summary>
    Private Function HentaiOnkaToPNG(ByVal strMJ As String) As String
        '「https://cid.ninjal.ac.jp/kana/png/MJ019397.png」
        Try
            Dim strPNGLink As String = "https://cid.ninjal.ac.jp/kana/png/" & strMJ & ".png"
            Return strPNGLink
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Builds a PNG address for an MJ number from its last six characters, so the value's own
    ''' prefix is ignored and MJ is written in front instead.
    ''' </summary>
    Private Function MJNumberToPNG(ByVal strMJ As String) As String
        '「http://moji.or.jp/mojikibansearch/img/MJ/MJ009227.png」
        Try
            Dim strPNGLink As String = "https://moji.or.jp/mojikibansearch/img/MJ/"
            ' For "MJ009227" this takes "009227". A value shorter than six characters makes
            ' Substring throw, and the function returns "".
            Dim strMJCode As String = strMJ.Substring(strMJ.Length - 6, 6)
            'http://moji.or.jp/mojikibansearch/img/MJ/MJ009227.png
            strPNGLink += MJ + strMJCode + ".png"
            Return strPNGLink
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Builds an SVG address whose folder name depends on the MJ number, followed by MJ, the last
    ''' six characters and ".svg".
    ''' </summary>
    Private Function MJNumberToSVG(ByVal strMJ As String) As String
        '「http://mojikiban.ipa.go.jp/mjmojiichiran/SVGfiles/0090000/MJ009227.svg」
        Try
            Dim strSVGLink As String = "http://mojikiban.ipa.go.jp/mjmojiichiran/SVGfiles/"
            Dim strMJCode As String = strMJ.Substring(strMJ.Length - 6, 6)
            ' The folder is "0", then the two characters starting five from the end, then "0000".
            ' "MJ009227" gives "0" + "09" + "0000" = "0090000".
            Dim zeroString As String = "0" & strMJ.Substring(strMJ.Length - 5, 2) & "0000"
            'http://mojikiban.ipa.go.jp/mjmojiichiran/SVGfiles/0090000/MJ009227.svg
            strSVGLink += zeroString + "/" + MJ + strMJCode + ".svg"
            Return strSVGLink
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Searches by a Unicode code point, optionally followed by a variation selector.
    ''' </summary>
    Private Sub btUnicodeIVS検索_Click(sender As Object, e As EventArgs) Handles btUnicodeIVS検索.Click
        Try
            Dim strW As String = tbUnicode.Text
            ' Only outer spaces are trimmed. Inner spaces become underscores below, so "845b
            ' e0100" is normalised to "845B_E0100".
            strW = strW.Trim(Convert.ToChar(" "))
            strW = strW.ToUpper
            strW = strW.Replace(" ", "_")
            ' The normalised text is stored before validation, so strSelectUnicode changes even
            ' when the input is then rejected.
            strSelectUnicode = strW
            If Unicode09AFCheck(strW) = False Then
                MessageBox.Show("UCSコードの指定に誤りがあります。", "UCSコード", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                tbUnicode.Select()
                Return
            End If
            ' An accepted input always reduces to its base code point here, so "845B_E0100"
            ' searches for "845B".
            Dim strBaseUnicode As String = BaseUnicode(strW)
            If strBaseUnicode <> "" Then
                SearchDataDisplay5(strBaseUnicode)
            End If
            ' The count label is only updated when something was found. A search with no results
            ' leaves the previous count on screen.
            If intSearchCount <> 0 Then
                lbSearchCount.Text = "(  " & intSearchCount.ToString & "  )"
            End If
            tbUnicode.Select()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the base code point of a hex string. With an underscore, the part before it is
    ''' returned only when the underscore sits at index 4 with total length 10, or at index 5 with
    ''' total length 11. Without one, a string of 4, 5 or 6 characters is returned whole. Every
    ''' other shape gives "".
    ''' </summary>
    Private Function BaseUnicode(ByVal strS As String) As String
        Try
            Dim BaseS As String = ""
            ' "20B9F_E0100" has its underscore at index 5 and length 11, so the result is "20B9F".
            ' "845B_E01" has length 8 and gives "".
            Dim idx As Integer = strS.IndexOf("_")
            If idx <> -1 Then
                Select Case idx
                    Case 4
                        If strS.Length = 10 Then
                            BaseS = strS.Substring(0, 4)
                        End If
                    Case 5
                        If strS.Length = 11 Then
                            BaseS = strS.Substring(0, 5)
                        End If
                End Select
            Else
                ' Substring(0, length) returns the whole string, so lengths 4 to 6 pass through
                ' unchanged.
                Select Case strS.Length
                    Case 0
                        BaseS = ""
                    Case 4
                        BaseS = strS.Substring(0, 4)
                    Case 5
                        BaseS = strS.Substring(0, 5)
                    Case 6
                        BaseS = strS.Substring(0, 6)
                End Select
            End If
            Return BaseS
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Searches by MJ number. This input gets no format check and is only trimmed of spaces.
    ''' </summary>
    Private Sub btMJNumberIVS検索_Click(sender As Object, e As EventArgs) Handles btMJNumberIVS検索.Click
        Try
            Dim strW As String = tbMJNumber.Text
            strW = strW.Trim(Convert.ToChar(" "))
            strSelectMJ = strW
            ' The MJ number is first mapped to a code point. If that gives a valid base, the
            ' Unicode result display is used. Otherwise MJSearch5 runs on the raw text and, if it
            ' finds anything, the result controls are built for intSearchCount entries.
            Dim strBaseUnicode As String = BaseUnicode(MJNumberToUnicodeSearch(strW))
            If strBaseUnicode <> "" Then
                SearchDataDisplay5(strBaseUnicode)
            Else
                MJSearch5(strW)
                If intSearchCount = 0 Then
                    MessageBox.Show("該当なし", "IVS検索")
                Else
                    LBControlCreate5MJ(intSearchCount)
                End If
            End If
            If intSearchCount <> 0 Then
                lbSearchCount.Text = "(  " & intSearchCount.ToString & "  )"
            End If
            tbMJNumber.Select()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Resolves an MJ number to its base code point and shows the MJ-oriented results for it.
    ''' </summary>
    Private Sub MJNumberLANBENEXSearch(ByVal strMJNumber As String)
        Try
            Dim strBaseUnicode As String = BaseUnicode(MJNumberToUnicodeSearch(strMJNumber))
            ' This call happens even when BaseUnicode returned "", unlike in the button handlers,
            ' which check for that first.
            SearchDataDisplay5MJ(strBaseUnicode)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Searches by a resident-register code, which must be exactly four hex digits.
    ''' </summary>
    Private Sub btJuukiIVS検索_Click(sender As Object, e As EventArgs) Handles btJuukiIVS検索.Click
        Try
            Dim strW As String = tbJuuki.Text
            strW = strW.Trim(Convert.ToChar(" "))
            strW = strW.ToUpper
            If Juuki09AFCheck(strW) = False Then
                MessageBox.Show("住基コードの指定に誤りがあります。", "住基コード", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                tbJuuki.Select()
                Return
            End If
            ' Unlike the Unicode tab, the selection is stored only after the input passes the
            ' check.
            strSelectJuuki = strW
            ' The lookups expect the code with a "J+" prefix, so "1A2B" is searched as "J+1A2B".
            Dim strBaseUnicode As String = BaseUnicode(JuukiCodeToUnicodeSearch("J+" & strW))
            If strBaseUnicode <> "" Then
                SearchDataDisplay5(strBaseUnicode)
            Else
                JuukiSearch5("J+" & strW)
                If intSearchCount = 0 Then
                    MessageBox.Show("該当なし", "IVS検索")
                Else
                    LBControlCreate5Juuki(intSearchCount)
                End If
            End If
            If intSearchCount <> 0 Then
                lbSearchCount.Text = "(  " & intSearchCount.ToString & "  )"
            End If
            tbJuuki.Select()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Searches by a family-register number, which must be exactly six decimal digits.
    ''' </summary>
    Private Sub btKosekiIVS検索_Click(sender As Object, e As EventArgs) Handles btKosekiIVS検索.Click
        Try
            Dim strW As String = tbKoseki.Text
            strW = strW.Trim(Convert.ToChar(" "))
            ' No ToUpper is needed because only the digits 0-9 are accepted.
            If MJKosekiCheck(strW) = False Then
                MessageBox.Show("戸籍番号の指定に誤りがあります。", "戸籍番号", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                tbKoseki.Select()
                Return
            End If
            strSelectKoseki = strW
            Dim strBaseUnicode As String = BaseUnicode(KosekiNumberToUnicodeSearch(strW))
            If strBaseUnicode <> "" Then
                SearchDataDisplay5(strBaseUnicode)
            Else
                KosekiSearch5(strW)
                If intSearchCount = 0 Then
                    MessageBox.Show("該当なし", "IVS検索")
                Else
                    LBControlCreate5Koseki(intSearchCount)
                End If
            End If
            If intSearchCount <> 0 Then
                lbSearchCount.Text = "(  " & intSearchCount.ToString & "  )"
            End If
            tbKoseki.Select()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Checks the shape that BaseUnicode accepts: 4 to 6 characters without an underscore, or an
    ''' underscore at index 4 or 5 with exactly five characters after it. Every character must also
    ''' be a space, an underscore, 0-9 or A-F.
    ''' </summary>
    Private Function Unicode09AFCheck(ByVal strS As String) As Boolean
        Try
            ' Upper-casing first lets lower-case hex digits pass the A-F test.
            strS = strS.ToUpper
            Dim check As Boolean = True
            Dim idx As Integer = strS.IndexOf("_")
            If idx <> -1 Then
                Select Case idx
                    Case 4
                        If strS.Length = 10 Then
                            check = True
                        Else
                            check = False
                        End If
                    Case 5
                        If strS.Length = 11 Then
                            check = True
                        Else
                            check = False
                        End If
                    Case Else
                        check = False
                End Select
            Else
                If strS.Length = 4 Then
                    check = True
                ElseIf strS.Length = 5 Then
                    check = True
                ElseIf strS.Length = 6 Then
                    check = True
                Else
                    check = False
                End If
            End If
            If check = True Then
                ' The shape check alone does not enforce the character rules, so "845G" has a
                ' valid length and fails here at "G".
                For i = 0 To strS.Length - 1
                    Dim n As Integer = AscW(strS.Substring(i, 1))
                    ' A space only passes when it sits in the middle, because the button handler
                    ' has already trimmed and replaced spaces.
                    If n = 32 Then
                        ' space
                        check = True
                    ElseIf n >= 48 And n <= 57 Then
                        ' 0-9
                        check = True
                    ElseIf n >= 65 And n <= 70 Then
                        ' A-F
                        check = True
                    ElseIf n = 95 Then
                        ' "_"
                        check = True
                    Else
                        check = False
                    End If
                    If check = False Then
                        Exit For
                    End If
                Next
            End If
            Return check
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns True only for exactly four characters that are all 0-9 or A-F after upper-casing.
    ''' "1a2b" passes and "12345" fails on length.
    ''' </summary>
    Private Function Juuki09AFCheck(ByVal strS As String) As Boolean
        Try
            strS = strS.ToUpper
            Dim check As Boolean = True
            If strS.Length = 4 Then
                check = True
            Else
                check = False
            End If
            If check = True Then
                For i = 0 To strS.Length - 1
                    Dim n As Integer = AscW(strS.Substring(i, 1))
                    If n >= 48 And n <= 57 Then
                        ' 0-9
                        check = True
                    ElseIf n >= 65 And n <= 70 Then
                        ' A-F
                        check = True
                    Else
                        check = False
                    End If
                    If check = False Then
                        Exit For
                    End If
                Next
            End If
            Return check
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns True only for exactly six characters that are all ASCII digits, so "012345" passes
    ''' and "01234A" fails.
    ''' </summary>
    Private Function MJKosekiCheck(ByVal strS As String) As Boolean
        Try
            Dim check As Boolean = True
            If strS.Length = 6 Then
                check = True
            Else
                check = False
            End If
            If check = True Then
                For i = 0 To strS.Length - 1
                    Dim n As Integer = AscW(strS.Substring(i, 1))
                    If n >= 48 And n <= 57 Then
                        ' 0-9
                        check = True
                    Else
                        check = False
                    End If
                    If check = False Then
                        Exit For
                    End If
                Next
            End If
            Return check
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Records the selected tab in intTabSelect and gives focus to that tab's input box.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl1.SelectedIndexChanged
        Try
            intTabSelect = TabControl1.SelectedIndex
            ' The tab order is LANBENEX, Unicode, MJ number, family register, then resident register.
            ' The copy routines paste only when tab 0 is selected.
            Select Case intTabSelect
                Case 0
                    tbLANBENEX.Select()
                Case 1
                    With tbUnicode
                        ' Putting the caret at the end of the existing text before focusing lets
                        ' typing continue the previous entry instead of replacing a selection.
                        .Select(.Text.Length, 0)
                        .Select()
                    End With
                Case 2
                    With tbMJNumber
                        .Select(.Text.Length, 0)
                        .Select()
                    End With
                Case 3
                    With tbKoseki
                        .Select(.Text.Length, 0)
                        .Select()
                    End With
                Case 4
                    With tbJuuki
                        .Select(.Text.Length, 0)
                        .Select()
                    End With
            End Select
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Right-clicking a result control moves the highlight to it before the menu appears, using the
    ''' same intLLIndex as the click handlers.
    ''' </summary>
    Private Sub ContextMenuStrip1_Opening(sender As Object, e As CancelEventArgs) Handles ContextMenuStrip1.Opening
        Try
            Dim strContext As String = ContextMenuStrip1.SourceControl.Name
            ' The source control's name is cut after ten characters, which fits the PictureBoxN
            ' names. A shorter name makes Substring throw, and the message is shown.
            Dim idx As Integer = Convert.ToInt32(strContext.Substring(10, strContext.Length - 10)) - 1
            ' The old slot is cleared on both LL and PB, but the new highlight goes on PB only.
            LL(intLLIndex).BackColor = FlowLayoutPanel1.BackColor
            PB(intLLIndex).BackColor = FlowLayoutPanel1.BackColor
            PB(idx).BackColor = Color.Yellow
            intLLIndex = idx
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the PNG address for the MJ value of the slot the context menu was opened on.
    ''' </summary>
    Private Sub tsmPNGLink1_Click(sender As Object, e As EventArgs) Handles tsmPNGLink1.Click
        Try
            Dim strContext As String = ContextMenuStrip1.SourceControl.Name
            Dim idx As Integer = Convert.ToInt32(strContext.Substring(10, strContext.Length - 10)) - 1
            ' The slot comes from the menu's source control name again, not from intLLIndex, so it
            ' matches the control that was right-clicked.
            Process.Start(MJNumberToPNG(mjMJ(idx)))
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same as the PNG item, but opens the SVG address built by MJNumberToSVG.
    ''' </summary>
    Private Sub tsmSVGLink1_Click(sender As Object, e As EventArgs)
        Try
            Dim strContext As String = ContextMenuStrip1.SourceControl.Name
            Dim idx As Integer = Convert.ToInt32(strContext.Substring(10, strContext.Length - 10)) - 1
            Process.Start(MJNumberToSVG(mjMJ(idx)))
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
End Class
