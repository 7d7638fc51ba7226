Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents LabelLL35 As System.Windows.Forms.Label
    Friend WithEvents LabelLL36 As System.Windows.Forms.Label
    Friend WithEvents LabelLL37 As System.Windows.Forms.Label
    Friend WithEvents LabelLL38 As System.Windows.Forms.Label
    Friend WithEvents LabelLL39 As System.Windows.Forms.Label
    Friend WithEvents LabelLL40 As System.Windows.Forms.Label
    Friend WithEvents LabelLL41 As System.Windows.Forms.Label
    Friend WithEvents LabelLL42 As System.Windows.Forms.Label
    Friend WithEvents LabelLL43 As System.Windows.Forms.Label
    Friend WithEvents LabelLL44 As System.Windows.Forms.Label
    Friend WithEvents LabelLL45 As System.Windows.Forms.Label
    Friend WithEvents LabelLL46 As System.Windows.Forms.Label
    Friend WithEvents LabelLL47 As System.Windows.Forms.Label
    Friend WithEvents LabelLL48 As System.Windows.Forms.Label
    Friend WithEvents LabelLL49 As System.Windows.Forms.Label
    Friend WithEvents LabelLL50 As System.Windows.Forms.Label
    Friend WithEvents LabelLL51 As System.Windows.Forms.Label
    Friend WithEvents LabelLL52 As System.Windows.Forms.Label
    Friend WithEvents LabelLL53 As System.Windows.Forms.Label
    Friend WithEvents LabelLL54 As System.Windows.Forms.Label
    Friend WithEvents LabelLL55 As System.Windows.Forms.Label
    Friend WithEvents LabelLL56 As System.Windows.Forms.Label
    Friend WithEvents LabelLL57 As System.Windows.Forms.Label
    Friend WithEvents LabelLL58 As System.Windows.Forms.Label
    Friend WithEvents LabelLL59 As System.Windows.Forms.Label
    Friend WithEvents LabelLL60 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox9 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox10 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox11 As System.Windows.Forms.PictureBox
End Class
