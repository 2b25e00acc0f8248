Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

#Region " Erzeugt durch den Windows Form-Designer "

#End Region

End Class
