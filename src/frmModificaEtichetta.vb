Public Class frmModificaEtichetta
    Inherits System.Windows.Forms.Form
    Friend WithEvents chkInscritto As New System.Windows.Forms.RadioButton
    Friend WithEvents PictureBox1 As New System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As New System.Windows.Forms.PictureBox
    Friend WithEvents picReale As New System.Windows.Forms.PictureBox
    Friend WithEvents txtEtichetta As New System.Windows.Forms.TextBox
    Friend WithEvents FontDialog1 As New System.Windows.Forms.FontDialog
    Friend WithEvents Label2 As New System.Windows.Forms.Label
End Class
