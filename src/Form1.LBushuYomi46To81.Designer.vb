Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents LBushuYomi46 As Label
    Friend WithEvents LBushuYomi47 As Label
    Friend WithEvents LBushuYomi48 As Label
    Friend WithEvents LBushuYomi49 As Label
    Friend WithEvents LBushuYomi50 As Label
    Friend WithEvents LBushuYomi51 As Label
    Friend WithEvents LBushuYomi52 As Label
    Friend WithEvents LBushuYomi53 As Label
    Friend WithEvents LBushuYomi54 As Label
    Friend WithEvents LBushuYomi55 As Label
    Friend WithEvents LBushuYomi56 As Label
    Friend WithEvents LBushuYomi57 As Label
    Friend WithEvents LBushuYomi58 As Label
    Friend WithEvents LBushuYomi59 As Label
    Friend WithEvents LBushuYomi60 As Label
    Friend WithEvents LBushuYomi61 As Label
    Friend WithEvents LBushuYomi62 As Label
    Friend WithEvents LBushuYomi63 As Label
    Friend WithEvents LBushuYomi64 As Label
    Friend WithEvents LBushuYomi65 As Label
    Friend WithEvents LBushuYomi66 As Label
    Friend WithEvents LBushuYomi67 As Label
    Friend WithEvents LBushuYomi68 As Label
    Friend WithEvents LBushuYomi69 As Label
    Friend WithEvents LBushuYomi70 As Label
    Friend WithEvents LBushuYomi71 As Label
    Friend WithEvents LBushuYomi72 As Label
    Friend WithEvents LBushuYomi73 As Label
    Friend WithEvents LBushuYomi74 As Label
    Friend WithEvents LBushuYomi75 As Label
    Friend WithEvents LBushuYomi76 As Label
    Friend WithEvents LBushuYomi77 As Label
    Friend WithEvents LBushuYomi78 As Label
    Friend WithEvents LBushuYomi79 As Label
    Friend WithEvents LBushuYomi80 As Label
    Friend WithEvents LBushuYomi81 As Label
End Class
