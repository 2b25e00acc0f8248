Imports System.IO

Public Class DateiTest
    ''' <summary>
    ''' Test files are placed in the documents folder that programm_start sets.
    ''' </summary>
    Private Function dokument(ByVal name As String) As String
        Return Path.Combine(pathEigeneDateien, name)
    End Function

    <Fact>
    Public Sub Speichern_und_Laden_bringen_Termine_Mitarbeiter_und_Notiz_zurück()
        starten()
        ' Two employees; the array is enlarged to hold index 2 before init_mitglied fills it.
        mitglied_ende = 2
        ReDim Preserve mitglied(3)
        init_mitglied(2)
        ' The comma checks that a name containing a separator comes back unchanged.
        mitglied(2).name = "Anna, Büro"
        ' The first add becomes termin(1). It is then set to a monthly series on the second
        ' Wednesday, ending 31 December 2027, with a 15-minute reminder (code 10).
        termin(0).add(New Date(2027, 2, 3, 9, 30, 0))
        With termin(1)
            .DatumEnde = New Date(2027, 2, 5, 11, 0, 0)
            ' A line break and a comma inside Text must survive saving and loading.
            .Text = "Besprechung" & vbCrLf & "Raum 2, oben"
            .Serientyp = 4 : .SerienWiederholtag = 3 : .SerienWiederholrate = 2 : .EndeTyp = 3
            .DatumSerienende = New Date(2027, 12, 31) : .Status = 2 : .Erinnerungszeit = 10 : .Extra = 1
            .Programmstart = "/bin/true" : .Mitarbeiter = 2
        End With
        termin(0).add(New Date(2027, 2, 4, 8, 0, 0))
        ' The second appointment is a pool entry, since its Mitarbeiter is 0.
        termin(2).Status = 6 : termin(2).Mitarbeiter = 0
        notiz = "Notiz" & vbCrLf & "zweite Zeile"
        file_select = dokument("runde.tpl")
        formmain.MenuItemSpeichern.PerformClick()

        ' Loading another file first leaves an empty calendar, so the values checked after the
        ' next load can only come from runde.tpl.
        daten_laden(dokument("leer.tpl"))
        Assert.Equal(0, ClassTermin.count)
        daten_laden(dokument("runde.tpl"))
        Assert.Equal(2, ClassTermin.count)
        Assert.Equal(2, mitglied_ende)
        Assert.Equal("Anna, Büro", mitglied(2).name)
        Assert.Equal("Notiz" & vbCrLf & "zweite Zeile", notiz)
        With termin(1)
            Assert.Equal({"Besprechung" & vbCrLf & "Raum 2, oben", "/bin/true"}, {.Text, .Programmstart})
            ' The expected arrays are Double, so the fields are compared as numbers.
            Assert.Equal({4.0, 3, 2, 3, 2, 10, 1, 2}, {.Serientyp, .SerienWiederholtag, .SerienWiederholrate, .EndeTyp, .Status, .Erinnerungszeit, .Extra, .Mitarbeiter})
            Assert.Equal({New Date(2027, 2, 3, 9, 30, 0), New Date(2027, 2, 5, 11, 0, 0), New Date(2027, 12, 31)}, {.DatumBeginn, .DatumEnde, .DatumSerienende})
        End With
        Assert.Equal({6.0, 0}, {termin(2).Status, termin(2).Mitarbeiter})
        ' Loading sets file_select to the loaded path.
        Assert.Equal(dokument("runde.tpl"), file_select)
    End Sub

    <Fact>
    Public Sub Fehlende_Datei_gibt_leeren_Kalender_mit_einem_Mitarbeiter()
        starten()
        ' One appointment beforehand shows that loading a missing file clears the calendar.
        termin(0).add(Today)
        daten_laden(dokument("gibtesnicht.tpl"))
        Assert.Equal(0, ClassTermin.count)
        ' A missing file yields one default employee, named the way init_mitglied names it.
        Assert.Equal(1, mitglied_ende)
        Assert.Equal("Mitarbeiter 1", mitglied(1).name)
        Assert.Equal(dokument("gibtesnicht.tpl"), file_select)
    End Sub

    <Fact>
    Public Sub Optionen_und_Feiertage_überstehen_einen_Neustart()
        starten()
        antworten(Of FormOptionen)(Sub(f)
                                       f.NumericUpDownWTermin.Value = 12
                                       ' 06:00 is expected back as 360 minutes after midnight.
                                       f.DateTimePickerBeginnZeit.Value = Today.AddHours(6)
                                       f.CheckBoxBackup.Checked = True
                                       f.ButtonOk.PerformClick()
                                   End Sub)
        formmain.MenuItemOptionen.PerformClick()
        antworten(Of FrmFeiertage)(Sub(f)
                                       f.TextBoxBezeichnung.Text = "Betriebsausflug"
                                       ' A holiday entered in FrmFeiertage is expected back with
                                       ' typ 3.
                                       f.MonthCalendar1.SetDate(New Date(2027, 6, 18))
                                       f.ButtonNeu.PerformClick()
                                       f.ButtonOk.PerformClick()
                                   End Sub)
        formmain.MenuItemFeiertage.PerformClick()
        ' Closing the main window writes the settings.
        formmain.Close()
        ' The values are overwritten, so the checks after the restart can only pass when they are
        ' read back from the settings file.
        w_termin = 8 : zeit_start = 0 : file_backup = False : feiertag_ende = 0

        starten()
        Assert.Equal({12, 360}, {w_termin, zeit_start})
        Assert.True(file_backup)
        Assert.Equal("Betriebsausflug", feiertag(feiertag_ende).name)
        Assert.Equal(3.0F, feiertag(feiertag_ende).typ)
        ' The settings file is removed so that later tests start from defaults.
        File.Delete(file_parameter)
    End Sub

    <Fact>
    Public Sub Speichern_legt_mit_file_backup_die_Tagessicherung_an()
        starten()
        file_backup = True
        file_select = dokument("sicher.tpl")
        formmain.MenuItemSpeichern.PerformClick()
        formmain.MenuItemSpeichern.PerformClick()
        ' After two saves on the same day, a backup named name_yyyyMMdd.bak must exist next to the
        ' document.
        Assert.True(File.Exists(dokument("sicher_" & Today.ToString("yyyyMMdd") & ".bak")))
        file_backup = False
    End Sub

    <Fact>
    Public Sub Sf_ein_mit_falschem_Key_bleibt_Sharewareversion()
        Dim ein As String = Path.Combine(Application.StartupPath, "sf.ein")
        FileOpen(1, ein, OpenMode.Output)
        ' Five values in the order programm_start reads them; number and key have seven digits
        ' each but do not match.
        WriteLine(1, "SYDENOR-Termin") : WriteLine(1, "1.00") : WriteLine(1, "1234567") : WriteLine(1, "7654321") : WriteLine(1, "ABC")
        FileClose(1)
        Try
            starten()
            Assert.False(vollversion)
            Assert.True(formmain.MenuItemFreischalten.Visible)
            ' A six-character number fails the length check before anything is computed.
            Assert.False(freischaltung_gültig("123456", "1234567", "ABC"))
        Finally
            File.Delete(ein)
        End Try
    End Sub

    <Fact>
    Public Sub Freischalten_weist_kurze_Nummer_kurzen_und_falschen_Key_ab()
        starten()
        Dim meldungen As New List(Of String)
        ' A short number, a short key, and a well-formed but wrong pair; each must produce exactly
        ' one message.
        For Each eingabe In {({"12345", "1234567"}), ({"1234567", "123"}), ({"1234567", "7654321"})}
            antworten(Of FrmMsg)(Sub(m)
                                     meldungen.Add(m.TextBox1.Text)
                                     m.ButtonOk.PerformClick()
                                 End Sub)
            antworten(Of FrmFreischalten)(Sub(f)
                                              f.TextBox1.Text = eingabe(0)
                                              f.TextBox2.Text = eingabe(1)
                                              f.TextBox3.Text = "ABC"
                                              f.Button1.PerformClick()
                                              f.ButtonAbbruch.PerformClick()
                                          End Sub)
            formmain.MenuItemFreischalten.PerformClick()
        Next
        Assert.Equal(3, meldungen.Count)
        Assert.Contains("Nummer ist zu kurz", meldungen(0))
        Assert.Contains("Keys ist zu kurz", meldungen(1))
        Assert.Contains("Nummer oder des Keys stimmt nicht", meldungen(2))
        Assert.False(vollversion)
        ' A failed activation leaves no sf.ein behind.
        Assert.False(File.Exists(Path.Combine(pathProgramm, "sf.ein")))
    End Sub

    <Fact>
    Public Sub Netzfähige_Datei_wird_nach_Neustart_überwacht_und_neu_geladen()
        starten()
        ' netz.dat is saved empty, and aussen.dat with one appointment.
        daten_speichern(dokument("netz.dat"))
        termin(0).add(New Date(2027, 3, 1, 9, 0, 0))
        daten_speichern(dokument("aussen.dat"))
        netzfähig = True
        ' Network mode is stored only in the settings file, so only the next start turns it on.
        parameter_speichern()
        netzfähig = False
        Try
            starten()
            daten_laden(dokument("netz.dat"))
            Assert.Equal(0, ClassTermin.count)
            ' The empty content is kept in leer.dat; then aussen.dat replaces the watched file
            ' from outside.
            File.Copy(file_select, dokument("leer.dat"), True)
            File.Copy(dokument("aussen.dat"), file_select, True)
            Dim bis As Date = Now.AddSeconds(3)
            ' The watch runs on the message loop, so events are pumped for up to three seconds
            ' until the outside change is loaded.
            Do While ClassTermin.count = 0 And Now < bis
                Application.DoEvents()
            Loop
            Assert.Equal(1, ClassTermin.count)

            'Ist die Datei gesperrt, wird die Änderung beim nächsten Takt gelesen
            File.Copy(dokument("leer.dat"), file_select, True)
            Dim sperre As New FileStream(file_select, FileMode.Open, FileAccess.Read, FileShare.None)
            ' The private timer handler is called directly, so the test decides when the watch
            ' runs.
            Dim takt As Reflection.MethodInfo = formmain.GetType().GetMethod("TimerÜberwachung_Tick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            takt.Invoke(formmain, {Nothing, EventArgs.Empty})
            ' While the file is locked, the tick leaves file_select unchanged; the change is read
            ' at the first tick after unlocking.
            Assert.Equal(dokument("netz.dat"), file_select)
            sperre.Close()
            takt.Invoke(formmain, {Nothing, EventArgs.Empty})
            Assert.Equal(0, ClassTermin.count)
        Finally
            netzfähig = False
            File.Delete(file_parameter)
        End Try
    End Sub

    <Fact>
    Public Sub Netzbetrieb_Änderungen_erreichen_die_Datei()
        starten()
        formmain.MenuItemSpeichern.PerformClick()
        netzfähig = True
        termin(0).add(New Date(2027, 3, 1, 9, 0, 0))
        formmain.MenuItemSpeichern.PerformClick()
        'Eine Überwachung vor dem Netzspeichern lädt die Datei nicht über die Änderung
        For Each uhr As String In {"TimerÜberwachung_Tick", "TimerNetzSpeichern_Tick"}
            formmain.GetType().GetMethod(uhr, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(formmain, {Nothing, EventArgs.Empty})
            Assert.Equal(1, ClassTermin.count)
        Next
        'Eine Änderung kurz vor dem Schließen
        termin(0).add(New Date(2027, 3, 2, 9, 0, 0))
        ' The change made just before closing must reach the file, because ende saves directly to
        ' it.
        formmain.Close()
        netzfähig = False
        File.Delete(file_parameter)
        daten_laden(file_select)
        Assert.Equal(2, ClassTermin.count)
    End Sub
End Class

Public Class NeuTest
    <Fact>
    Public Sub Neu_legt_neuN_tpl_mit_leerem_Kalender_an()
        starten()
        termin(0).add(Today)
        ' neu1.tpl already exists, so New must choose neu2.tpl.
        File.WriteAllText(Path.Combine(pathEigeneDateien, "neu1.tpl"), "")
        ' The confirmation form is accepted through its AcceptButton.
        antworten(Of Form)(Sub(f) f.AcceptButton.PerformClick())
        formmain.MenuItemNeu.PerformClick()
        Assert.Equal(Path.Combine(pathEigeneDateien, "neu2.tpl"), file_select)
        Assert.True(File.Exists(file_select))
        ' A new file starts with an empty calendar and the default first employee.
        Assert.Equal(0, ClassTermin.count)
        Assert.Equal("Mitarbeiter 1", mitglied(1).name)
    End Sub
End Class
