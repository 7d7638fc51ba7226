''' <summary>
''' The right pane: the dictionary search, its results, the radical table and the GJ list.
''' </summary>
Public Class DictionaryTests
    ''' <summary>
    ''' Texts of the cells in the right pane's result panel, in display order.
    ''' </summary>
    Private Shared Function Shown(f As Form1) As String()
        Return f.FlowLayoutPanel2.Controls.Cast(Of Control)().Select(Function(c) c.Text).ToArray()
    End Function

    <Fact>
    Public Sub DictionarySearchMatchesRadicalStrokesAndReadingSortedByStrokes()
        ' The reading くず matches sample rows 9, 10, 11 and 15 plus GJ000089. Sorted by strokes, 屑
        ' with 10 comes first, then the three 12-stroke entries, then row 11 with 13.
        UI.Run(Sub(f)
                   f.tbYomi.Text = "くず"
                   f.btBushuSoukaku.PerformClick()
                   Assert.Equal("(  5  )", f.lbBushuYomiCount.Text)
                   Assert.Equal({10, 12, 12, 12, 13}, UI.Field(Of Integer())(f, "bsIntkaku"))
                   Assert.Equal("屑", Shown(f)(0))

                   ' Adding radical 140 and 12 strokes drops 屑, which has radical 44, and row 11,
                   ' which has 13 strokes. That leaves rows 9 and 10 and GJ000089.
                   f.cmbBushu.SelectedIndex = 140
                   f.cmbSoukaku.Text = "12"
                   f.btBushuSoukaku.PerformClick()
                   Assert.Equal({"MJ020929", "MJ020930", "GJ000089"}, UI.Field(Of String())(f, "bsMJ"))

                   ' Without the reading, radical 140 at 12 strokes also takes rows 12, 13 and 14,
                   ' giving six.
                   f.btYomiClear.PerformClick()
                   f.btBushuSoukaku.PerformClick()
                   Assert.Equal("(  6  )", f.lbBushuYomiCount.Text)

                   ' With only radical 140 left, the 18- and 19-stroke 藤 rows 16 to 18 and one
                   ' more GJ entry join, giving 11.
                   f.btSoukakuClear.PerformClick()
                   f.btBushuSoukaku.PerformClick()
                   Assert.Equal("(  11  )", f.lbBushuYomiCount.Text)

                   ' Nothing given: every row, 80 a page.
                   f.btBushuClear.PerformClick()
                   Assert.Equal("指定なし", f.cmbBushu.Text)
                   f.btBushuSoukaku.PerformClick()
                   Assert.Equal("(  309  )", f.lbBushuYomiCount.Text)
                   ' 309 rows at 80 a page make four pages, and the last holds 309 − 3 × 80 = 69.
                   ' Its last cell is 藤 with selector U+E0102, the IVS of sample row 18.
                   Assert.Equal("1 - 4", f.lbNUMMax.Text)
                   Assert.Equal(80, Shown(f).Length)
                   f.NumUpDown.Value = 4
                   Assert.Equal(309 - 240, Shown(f).Length)
                   Assert.Equal("藤" & ChrW(&HDB40) & ChrW(&HDD02), Shown(f).Last())

                   ' Nothing matches: 該当なし and a bare count.
                   f.cmbSoukaku.Text = "70"
                   f.btBushuSoukaku.PerformClick()
                   Assert.Equal("0", f.lbBushuYomiCount.Text)
               End Sub, "")
    End Sub

    <Fact>
    Public Sub ClickingAResultShowsItsInfoAndVariantsAndHoverShowsReadings()
        UI.Run(Sub(f)
                   f.tbYomi.Text = "くず"
                   f.btBushuSoukaku.PerformClick()
                   Dim cells = UI.Field(Of Label())(f, "LBushuYomi")
                   ' cells(1) is the first 12-stroke entry, 葛 MJ020929. The click fills lbCharInfo
                   ' with katakana readings under 音 and hiragana under 訓. It also runs the
                   ' left-pane search, whose four results put eight controls in FlowLayoutPanel1.
                   UI.Invoke(f, "LabelBushuYomi_Click", cells(1), EventArgs.Empty)
                   Assert.Equal("MJ020929" & vbCrLf & "部首 : 艸 (6画 140) " & vbCrLf & "総画数 : 12" & vbCrLf & "音 : カツ" & vbCrLf & "訓 : くず・かずら", f.lbCharInfo.Text)
                   Assert.Equal("(  4  )", f.lbSearchCount.Text)
                   Assert.Equal(8, f.FlowLayoutPanel1.Controls.Count)

                   ' Hovering over 屑 splits sample row 15's readings the same way into the
                   ' tooltip.
                   UI.Invoke(f, "LabelBushuYomi_MouseEnter", cells(0), EventArgs.Empty)
                   Assert.Equal("音 : セツ" & vbCrLf & "訓 : くず・いさぎよい", f.ToolTip2.GetToolTip(cells(0)))
               End Sub)
    End Sub

    <Fact>
    Public Sub RadicalButtonShowsTheTableAndClickingARadicalSelectsIt()
        UI.Run(Sub(f)
                   ' The table's 215 cells let index n stand for radical n, with 龠, radical 214,
                   ' last. Cell 162 is 辵, and the click puts it into cmbBushu.
                   f.btBushuIndexTable.PerformClick()
                   Assert.Equal(215, Shown(f).Length)
                   Assert.Equal("龠", Shown(f)(214))
                   UI.Invoke(f, "LabelS_Click", UI.Field(Of Label())(f, "LBushu")(162), EventArgs.Empty)
                   Assert.Equal("7画  :  辵・しんにょう", f.cmbBushu.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub GJListShowsEveryGJCharacter()
        UI.Run(Sub(f)
                   ' Three GJ entries, each a base followed by its selector as one surrogate pair,
                   ' such as DB40 DD08 for U+E0108.
                   f.BT_GJListView.PerformClick()
                   Assert.Equal("(  3  )", f.lbBushuYomiCount.Text)
                   Assert.Equal({"邊" & ChrW(&HDB40) & ChrW(&HDD08), "葛" & ChrW(&HDB40) & ChrW(&HDD03), "藤" & ChrW(&HDB40) & ChrW(&HDD03)}, Shown(f))
               End Sub)
    End Sub
End Class
