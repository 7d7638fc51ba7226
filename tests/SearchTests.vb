''' <summary>
''' The five tabs of the left pane and what the user does with their results.
''' </summary>
Public Class SearchTests
    ''' <summary>
    ''' Counts only cells named LabelLL…, so the other controls the panel holds beside each glyph
    ''' are skipped.
    ''' </summary>
    Private Shared Function Glyphs(f As Form1) As String()
        Return f.FlowLayoutPanel1.Controls.Cast(Of Control)().Where(Function(c) c.Name.StartsWith("LabelLL")).Select(Function(c) c.Text).ToArray()
    End Function

    ''' <summary>
    ''' Cells of the LL array that are still in FlowLayoutPanel1 and have a yellow background. The
    ''' Contains check makes sure only cells on show are counted.
    ''' </summary>
    Private Shared Function Highlighted(f As Form1) As String()
        Return UI.Field(Of Label())(f, "LL").Where(Function(c) f.FlowLayoutPanel1.Controls.Contains(c) AndAlso c.BackColor = Color.Yellow).Select(Function(c) c.Name).ToArray()
    End Function

    <Fact>
    Public Sub CharacterSearchListsEveryRowOfTheBaseAndHighlightsTheTypedVariant()
        UI.Run(Sub(f)
                   ' With the caret at the end of the starting text, the search lists the four 葛
                   ' glyphs and highlights the plain one, MJ020929.
                   f.tbLANBENEX.Select(f.tbLANBENEX.Text.Length, 0)
                   f.btIVS検索.PerformClick()
                   Assert.Equal("(  4  )", f.lbSearchCount.Text)
                   Assert.Equal({"葛", "葛" & ChrW(&HDB40) & ChrW(&HDD01), "葛" & ChrW(&HDB40) & ChrW(&HDD02), "葛" & ChrW(&HDB40) & ChrW(&HDD03)}, Glyphs(f))
                   Assert.Equal({"LabelLL1"}, Highlighted(f))
                   Assert.StartsWith("MJ020929" & vbCrLf & "部首 : 艸 (6画 140)", f.lbCharInfo.Text)
                   Dim firstCell = UI.Field(Of Label())(f, "LL")(0)

                   ' F12 after a character with its selector: the caret sits after the selector.
                   f.tbLANBENEX.Text = "邊葛" & ChrW(&HDB40) & ChrW(&HDD02) & "x"
                   ' Offset 4 counts 邊, 葛 and the two units of the selector, so the caret follows
                   ' U+E0102. The search takes base 葛 and highlights its third cell, sample row
                   ' 11.
                   f.tbLANBENEX.Select(4, 0)
                   UI.Invoke(f, "tbLANBENEX_KeyDown", f.tbLANBENEX, New KeyEventArgs(Keys.F12))
                   Assert.Equal(4, Glyphs(f).Length)
                   Assert.Equal({"LabelLL3"}, Highlighted(f))
                   ' The next search disposes the cells it replaces.
                   Assert.True(firstCell.IsDisposed)

                   ' A base character outside the BMP is read as one surrogate pair.
                   f.tbLANBENEX.Text = "吉" & ChrW(&HD842) & ChrW(&HDFB7)
                   ' D842 DFB7 is U+20BB7. With the caret after it, only sample row 20 matches,
                   ' not the 吉 row.
                   f.tbLANBENEX.Select(3, 0)
                   f.btIVS検索.PerformClick()
                   Assert.Equal({ChrW(&HD842) & ChrW(&HDFB7)}, Glyphs(f))

                   ' An unknown character, then an empty box, each give their message.
                   f.tbLANBENEX.Text = "一"
                   ' The messages of these two searches line up, in order, with the captions IVS検索
                   ' and 検索文字 passed after the body.
                   f.tbLANBENEX.Select(1, 0)
                   f.btIVS検索.PerformClick()
                   f.tbLANBENEX.Text = ""
                   f.btIVS検索.PerformClick()
               End Sub, "IVS検索", "検索文字")
    End Sub

    <Fact>
    Public Sub UcsCodeTabListsTheBaseRowsAndChecksTheCodeShape()
        UI.Run(Sub(f)
                   ' The tab's starting code gives the four 藤 glyphs, with the plain one
                   ' highlighted.
                   f.TabControl1.SelectedTab = f.TabPage2
                   f.btUnicodeIVS検索.PerformClick()
                   Assert.Equal("(  4  )", f.lbSearchCount.Text)
                   Assert.Equal("藤", Glyphs(f)(0))
                   Assert.Equal({"LabelLL1"}, Highlighted(f))

                   ' Lower case and a space in place of the underscore are accepted. 845B with
                   ' E0101 is sample row 10, the second 葛 cell.
                   f.tbUnicode.Text = "845b e0101"
                   f.btUnicodeIVS検索.PerformClick()
                   Assert.Equal({"LabelLL2"}, Highlighted(f))

                   ' A three-digit base, a three-digit selector, a non-hex G and seven digits are
                   ' all rejected. A five-digit base with a full selector passes, and BaseUnicode
                   ' keeps the part before the underscore.
                   For Each bad In {"85E", "85E4_E01", "85G4", "1234567"}
                       Assert.False(CBool(UI.Invoke(f, "Unicode09AFCheck", bad)), bad)
                   Next
                   Assert.True(CBool(UI.Invoke(f, "Unicode09AFCheck", "20BB7_E0100")))
                   Assert.Equal("20BB7", UI.Invoke(f, "BaseUnicode", "20BB7_E0100"))
                   ' A rejected code ends the search with the UCSコード message.
                   f.tbUnicode.Text = "85G4"
                   f.btUnicodeIVS検索.PerformClick()
               End Sub, "UCSコード")
    End Sub

    <Fact>
    Public Sub MJNumberTabListsTheRowsOfItsCharacterOrTheCodelessRowAsAPicture()
        UI.Run(Sub(f)
                   f.TabControl1.SelectedTab = f.TabPage3
                   ' The starting number is GJ000089, shown as the fourth of four cells.
                   f.btMJNumberIVS検索.PerformClick()
                   Assert.Equal("(  4  )", f.lbSearchCount.Text)
                   Assert.Equal({"LabelLL4"}, Highlighted(f))
                   Assert.StartsWith("GJ000089", f.lbCharInfo.Text)

                   ' MJ068010, sample row 7, has neither UCS nor IVS. Its result is therefore a
                   ' PictureBox whose image location is built from the MJ number.
                   f.tbMJNumber.Text = "MJ068010"
                   f.btMJNumberIVS検索.PerformClick()
                   Dim picture = Assert.IsType(Of PictureBox)(f.FlowLayoutPanel1.Controls(0))
                   Assert.Equal("https://moji.or.jp/mojikibansearch/img/MJ/MJ068010.png", picture.ImageLocation)
               End Sub)
    End Sub

    <Fact>
    Public Sub KosekiTabListsTheRowsOfItsCharacterAndChecksSixDigits()
        UI.Run(Sub(f)
                   f.TabControl1.SelectedTab = f.TabPage4
                   ' Seven cells with the fourth highlighted fits 戸籍 number 044800 of sample row
                   ' 4, which is 邊 with E0103.
                   f.btKosekiIVS検索.PerformClick()
                   Assert.Equal("(  7  )", f.lbSearchCount.Text)
                   Assert.Equal({"LabelLL4"}, Highlighted(f))
                   ' Five digits, seven digits and a trailing letter all fail MJKosekiCheck. A
                   ' failing number then raises the 戸籍番号 message.
                   For Each bad In {"04480", "0448000", "04480A"}
                       Assert.False(CBool(UI.Invoke(f, "MJKosekiCheck", bad)), bad)
                   Next
                   f.tbKoseki.Text = "04480"
                   f.btKosekiIVS検索.PerformClick()
               End Sub, "戸籍番号")
    End Sub

    <Fact>
    Public Sub JuukiTabListsTheRowsOfItsCharacterAndChecksFourHexDigits()
        UI.Run(Sub(f)
                   f.TabControl1.SelectedTab = f.TabPage5
                   ' Lower-case hex is accepted. J+BD27 is sample row 17, 藤 with E0101, the second
                   ' of four cells.
                   f.tbJuuki.Text = "bd27"
                   f.btJuukiIVS検索.PerformClick()
                   Assert.Equal("(  4  )", f.lbSearchCount.Text)
                   Assert.Equal({"LabelLL2"}, Highlighted(f))
                   ' Three digits, five digits and a non-hex G all fail, and a failing code raises
                   ' the 住基コード message.
                   For Each bad In {"BD2", "BD27A", "BD2G"}
                       Assert.False(CBool(UI.Invoke(f, "Juuki09AFCheck", bad)), bad)
                   Next
                   f.tbJuuki.Text = "BD2G"
                   f.btJuukiIVS検索.PerformClick()
               End Sub, "住基コード")
    End Sub

    <Fact>
    Public Sub ClickingAResultHighlightsItAndEnlargeShowsItsGlyph()
        UI.Run(Sub(f)
                   f.btIVS検索.PerformClick()
                   Dim cells = UI.Field(Of Label())(f, "LL")
                   ' cells(2) is 葛 with E0102, sample row 11, MJ020931.
                   UI.Invoke(f, "LabelLLS_Click", cells(2), EventArgs.Empty)
                   Assert.Equal({"LabelLL3"}, Highlighted(f))
                   Assert.StartsWith("MJ020931" & vbCrLf, f.lbCharInfo.Text)

                   ' A right-click on the cell opens its menu as the menu's source.
                   Dim at = cells(1).PointToScreen(Point.Empty)
                   ' &H7B is WM_CONTEXTMENU. Its lParam packs the screen y into the high word and
                   ' x into the low word, so the menu opens with cells(1) as its source.
                   UI.Invoke(cells(1), "WndProc", Message.Create(cells(1).Handle, &H7B, cells(1).Handle, New IntPtr(at.Y << 16 Or at.X)))
                   ' The enlarge item opens frmFontChar for that source, titled with its MJ
                   ' number, and keeps the glyph in strExpansionChar.
                   f.tsmLANBENEXExpansion.PerformClick()
                   Dim big As frmFontChar = Global.ObroRel.My.MyProject.Forms.frmFontChar
                   Assert.True(big.Visible)
                   Assert.Equal("MJ020930", big.Text)
                   Assert.Equal("葛" & ChrW(&HDB40) & ChrW(&HDD01), big.lbExpansion.Text)
                   Assert.Equal(big.lbExpansion.Text, f.strExpansionChar)
               End Sub)
    End Sub

    <Fact>
    Public Sub DoubleClickAndMenusCopyTheCharacterOrTheMJNumber()
        UI.Run(Sub(f)
                   f.btIVS検索.PerformClick()
                   Dim cells = UI.Field(Of Label())(f, "LL")
                   UI.Invoke(f, "LabelLLS_DoubleClick", cells(1), EventArgs.Empty)
                   Assert.Equal("葛" & ChrW(&HDB40) & ChrW(&HDD01), Clipboard.GetText())

                   ' The enlarged glyph's menu copies its character and the MJ number in its title.
                   UI.Invoke(f, "LANBENEXExpansion", 2)
                   Dim big As frmFontChar = Global.ObroRel.My.MyProject.Forms.frmFontChar
                   big.tsmMJNumberCopy.PerformClick()
                   Assert.Equal("MJ020931", Clipboard.GetText())
                   big.tsmCharCopy.PerformClick()
                   Assert.Equal("葛" & ChrW(&HDB40) & ChrW(&HDD02), Clipboard.GetText())

                   ' A picture result has no code to copy: the code's own message, the clipboard kept.
                   f.TabControl1.SelectedTab = f.TabPage3
                   f.tbMJNumber.Text = "MJ068010"
                   f.btMJNumberIVS検索.PerformClick()
                   ' The four captions after the body line up, in order, with the double-click,
                   ' the two menu copies and this picture double-click.
                   UI.Invoke(f, "PictureBoxS_DoubleClick", UI.Field(Of PictureBox())(f, "PB")(0), EventArgs.Empty)
                   Assert.Equal("葛" & ChrW(&HDB40) & ChrW(&HDD02), Clipboard.GetText())
               End Sub, "文字コピー", "MJ番号 コピー", "文字コピー", "文字コピー")
    End Sub
End Class
