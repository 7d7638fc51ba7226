Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents LBushuYomi82 As Label
    Friend WithEvents LBushuYomi83 As Label
    Friend WithEvents LBushuYomi84 As Label
    Friend WithEvents LBushuYomi85 As Label
    Friend WithEvents LBushuYomi86 As Label
    Friend WithEvents LBushuYomi87 As Label
    Friend WithEvents LBushuYomi88 As Label
    Friend WithEvents LBushuYomi89 As Label
    Friend WithEvents LBushuYomi90 As Label
    Friend WithEvents LBushuYomi91 As Label
    Friend WithEvents LBushuYomi92 As Label
    Friend WithEvents LBushuYomi93 As Label
    Friend WithEvents LBushuYomi94 As Label
    Friend WithEvents LBushuYomi95 As Label
    Friend WithEvents LBushuYomi96 As Label
    Friend WithEvents LBushuYomi97 As Label
    Friend WithEvents LBushuYomi98 As Label
    Friend WithEvents LBushuYomi99 As Label
    Friend WithEvents LBushuYomi100 As Label
    Friend WithEvents LBushuYomi101 As Label
    Friend WithEvents LBushuYomi102 As Label
    Friend WithEvents LBushuYomi103 As Label
    Friend WithEvents LBushuYomi104 As Label
    Friend WithEvents LBushuYomi105 As Label
    Friend WithEvents LBushuYomi106 As Label
    Friend WithEvents LBushuYomi107 As Label
    Friend WithEvents LBushuYomi108 As Label
    Friend WithEvents LBushuYomi109 As Label
    Friend WithEvents LBushuYomi110 As Label
    Friend WithEvents LBushuYomi111 As Label
    Friend WithEvents LBushuYomi112 As Label
    Friend WithEvents LBushuYomi113 As Label
    Friend WithEvents LBushuYomi114 As Label
    Friend WithEvents LBushuYomi115 As Label
    Friend WithEvents LBushuYomi116 As Label
    Friend WithEvents LBushuYomi117 As Label
End Class
