Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents LBushuYomi118 As Label
    Friend WithEvents LBushuYomi119 As Label
    Friend WithEvents LBushuYomi120 As Label
    Friend WithEvents LabelLL1 As Label
    Friend WithEvents LabelLL2 As Label
    Friend WithEvents LabelLL3 As Label
    Friend WithEvents LabelLL4 As Label
    Friend WithEvents LabelLL5 As Label
    Friend WithEvents LabelLL6 As Label
    Friend WithEvents LabelLL7 As Label
    Friend WithEvents LabelLL8 As Label
    Friend WithEvents LabelLL9 As Label
    Friend WithEvents LabelLL10 As Label
    Friend WithEvents LabelLL11 As Label
    Friend WithEvents LabelLL12 As Label
    Friend WithEvents LabelLL13 As Label
    Friend WithEvents LabelLL14 As Label
    Friend WithEvents LabelLL15 As Label
    Friend WithEvents LabelLL16 As Label
    Friend WithEvents LabelLL17 As Label
    Friend WithEvents LabelLL18 As Label
    Friend WithEvents LabelLL19 As Label
    Friend WithEvents LabelLL20 As Label
    Friend WithEvents LabelLL21 As Label
    Friend WithEvents LabelLL22 As Label
    Friend WithEvents LabelLL23 As Label
    Friend WithEvents LabelLL24 As Label
    Friend WithEvents LabelLL25 As Label
    Friend WithEvents LabelLL26 As Label
    Friend WithEvents LabelLL27 As Label
    Friend WithEvents LabelLL28 As Label
    Friend WithEvents LabelLL29 As Label
    Friend WithEvents LabelLL30 As Label
    Friend WithEvents LabelLL31 As Label
    Friend WithEvents LabelLL32 As Label
    Friend WithEvents LabelLL33 As Label
    Friend WithEvents LabelLL34 As Label
End Class
