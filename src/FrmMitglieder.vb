Public Class FrmMitglieder
    Inherits System.Windows.Forms.Form
End Class
