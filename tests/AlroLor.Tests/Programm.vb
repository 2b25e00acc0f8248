Imports System.IO

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Startet das Programm wie ModMain.Main und beantwortet modale Fenster.
''' </summary>
Module Programm
    ''' <summary>
    ''' ModInit-Start, New FrmMain, Show; das Sharewarefenster wird mit "weiter" geschlossen.
    ''' </summary>
    Public Function starten() As FrmMain
        If formmain IsNot Nothing Then
            RemoveHandler formmain.Closing, AddressOf schliessen_ohne_ende
            formmain.Dispose()
        End If
        For Each datei As String In Directory.GetFiles(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "*.tpl")
            File.Delete(datei)
        Next
        programm_start()
        formmain = New FrmMain
        formErinnerung = New FrmErinnerung
        antworten(Of FrmStart)(Sub(f) f.Close())
        formmain.Show()
        Application.DoEvents()
        Return formmain
    End Function

    Private Sub schliessen_ohne_ende(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
    End Sub

    ''' <summary>
    ''' Ein Timer sucht das modale Fenster vom Typ T in Application.OpenForms und antwortet.
    ''' </summary>
    Public Sub antworten(Of T As Form)(ByVal antwort As Action(Of T))
        Dim uhr As New Timer With {.Interval = 50}
        AddHandler uhr.Tick, Sub()
                                 For Each f As Form In Application.OpenForms
                                     If TypeOf f Is T AndAlso f.Visible AndAlso Not f Is formmain Then
                                         uhr.Stop()
                                         antwort(DirectCast(f, T))
                                         Exit For
                                     End If
                                 Next
                             End Sub
        uhr.Start()
    End Sub

    ''' <summary>
    ''' Antwortet auf die nächste Meldung von sf.MSG (Ja, Nein, Ok oder eine Eingabe).
    ''' </summary>
    Public Sub melden(ByVal knopf As String, Optional ByVal eingabe As String = Nothing)
        antworten(Of FrmMsg)(Sub(f)
                                 If eingabe IsNot Nothing Then f.TextBoxEingabe.Text = eingabe
                                 Select Case knopf
                                     Case "ja" : f.ButtonJa.PerformClick()
                                     Case "nein" : f.ButtonNein.PerformClick()
                                     Case Else : f.ButtonOk.PerformClick()
                                 End Select
                             End Sub)
    End Sub
End Module
