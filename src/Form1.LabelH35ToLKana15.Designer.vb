Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents LabelH35 As System.Windows.Forms.Label
    Friend WithEvents LabelH36 As System.Windows.Forms.Label
    Friend WithEvents LabelH37 As System.Windows.Forms.Label
    Friend WithEvents LabelH38 As System.Windows.Forms.Label
    Friend WithEvents LabelH39 As System.Windows.Forms.Label
    Friend WithEvents LabelH40 As System.Windows.Forms.Label
    Friend WithEvents LabelH41 As System.Windows.Forms.Label
    Friend WithEvents LabelH42 As System.Windows.Forms.Label
    Friend WithEvents LabelH43 As System.Windows.Forms.Label
    Friend WithEvents LabelH44 As System.Windows.Forms.Label
    Friend WithEvents LabelH45 As System.Windows.Forms.Label
    Friend WithEvents LabelH46 As System.Windows.Forms.Label
    Friend WithEvents LabelH47 As System.Windows.Forms.Label
    Friend WithEvents LabelH48 As System.Windows.Forms.Label
    Friend WithEvents LabelH49 As System.Windows.Forms.Label
    Friend WithEvents LabelH50 As System.Windows.Forms.Label
    Friend WithEvents LabelH51 As System.Windows.Forms.Label
    Friend WithEvents LabelH52 As System.Windows.Forms.Label
    Friend WithEvents LabelH53 As System.Windows.Forms.Label
    Friend WithEvents LabelH54 As System.Windows.Forms.Label
    Friend WithEvents LabelH55 As System.Windows.Forms.Label
    Friend WithEvents LabelH56 As System.Windows.Forms.Label
    Friend WithEvents LabelH57 As System.Windows.Forms.Label
    Friend WithEvents LabelH58 As System.Windows.Forms.Label
    Friend WithEvents LabelH59 As System.Windows.Forms.Label
    Friend WithEvents LabelH60 As System.Windows.Forms.Label
    Friend WithEvents LabelProcess1 As System.Windows.Forms.Label
    Friend WithEvents LKana1 As System.Windows.Forms.Label
    Friend WithEvents LKana2 As System.Windows.Forms.Label
    Friend WithEvents LKana3 As System.Windows.Forms.Label
    Friend WithEvents LKana4 As System.Windows.Forms.Label
    Friend WithEvents LKana5 As System.Windows.Forms.Label
    Friend WithEvents LKana6 As System.Windows.Forms.Label
    Friend WithEvents LKana7 As System.Windows.Forms.Label
    Friend WithEvents LKana8 As System.Windows.Forms.Label
    Friend WithEvents LKana9 As System.Windows.Forms.Label
    Friend WithEvents LKana10 As System.Windows.Forms.Label
    Friend WithEvents LKana11 As System.Windows.Forms.Label
    Friend WithEvents LKana12 As System.Windows.Forms.Label
    Friend WithEvents LKana13 As System.Windows.Forms.Label
    Friend WithEvents LKana14 As System.Windows.Forms.Label
    Friend WithEvents LKana15 As System.Windows.Forms.Label
End Class
