Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents LBushu202 As Label
    Friend WithEvents LBushu203 As Label
    Friend WithEvents LBushu204 As Label
    Friend WithEvents LBushu205 As Label
    Friend WithEvents LBushu206 As Label
    Friend WithEvents LBushu207 As Label
    Friend WithEvents LBushu208 As Label
    Friend WithEvents LBushu209 As Label
    Friend WithEvents LBushu210 As Label
    Friend WithEvents LBushu211 As Label
    Friend WithEvents LBushu212 As Label
    Friend WithEvents LBushu213 As Label
    Friend WithEvents LBushu214 As Label
    Friend WithEvents LBushu215 As Label
    Friend WithEvents PBushuYomi1 As PictureBox
    Friend WithEvents PBushuYomi2 As PictureBox
    Friend WithEvents PBushuYomi3 As PictureBox
    Friend WithEvents PBushuYomi4 As PictureBox
    Friend WithEvents PBushuYomi5 As PictureBox
    Friend WithEvents PBushuYomi6 As PictureBox
    Friend WithEvents PBushuYomi7 As PictureBox
    Friend WithEvents PBushuYomi8 As PictureBox
    Friend WithEvents PBushuYomi9 As PictureBox
    Friend WithEvents PBushuYomi10 As PictureBox
    Friend WithEvents PBushuYomi11 As PictureBox
    Friend WithEvents PBushuYomi12 As PictureBox
    Friend WithEvents PBushuYomi13 As PictureBox
    Friend WithEvents PBushuYomi14 As PictureBox
    Friend WithEvents PBushuYomi15 As PictureBox
    Friend WithEvents PBushuYomi16 As PictureBox
    Friend WithEvents PBushuYomi17 As PictureBox
    Friend WithEvents PBushuYomi18 As PictureBox
    Friend WithEvents PBushuYomi19 As PictureBox
    Friend WithEvents PBushuYomi20 As PictureBox
    Friend WithEvents PBushuYomi21 As PictureBox
    Friend WithEvents PBushuYomi22 As PictureBox
    Friend WithEvents PBushuYomi23 As PictureBox
    Friend WithEvents PBushuYomi24 As PictureBox
End Class
