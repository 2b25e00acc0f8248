''' <summary>
''' Appointments are added through termin(0).add and then set field by field in the termin array.
''' Termine_berechnen expands them into term entries, each pointing back to its appointment through
''' Referenz, and tage collects those entries' begin dates per appointment. Some tests go through
''' dialogs with antworten and melden. starten runs first in each test, and it deletes the .tpl
''' files.
''' </summary>
Public Class TermineTest
    ''' <summary>
    ''' Legt einen Termin über termin(0).add an und gibt seinen Index zurück.
    ''' </summary>
    Private Function neu(ByVal beginn As Date, ByVal minuten As Integer) As Integer
        ' add appends, so the new appointment sits at index ClassTermin.count; only its end is set
        ' here, minutes after the begin.
        termin(0).add(beginn)
        termin(ClassTermin.count).DatumEnde = beginn.AddMinutes(minuten)
        Return ClassTermin.count
    End Function

    Private Function tage(ByVal k As Integer) As List(Of Date)
        Dim liste As New List(Of Date)
        For t As Integer = 1 To ClassTerm.countTerm
            If term(t).Referenz = k Then liste.Add(term(t).DatumBeginn)
        Next
        ' Sorting makes the comparisons independent of the order of the term entries.
        liste.Sort()
        Return liste
    End Function

    <Fact>
    Public Sub Wochenserie_aus_frmTermin_steht_an_jedem_Wochentag()
        starten()
        Datum_Select = New Date(2027, 3, 1, 10, 0, 0)
        antworten(Of frmTermin)(Sub(f)
                                    ' With entry 3, end option 2 and 4 repetitions from 1 March
                                    ' 2027, the four dates are expected on 1, 8, 15 and 22 March,
                                    ' at 12:00 rather than the selected 10:00.
                                    f.ComboBoxWiederholung.SelectedIndex = 3
                                    f.RadioButton2.Checked = True
                                    f.NumericUpDownEnde.Value = 4
                                    f.ButtonOk.PerformClick()
                                End Sub)
        formmain.MenuItemTerminNeu.PerformClick()
        Dim d = tage(ClassTermin.count)
        Assert.Equal(4, d.Count)
        Assert.Equal(New Date(2027, 3, 1, 12, 0, 0), d(0))
        Assert.Equal(New Date(2027, 3, 22, 12, 0, 0), d(3))
    End Sub

    <Fact>
    Public Sub Serienarten_und_Endearten()
        starten()
        Datum_Select = New Date(2027, 1, 1)
        Dim täglich = neu(New Date(2027, 1, 1, 9, 0, 0), 30)
        ' Rate 2 with an end date of 7 January gives days 1, 3, 5 and 7, so the end date itself is
        ' included.
        termin(täglich).Serientyp = 1 : termin(täglich).SerienWiederholrate = 2
        termin(täglich).EndeTyp = 3 : termin(täglich).DatumSerienende = New Date(2027, 1, 7)
        Dim zweiterDienstag = neu(New Date(2027, 1, 1, 9, 0, 0), 30)
        ' Expected dates are 12 January, 9 February and 9 March 2027, each the second Tuesday; the
        ' start on Friday 1 January is not itself a date in the series.
        termin(zweiterDienstag).Serientyp = 4 : termin(zweiterDienstag).SerienWiederholtag = 2 : termin(zweiterDienstag).SerienWiederholrate = 2
        termin(zweiterDienstag).EndeTyp = 2 : termin(zweiterDienstag).EndeWiederholungen = 3
        Dim monatlich = neu(New Date(2027, 1, 31, 9, 0, 0), 30)
        ' From 31 January, the next monthly date is 28 February, the last day of that month.
        termin(monatlich).Serientyp = 4 : termin(monatlich).SerienWiederholrate = 1 : termin(monatlich).EndeTyp = 2 : termin(monatlich).EndeWiederholungen = 2
        Dim jährlich = neu(New Date(2025, 6, 1, 9, 0, 0), 30)
        ' Started in 2025 with no end set, it is expected only once, on 1 June 2027, for a
        ' selection in 2027.
        termin(jährlich).Serientyp = 5
        Termine_berechnen()
        Assert.Equal({1, 3, 5, 7}, tage(täglich).Select(Function(d) d.Day).ToArray())
        Assert.Equal({New Date(2027, 1, 12, 9, 0, 0), New Date(2027, 2, 9, 9, 0, 0), New Date(2027, 3, 9, 9, 0, 0)}, tage(zweiterDienstag).ToArray())
        Assert.Equal({New Date(2027, 1, 31, 9, 0, 0), New Date(2027, 2, 28, 9, 0, 0)}, tage(monatlich).ToArray())
        Assert.Equal({New Date(2027, 6, 1, 9, 0, 0)}, tage(jährlich).ToArray())
    End Sub

    <Fact>
    Public Sub Termin_über_drei_Tage_gibt_drei_Einträge()
        starten()
        Datum_Select = New Date(2027, 5, 10)
        ' 2 * 24 * 60 = 2880 minutes runs from 10 May 14:00 to 12 May 14:00. Only the first entry
        ' keeps 14:00; the next two begin at midnight.
        Dim k = neu(New Date(2027, 5, 10, 14, 0, 0), 2 * 24 * 60)
        Termine_berechnen()
        Assert.Equal({New Date(2027, 5, 10, 14, 0, 0), New Date(2027, 5, 11), New Date(2027, 5, 12)}, tage(k).ToArray())
    End Sub

    <Fact>
    Public Sub Feiertage_des_Jahres_und_Arbeitstagserie_ohne_Feiertag()
        starten()
        Datum_Select = New Date(2027, 4, 1)
        Dim k = neu(New Date(2027, 9, 30, 8, 0, 0), 60)
        termin(k).Serientyp = 2 : termin(k).EndeTyp = 2 : termin(k).EndeWiederholungen = 3
        Termine_berechnen()
        Dim datum = Function(name As String) feiertag(Enumerable.Range(1, feiertag_ende).First(Function(t) feiertag(t).name = name)).datum
        ' Easter 2027 falls on 28 March, so Good Friday is 26 March and Ascension, 39 days after
        ' Easter, is 6 May.
        Assert.Equal(New Date(2027, 3, 26), datum("Karfreitag"))
        Assert.Equal(New Date(2027, 5, 6), datum("Christi Himmelfahrt"))
        Assert.Equal(New Date(2027, 10, 3), datum("Tag der Deutschen Einheit"))
        '30.9.2027 Donnerstag, 1.10. Freitag, dann Montag 4.10. (3.10. ist Sonntag)
        Assert.Equal({30, 1, 4}, tage(k).Select(Function(d) d.Day).ToArray())
        ' The selection moves into 2028 for that year's holidays: Monday 2 October, then Tuesday 3
        ' October is skipped as a holiday, so the next date is 4 October.
        Datum_Select = New Date(2028, 1, 1)
        k = neu(New Date(2028, 10, 2, 8, 0, 0), 60)
        termin(k).Serientyp = 2 : termin(k).EndeTyp = 2 : termin(k).EndeWiederholungen = 2
        Termine_berechnen()
        Assert.Equal({2, 4}, tage(k).Select(Function(d) d.Day).ToArray())
    End Sub

    <Fact>
    Public Sub Erinnerung_15_Minuten_vorher_wird_Alarm_des_Tages()
        starten()
        Dim k = neu(Today.AddHours(12), 30)
        termin(k).Erinnerungszeit = 10
        Dim p = neu(Today.AddHours(13), 30)
        termin(p).Extra = 2
        Termine_berechnen()
        Assert.Equal(2, alarm_ende)
        ' Alarm rows hold the minute of the day, the appointment and Extra. Erinnerungszeit 10 at
        ' 12:00 gives 705 (11:45), and p with Extra 2 gives 780 (13:00).
        Assert.Equal({11 * 60 + 45, k, 0}, {alarm(1, 0), alarm(1, 1), alarm(1, 2)})
        Assert.Equal({13 * 60, p, 2}, {alarm(2, 0), alarm(2, 1), alarm(2, 2)})

        'TimerMinute öffnet in der Minute der Erinnerung das Erinnerungsfenster
        Dim jetzt As Date = Now
        k = neu(jetzt.Date.AddMinutes(jetzt.Hour * 60 + jetzt.Minute + 15), 30)
        termin(k).Erinnerungszeit = 10
        ' Clearing p's Extra leaves only k, placed 15 minutes after the current minute, to be
        ' found when the tick is invoked.
        termin(p).Extra = 0
        Termine_berechnen()
        formmain.GetType().GetMethod("TimerMinute_Tick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(formmain, {Nothing, EventArgs.Empty})
        Assert.Equal(1, erinnerung_ende)
        Assert.Equal(k, erinnerung(1))
        Assert.True(formErinnerung.Visible)

        'Die gewählte Erinnerung bleibt gewählt, wenn das Fenster neu zeichnet, und wird gelöscht
        ReDim Preserve erinnerung(2)
        erinnerung(2) = p : erinnerung_ende = 2
        formErinnerung.Refresh()
        formErinnerung.ListBox1.SelectedIndex = 1
        formErinnerung.Refresh()
        formErinnerung.ButtonLöschen.PerformClick()
        Assert.Equal({1, k}, {erinnerung_ende, erinnerung(1)})
        formErinnerung.Hide()
    End Sub

    <Fact>
    Public Sub Alte_Termine_löschen_entfernt_nur_ältere_als_6_Monate()
        starten()
        Dim alt = neu(Today.AddMonths(-8), 60)
        termin(alt).Text = "alt"
        Dim serie = neu(Today.AddMonths(-8), 60)
        termin(serie).Serientyp = 3 : termin(serie).Text = "Serie"
        Dim aktuell = neu(Today.AddMonths(-2), 60)
        termin(aktuell).Text = "aktuell"
        melden("ja")
        formmain.MenuItemBereinigen.PerformClick()
        Assert.Equal(2, ClassTermin.count)
        Assert.Equal({"Serie", "aktuell"}, {termin(1).Text, termin(2).Text})
    End Sub

    <Fact>
    Public Sub Termin_in_den_Pool_steht_in_der_Poolliste()
        starten()
        Dim k = neu(Today.AddHours(9), 60)
        termin(k).Text = "Angebot schreiben" & vbCr & vbLf & "für Kunde"
        ClassTermin.index = k
        ' The current appointment k goes to the pool: member 0, listed by the first line of its
        ' text only, stored in pool(0), and absent from every term entry.
        formmain.MenuItemPool.PerformClick()
        Assert.Equal(0, termin(k).Mitarbeiter)
        Assert.Equal("Angebot schreiben", formmain.ListViewPool.Items(0).Text)
        Assert.Equal(k, pool(0))
        Assert.DoesNotContain(k, Enumerable.Range(1, ClassTerm.countTerm).Select(Function(t) term(t).Referenz))
    End Sub
End Class
