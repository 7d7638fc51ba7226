' Builds the result grid in FlowLayoutPanel1 from the parallel arrays mjMJ, mjUCS, mjLANBENEX,
' mjKoseki and mjJuuki, one tile and one info label per entry. Each LBControlCreate5 variant
' clears the panel, calls LBControl, and configures PB(i) or LL(i) plus LB(i) for indexes 0 to
' intControlCount-1 while form layout is suspended. The variants differ mainly in which selection
' field marks an entry yellow. In the first four builders, a match also calls
' BushuSoukakuSearch5MJ and stores the index in intPBIndex or intLLIndex. ExplainExpression5
' writes the four-line text of LB(i), and the MJNumberToPNG_Expression helpers set tile images.
Option Explicit On

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "定数 配列"


#End Region

#Region "アプリケーション変数"

#End Region

    ''' <summary>
    ''' Rebuilds the grid and highlights entries whose mjUCS equals "U+" plus strSelectUnicode, or
    ''' whose mjLANBENEX equals strSelectUnicode. Every array it indexes must hold at least
    ''' intControlCount entries. A count of zero leaves ListBox3 and the panel empty.
    ''' </summary>
    Private Sub LBControlCreate5UCS(ByVal intControlCount As Integer)
        Try
            ' ListBox3 is emptied at the start of this builder and the next three; the BushuYomi
            ' builder and the single-number builder leave it as it is.
            ListBox3.Items.Clear()
            ' Controls.Clear detaches the previous tiles from the panel; LBControl disposes them.
            FlowLayoutPanel1.Controls.Clear()

            ' LBControl runs after the panel is emptied and before any PB, LL or LB element is
            ' touched, since the loop below indexes those arrays up to intControlCount-1.
            LBControl()

            ' Suspending layout keeps each Controls.Add from relaying the panel. The
            ' ResumeLayout(False) and PerformLayout pair at the end then lays everything out once.
            Me.SuspendLayout()
            For i As Integer = 0 To intControlCount - 1
                ' A variant with neither a UCS nor an LANBENEX code has no font glyph, so it is shown
                ' as a picture tile. Otherwise it is shown as a label drawn with MJFont.
                If mjUCS(i) = "" And mjLANBENEX(i) = "" Then
                    ' Names are 1-based, so i = 0 gives "PictureBox1".
                    PB(i).Name = "PictureBox" & Convert.ToString(i + 1)
                    PB(i).Size = New Size(88, 88)
                    PB(i).Margin = New Padding(0, 0, 0, 0)
                    PB(i).SizeMode = PictureBoxSizeMode.StretchImage

                    ' mjUCS entries carry a two-character prefix and strSelectUnicode does not, so
                    ' the prefix is added here. LANBENEX entries are compared as they stand.
                    If mjUCS(i) = "U+" & strSelectUnicode Or mjLANBENEX(i) = strSelectUnicode Then
                        PB(i).BackColor = Color.Yellow

                        ' If several entries match, BushuSoukakuSearch5MJ runs once for each of
                        ' them, and the stored index ends up as the last match.
                        BushuSoukakuSearch5MJ(mjMJ(i))

                        ' Only intPBIndex is set in this branch, so intLLIndex keeps whatever
                        ' value it had. When nothing matches, neither index is reset by this
                        ' method.
                        intPBIndex = i
                    Else
                        PB(i).BackColor = FlowLayoutPanel1.BackColor
                    End If

                    PB(i).BorderStyle = BorderStyle.FixedSingle
                    PB(i).AutoSize = False
                    ' Picture tiles get ContextMenuStrip1 and label tiles get ContextMenuStrip2,
                    ' so the two kinds of tile open different menus.
                    PB(i).ContextMenuStrip = ContextMenuStrip1
                    PB(i).Cursor = Cursors.Default
                    PB(i).Enabled = True
                    ' Tiles stay hidden while they are configured and are shown together by the
                    ' loop after this one.
                    PB(i).Visible = False
                    ' The image path comes from MJNumberToPNG for this entry's MJ number.
                    PB(i).ImageLocation = MJNumberToPNG(mjMJ(i))
                    FlowLayoutPanel1.Controls.Add(PB(i))
                Else
                    LL(i).Name = "LabelLL" & Convert.ToString(i + 1)
                    LL(i).Size = New Size(88, 88)
                    LL(i).Margin = New Padding(0, 0, 0, 0)
                    LL(i).TextAlign = ContentAlignment.MiddleCenter
                    If mjUCS(i) = "U+" & strSelectUnicode Or mjLANBENEX(i) = strSelectUnicode Then
                        LL(i).BackColor = Color.Yellow

                        BushuSoukakuSearch5MJ(mjMJ(i))

                        intLLIndex = i
                    Else
                        LL(i).BackColor = FlowLayoutPanel1.BackColor
                    End If
                    LL(i).BorderStyle = BorderStyle.FixedSingle
                    LL(i).AutoSize = False
                    LL(i).ContextMenuStrip = ContextMenuStrip2
                    LL(i).Cursor = Cursors.Default
                    LL(i).Enabled = True
                    LL(i).Visible = False
                    ' A new Font is created for each label tile on every rebuild, at the size held
                    ' in intPoint.
                    LL(i).Font = New System.Drawing.Font(MJFont, intPoint, FontStyle.Regular)
                    LL(i).ForeColor = System.Drawing.Color.Blue
                    ' This branch is reached only when mjUCS(i) or mjLANBENEX(i) is non-empty, so
                    ' strMJUnicode is never empty here.
                    Dim strMJUnicode As String = ""
                    If mjUCS(i) <> "" Then
                        ' Substring(2) removes the two-character prefix, so "U+20B9F" becomes
                        ' "20B9F" before UnicodeToString. A value shorter than two characters
                        ' would throw here, and the outer Catch would end the rebuild.
                        strMJUnicode = mjUCS(i).Substring(2)
                    Else
                        If mjLANBENEX(i) <> "" Then
                            strMJUnicode = mjLANBENEX(i)
                        End If
                    End If
                    LL(i).Text = UnicodeToString(strMJUnicode)
                    FlowLayoutPanel1.Controls.Add(LL(i))
                End If

                'LABEL
                LB(i).Name = "xLabelC" & Convert.ToString(i + 1)
                ' FlowLayoutPanel positions its children itself, so this Location has no effect
                ' once the label is added.
                LB(i).Location = New Point(0, 0)
                ' The 280 by 88 info label has the same height as the 88 by 88 tile. With zero
                ' margins, each tile and its label sit flush in the flow.
                LB(i).Size = New Size(280, 88)
                LB(i).Margin = New Padding(0, 0, 0, 0)
                LB(i).TextAlign = ContentAlignment.TopLeft
                LB(i).BackColor = FlowLayoutPanel1.BackColor
                LB(i).BorderStyle = BorderStyle.FixedSingle
                LB(i).AutoSize = False
                LB(i).Cursor = Cursors.Default
                LB(i).Enabled = True
                LB(i).Visible = False

                ' The text is filled in before the label joins the panel, so it is already present
                ' when the label is shown.
                ExplainExpression5(i)
                ' Each entry adds its tile first and then its info label, so the panel alternates
                ' tile and label in index order.
                FlowLayoutPanel1.Controls.Add(LB(i))
            Next

            ' Both LL(i) and PB(i) are made visible for every index, whichever one was configured.
            ' Only the one added to FlowLayoutPanel1 for that index appears in the panel.
            For i As Integer = 0 To intControlCount - 1
                LL(i).Visible = True
                PB(i).Visible = True
                LB(i).Visible = True
            Next

            FlowLayoutPanel1.AutoScroll = True
            Me.ResumeLayout(False)
            Me.PerformLayout()
        Catch ex As Exception
            ' Any exception shows its message and abandons the rest of the rebuild. The panel then
            ' holds only the entries added before the failure.
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Same as the UCS builder, except the highlight and the BushuSoukakuSearch5MJ call key on
    ''' mjMJ(i) equal to strSelectMJ. This builder also leaves LB(i).Location unset.
    ''' </summary>
    Private Sub LBControlCreate5MJ(ByVal intControlCount As Integer)
        Try
            ListBox3.Items.Clear()
            FlowLayoutPanel1.Controls.Clear()

            LBControl()

            Me.SuspendLayout()
            For i As Integer = 0 To intControlCount - 1
                If mjUCS(i) = "" And mjLANBENEX(i) = "" Then
                    PB(i).Name = "PictureBox" & Convert.ToString(i + 1)
                    PB(i).Size = New Size(88, 88)
                    PB(i).Margin = New Padding(0, 0, 0, 0)
                    PB(i).SizeMode = PictureBoxSizeMode.StretchImage

                    ' This builder highlights by character number, unlike the UCS builder, which
                    ' matches on the Unicode or LANBENEX code.
                    If mjMJ(i) = strSelectMJ Then
                        PB(i).BackColor = Color.Yellow

                        BushuSoukakuSearch5MJ(mjMJ(i))

                        intPBIndex = i
                    Else
                        PB(i).BackColor = FlowLayoutPanel1.BackColor
                    End If

                    PB(i).BorderStyle = BorderStyle.FixedSingle
                    PB(i).AutoSize = False
                    PB(i).ContextMenuStrip = ContextMenuStrip1
                    PB(i).Cursor = Cursors.Default
                    PB(i).Enabled = True
                    PB(i).Visible = False
                    PB(i).ImageLocation = MJNumberToPNG(mjMJ(i))
                    FlowLayoutPanel1.Controls.Add(PB(i))
                Else
                    LL(i).Name = "LabelLL" & Convert.ToString(i + 1)
                    LL(i).Size = New Size(88, 88)
                    LL(i).Margin = New Padding(0, 0, 0, 0)
                    LL(i).TextAlign = ContentAlignment.MiddleCenter
                    If mjMJ(i) = strSelectMJ Then
                        LL(i).BackColor = Color.Yellow

                        BushuSoukakuSearch5MJ(mjMJ(i))

                        intLLIndex = i
                    Else
                        LL(i).BackColor = FlowLayoutPanel1.BackColor
                    End If
                    LL(i).BorderStyle = BorderStyle.FixedSingle
                    LL(i).AutoSize = False
                    LL(i).ContextMenuStrip = ContextMenuStrip2
                    LL(i).Cursor = Cursors.Default
                    LL(i).Enabled = True
                    LL(i).Visible = False
                    LL(i).Font = New System.Drawing.Font(MJFont, intPoint, FontStyle.Regular)
                    LL(i).ForeColor = System.Drawing.Color.Blue
                    Dim strMJUnicode As String = ""
                    If mjUCS(i) <> "" Then
                        strMJUnicode = mjUCS(i).Substring(2)
                    Else
                        If mjLANBENEX(i) <> "" Then
                            strMJUnicode = mjLANBENEX(i)
                        End If
                    End If
                    LL(i).Text = UnicodeToString(strMJUnicode)
                    FlowLayoutPanel1.Controls.Add(LL(i))
                End If

                'LABEL
                LB(i).Name = "xLabelC" & Convert.ToString(i + 1)
                LB(i).Size = New Size(280, 88)
                LB(i).Margin = New Padding(0, 0, 0, 0)
                LB(i).TextAlign = ContentAlignment.TopLeft
                LB(i).BackColor = FlowLayoutPanel1.BackColor
                LB(i).BorderStyle = BorderStyle.FixedSingle
                LB(i).AutoSize = False
                LB(i).Cursor = Cursors.Default
                LB(i).Enabled = True
                LB(i).Visible = False

                ExplainExpression5(i)
                FlowLayoutPanel1.Controls.Add(LB(i))
            Next

            For i As Integer = 0 To intControlCount - 1
                LL(i).Visible = True
                PB(i).Visible = True
                LB(i).Visible = True
            Next

            FlowLayoutPanel1.AutoScroll = True
            Me.ResumeLayout(False)
            Me.PerformLayout()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Same as the UCS builder, but it matches mjKoseki(i) against strSelectKoseki exactly as
    ''' stored, with no prefix added.
    ''' </summary>
    Private Sub LBControlCreate5Koseki(ByVal intControlCount As Integer)
        Try
            ListBox3.Items.Clear()
            FlowLayoutPanel1.Controls.Clear()

            LBControl()

            Me.SuspendLayout()
            For i As Integer = 0 To intControlCount - 1
                If mjUCS(i) = "" And mjLANBENEX(i) = "" Then
                    PB(i).Name = "PictureBox" & Convert.ToString(i + 1)
                    PB(i).Size = New Size(88, 88)
                    PB(i).Margin = New Padding(0, 0, 0, 0)
                    PB(i).SizeMode = PictureBoxSizeMode.StretchImage

                    If mjKoseki(i) = strSelectKoseki Then
                        PB(i).BackColor = Color.Yellow

                        BushuSoukakuSearch5MJ(mjMJ(i))

                        intPBIndex = i
                    Else
                        PB(i).BackColor = FlowLayoutPanel1.BackColor
                    End If

                    PB(i).BorderStyle = BorderStyle.FixedSingle
                    PB(i).AutoSize = False
                    PB(i).ContextMenuStrip = ContextMenuStrip1
                    PB(i).Cursor = Cursors.Default
                    PB(i).Enabled = True
                    PB(i).Visible = False
                    PB(i).ImageLocation = MJNumberToPNG(mjMJ(i))
                    FlowLayoutPanel1.Controls.Add(PB(i))
                Else
                    LL(i).Name = "LabelLL" & Convert.ToString(i + 1)
                    LL(i).Size = New Size(88, 88)
                    LL(i).Margin = New Padding(0, 0, 0, 0)
                    LL(i).TextAlign = ContentAlignment.MiddleCenter
                    If mjKoseki(i) = strSelectKoseki Then
                        LL(i).BackColor = Color.Yellow

                        BushuSoukakuSearch5MJ(mjMJ(i))

                        intLLIndex = i
                    Else
                        LL(i).BackColor = FlowLayoutPanel1.BackColor
                    End If
                    LL(i).BorderStyle = BorderStyle.FixedSingle
                    LL(i).AutoSize = False
                    LL(i).ContextMenuStrip = ContextMenuStrip2
                    LL(i).Cursor = Cursors.Default
                    LL(i).Enabled = True
                    LL(i).Visible = False
                    LL(i).Font = New System.Drawing.Font(MJFont, intPoint, FontStyle.Regular)
                    LL(i).ForeColor = System.Drawing.Color.Blue
                    Dim strMJUnicode As String = ""
                    If mjUCS(i) <> "" Then
                        strMJUnicode = mjUCS(i).Substring(2)
                    Else
                        If mjLANBENEX(i) <> "" Then
                            strMJUnicode = mjLANBENEX(i)
                        End If
                    End If
                    LL(i).Text = UnicodeToString(strMJUnicode)
                    FlowLayoutPanel1.Controls.Add(LL(i))
                End If

                'LABEL
                LB(i).Name = "xLabelC" & Convert.ToString(i + 1)
                LB(i).Size = New Size(280, 88)
                LB(i).Margin = New Padding(0, 0, 0, 0)
                LB(i).TextAlign = ContentAlignment.TopLeft
                LB(i).BackColor = FlowLayoutPanel1.BackColor
                LB(i).BorderStyle = BorderStyle.FixedSingle
                LB(i).AutoSize = False
                LB(i).Cursor = Cursors.Default
                LB(i).Enabled = True
                LB(i).Visible = False

                ExplainExpression5(i)
                FlowLayoutPanel1.Controls.Add(LB(i))
            Next

            For i As Integer = 0 To intControlCount - 1
                LL(i).Visible = True
                PB(i).Visible = True
                LB(i).Visible = True
            Next

            FlowLayoutPanel1.AutoScroll = True
            Me.ResumeLayout(False)
            Me.PerformLayout()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Same as the UCS builder, but it matches on the residence-registry code, whose array entries
    ''' carry a "J+" prefix.
    ''' </summary>
    Private Sub LBControlCreate5Juuki(ByVal intControlCount As Integer)
        Try
            ListBox3.Items.Clear()
            FlowLayoutPanel1.Controls.Clear()

            LBControl()

            Me.SuspendLayout()
            For i As Integer = 0 To intControlCount - 1
                If mjUCS(i) = "" And mjLANBENEX(i) = "" Then
                    PB(i).Name = "PictureBox" & Convert.ToString(i + 1)
                    PB(i).Size = New Size(88, 88)
                    PB(i).Margin = New Padding(0, 0, 0, 0)
                    PB(i).SizeMode = PictureBoxSizeMode.StretchImage

                    ' strSelectJuuki has no prefix, so "J+" is prepended before the comparison. A
                    ' bare value "X" matches a stored "J+X".
                    If mjJuuki(i) = "J+" & strSelectJuuki Then
                        PB(i).BackColor = Color.Yellow

                        BushuSoukakuSearch5MJ(mjMJ(i))

                        intPBIndex = i
                    Else
                        PB(i).BackColor = FlowLayoutPanel1.BackColor
                    End If

                    PB(i).BorderStyle = BorderStyle.FixedSingle
                    PB(i).AutoSize = False
                    PB(i).ContextMenuStrip = ContextMenuStrip1
                    PB(i).Cursor = Cursors.Default
                    PB(i).Enabled = True
                    PB(i).Visible = False
                    PB(i).ImageLocation = MJNumberToPNG(mjMJ(i))
                    FlowLayoutPanel1.Controls.Add(PB(i))
                Else
                    LL(i).Name = "LabelLL" & Convert.ToString(i + 1)
                    LL(i).Size = New Size(88, 88)
                    LL(i).Margin = New Padding(0, 0, 0, 0)
                    LL(i).TextAlign = ContentAlignment.MiddleCenter
                    If mjJuuki(i) = "J+" & strSelectJuuki Then
                        LL(i).BackColor = Color.Yellow

                        BushuSoukakuSearch5MJ(mjMJ(i))

                        intLLIndex = i
                    Else
                        LL(i).BackColor = FlowLayoutPanel1.BackColor
                    End If
                    LL(i).BorderStyle = BorderStyle.FixedSingle
                    LL(i).AutoSize = False
                    LL(i).ContextMenuStrip = ContextMenuStrip2
                    LL(i).Cursor = Cursors.Default
                    LL(i).Enabled = True
                    LL(i).Visible = False
                    LL(i).Font = New System.Drawing.Font(MJFont, intPoint, FontStyle.Regular)
                    LL(i).ForeColor = System.Drawing.Color.Blue
                    Dim strMJUnicode As String = ""
                    If mjUCS(i) <> "" Then
                        strMJUnicode = mjUCS(i).Substring(2)
                    Else
                        If mjLANBENEX(i) <> "" Then
                            strMJUnicode = mjLANBENEX(i)
                        End If
                    End If
                    LL(i).Text = UnicodeToString(strMJUnicode)
                    FlowLayoutPanel1.Controls.Add(LL(i))
                End If

                'LABEL
                LB(i).Name = "xLabelC" & Convert.ToString(i + 1)
                LB(i).Size = New Size(280, 88)
                LB(i).Margin = New Padding(0, 0, 0, 0)
                LB(i).TextAlign = ContentAlignment.TopLeft
                LB(i).BackColor = FlowLayoutPanel1.BackColor
                LB(i).BorderStyle = BorderStyle.FixedSingle
                LB(i).AutoSize = False
                LB(i).Cursor = Cursors.Default
                LB(i).Enabled = True
                LB(i).Visible = False

                ExplainExpression5(i)
                FlowLayoutPanel1.Controls.Add(LB(i))
            Next

            For i As Integer = 0 To intControlCount - 1
                LL(i).Visible = True
                PB(i).Visible = True
                LB(i).Visible = True
            Next

            FlowLayoutPanel1.AutoScroll = True
            Me.ResumeLayout(False)
            Me.PerformLayout()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Unlike the other builders, this always uses PB tiles (never LL), leaves ListBox3 untouched,
    ''' and only colours the matching mjMJ entry. It does not call BushuSoukakuSearch5MJ or set any
    ''' index.
    ''' </summary>
    Private Sub LBControlCreate5BushuYomi(ByVal intControlCount As Integer)
        Try
            FlowLayoutPanel1.Controls.Clear()
            LBControl()

            Me.SuspendLayout()
            For i As Integer = 0 To intControlCount - 1
                'PICTUREBOX
                PB(i).Name = "PictureBox" & Convert.ToString(i + 1)
                ' Tiles here are 82 by 82 with the default margin, against 88 by 88 with zero
                ' margin in the builders above.
                PB(i).Size = New Size(82, 82)
                PB(i).SizeMode = PictureBoxSizeMode.StretchImage
                If mjMJ(i) = strSelectMJ Then
                    PB(i).BackColor = Color.Yellow
                Else
                    PB(i).BackColor = FlowLayoutPanel1.BackColor
                End If
                PB(i).BorderStyle = BorderStyle.FixedSingle
                PB(i).ContextMenuStrip = ContextMenuStrip1
                PB(i).Cursor = Cursors.Default
                PB(i).Enabled = True
                PB(i).Visible = False

                'LABEL
                LB(i).Name = "LabelC" & Convert.ToString(i + 1)
                LB(i).Location = New Point(0, 0)
                LB(i).Size = New Size(277, 85)
                LB(i).TextAlign = ContentAlignment.TopLeft
                LB(i).BackColor = FlowLayoutPanel1.BackColor
                LB(i).BorderStyle = BorderStyle.FixedSingle
                LB(i).Cursor = Cursors.Default
                LB(i).Enabled = True
                LB(i).Visible = False

            Next

            ' All controls are configured first and added to the panel afterwards, in
            ' tile-then-label pairs.
            For i As Integer = 0 To intControlCount - 1
                FlowLayoutPanel1.Controls.Add(PB(i))
                FlowLayoutPanel1.Controls.Add(LB(i))
            Next

            For i As Integer = 0 To intControlCount - 1
                ' Images and text are filled in only after every control is in the panel and
                ' before any is shown.
                MJNumberToPNG_Expression5(i)
                ExplainExpression5(i)
            Next

            For i = 0 To intControlCount - 1
                PB(i).Visible = True
                LB(i).Visible = True
            Next

            FlowLayoutPanel1.AutoScroll = True

            Me.ResumeLayout(False)
            Me.PerformLayout()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Builds intControlCount tile and label pairs with no highlight. Every tile shows the image
    ''' for the single strMJNumber, while each LB(i) still gets the text of array entry i.
    ''' </summary>
    Private Sub LBControlCreate5(ByVal intControlCount As Integer, ByVal strMJNumber As String)
        Try
            ' Here LBControl runs before the panel is cleared, the reverse of the order used by
            ' the other builders.
            LBControl()
            FlowLayoutPanel1.Controls.Clear()

            Me.SuspendLayout()
            For i As Integer = 0 To intControlCount - 1
                'PICTUREBOX
                PB(i).Name = "PictureBox" & Convert.ToString(i + 1)
                PB(i).Size = New Size(82, 82)
                PB(i).SizeMode = PictureBoxSizeMode.StretchImage
                PB(i).BackColor = FlowLayoutPanel1.BackColor
                PB(i).BorderStyle = BorderStyle.FixedSingle
                PB(i).ContextMenuStrip = ContextMenuStrip1
                PB(i).Cursor = Cursors.Default
                PB(i).Enabled = True
                PB(i).Visible = False

                'LABEL
                LB(i).Name = "LabelC" & Convert.ToString(i + 1)
                LB(i).Location = New Point(0, 0)
                LB(i).Size = New Size(277, 85)
                LB(i).TextAlign = ContentAlignment.TopLeft
                LB(i).BackColor = FlowLayoutPanel1.BackColor
                LB(i).BorderStyle = BorderStyle.FixedSingle
                LB(i).Cursor = Cursors.Default
                LB(i).Enabled = True
                LB(i).Visible = False

            Next

            For i As Integer = 0 To intControlCount - 1
                FlowLayoutPanel1.Controls.Add(PB(i))
                FlowLayoutPanel1.Controls.Add(LB(i))
            Next

            For i As Integer = 0 To intControlCount - 1
                ' The two-argument overload is used, so every tile gets the same image path, taken
                ' from strMJNumber rather than mjMJ(i).
                MJNumberToPNG_Expression5(i, strMJNumber)
                ExplainExpression5(i)
            Next

            For i = 0 To intControlCount - 1
                PB(i).Visible = True
                LB(i).Visible = True
            Next

            FlowLayoutPanel1.AutoScroll = True

            Me.ResumeLayout(False)
            Me.PerformLayout()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Sets the tile image from entry i's MJ number, then gives PB(i) a 38-point MJFont in black.
    ''' Errors are shown in a message box.
    ''' </summary>
    Private Sub MJNumberToPNG_Expression5(ByVal i As Integer)
        Try
            PB(i).ImageLocation = MJNumberToPNG(mjMJ(i))
            PB(i).Font = New System.Drawing.Font(MJFont, 38, FontStyle.Regular)
            PB(i).ForeColor = Color.Black
        Catch ex As Exception

            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same as the one-argument overload, but the image path comes from the MJ number passed in
    ''' instead of mjMJ(i).
    ''' </summary>
    Private Sub MJNumberToPNG_Expression5(ByVal i As Integer, ByVal strMJNumber As String)
        Try
            PB(i).ImageLocation = MJNumberToPNG(strMJNumber)
            PB(i).Font = New System.Drawing.Font(MJFont, 38, FontStyle.Regular)
            PB(i).ForeColor = Color.Black
        Catch ex As Exception

            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Its body is identical to the one-argument MJNumberToPNG_Expression5.
    ''' </summary>
    Private Sub MJNumberToPNG_Expression(ByVal i As Integer)
        Try
            PB(i).ImageLocation = MJNumberToPNG(mjMJ(i))
            PB(i).Font = New System.Drawing.Font(MJFont, 38, FontStyle.Regular)
            PB(i).ForeColor = Color.Black
        Catch ex As Exception

            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' This builds the four-line info text for entry i, using one of three layouts depending on
    ''' which of the UCS and LANBENEX codes are present.
    ''' </summary>
    Private Sub ExplainExpression5(ByVal i As Integer)
        Try

            ' Info labels use SFONT at 10 points in dark green, set again for each entry on every
            ' call.
            LB(i).Font = New System.Drawing.Font(SFONT, 10, FontStyle.Regular)
            LB(i).ForeColor = Color.DarkGreen
            Dim strMJ As String = ""
            ' With no UCS code, the first line holds the MJ number alone, padded to 24 characters,
            ' and the UCS field is left out.
            If mjUCS(i) = "" Then
                Dim strMJIVS As String = "F"
                If mjLANBENEX(i) = "" Then
                    ' With no LANBENEX, the line shows four ideographic spaces and one ASCII space, so
                    ' the line is never empty.
                    strMJIVS = "　　　　 "
                Else
                    strMJIVS = mjLANBENEX(i)
                End If
                ' "{0,-24}" left-aligns the value and pads it with trailing spaces to at least 24
                ' characters, so an 8-character value gets 16 spaces. Longer values are not cut.
                strMJ = String.Format("{0,-24}", mjMJ(i)) & vbCrLf &
                        "LANBENEX: " & String.Format("{0,-14}", strMJIVS) & vbCrLf &
                           "戸籍: " & String.Format("{0,-17}", mjKoseki(i)) & vbCrLf &
                           "住基: " & String.Format("{0,-17}", mjJuuki(i))


            Else
                ' With a UCS code, the first line holds the MJ number padded to 23 characters,
                ' followed by "UCS: " and the code padded to 9.
                If mjLANBENEX(i) = "" Then
                    ' An empty LANBENEX is padded to 22 spaces here, compared with a width of 14 when
                    ' an LANBENEX is present.
                    strMJ = String.Format("{0,-23}", mjMJ(i)) & "UCS: " & String.Format("{0,-9}", mjUCS(i)) & vbCrLf &
                        "LANBENEX: " & String.Format("{0,-22}", mjLANBENEX(i)) & vbCrLf &
                        "戸籍: " & String.Format("{0,-17}", mjKoseki(i)) & vbCrLf &
                        "住基: " & String.Format("{0,-17}", mjJuuki(i))

                Else
                    ' Both codes are present, so the LANBENEX value fills the second line at width
                    ' 14.
                    strMJ = String.Format("{0,-23}", mjMJ(i)) & "UCS: " & String.Format("{0,-9}", mjUCS(i)) & vbCrLf &
                        "LANBENEX: " & String.Format("{0,-14}", (mjLANBENEX(i))) & vbCrLf &
                           "戸籍: " & String.Format("{0,-17}", mjKoseki(i)) & vbCrLf &
                           "住基: " & String.Format("{0,-17}", mjJuuki(i))

                End If

            End If

            ' Any exception before this point leaves LB(i) with its previous text and shows only a
            ' message box.
            LB(i).Text = strMJ


        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Splits a supplementary-plane code point into its high and low surrogate characters. The
    ''' input range is not checked, so the result is meaningful only for 0x10000 to 0x10FFFF.
    ''' </summary>
    Private Function UnicodeToSP(ByVal intU As Integer) As String
        Try
            ' 上位と下位サロゲートを求める
            Dim intH As Integer = (intU - &H10000) \ &H400 + &HD800
            Dim intL As Integer = ((intU - &H10000) Mod &H400) + &HDC00
            ' サロゲートペア文字を返す
            UnicodeToSP = ChrW(intH) & ChrW(intL)
        Catch ex As Exception
            ' The empty result is returned only when ChrW or the arithmetic throws; out-of-range
            ' input that does not throw still yields two characters.
            UnicodeToSP = ""
        End Try
    End Function

End Class
