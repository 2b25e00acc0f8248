''' <summary>
''' Berechnung der Termine des Jahres, Feiertage, Mitarbeiter und Programmende.
''' </summary>
Partial Module ModHilfFunktionen

    ''' <summary>
    ''' Alle Termine des Jahres von Datum_Select in term(), dazu Feiertage, Alarme des Tages,
    ''' Pool, Bereinigen-Marken, Menü und Neuzeichnen.
    ''' </summary>
    Public Sub Termine_berechnen()
        ' The calendar covers one year: from 1 January of Datum_Select's year up to, but not
        ' including, the next 1 January. Only days inside that range get entries in term().
        Dim jahr_anfang As Date = DateSerial(Datum_Select.Year, 1, 1)
        Dim jahr_ende As Date = jahr_anfang.AddYears(1)
        Dim bis As Date = jahr_ende
        ' Occurrences are expanded at least through today+7, because a reminder can lie up to
        ' seven days before its start. This way today's alarms are found even when an earlier year
        ' is shown; for a later year jahr_ende already lies beyond that point.
        If Today.AddDays(8) > bis Then bis = Today.AddDays(8)

        ' term(0) is not a calendar entry but the object whose sort() is called at the end; real
        ' entries are kept at 1..countTerm.
        ReDim term(0)
        term(0) = New ClassTerm
        ClassTerm.countTerm = 0
        alarm_ende = 0
        ' Two alarm rows per appointment, matching the two alarm kinds set below (reminder art 0,
        ' start art 2); alarm_ende counts the used rows and alarm_setzen fills them from row 1.
        ReDim alarm(2 * ClassTermin.count, 2)
        ' pool maps a ListView row to its termin index, so row r of ListViewPool belongs to
        ' termin(pool(r)); it is filled in the same order as the list items.
        ReDim pool(ClassTermin.count)
        formmain.ListViewPool.Items.Clear()

        For k As Integer = 1 To ClassTermin.count
            With termin(k)
                ' Appointments without an employee go only to the pool list: they get no calendar
                ' entries, no alarms and no Bereinigen mark.
                If .Mitarbeiter = 0 Then
                    'Pool
                    Dim titel As String = .Text
                    ' The pool shows only the first line of Text, cut before the first carriage
                    ' return, so "Besprechung" & vbCrLf & "Raum 2" shows as "Besprechung".
                    If InStr(titel, vbCr) > 0 Then titel = Strings.Left(titel, InStr(titel, vbCr) - 1)
                    pool(formmain.ListViewPool.Items.Count) = k
                    formmain.ListViewPool.Items.Add(titel)
                    Continue For
                End If
                ' The length of the first appointment is reused for every occurrence of the
                ' series.
                Dim dauer As TimeSpan = .DatumEnde.Subtract(.DatumBeginn)
                Dim vorkommen As List(Of Date) = termin_vorkommen(termin(k), bis)
                For Each beginn As Date In vorkommen
                    Dim ende As Date = beginn.Add(dauer)
                    'ein Eintrag je Tag; Folgetage beginnen um 00:00
                    Dim tag As Date = beginn.Date
                    ' Each occurrence is split into one entry per calendar day. For example, 3 Feb
                    ' 09:30 to 5 Feb 11:00 gives 3 Feb 09:30–23:59, 4 Feb 00:00–23:59 and 5 Feb
                    ' 00:00–11:00. A day on which the occurrence ends exactly at 00:00 gets no
                    ' entry unless it is also the start day, and days before jahr_anfang are
                    ' walked but skipped.
                    Do While tag <= ende.Date And tag < jahr_ende
                        If tag >= jahr_anfang And (tag = beginn.Date Or ende > tag) Then
                            ClassTerm.countTerm += 1
                            ReDim Preserve term(ClassTerm.countTerm)
                            ' Middle days end at 23:59, which is 1439 minutes after midnight, so
                            ' no entry reaches into the next day.
                            term(ClassTerm.countTerm) = term_eintrag(k, If(tag = beginn.Date, beginn, tag), If(tag = ende.Date, ende, tag.AddMinutes(1439)))
                        End If
                        tag = tag.AddDays(1)
                    Loop
                    'Alarme des heutigen Tages
                    Dim erinnern As Date = beginn.Subtract(erinnerungs_abstand(.Erinnerungszeit))
                    If .Erinnerungszeit > 0 And erinnern.Date = Today Then alarm_setzen(erinnern, k, 0)
                    ' A start alarm (art 2) is set for Extra 2 or 3 when the occurrence begins
                    ' today.
                    If (.Extra = 2 Or .Extra = 3) And beginn.Date = Today Then alarm_setzen(beginn, k, 2)
                Next
                ' Bereinigen 0 marks appointments whose last occurrence up to bis ended more than
                ' six months before today; all others get 1, including those with no occurrence at
                ' all.
                If bereinigen Then
                    If vorkommen.Count > 0 AndAlso vorkommen(vorkommen.Count - 1).Add(dauer) < Today.AddMonths(-6) Then
                        .Bereinigen = 0
                    Else
                        .Bereinigen = 1
                    End If
                End If
            End With
        Next
        ' Sorting happens once, after every appointment has added its entries.
        term(0).sort()
        'Platz für die Erinnerungen, die TimerMinute aus den Alarmen anhängt
        ReDim Preserve erinnerung(erinnerung_ende + alarm_ende)

        'Feiertage in das angezeigte Jahr
        For t As Integer = 1 To feiertag_ende
            ' arbeitstag calls berechnen with dates of other years while working-day series are
            ' expanded. This loop therefore has to come after the occurrence loop, so that every
            ' holiday ends up computed for Datum_Select.
            feiertag(t).berechnen(Datum_Select)
        Next

        ' ClassTermin.index > 0 means an appointment is selected; without one, the edit entries
        ' are greyed out.
        Dim gewählt As Boolean = ClassTermin.index > 0
        formmain.MenuItem2Bearbeiten.Enabled = gewählt
        formmain.MenuItem2Löschen.Enabled = gewählt
        formmain.MenuItem2Verschieben.Enabled = gewählt
        formmain.MenuItem2Status.Enabled = gewählt
        formmain.MenuItem2Pool.Enabled = gewählt
        ' The link entry also needs Extra 1 and a non-empty Programmstart; comparing with "" is
        ' true only for non-empty text.
        formmain.MenuItem2Verknüpfung.Enabled = gewählt AndAlso termin(ClassTermin.index).Extra = 1 AndAlso termin(ClassTermin.index).Programmstart > ""
        speichern = True
        formmain.Refresh()
    End Sub

    ''' <summary>
    ''' Die Beginnzeiten eines Termins bis zum Datum bis: Serientyp 0 einmal, 1 täglich,
    ''' 2 arbeitstäglich, 3 wöchentlich, 4 monatlich (SerienWiederholtag 1..7: der n-te Montag
    ''' bis Sonntag im Monat), 5 jährlich; EndeTyp 1 ohne Ende, 2 nach EndeWiederholungen, 3 am
    ''' DatumSerienende.
    ''' </summary>
    Private Function termin_vorkommen(ByVal p As ClassTermin, ByVal bis As Date) As List(Of Date)
        ' Start dates are collected in order. n counts steps from DatumBeginn, and each case
        ' computes its date from n directly, except type 2, which walks on from the previous date.
        Dim liste As New List(Of Date)
        Dim rate As Integer = CInt(p.SerienWiederholrate)
        ' A rate of 0 or less counts as 1; otherwise daily, weekly or yearly series would yield
        ' DatumBeginn again and again.
        If rate < 1 Then rate = 1
        Dim n As Integer = 0
        Dim tag As Date
        Do
            Select Case p.Serientyp
                Case 0
                    ' A single appointment yields exactly one date, whatever EndeTyp says.
                    If n > 0 Then Exit Do
                    tag = p.DatumBeginn
                Case 1
                    tag = p.DatumBeginn.AddDays(n * rate)
                Case 2
                    ' The first date is DatumBeginn even on a weekend or holiday. Each further
                    ' date advances day by day until rate working days have passed; with
                    ' arbeitstage 5 and rate 1, for example, a Friday is followed by the Monday.
                    If n = 0 Then
                        tag = p.DatumBeginn
                    Else
                        Dim schritte As Integer = 0
                        Do
                            tag = tag.AddDays(1)
                            If arbeitstag(tag) Then schritte += 1
                        Loop Until schritte = rate
                    End If
                Case 3
                    tag = p.DatumBeginn.AddDays(7 * n * rate)
                Case 4
                    If p.SerienWiederholtag = 0 Then
                        ' Every rate months on the same day of the month; AddMonths clamps to the
                        ' month's last day, so 31 January plus one month gives 28 or 29 February.
                        tag = p.DatumBeginn.AddMonths(n * rate)
                    Else
                        'der rate-te Wochentag (1 = Montag) im Monat
                        Dim monatserster As Date = DateSerial(p.DatumBeginn.Year, p.DatumBeginn.Month + n, 1)
                        ' Mod 7 turns 7 into 0 to match DayOfWeek, where Sunday is 0; versatz is
                        ' then the number of days from the 1st to the first such weekday. Here
                        ' rate picks the ordinal (second, third …), and the month advances by one
                        ' for each step of n.
                        Dim versatz As Integer = (CInt(p.SerienWiederholtag) Mod 7 - monatserster.DayOfWeek + 7) Mod 7
                        ' Example: Wednesday (3), rate 2, February 2027. The 1st is a Monday, so
                        ' versatz = (3 − 1 + 7) Mod 7 = 2, giving 3 February; adding 7 × (2 − 1)
                        ' days gives 10 February at DatumBeginn's time of day.
                        tag = monatserster.AddDays(versatz + 7 * (rate - 1)).Add(p.DatumBeginn.TimeOfDay)
                        ' A monthly date before the start day is dropped without counting toward
                        ' EndeWiederholungen, and the next month is tried.
                        If tag.Date < p.DatumBeginn.Date Then
                            n += 1
                            Continue Do
                        End If
                    End If
                Case 5
                    ' Every rate years; a start on 29 February falls on 28 February in non-leap
                    ' years.
                    tag = p.DatumBeginn.AddYears(n * rate)
            End Select
            ' bis bounds every series, including those with EndeTyp 1, which would otherwise never
            ' stop.
            If tag > bis Then Exit Do
            ' EndeTyp 3 keeps dates up to and including the day of DatumSerienende, ignoring its
            ' time of day.
            If p.Serientyp > 0 And p.EndeTyp = 3 And tag.Date > p.DatumSerienende.Date Then Exit Do
            ' EndeTyp 2 stops once EndeWiederholungen dates are in the list, so a value of 0
            ' yields none.
            If p.Serientyp > 0 And p.EndeTyp = 2 And liste.Count >= p.EndeWiederholungen Then Exit Do
            liste.Add(tag)
            n += 1
        Loop
        Return liste
    End Function

    ''' <summary>
    ''' Die ersten arbeitstage Wochentage ab Montag, ohne aktive Feiertage.
    ''' </summary>
    Private Function arbeitstag(ByVal tag As Date) As Boolean
        ' (DayOfWeek + 6) Mod 7 numbers Monday 0 through Sunday 6, so arbeitstage 5 accepts Monday
        ' to Friday and arbeitstage 6 adds Saturday.
        If (tag.DayOfWeek + 6) Mod 7 >= arbeitstage Then Return False
        For t As Integer = 1 To feiertag_ende
            If feiertag(t).enable = 1 Then
                ' Only active holidays block a day. Each is recomputed for tag before the
                ' comparison, which leaves feiertag(t).datum as computed for tag until
                ' Termine_berechnen recomputes it for Datum_Select.
                feiertag(t).berechnen(tag)
                If feiertag(t).datum.Date = tag.Date Then Return False
            End If
        Next
        Return True
    End Function

    ''' <summary>
    ''' Der Abstand der Erinnerung nach der Liste in frmTermin: 0 keine, 1..7 Tage, dann 5, 10,
    ''' 15, 30 Minuten, 1..7 Stunden.
    ''' </summary>
    Private Function erinnerungs_abstand(ByVal erinnerungszeit As Double) As TimeSpan
        ' Index 0 is never used; codes 8 to 11 map to indexes 1 to 4.
        Dim minuten() As Integer = {0, 5, 10, 15, 30}
        Select Case erinnerungszeit
            Case 1 To 7
                Return TimeSpan.FromDays(erinnerungszeit)
            Case 8 To 11
                ' Example: code 10 gives minuten(3), which is 15 minutes.
                Return TimeSpan.FromMinutes(minuten(CInt(erinnerungszeit) - 7))
            Case 12 To 18
                ' Codes 12 to 18 give 1 to 7 hours; code 0 and anything outside 1..18 give no
                ' offset.
                Return TimeSpan.FromHours(erinnerungszeit - 11)
        End Select
        Return TimeSpan.Zero
    End Function

    ''' <summary>
    ''' Appends one alarm row holding the minutes after midnight (14:45 gives 885), the termin index
    ''' and the kind. It relies on Termine_berechnen having reset alarm_ende and sized alarm
    ''' beforehand.
    ''' </summary>
    Private Sub alarm_setzen(ByVal zeit As Date, ByVal k As Integer, ByVal art As Integer)
        alarm_ende += 1
        alarm(alarm_ende, 0) = zeit.Hour * 60 + zeit.Minute
        alarm(alarm_ende, 1) = k
        alarm(alarm_ende, 2) = art
    End Sub

    ''' <summary>
    ''' Ein Eintrag in term() mit allen Feldern des Termins k.
    ''' </summary>
    Private Function term_eintrag(ByVal k As Integer, ByVal beginn As Date, ByVal ende As Date) As ClassTerm
        ' Each field is copied from termin(k); only the start and end come from the day slice.
        Dim e As New ClassTerm
        With termin(k)
            e.Titel = .Titel : e.Text = .Text : e.Programmstart = .Programmstart
            e.Serientyp = .Serientyp : e.SerienWiederholrate = .SerienWiederholrate : e.SerienWiederholtag = .SerienWiederholtag
            e.Status = .Status : e.Kategorie = .Kategorie : e.Erinnerungszeit = .Erinnerungszeit
            e.EndeTyp = .EndeTyp : e.EndeWiederholungen = .EndeWiederholungen : e.Mitarbeiter = .Mitarbeiter
            e.Extra = .Extra : e.Bereinigen = .Bereinigen : e.TerminVor = .TerminVor : e.TerminNach = .TerminNach
            e.DatumSerienende = .DatumSerienende : e.DatumErinnerung = .DatumErinnerung
        End With
        e.DatumBeginn = beginn
        e.DatumEnde = ende
        ' Referenz leads from a day entry back to its appointment in termin().
        e.Referenz = k
        Return e
    End Function

    ''' <summary>
    ''' Gibt dem Mitarbeiter n seine Startwerte.
    ''' </summary>
    Public Sub init_mitglied(ByVal n As Integer)
        ' Creates the entry if needed and fills only empty fields, so values already loaded are
        ' kept; mitglied must already have an index n.
        If mitglied(n) Is Nothing Then mitglied(n) = New Class_Mitglieder
        With mitglied(n)
            If .name = "" Then .name = "Mitarbeiter " & n
            If .team = "" Then .team = "1"
            If .team2 Is Nothing Then .team2 = ""
        End With
    End Sub

    ''' <summary>
    ''' Beim Schließen: Datei und Einstellungen speichern; auch im Netzbetrieb gleich in die Datei,
    ''' denn nach dem Schließen kopiert TimerNetzSpeichern die Zwischendatei nicht mehr.
    ''' </summary>
    Public Sub ende()
        ' The data are saved first, then the window bounds are taken, and only then are the
        ' settings written, so the settings file holds the current window.
        daten_speichern(file_select)
        'die Fensterlage nur Zeitskala ist nicht die des ganzen Fensters
        If formmain.WindowState = FormWindowState.Normal And Not ansicht_NurZeitskala Then
            ' A minimized or maximized window leaves the last normal bounds in place.
            fenster_X = formmain.Left : fenster_y = formmain.Top
            fenster_w = formmain.Width : fenster_h = formmain.Height
        End If
        parameter_speichern()
    End Sub

    ''' <summary>
    ''' Die gesetzlichen Feiertage; typ 1 festes Datum, typ 2 Abstand zum Ostersonntag.
    ''' </summary>
    Public Sub feiertage_standard()
        ' All dates, including those that depend on Easter, use the current year, not the year
        ' shown.
        Dim ostern As Date = ClassFeiertage.ostersonntag(Today.Year)
        Dim name() As String = {"Neujahr", "Heilige Drei Könige", "Karfreitag", "Ostersonntag", "Ostermontag", "Tag der Arbeit", _
            "Christi Himmelfahrt", "Pfingstsonntag", "Pfingstmontag", "Fronleichnam", "Tag der Deutschen Einheit", _
            "Reformationstag", "Allerheiligen", "Heiligabend", "1. Weihnachtstag", "2. Weihnachtstag", "Silvester"}
        ' Offsets from Easter Sunday: Good Friday −2, Easter Monday +1, Ascension +39, Whit Sunday
        ' +49, Whit Monday +50, Corpus Christi +60.
        Dim datum() As Date = {DateSerial(Today.Year, 1, 1), DateSerial(Today.Year, 1, 6), ostern.AddDays(-2), ostern, ostern.AddDays(1), _
            DateSerial(Today.Year, 5, 1), ostern.AddDays(39), ostern.AddDays(49), ostern.AddDays(50), ostern.AddDays(60), _
            DateSerial(Today.Year, 10, 3), DateSerial(Today.Year, 10, 31), DateSerial(Today.Year, 11, 1), _
            DateSerial(Today.Year, 12, 24), DateSerial(Today.Year, 12, 25), DateSerial(Today.Year, 12, 26), DateSerial(Today.Year, 12, 31)}
        ' name, datum, typ and aktiv are parallel arrays of 17 entries; holiday t takes index t −
        ' 1 from each.
        Dim typ() As Integer = {1, 1, 2, 2, 2, 1, 2, 2, 2, 2, 1, 1, 1, 1, 1, 1, 1}
        'regionale Feiertage und Heiligabend/Silvester sind zunächst inaktiv
        Dim aktiv() As Integer = {1, 0, 1, 1, 1, 1, 1, 1, 1, 0, 1, 0, 0, 0, 1, 1, 0}
        ' feiertag_ende must be set before feiertage_anlegen, so that the array gets 17 entries
        ' plus 20 spare slots.
        feiertag_ende = name.Length
        feiertage_anlegen()
        For t As Integer = 1 To feiertag_ende
            With feiertag(t)
                .name = name(t - 1)
                .text = name(t - 1)
                .art = "Feiertag"
                .datum = datum(t - 1)
                .typ = typ(t - 1)
                .enable = aktiv(t - 1)
            End With
        Next
    End Sub

    ''' <summary>
    ''' feiertag(0..feiertag_ende + 20) als leere Einträge; FrmFeiertage schreibt neue über feiertag_ende.
    ''' </summary>
    Public Sub feiertage_anlegen()
        ' Existing entries are discarded; index 0 also gets an object, though the loops use
        ' 1..feiertag_ende.
        ReDim feiertag(feiertag_ende + 20)
        For t As Integer = 0 To feiertag_ende + 20
            feiertag(t) = New ClassFeiertage
        Next
    End Sub
End Module
