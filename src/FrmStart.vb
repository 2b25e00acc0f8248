Public Class FrmStart
    Inherits System.Windows.Forms.Form

#Region " Vom Windows Form Designer generierter Code "

    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

    End Sub

#End Region

    ''' <summary>
    ''' Die Knöpfe geben das Ergebnis: Yes bestellen, No freischalten, Cancel weiter.
    ''' </summary>
    Private Sub FrmStart_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LabelName.Text = programm_name & " - Sharewareversion"
        If ClassProgramm.TrialTage > 0 Then
            LabelTage.Text = "Sie können das Programm noch " & ClassProgramm.TrialTage & " Tage testen."
        Else
            LabelTage.Text = "Der Testzeitraum ist abgelaufen. Bitte bestellen Sie die Vollversion."
        End If
    End Sub
End Class
