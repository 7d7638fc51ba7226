Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents LBushuYomi10 As Label
    Friend WithEvents LBushuYomi11 As Label
    Friend WithEvents LBushuYomi12 As Label
    Friend WithEvents LBushuYomi13 As Label
    Friend WithEvents LBushuYomi14 As Label
    Friend WithEvents LBushuYomi15 As Label
    Friend WithEvents LBushuYomi16 As Label
    Friend WithEvents LBushuYomi17 As Label
    Friend WithEvents LBushuYomi18 As Label
    Friend WithEvents LBushuYomi19 As Label
    Friend WithEvents LBushuYomi20 As Label
    Friend WithEvents LBushuYomi21 As Label
    Friend WithEvents LBushuYomi22 As Label
    Friend WithEvents LBushuYomi23 As Label
    Friend WithEvents LBushuYomi24 As Label
    Friend WithEvents LBushuYomi25 As Label
    Friend WithEvents LBushuYomi26 As Label
    Friend WithEvents LBushuYomi27 As Label
    Friend WithEvents LBushuYomi28 As Label
    Friend WithEvents LBushuYomi29 As Label
    Friend WithEvents LBushuYomi30 As Label
    Friend WithEvents LBushuYomi31 As Label
    Friend WithEvents LBushuYomi32 As Label
    Friend WithEvents LBushuYomi33 As Label
    Friend WithEvents LBushuYomi34 As Label
    Friend WithEvents LBushuYomi35 As Label
    Friend WithEvents LBushuYomi36 As Label
    Friend WithEvents LBushuYomi37 As Label
    Friend WithEvents LBushuYomi38 As Label
    Friend WithEvents LBushuYomi39 As Label
    Friend WithEvents LBushuYomi40 As Label
    Friend WithEvents LBushuYomi41 As Label
    Friend WithEvents LBushuYomi42 As Label
    Friend WithEvents LBushuYomi43 As Label
    Friend WithEvents LBushuYomi44 As Label
    Friend WithEvents LBushuYomi45 As Label
End Class
