Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents PBushuYomi60 As PictureBox
    Friend WithEvents PBushuYomi61 As PictureBox
    Friend WithEvents PBushuYomi62 As PictureBox
    Friend WithEvents PBushuYomi63 As PictureBox
    Friend WithEvents PBushuYomi64 As PictureBox
    Friend WithEvents PBushuYomi65 As PictureBox
    Friend WithEvents PBushuYomi66 As PictureBox
    Friend WithEvents PBushuYomi67 As PictureBox
    Friend WithEvents PBushuYomi68 As PictureBox
    Friend WithEvents PBushuYomi69 As PictureBox
    Friend WithEvents PBushuYomi70 As PictureBox
    Friend WithEvents PBushuYomi71 As PictureBox
    Friend WithEvents PBushuYomi72 As PictureBox
    Friend WithEvents PBushuYomi73 As PictureBox
    Friend WithEvents PBushuYomi74 As PictureBox
    Friend WithEvents PBushuYomi75 As PictureBox
    Friend WithEvents PBushuYomi76 As PictureBox
    Friend WithEvents PBushuYomi77 As PictureBox
    Friend WithEvents PBushuYomi78 As PictureBox
    Friend WithEvents PBushuYomi79 As PictureBox
    Friend WithEvents PBushuYomi80 As PictureBox
    Friend WithEvents PBushuYomi81 As PictureBox
    Friend WithEvents PBushuYomi82 As PictureBox
    Friend WithEvents PBushuYomi83 As PictureBox
    Friend WithEvents PBushuYomi84 As PictureBox
    Friend WithEvents PBushuYomi85 As PictureBox
    Friend WithEvents PBushuYomi86 As PictureBox
    Friend WithEvents PBushuYomi87 As PictureBox
    Friend WithEvents PBushuYomi88 As PictureBox
    Friend WithEvents PBushuYomi89 As PictureBox
    Friend WithEvents PBushuYomi90 As PictureBox
    Friend WithEvents PBushuYomi91 As PictureBox
    Friend WithEvents PBushuYomi92 As PictureBox
    Friend WithEvents PBushuYomi93 As PictureBox
    Friend WithEvents PBushuYomi94 As PictureBox
End Class
