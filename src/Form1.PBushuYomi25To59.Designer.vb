Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents PBushuYomi25 As PictureBox
    Friend WithEvents PBushuYomi26 As PictureBox
    Friend WithEvents PBushuYomi27 As PictureBox
    Friend WithEvents PBushuYomi28 As PictureBox
    Friend WithEvents PBushuYomi29 As PictureBox
    Friend WithEvents PBushuYomi30 As PictureBox
    Friend WithEvents PBushuYomi31 As PictureBox
    Friend WithEvents PBushuYomi32 As PictureBox
    Friend WithEvents PBushuYomi33 As PictureBox
    Friend WithEvents PBushuYomi34 As PictureBox
    Friend WithEvents PBushuYomi35 As PictureBox
    Friend WithEvents PBushuYomi36 As PictureBox
    Friend WithEvents PBushuYomi37 As PictureBox
    Friend WithEvents PBushuYomi38 As PictureBox
    Friend WithEvents PBushuYomi39 As PictureBox
    Friend WithEvents PBushuYomi40 As PictureBox
    Friend WithEvents PBushuYomi41 As PictureBox
    Friend WithEvents PBushuYomi42 As PictureBox
    Friend WithEvents PBushuYomi43 As PictureBox
    Friend WithEvents PBushuYomi44 As PictureBox
    Friend WithEvents PBushuYomi45 As PictureBox
    Friend WithEvents PBushuYomi46 As PictureBox
    Friend WithEvents PBushuYomi47 As PictureBox
    Friend WithEvents PBushuYomi48 As PictureBox
    Friend WithEvents PBushuYomi49 As PictureBox
    Friend WithEvents PBushuYomi50 As PictureBox
    Friend WithEvents PBushuYomi51 As PictureBox
    Friend WithEvents PBushuYomi52 As PictureBox
    Friend WithEvents PBushuYomi53 As PictureBox
    Friend WithEvents PBushuYomi54 As PictureBox
    Friend WithEvents PBushuYomi55 As PictureBox
    Friend WithEvents PBushuYomi56 As PictureBox
    Friend WithEvents PBushuYomi57 As PictureBox
    Friend WithEvents PBushuYomi58 As PictureBox
    Friend WithEvents PBushuYomi59 As PictureBox
End Class
