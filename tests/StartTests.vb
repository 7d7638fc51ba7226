''' <summary>
''' Checks a freshly started Form1 through UI.Run, which shows the form on the STA worker and fails
''' the test if any message box opens, since neither test names one. The first test checks the state
''' left by startup: the combo boxes, the table arrays, the radical pane and the help text. The
''' second opens the about box from the version link and closes it again.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub StartLoadsTheTablesFillsTheCombosAndShowsRadicalTableAndHelp()
        UI.Run(Sub(f)
                   ' The "指定なし" placeholder takes index 0 and each radical follows it, which makes
                   ' the count 215 and puts the last radical at index 214.
                   Assert.Equal(215, f.cmbBushu.Items.Count)
                   Assert.Equal("指定なし", f.cmbBushu.Items(0))
                   Assert.Equal("1画  :  一・いち", f.cmbBushu.Items(1))
                   Assert.Equal("17画  :  龠・やく", f.cmbBushu.Items(214))
                   Assert.Equal(71, f.cmbSoukaku.Items.Count)
                   Assert.Equal("70", f.cmbSoukaku.Items(70))
                   ' Every row of the three MJ parts, the kana table and the GJ table: 8 + 7 + 5 + 286 + 3.
                   Dim rows = UI.Field(Of Array)(f, "arrayMJGJ")
                   Assert.Equal(309, rows.Length)
                   Assert.DoesNotContain(Nothing, rows.Cast(Of Object)())
                   ' The second array must hold exactly as many filled entries as the first has
                   ' rows.
                   Assert.Equal(309, UI.Field(Of Array)(f, "arrayBushuKakuYomi").Cast(Of Object)().Count(Function(r) r IsNot Nothing))
                   ' The radical table: the placeholder then the 214 radicals, in the right pane.
                   Dim radicals = f.FlowLayoutPanel2.Controls.Cast(Of Control)().Select(Function(c) c.Text).ToList()
                   Assert.Equal(215, radicals.Count)
                   Assert.Equal("一", radicals(1))
                   Assert.Equal("艸", radicals(140))
                   Assert.Contains("操作手順 (文字検索)", f.FlowLayoutPanel1.Controls(0).Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub VersionLinkOpensTheAboutBoxAndItsButtonClosesIt()
        UI.Run(Sub(f)
                   Assert.NotNull(f.Icon)
                   ' The handler is private, so it is reached by reflection, with link arguments
                   ' that carry no link.
                   UI.Invoke(f, "llbVersion_LinkClicked", f.llbVersion, New LinkLabelLinkClickedEventArgs(Nothing))
                   Dim about As frmVersion = Global.ObroRel.My.MyProject.Forms.frmVersion
                   Assert.True(about.Visible)
                   Assert.NotNull(about.PictureBox1.Image)
                   about.btClose.PerformClick()
                   ' The close button disposes the about form rather than just hiding it.
                   Assert.True(about.IsDisposed)
               End Sub)
    End Sub
End Class
