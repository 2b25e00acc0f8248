Public Class FrmStart
    Inherits System.Windows.Forms.Form
End Class
