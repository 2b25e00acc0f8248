''' <summary>
''' Berechnung der Termine des Jahres, Feiertage, Mitarbeiter und Programmende.
''' </summary>
Partial Module ModHilfFunktionen

    ''' <summary>
    ''' Alle Termine des Jahres von Datum_Select in term(), dazu Feiertage, Alarme, Pool.
    ''' </summary>
    Public Sub Termine_berechnen()
    End Sub

    ''' <summary>
    ''' Gibt dem Mitarbeiter n seine Startwerte.
    ''' </summary>
    Public Sub init_mitglied(ByVal n As Integer)
        If mitglied(n) Is Nothing Then mitglied(n) = New Class_Mitglieder
        With mitglied(n)
            If .name = "" Then .name = "Mitarbeiter " & n
            If .team = "" Then .team = "1"
            If .team2 Is Nothing Then .team2 = ""
        End With
    End Sub

    ''' <summary>
    ''' Beim Schließen: Datei und Einstellungen speichern.
    ''' </summary>
    Public Sub ende()
        formmain.MenuItemSpeichern.PerformClick()
        If formmain.WindowState = FormWindowState.Normal Then
            fenster_X = formmain.Left : fenster_y = formmain.Top
            fenster_w = formmain.Width : fenster_h = formmain.Height
        End If
        parameter_speichern()
    End Sub

    ''' <summary>
    ''' Die gesetzlichen Feiertage; typ 1 festes Datum, typ 2 Abstand zum Ostersonntag.
    ''' </summary>
    Public Sub feiertage_standard()
    End Sub
End Module
