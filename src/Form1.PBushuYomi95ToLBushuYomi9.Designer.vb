Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents PBushuYomi95 As PictureBox
    Friend WithEvents PBushuYomi96 As PictureBox
    Friend WithEvents PBushuYomi97 As PictureBox
    Friend WithEvents PBushuYomi98 As PictureBox
    Friend WithEvents PBushuYomi99 As PictureBox
    Friend WithEvents PBushuYomi100 As PictureBox
    Friend WithEvents PBushuYomi101 As PictureBox
    Friend WithEvents PBushuYomi102 As PictureBox
    Friend WithEvents PBushuYomi103 As PictureBox
    Friend WithEvents PBushuYomi104 As PictureBox
    Friend WithEvents PBushuYomi105 As PictureBox
    Friend WithEvents PBushuYomi106 As PictureBox
    Friend WithEvents PBushuYomi107 As PictureBox
    Friend WithEvents PBushuYomi108 As PictureBox
    Friend WithEvents PBushuYomi109 As PictureBox
    Friend WithEvents PBushuYomi110 As PictureBox
    Friend WithEvents PBushuYomi111 As PictureBox
    Friend WithEvents PBushuYomi112 As PictureBox
    Friend WithEvents PBushuYomi113 As PictureBox
    Friend WithEvents PBushuYomi114 As PictureBox
    Friend WithEvents PBushuYomi115 As PictureBox
    Friend WithEvents PBushuYomi116 As PictureBox
    Friend WithEvents PBushuYomi117 As PictureBox
    Friend WithEvents PBushuYomi118 As PictureBox
    Friend WithEvents PBushuYomi119 As PictureBox
    Friend WithEvents PBushuYomi120 As PictureBox
    Friend WithEvents LBushuYomi1 As Label
    Friend WithEvents LBushuYomi2 As Label
    Friend WithEvents LBushuYomi3 As Label
    Friend WithEvents LBushuYomi4 As Label
    Friend WithEvents LBushuYomi5 As Label
    Friend WithEvents LBushuYomi6 As Label
    Friend WithEvents LBushuYomi7 As Label
    Friend WithEvents LBushuYomi8 As Label
    Friend WithEvents LBushuYomi9 As Label
End Class
