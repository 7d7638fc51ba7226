Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents LKana16 As Label
    Friend WithEvents LKana17 As Label
    Friend WithEvents LKana18 As Label
    Friend WithEvents LKana19 As Label
    Friend WithEvents LKana20 As Label
    Friend WithEvents LKana21 As Label
    Friend WithEvents LKana22 As Label
    Friend WithEvents LKana23 As Label
    Friend WithEvents LKana24 As Label
    Friend WithEvents LKana25 As Label
    Friend WithEvents LKana26 As Label
    Friend WithEvents LKana27 As Label
    Friend WithEvents LKana28 As Label
    Friend WithEvents LKana29 As Label
    Friend WithEvents LKana30 As Label
    Friend WithEvents LKana31 As Label
    Friend WithEvents LKana32 As Label
    Friend WithEvents LKana33 As Label
    Friend WithEvents LKana34 As Label
    Friend WithEvents LKana35 As Label
    Friend WithEvents LKana36 As Label
    Friend WithEvents LKana37 As Label
    Friend WithEvents LKana38 As Label
    Friend WithEvents LKana39 As Label
    Friend WithEvents LKana40 As Label
    Friend WithEvents LKana41 As Label
    Friend WithEvents LKana42 As Label
    Friend WithEvents LKana43 As Label
    Friend WithEvents LKana44 As Label
    Friend WithEvents LKana45 As Label
    Friend WithEvents LKana46 As Label
    Friend WithEvents LKana47 As Label
    Friend WithEvents LKana48 As Label
    Friend WithEvents LKana49 As Label
    Friend WithEvents LKana50 As Label
    Friend WithEvents LKana51 As Label
    Friend WithEvents LKana52 As Label
    Friend WithEvents LKana53 As Label
    Friend WithEvents LKana54 As Label
    Friend WithEvents LKana55 As Label
End Class
