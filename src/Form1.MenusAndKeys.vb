' Handles context-menu copy and link commands for result labels, the F12 searches typed into
' tbLANBENEX, tbUnicode, tbMJNumber, tbKoseki and tbJuuki, and the radical and stroke-count search
' setup. The menu handlers with bodies take the trailing digits of the menu's SourceControl name
' as a one-based row number. They pass the row to the copy routines, which read the shared per-row
' arrays such as mjUCS, mjLANBENEX and mjMJ that the search routines fill. The Unicode, MJ, koseki
' and juuki handlers map the typed code to a base key with BaseUnicode and show it through
' SearchDataDisplay5 when a key exists; otherwise they run a direct search and build result
' controls from intSearchCount. intLLIndex holds the highlighted row between menu openings so the
' old highlight can be cleared, and the radical routines refill the bk arrays and ListBox1 in
' step, with intBushuCount as their shared row counter.
Imports System.Text
Imports System.Text.RegularExpressions.Regex
Imports System.Runtime.InteropServices
Imports System.Security.Cryptography

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Drops the first ten characters of the SourceControl name and parses the rest as a one-based
    ''' row number, so a tail of "3" gives index 2. A name with a non-numeric tail makes
    ''' Convert.ToInt32 throw, and the Catch shows the error as a message.
    ''' </summary>
    Private Sub tsmCopy1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Dim strLLName As String = ContextMenuStrip1.SourceControl.Name
            Dim intAryIndex As Integer = Convert.ToInt32(strLLName.Substring(10, strLLName.Length - 10)) - 1
            Call CopyFromTextBox_UCS(intAryIndex, False)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same ten-character name offset as tsmCopy1_Click and passes the row to the LANBENEX
    ''' copy routine.
    ''' </summary>
    Private Sub tsmCopyLANBENEX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Dim strLLName As String = ContextMenuStrip1.SourceControl.Name
            Dim intAryIndex As Integer = Convert.ToInt32(strLLName.Substring(10, strLLName.Length - 10)) - 1
            Call CopyFromTextBox_LANBENEX(intAryIndex)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same ten-character name offset as tsmCopy1_Click and passes the row to the PUP copy
    ''' routine.
    ''' </summary>
    Private Sub tsmCopyPUP1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmCopyPUP1.Click
        Try
            Dim strLLName As String = ContextMenuStrip1.SourceControl.Name
            Dim intAryIndex As Integer = Convert.ToInt32(strLLName.Substring(10, strLLName.Length - 10)) - 1
            Call CopyFromTextBox_PUP(intAryIndex, False)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same row rule and copies the row's MJ number. The row's mjMJ entry decides whether
    ''' anything reaches the clipboard.
    ''' </summary>
    Private Sub tsmMJNumberCopy1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmMJNumberCopy1.Click
        Try
            Dim strLLName As String = ContextMenuStrip1.SourceControl.Name
            Dim intAryIndex As Integer = Convert.ToInt32(strLLName.Substring(10, strLLName.Length - 10)) - 1
            Call LANBENEX_MJCopy(intAryIndex, False)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Runs before the second menu appears. It parses the row from the name after its first seven
    ''' characters, moves the yellow highlight from the row stored in intLLIndex to this one, and
    ''' records the new row so the next opening can clear it. intLLIndex must already be a valid
    ''' index into LL and PB, or the Catch reports the out-of-range error.
    ''' </summary>
    Private Sub ContextMenuStrip2_Opening(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip2.Opening
        Try
            Dim strLLName As String = ContextMenuStrip2.SourceControl.Name
            Dim intAryIndex As Integer = Convert.ToInt32(strLLName.Substring(7, strLLName.Length - 7)) - 1
            ' Both the label and the picture box of the previous row are reset, but only the label
            ' of the new row turns yellow.
            LL(intLLIndex).BackColor = FlowLayoutPanel1.BackColor
            PB(intLLIndex).BackColor = FlowLayoutPanel1.BackColor
            LL(intAryIndex).BackColor = Color.Yellow
            intLLIndex = intAryIndex
            ' Copy items are disabled for entries whose UCS or LANBENEX field is empty, so the copy
            ' routines are never offered a blank code.
            If mjUCS(intAryIndex) = "" Then
                tsmCopy2.Enabled = False
            Else
                tsmCopy2.Enabled = True
            End If
            If mjLANBENEX(intAryIndex) = "" Then
                tsmCopyLANBENEX2.Enabled = False
            Else
                tsmCopyLANBENEX2.Enabled = True
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub tsmPNGLink2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Opens whatever MJNumberToSVG returns for the row's MJ number through Process.Start, so the
    ''' shell picks the program. An empty or unusable target throws, and the Catch shows it.
    ''' </summary>
    Private Sub tsmSVGLink2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Dim strLLName As String = ContextMenuStrip2.SourceControl.Name
            Dim intAryIndex As Integer = Convert.ToInt32(strLLName.Substring(7, strLLName.Length - 7)) - 1
            Process.Start(MJNumberToSVG(mjMJ(intAryIndex)))
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Second-menu version of the UCS copy, using the seven-character name offset.
    ''' ContextMenuStrip2_Opening has already disabled this item for rows with no UCS value.
    ''' </summary>
    Private Sub tsmCopy2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmCopy2.Click
        Try
            Dim strLLName As String = ContextMenuStrip2.SourceControl.Name
            Dim intAryIndex As Integer = Convert.ToInt32(strLLName.Substring(7, strLLName.Length - 7)) - 1
            Call CopyFromTextBox_UCS(intAryIndex, False)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Second-menu version of the LANBENEX copy. The Opening handler disables this item when the
    ''' row's mjLANBENEX is empty.
    ''' </summary>
    Private Sub tsmCopyLANBENEX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmCopyLANBENEX2.Click
        Try
            Dim strLLName As String = ContextMenuStrip2.SourceControl.Name
            Dim intAryIndex As Integer = Convert.ToInt32(strLLName.Substring(7, strLLName.Length - 7)) - 1
            Call CopyFromTextBox_LANBENEX(intAryIndex)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Second-menu version of the PUP copy, with the same seven-character name offset.
    ''' </summary>
    Private Sub tsmCopyPUP2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Dim strLLName As String = ContextMenuStrip2.SourceControl.Name
            Dim intAryIndex As Integer = Convert.ToInt32(strLLName.Substring(7, strLLName.Length - 7)) - 1
            Call CopyFromTextBox_PUP(intAryIndex, False)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Second-menu version of the MJ number copy, with the same seven-character name offset.
    ''' </summary>
    Private Sub tsmMJNumberCopy2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmMJNumberCopy2.Click
        Try
            Dim strLLName As String = ContextMenuStrip2.SourceControl.Name
            Dim intAryIndex As Integer = Convert.ToInt32(strLLName.Substring(7, strLLName.Length - 7)) - 1
            Call LANBENEX_MJCopy(intAryIndex, False)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Unlike the second menu, this resets every label from 0 to intSearchCount - 1 to the form's
    ''' own BackColor rather than the panel's. It then highlights the chosen row and leaves
    ''' intLLIndex unchanged.
    ''' </summary>
    Private Sub tsmCopyLANBENEX3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmCopyLANBENEX3.Click
        Try
            Dim strLLName As String = ContextMenuStrip3.SourceControl.Name
            Dim intAryIndex As Integer = Convert.ToInt32(strLLName.Substring(7, strLLName.Length - 7)) - 1

            For i As Integer = 0 To intSearchCount - 1
                LL(i).BackColor = Me.BackColor
            Next

            LL(intAryIndex).BackColor = Color.Yellow
            Call CopyFromTextBox_LANBENEX(intAryIndex)

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Moves the highlight the same way as ContextMenuStrip2_Opening but does not change any menu
    ''' item's Enabled state.
    ''' </summary>
    Private Sub ContextMenuStrip3_Opening(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip3.Opening
        Try
            Dim strLLName As String = ContextMenuStrip3.SourceControl.Name
            Dim intAryIndex As Integer = Convert.ToInt32(strLLName.Substring(7, strLLName.Length - 7)) - 1
            LL(intLLIndex).BackColor = FlowLayoutPanel1.BackColor
            PB(intLLIndex).BackColor = FlowLayoutPanel1.BackColor
            LL(intAryIndex).BackColor = Color.Yellow
            intLLIndex = intAryIndex
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Acts only on F12. The checked radio button picks the mode: LANBENEX search with result
    ''' controls, IVD lookup with a count label, or character selection that leaves the caret in the
    ''' box.
    ''' </summary>
    Private Sub tbLANBENEX_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tbLANBENEX.KeyDown
        Try
            If e.KeyData = Keys.F12 Then

                If rbLANBENEX.Checked = True Then
                    ' An empty return from SelectCharUnicode skips the search and every message.
                    Dim strUCS As String = SelectCharUnicode()
                    If strUCS <> "" Then
                        Call UnicodeLANBENEXSearch5(strUCS)
                        ' IVS欠番変換の処理
                        If intSearchCount = 1 Then
                            Dim strUCSMJ As String = mjUCS(0)   ' 照会元がUCS
                            Dim strIVSMJ As String = mjLANBENEX(0)  ' 今回の一致がIVS
                            If strIVSMJ <> "" Then
                                ' An LANBENEX field with no "_" makes IndexOf return -1, and
                                ' Substring(0, -1) throws. The outer Catch then reports it and no
                                ' list is built.
                                If strUCSMJ.Substring(2) <> strIVSMJ.Substring(0, strIVSMJ.IndexOf("_")) Then
                                    ' On a mismatch the search reruns with the LANBENEX base code.
                                    ' This replaces the one-hit result, so the list built below
                                    ' shows the second search's matches.
                                    strUCS = strIVSMJ.Substring(0, strIVSMJ.IndexOf("_"))
                                    Call UnicodeLANBENEXSearch5(strUCS)
                                End If
                            End If
                        End If

                        ' Zero hits report no match. Otherwise LBControlCreate5 builds the result
                        ' controls from intSearchCount.
                        If intSearchCount = 0 Then
                            MessageBox.Show("該当なし", "IVS検索")
                        Else
                            Call LBControlCreate5(intSearchCount)
                        End If
                    End If
                ElseIf rbIVD.Checked = True Then
                    Dim strUCS As String = SelectCharUnicode()
                    If strUCS <> "" Then
                        ' No search runs in this branch. The count tested is whatever
                        ' intSearchCount holds after SelectCharUnicode returns.
                        If intSearchCount = 0 Then
                            MessageBox.Show("該当なし", "IVS検索")
                        End If
                    End If
                    If intSearchCount <> 0 Then
                        ' A count of 5 shows as "(  5  )". A zero count leaves the previous label
                        ' text in place.
                        lbSearchCount.Text = "(  " + intSearchCount.ToString + "  )"
                    End If
                    lbCharInfo.Text = ""
                ElseIf rbKana.Checked = True Then
                    Dim strUCS As String = SelectChar()

                    If strUCS <> "" Then
                        If intSearchCount = 0 Then
                            MessageBox.Show("該当なし", "IVS検索")
                        End If
                    End If

                    tbLANBENEX.Focus()
                    ' Places a zero-length selection one position after the current caret, which
                    ' moves the caret forward by one.
                    tbLANBENEX.Select(tbLANBENEX.SelectionStart + 1, 0)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub tbUnicode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tbUnicode.KeyDown
        Try
            If e.KeyData = Keys.F12 Then

                ' Trims only space characters, upper-cases the text and turns inner spaces into
                ' underscores, so " ab 12 " becomes "AB_12" before validation.
                Dim tmpUnicode As String = tbUnicode.Text
                tmpUnicode = tmpUnicode.Trim(Convert.ToChar(" "))
                tmpUnicode = tmpUnicode.ToUpper()
                tmpUnicode = tmpUnicode.Replace(" ", "_")
                ' strSelectUnicode is stored before the check, so even rejected input is kept
                ' there.
                strSelectUnicode = tmpUnicode

                If Unicode09AFCheck(tmpUnicode) = False Then
                    MessageBox.Show("UCSコードの指定に誤りがあります。", "UCSコード", MessageBoxButtons.OK, MessageBoxIcon.Asterisk, MessageBoxDefaultButton.Button1)
                    tbUnicode.Select()
                Else
                    ' An empty base key means no mapping exists. In that case nothing is displayed
                    ' and no message is shown.
                    Dim baseKey As String = BaseUnicode(tmpUnicode)
                    If Not (baseKey = "") Then
                        Call SearchDataDisplay5(baseKey)
                    End If
                    tbUnicode.Select()
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub tbMJNumber_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tbMJNumber.KeyDown
        Try
            If e.KeyData = Keys.F12 Then
                ' The trimmed text is stored in strSelectMJ and first tried as a key through
                ' MJNumberToUnicodeSearch and BaseUnicode. Only when that yields nothing does
                ' MJSearch5 run, with a no-match message on zero hits.
                Dim tmpMJ As String = tbMJNumber.Text
                tmpMJ = tmpMJ.Trim(Convert.ToChar(" "))
                strSelectMJ = tmpMJ

                Dim baseKey As String = BaseUnicode(MJNumberToUnicodeSearch(tmpMJ))
                If Not (baseKey = "") Then
                    Call SearchDataDisplay5(baseKey)
                Else
                    Call MJSearch5(tmpMJ)
                    If intSearchCount = 0 Then
                        MessageBox.Show("該当なし", "IVS検索")
                    Else
                        Call LBControlCreate5MJ(intSearchCount)
                    End If
                End If

                tbMJNumber.Select()
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub tbKoseki_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tbKoseki.KeyDown
        Try
            If e.KeyData = Keys.F12 Then
                Dim tmpKoseki As String = tbKoseki.Text
                tmpKoseki = tmpKoseki.Trim(Convert.ToChar(" "))
                strSelectKoseki = tmpKoseki

                ' MJKosekiCheck rejects bad input before any lookup. The rejection branch sets
                ' focus itself because Exit Sub skips the select at the end.
                If MJKosekiCheck(tmpKoseki) = False Then
                    MessageBox.Show("戸籍番号の指定に誤りがあります。", "戸籍番号", MessageBoxButtons.OK, MessageBoxIcon.Asterisk, MessageBoxDefaultButton.Button1)
                    tbKoseki.Select()
                    Exit Sub
                End If

                Dim baseKey As String = BaseUnicode(KosekiNumberToUnicodeSearch(tmpKoseki))
                If Not (baseKey = "") Then
                    Call SearchDataDisplay5(baseKey)
                Else
                    ' This path has no zero-count message, and LBControlCreate5Koseki receives the
                    ' count as it is, including zero.
                    Call KosekiSearch5(tmpKoseki)
                    Call LBControlCreate5Koseki(intSearchCount)
                End If

                tbKoseki.Select()
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub tbJuuki_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tbJuuki.KeyDown
        Try
            If e.KeyData = Keys.F12 Then
                Dim tmpJuuki As String = tbJuuki.Text
                tmpJuuki = tmpJuuki.Trim(Convert.ToChar(" "))
                ' Upper-casing happens before Juuki09AFCheck, so lower-case input passes the check
                ' if its upper-case form does.
                tmpJuuki = tmpJuuki.ToUpper()
                strSelectJuuki = tmpJuuki

                If Juuki09AFCheck(tmpJuuki) = False Then
                    MessageBox.Show("住基コードの指定に誤りがあります。", "住基コード", MessageBoxButtons.OK, MessageBoxIcon.Asterisk, MessageBoxDefaultButton.Button1)
                    tbJuuki.Select()
                    Exit Sub
                End If

                ' The "J+" prefix is added for both the base-key lookup and the JuukiSearch5
                ' fallback, but strSelectJuuki keeps the bare code.
                Dim baseKey As String = BaseUnicode(JuukiCodeToUnicodeSearch("J+" + tmpJuuki))
                If Not (baseKey = "") Then
                    Call SearchDataDisplay5(baseKey)
                Else
                    Call JuukiSearch5("J+" + tmpJuuki)
                    Call LBControlCreate5Juuki(intSearchCount)
                End If

                tbJuuki.Select()
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the row's mjMJ value as plain text. An empty value shows a no-MJ-number message and
    ''' leaves the clipboard unchanged.
    ''' </summary>
    Private Sub LANBENEX_MJCopy(i As Integer, copy As Boolean)
        Try
            Dim strMJ As String = mjMJ(i)
            If Not (strMJ = "") Then
                Dim data As New DataObject
                If strMJ.Length > 0 Then
                    data.SetData(DataFormats.Text, strMJ)
                End If

                ' Passing True keeps the data on the clipboard after the application exits. If the
                ' clipboard cannot be opened, the call throws and the Catch reports it.
                Clipboard.SetDataObject(data, True)
                MessageBox.Show("コピーしました。", "MJ番号 コピー")
            Else
                MessageBox.Show("MJ番号なし", "MJ番号 コピー")
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Splits on single spaces, turns each token into bytes with UnicodeByteData, decodes them as
    ''' UTF-16 little-endian and joins the pieces. Any exception returns an empty string rather than
    ''' a partial result.
    ''' </summary>
    Private Function UnicodeToChar(strUCS As String) As String
        Try
            Dim uniEncoding As Encoding = Encoding.Unicode
            ' Consecutive spaces give empty tokens, which are passed to UnicodeByteData unchanged.
            Dim arrUnicode() As String = strUCS.Split(Convert.ToChar(" "))
            Dim strResult As String = ""
            For k As Integer = 0 To arrUnicode.Length - 1
                Dim unicodeValue() As Byte = UnicodeByteData(arrUnicode(k))
                strResult = strResult + uniEncoding.GetString(unicodeValue)
            Next
            Return strResult
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Same decoding as UnicodeToChar, but the tokens are separated by underscores, so codes joined
    ''' with "_" become one string of characters.
    ''' </summary>
    Private Function UnicodeToString(strUnicode As String) As String
        Try
            Dim strMJIVS As String = ""
            Dim uniEncoding As Encoding = Encoding.Unicode
            Dim arrLANBENEX() As String = strUnicode.Split(Convert.ToChar("_"))
            For k As Integer = 0 To arrLANBENEX.Length - 1
                Dim unicodeValue() As Byte = UnicodeByteData(arrLANBENEX(k))
                strMJIVS = strMJIVS + uniEncoding.GetString(unicodeValue)
            Next
            Return strMJIVS
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Drops the first two characters before splitting on underscores. A string shorter than two
    ''' characters makes Substring throw, and the function returns an empty string.
    ''' </summary>
    Private Function UnicodeToStringIVD(strUnicode As String) As String
        Try
            Dim strMJIVS As String = ""
            Dim uniEncoding As Encoding = Encoding.Unicode
            Dim arrLANBENEX() As String = strUnicode.Substring(2).Split(Convert.ToChar("_"))
            For k As Integer = 0 To arrLANBENEX.Length - 1
                Dim unicodeValue() As Byte = UnicodeByteData(arrLANBENEX(k))
                strMJIVS = strMJIVS + uniEncoding.GetString(unicodeValue)
            Next
            Return strMJIVS
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Builds three Like patterns, in which * matches any run of characters and _ is a literal. It
    ''' then runs the search, refreshes the list and builds the labels and picture boxes.
    ''' </summary>
    Private Sub btBushuSoukaku_Click(sender As System.Object, e As System.EventArgs) Handles btBushuSoukaku.Click
        Try
            Dim strBushu As String = ""
            If cmbBushu.Text <> "指定なし" Then
                ' The combo's SelectedIndex, not its text, becomes the radical value, so index 3
                ' gives "*_3_*". Typed text that matches no item gives index -1 and the pattern
                ' "*_-1_*".
                strBushu = Convert.ToString(cmbBushu.SelectedIndex)
            Else
                strBushu = ""
            End If
            If strBushu = "" Then
                strBushu = "_*_"
            Else
                strBushu = "*_" + strBushu + "_*"
            End If

            Dim strSoukaku As String = cmbSoukaku.Text
            ' An empty stroke count widens to "_*_", and 12 gives "_12_".
            If strSoukaku = "" Then
                strSoukaku = "_*_"
            Else
                strSoukaku = "_" + strSoukaku + "_"
            End If

            Dim strYomi As String = tbYomi.Text
            If strYomi = "" Then
                ' An empty reading gives "*_*_*", which still needs at least two underscores in
                ' the matched text.
                strYomi = "*_*_*"
            Else
                strYomi = "*_" + strYomi + "_*"
            End If

            BushuSoukakuSearch5(strBushu, strSoukaku, strYomi)
            LBBushuYomiControl()
            ' BushuLabelPictureBoxCreate receives the NumUpDown value as it stands before the
            ' block below sets it to 1 and colours it yellow.
            BushuLabelPictureBoxCreate(Convert.ToInt32(NumUpDown.Value))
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
    ''' Refills ListBox1 and the seven bk arrays together, so list row n matches index n of every
    ''' array. intBushuCount ends equal to the number of rows.
    ''' </summary>
    Private Sub BushuKakuSearch5(strKakusuu As String)
        Try
            ListBox1.Items.Clear()
            intBushuCount = 0
            ' This filters on dicKakusuu, the radical's stroke count stored as "_x_", with Like,
            ' so "_*_" takes every radical. The query is deferred, so each result.Count below
            ' enumerates arrayBushu again.
            Dim result = From dic In arrayBushu Where dic.dicKakusuu Like strKakusuu
            ' Zero matches make ReDim use -1, which gives empty arrays, and the loop then adds
            ' nothing.
            ReDim bkID(result.Count - 1)
            ReDim bkKakusuu(result.Count - 1)
            ReDim bkUnicode(result.Count - 1)
            ReDim bkBushu(result.Count - 1)
            ReDim bkBushuMei(result.Count - 1)
            ReDim bkBushuKakusuu(result.Count - 1)
            ReDim bkIntKakusuu(result.Count - 1)
            For Each n In result
                bkID(intBushuCount) = n.dicID
                bkKakusuu(intBushuCount) = n.dicKakusuu
                bkUnicode(intBushuCount) = n.dicUnicode
                bkBushu(intBushuCount) = n.dicBushu
                bkBushuMei(intBushuCount) = n.dicBushuMei
                bkBushuKakusuu(intBushuCount) = n.dicBushuKakusuu
                ' A non-numeric dicBushuKakusuu makes Convert.ToInt32 throw. The Catch shows the
                ' error and leaves the arrays and list filled only up to that row.
                bkIntKakusuu(intBushuCount) = Convert.ToInt32(n.dicBushuKakusuu)
                ' Each list row holds six tab-separated fields, in the same order as the arrays.
                ListBox1.Items.Add(bkID(intBushuCount) + vbTab + bkKakusuu(intBushuCount) + vbTab + bkUnicode(intBushuCount) + vbTab + bkBushu(intBushuCount) + vbTab + bkBushuMei(intBushuCount) + vbTab + bkBushuKakusuu(intBushuCount))
                intBushuCount += 1
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same refill as BushuKakuSearch5, but it takes every entry of arrayBushu with no pattern.
    ''' </summary>
    Private Sub BushuSearch5()
        Try
            ListBox1.Items.Clear()
            intBushuCount = 0
            Dim result = (From dic In arrayBushu Select dic)
            ' result is a deferred query, so each Count call and the loop below enumerate
            ' arrayBushu again.
            ReDim bkID(result.Count - 1)
            ReDim bkKakusuu(result.Count - 1)
            ReDim bkUnicode(result.Count - 1)
            ReDim bkBushu(result.Count - 1)
            ReDim bkBushuMei(result.Count - 1)
            ReDim bkBushuKakusuu(result.Count - 1)
            ReDim bkIntKakusuu(result.Count - 1)
            For Each n In result
                bkID(intBushuCount) = n.dicID
                bkKakusuu(intBushuCount) = n.dicKakusuu
                bkUnicode(intBushuCount) = n.dicUnicode
                bkBushu(intBushuCount) = n.dicBushu
                bkBushuMei(intBushuCount) = n.dicBushuMei
                bkBushuKakusuu(intBushuCount) = n.dicBushuKakusuu
                bkIntKakusuu(intBushuCount) = Convert.ToInt32(n.dicBushuKakusuu)
                ListBox1.Items.Add(bkID(intBushuCount) + vbTab + bkKakusuu(intBushuCount) + vbTab + bkUnicode(intBushuCount) + vbTab + bkBushu(intBushuCount) + vbTab + bkBushuMei(intBushuCount) + vbTab + bkBushuKakusuu(intBushuCount))
                intBushuCount += 1
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub


End Class
