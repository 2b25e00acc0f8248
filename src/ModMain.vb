''' <summary>
''' Der Programmstart.
''' </summary>
Module ModMain
    Public Sub Main()
        Application.EnableVisualStyles()
        programm_start()
        formmain = New FrmMain
        formErinnerung = New FrmErinnerung
        'Sharewareversion: nur der Monat des ersten Starts ist offen
        If Not vollversion Then
            For Each seite_monat As TabPage In formmain.TabControl1.TabPages
                If formmain.TabControl1.TabPages.IndexOf(seite_monat) <> shareware_monat - 1 Then seite_monat.Text = "Shareware"
            Next
        End If
        formmain.NotifyIcon1.Visible = notify
        formmain.ShowInTaskbar = taskleiste
        Application.Run(formmain)
    End Sub
End Module
