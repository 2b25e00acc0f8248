''' <summary>
''' An about dialog: on load it shows the program name and version and a license line, which is the
''' registration number for the full version, otherwise the remaining trial days while TrialTage is
''' above 0, or an expiry notice at 0 or below; Ok closes it.
''' </summary>
Public Class FrmInfo
    Inherits System.Windows.Forms.Form

#Region " Vom Windows Form Designer generierter Code "

    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

    End Sub

#End Region

    Private Sub FrmInfo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LabelName.Text = programm_name
        LabelVersion.Text = "Version " & ClassProgramm.version
        If vollversion Then
            LabelLizenz.Text = "Registriernummer: " & reg_nummer
        ElseIf ClassProgramm.TrialTage > 0 Then
            LabelLizenz.Text = "Sharewareversion" & vbNewLine & "Noch " & ClassProgramm.TrialTage & " Tage Testzeitraum"
        Else
            LabelLizenz.Text = "Sharewareversion" & vbNewLine & "Der Testzeitraum ist abgelaufen."
        End If
    End Sub

    Private Sub ButtonOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOk.Click
        Me.Close()
    End Sub
End Class
