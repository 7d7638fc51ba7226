Public Class StartTests
    <Fact>
    Public Sub StartShowsMainWindowAndAboutBoxClosesOnItsButton()
        UI.Run(Sub(f)
                   Assert.True(f.Visible)
                   Assert.NotNull(f.Icon)
                   UI.Invoke(f, "llbVersion_LinkClicked", f.llbVersion, New LinkLabelLinkClickedEventArgs(Nothing))
                   Dim about As frmVersion = Global.ObroRel.My.MyProject.Forms.frmVersion
                   Assert.True(about.Visible)
                   Assert.NotNull(about.PictureBox1.Image)
                   about.btClose.PerformClick()
                   Assert.True(about.IsDisposed)
               End Sub)
    End Sub
End Class
