Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Private WithEvents pictureBox1 As System.Windows.Forms.Label
End Class
