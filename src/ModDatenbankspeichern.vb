Imports System.IO

''' <summary>
''' Lesen und Schreiben der Termindatei (.tpl) und der Einstellungen.
''' </summary>
Module ModDatenbankspeichern

    ''' <summary>
    ''' Schreibt alle Termine, die Mitarbeiter und die Notiz in eine Datei.
    ''' </summary>
    Public Sub daten_speichern(ByVal datei As String)
        ' When file_backup is set, the existing file is copied first, in its own directory, before
        ' it is overwritten.
        If file_backup And File.Exists(datei) Then backup(datei, Path.GetDirectoryName(datei))
        Try
            ' Every procedure in this module uses file number 1 and closes it in Finally, so they
            ' cannot run nested.
            FileOpen(1, datei, OpenMode.Output)
            ' Header: program name, entry count, member count. daten_laden reads them in this
            ' order.
            WriteLine(1, programm_name, ClassTermin.count, mitglied_ende)
            For t As Integer = 1 To ClassTermin.count
                With termin(t)
                    ' The field order must match the Input calls in daten_laden: 3 strings, 8
                    ' values read as Double, 5 integers and 4 dates.
                    WriteLine(1, .Titel, .Text, .Programmstart, .Serientyp, .SerienWiederholrate, .SerienWiederholtag, _
                        .Status, .Kategorie, .Erinnerungszeit, .EndeTyp, .EndeWiederholungen, .Mitarbeiter, .Extra, _
                        .Bereinigen, .TerminVor, .TerminNach, .DatumBeginn, .DatumEnde, .DatumSerienende, .DatumErinnerung)
                End With
            Next
            For t As Integer = 1 To mitglied_ende
                With mitglied(t)
                    ' Seven fields per member, read back by daten_laden in this order.
                    WriteLine(1, .name, .team, .punkte, .urlaubstage, .team2, .schicht, .punktebewertung)
                End With
            Next
            ' The note comes last, after all entries and members.
            WriteLine(1, notiz)
        Catch ex As Exception
            ' The error is reported and logged but not rethrown, so the code after the Try still
            ' runs.
            sf.MSG("Fehlermeldung", "Die Datei " & datei & " konnte nicht gespeichert werden!", ClassSFTools.MyMessageBox.Ok)
            sf.fehlerLog("Speichern - " & ex.Message)
        Finally
            ' Closing in Finally releases file 1 even after a write error.
            FileClose(1)
        End Try
        ' file_select is set even when writing failed.
        file_select = datei
        'file_lasttime gehört zur überwachten Datei, nicht zur Zwischendatei des Netzbetriebs
        If File.Exists(datei) And datei <> sf.PfadTemp & "\AlroLor.tmp" Then file_lasttime = File.GetLastWriteTime(datei)
    End Sub

    ''' <summary>
    ''' Liest eine Datei; eine Datei, die es nicht gibt, ergibt einen leeren Kalender mit einem
    ''' Mitarbeiter.
    ''' </summary>
    Public Sub daten_laden(ByVal datei As String)
        ' s first receives the program name from the header; its value is not checked.
        Dim anzahl As Integer, s As String = ""
        ' All shared state is reset first, so a missing file yields zero entries, one member and
        ' an empty note.
        ReDim termin(1)
        termin(0) = New ClassTermin
        ClassTermin.count = 0
        ClassTermin.index = 0
        mitglied_ende = 1
        ' The array's upper bound is mitglied_ende + 1, as in FrmMitglieder.
        ReDim mitglied(2)
        notiz = ""
        erinnerung_ende = 0
        If File.Exists(datei) Then
            Try
                FileOpen(1, datei, OpenMode.Input)
                Input(1, s)
                Input(1, anzahl)
                Input(1, mitglied_ende)
                ' The member array is resized once the stored count is known.
                ReDim mitglied(mitglied_ende + 1)
                For t As Integer = 1 To anzahl
                    termin(0).add(Today)
                    With termin(t)
                        Dim wert As Double, zahl As Integer, datum As Date
                        Input(1, s) : .Titel = s
                        Input(1, s) : .Text = s
                        Input(1, s) : .Programmstart = s
                        Input(1, wert) : .Serientyp = wert
                        Input(1, wert) : .SerienWiederholrate = wert
                        Input(1, wert) : .SerienWiederholtag = wert
                        Input(1, wert) : .Status = wert
                        Input(1, wert) : .Kategorie = wert
                        Input(1, wert) : .Erinnerungszeit = wert
                        Input(1, wert) : .EndeTyp = wert
                        Input(1, wert) : .EndeWiederholungen = wert
                        ' A Mitarbeiter value of 0 marks an entry in the pool, as FrmMitglieder
                        ' sets it when deleting.
                        Input(1, zahl) : .Mitarbeiter = zahl
                        Input(1, zahl) : .Extra = zahl
                        Input(1, zahl) : .Bereinigen = zahl
                        Input(1, zahl) : .TerminVor = zahl
                        Input(1, zahl) : .TerminNach = zahl
                        Input(1, datum) : .DatumBeginn = datum
                        Input(1, datum) : .DatumEnde = datum
                        Input(1, datum) : .DatumSerienende = datum
                        Input(1, datum) : .DatumErinnerung = datum
                    End With
                Next
                For t As Integer = 1 To mitglied_ende
                    ' In the file branch, each member object is created here before its fields are
                    ' read.
                    mitglied(t) = New Class_Mitglieder
                    With mitglied(t)
                        Dim wert As Double
                        Input(1, s) : .name = s
                        Input(1, s) : .team = s
                        Input(1, wert) : .punkte = wert
                        Input(1, wert) : .urlaubstage = wert
                        Input(1, s) : .team2 = s
                        Input(1, wert) : .schicht = wert
                        Input(1, wert) : .punktebewertung = wert
                    End With
                Next
                Input(1, notiz)
            Catch ex As Exception
                ' A read error stops reading at that point; whatever was read stays, and loading
                ' continues below.
                sf.MSG("Fehlermeldung", "Die Datei " & datei & " konnte nicht vollständig gelesen werden!", ClassSFTools.MyMessageBox.Ok)
                sf.fehlerLog("Laden - " & ex.Message)
            Finally
                FileClose(1)
            End Try
            ' The timestamp is taken even after a read error.
            file_lasttime = File.GetLastWriteTime(datei)
        End If
        ' Runs for every member in both branches, including the single member of a missing file.
        For t As Integer = 1 To mitglied_ende
            init_mitglied(t)
        Next
        ClassTermin.index = 0
        ' Afterwards no entry is selected and the first member is chosen.
        Class_Mitglieder.index = 1
        ' term is reset to a single element before Termine_berechnen runs.
        ReDim term(0)
        term(0) = New ClassTerm
        file_select = datei
        Termine_berechnen()
    End Sub

    ''' <summary>
    ''' Die Sicherungskopie des Tages (eine .bak je Tag) im angegebenen Verzeichnis.
    ''' </summary>
    Public Sub backup(ByVal datei As String, ByVal verzeichnis As String)
        ' Example: for datei Plan.tpl the target is Plan_ followed by today's date in yyyyMMdd
        ' form, then .bak, in verzeichnis.
        Dim ziel As String = verzeichnis & "\" & Path.GetFileNameWithoutExtension(datei) & "_" & Today.ToString("yyyyMMdd") & ".bak"
        Try
            ' Only the first save of a day creates the copy, so the .bak keeps the state from
            ' before that day's first save.
            If Not File.Exists(ziel) Then File.Copy(datei, ziel)
        Catch ex As Exception
            ' A failed copy is only logged; the save still goes ahead.
            sf.fehlerLog("Backup - " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Schreibt die Einstellungen in der Reihenfolge, in der parameter_laden sie liest.
    ''' </summary>
    Public Sub parameter_speichern()
        Try
            ' Creates the settings folder if it is missing; this does nothing if the folder
            ' already exists.
            Directory.CreateDirectory(Path.GetDirectoryName(file_parameter))
            FileOpen(1, file_parameter, OpenMode.Output)
            WriteLine(1, datum_erststart)
            WriteLine(1, ansicht_toolbar, ansicht_Monat, ansicht_Zeitskala, ansicht_Terminkalender, ansicht_Terminpool, ansicht_NurZeitskala)
            WriteLine(1, fenster_X, fenster_y, fenster_w, fenster_h)
            WriteLine(1, zeit_start, zeit_ende, zeit_raster, zeit_default, zeit_mittagstart, zeit_mittagende)
            WriteLine(1, arbeitstage, h_termin, w_termin, erinnerung_typ)
            WriteLine(1, file_standard, file_backup, balkentermintext, netzfähig, minimiert, notify, taskleiste)
            ' Fonts 1..13 match schrift(13) in ModGlobal; index 0 is not written.
            For t As Integer = 1 To 13
                With schrift(t)
                    WriteLine(1, .font, .color.ToArgb, .Size, .Bold, .Italic, .Underline, .Strike)
                End With
            Next
            For t As Integer = 1 To 31
                With rahmen(t)
                    ' Value is written as an Integer and colours as ARGB integers.
                    WriteLine(1, CInt(.Value), .colorBack.ToArgb, .colorFrame.ToArgb)
                End With
            Next
            With seite
                WriteLine(1, .breite, .höhe, .querformat, .trennlinien, .anzahl, .randlinks, .randoben, .randrechts, .randunten, .spalten, .zeilen, .Schriftgröße)
            End With
            WriteLine(1, druck_verschiebeX, druck_verschiebeY, druck_groesseX, druck_groesseY)
            ' The count comes first so the reader knows how many holidays follow.
            WriteLine(1, feiertag_ende)
            For t As Integer = 1 To feiertag_ende
                With feiertag(t)
                    WriteLine(1, .name, .text, .art, .typ, .enable, .datum)
                End With
            Next
        Catch ex As Exception
            ' Errors here are only logged; the user sees no message.
            sf.fehlerLog("Einstellungen speichern - " & ex.Message)
        Finally
            FileClose(1)
        End Try
    End Sub
End Module
