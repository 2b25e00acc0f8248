Public Class FrmInfo
    Inherits System.Windows.Forms.Form
End Class
