Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

#Region " Erzeugt durch den Windows Form-Designer "

#End Region

    'Monatsübersicht drucken
    Private Sub pd_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles pd.PrintPage
        e.Graphics.TranslateTransform(e.MarginBounds.Left, e.MarginBounds.Top)
        bildaufbau(e.Graphics)
        e.HasMorePages = False
    End Sub

    'Unter Mono zeichnet Refresh des Fensters die tiefer liegenden Bilder nicht neu
    Public Overrides Sub Refresh()
        MyBase.Refresh()
        PictureBox1.Refresh()
        PictureBoxTerminGrafik.Refresh()
        PictureBoxTerminTag.Refresh()
        PictureBoxTerminText.Refresh()
    End Sub

End Class
