Imports System.IO

''' <summary>
''' Startwerte des Programms und die Einstellungen, die beim Start gelesen werden.
''' </summary>
Module ModInit
    ''' <summary>
    ''' Scratch string that parameter_laden reads text values into.
    ''' </summary>
    Public s As String = ""
    Public formmain As FrmMain
    Public file_select As String = ""
    Public file_standard As String = ""
    Public file_unsicher As Boolean
    Public pathEigeneDateien As String = ""
    ''' <summary>
    ''' Settings file in the user's application data folder, read by parameter_laden.
    ''' </summary>
    Public file_parameter As String = ""
    ''' <summary>
    ''' Date of the first start; the trial days and the open month are counted from it, and it
    ''' defaults to today.
    ''' </summary>
    Public datum_erststart As Date

    ''' <summary>
    ''' Pfade, Einstellungen und Lizenzstand vor dem Öffnen des Hauptfensters.
    ''' </summary>
    Public Sub programm_start()
        ClassProgramm.name = programm_name
        ClassProgramm.version = "1.00"
        ' This value and zahl1 enter the comparison in freischaltung_gültig.
        ClassProgramm.wort = 1571
        zahl1 = 3163
        pathProgramm = Application.StartupPath
        ClassProgramm.appPath = pathProgramm
        pathEigeneDateien = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        file_parameter = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\AlroLor.ini"

        ' The settings are loaded before the licence and trial checks, because datum_erststart
        ' comes from them.
        parameter_laden()

        'Lizenz: sf.ein gilt nur, wenn Nummer, Key und Codewort die Prüfung von FrmFreischalten bestehen
        vollversion = False
        If File.Exists(pathProgramm & "\sf.ein") Then
            ' sf.ein holds five values; only the last three (number, key and codeword) are
            ' checked.
            Dim zeile(4) As String
            Try
                ' A read error is ignored; values not read stay Nothing, have length 0 and fail
                ' the length check.
                FileOpen(1, pathProgramm & "\sf.ein", OpenMode.Input)
                For t As Integer = 0 To 4
                    Input(1, zeile(t))
                Next
            Catch
            Finally
                FileClose(1)
            End Try
            ' Only a file that passes the check sets vollversion; reg_nummer becomes the number's
            ' numeric value.
            If freischaltung_gültig(zeile(2), zeile(3), zeile(4)) Then
                vollversion = True
                reg_nummer = Val(zeile(2))
            End If
        End If

        'Testzeitraum ab dem ersten Start
        shareware_monat = datum_erststart.Month
        ClassProgramm.trial = Not vollversion
        ' Days left out of 30, counted from the date of the first start: a first start ten days
        ' ago gives 20, and the value turns negative after 30 days.
        ClassProgramm.TrialTage = 30 - CInt(Today.Subtract(datum_erststart.Date).TotalDays)
        startfenster = True
        ' Every start shows today's date with no file selected yet.
        Datum_Select = Today
        file_select = ""
    End Sub

    ''' <summary>
    ''' Die Rechnung aus FrmFreischalten für Nummer, Key und Codewort.
    ''' </summary>
    Public Function freischaltung_gültig(ByVal nummer As String, ByVal key As String, ByVal codewort As String) As Boolean
        ' Number and key each need at least seven characters and a non-zero numeric value;
        ' "123456" fails on its length alone.
        If Len(nummer) < 7 Or Val(nummer) = 0 Or Len(key) < 7 Or Val(key) = 0 Then Return False
        Dim summe As Integer = 0
        ' The codeword sum ignores case; each character adds its code, and the running sum is
        ' mixed with twice the character's position.
        codewort = UCase(codewort)
        For t As Integer = 1 To Len(codewort)
            summe = summe + Asc(Mid(codewort, t, 1))
            summe = (summe + Asc(Mid(codewort, t, 1))) Xor t * 2
        Next
        ' Both conditions must hold: the key must equal a value computed from the number and
        ' zahl1, and the codeword sum plus 21 must equal ClassProgramm.wort.
        Return Val(CStr(Val(nummer) * 10 Xor 9265000 + zahl1)) = Val(key) And summe + 21 = ClassProgramm.wort
    End Function

    ''' <summary>
    ''' Liest die Einstellungen; beim ersten Start gelten die Standardwerte.
    ''' </summary>
    Public Sub parameter_laden()
        ' Defaults are set first, so a missing file keeps all of them, and a failed read keeps the
        ' values read up to the error.
        standardwerte()
        If Not File.Exists(file_parameter) Then Exit Sub
        Try
            FileOpen(1, file_parameter, OpenMode.Input)
            ' The file is positional: each Input takes the next value, so this sequence fixes the
            ' file layout.
            Input(1, datum_erststart)
            Input(1, ansicht_toolbar) : Input(1, ansicht_Monat) : Input(1, ansicht_Zeitskala)
            Input(1, ansicht_Terminkalender) : Input(1, ansicht_Terminpool) : Input(1, ansicht_NurZeitskala)
            Input(1, fenster_X) : Input(1, fenster_y) : Input(1, fenster_w) : Input(1, fenster_h)
            Input(1, zeit_start) : Input(1, zeit_ende) : Input(1, zeit_raster) : Input(1, zeit_default)
            Input(1, zeit_mittagstart) : Input(1, zeit_mittagende)
            Input(1, arbeitstage) : Input(1, h_termin) : Input(1, w_termin) : Input(1, erinnerung_typ)
            Input(1, file_standard) : Input(1, file_backup) : Input(1, balkentermintext)
            Input(1, netzfähig) : Input(1, minimiert) : Input(1, notify) : Input(1, taskleiste)
            ' Thirteen fonts with seven values each; colours come as ARGB integers and the style
            ' flags as text.
            For t As Integer = 1 To 13
                With schrift(t)
                    Input(1, s) : .font = s
                    Input(1, i) : .color = Color.FromArgb(i)
                    Input(1, i) : .Size = i
                    Input(1, s) : .Bold = s
                    Input(1, s) : .Italic = s
                    Input(1, s) : .Underline = s
                    Input(1, s) : .Strike = s
                End With
            Next
            ' 31 frame entries, each made of a value and two ARGB colours.
            For t As Integer = 1 To 31
                With rahmen(t)
                    Input(1, i) : .Value = i
                    Input(1, i) : .colorBack = Color.FromArgb(i)
                    Input(1, i) : .colorFrame = Color.FromArgb(i)
                End With
            Next
            With seite
                Dim wert As Single, ja As Boolean
                Input(1, wert) : .breite = wert
                Input(1, wert) : .höhe = wert
                Input(1, ja) : .querformat = ja
                Input(1, ja) : .trennlinien = ja
                Input(1, wert) : .anzahl = wert
                Input(1, wert) : .randlinks = wert
                Input(1, wert) : .randoben = wert
                Input(1, wert) : .randrechts = wert
                Input(1, wert) : .randunten = wert
                Input(1, wert) : .spalten = wert
                Input(1, wert) : .zeilen = wert
                Input(1, wert) : .Schriftgröße = wert
            End With
            Input(1, druck_verschiebeX) : Input(1, druck_verschiebeY) : Input(1, druck_groesseX) : Input(1, druck_groesseY)
            ' The holiday count comes first, so feiertage_anlegen can size the array (with 20
            ' spare slots) before the entries are read.
            Input(1, feiertag_ende)
            feiertage_anlegen()
            For t As Integer = 1 To feiertag_ende
                With feiertag(t)
                    Dim wert As Single, datum As Date
                    Input(1, s) : .name = s
                    Input(1, s) : .text = s
                    Input(1, s) : .art = s
                    Input(1, wert) : .typ = wert
                    Input(1, wert) : .enable = wert
                    Input(1, datum) : .datum = datum
                End With
            Next
        Catch ex As Exception
            ' A failed read is logged and ends the reading; the file is closed in any case.
            sf.fehlerLog("Einstellungen lesen - " & ex.Message)
        Finally
            FileClose(1)
        End Try
    End Sub

    ''' <summary>
    ''' Die Einstellungen eines ersten Starts.
    ''' </summary>
    Private Sub standardwerte()
        datum_erststart = Today
        ansicht_toolbar = True : ansicht_Monat = True : ansicht_Zeitskala = True
        ansicht_Terminkalender = True : ansicht_Terminpool = True : ansicht_NurZeitskala = False
        fenster_X = 20 : fenster_y = 20 : fenster_w = 960 : fenster_h = 700
        ' Times are minutes after midnight: 7 * 60 = 420 is 07:00 and 19 * 60 = 1140 is 19:00.
        zeit_start = 7 * 60 : zeit_ende = 19 * 60 : zeit_raster = 15 : zeit_default = 60
        zeit_mittagstart = 12 * 60 : zeit_mittagende = 13 * 60
        arbeitstage = 5 : h_termin = 6 : w_termin = 7 : erinnerung_typ = 0
        file_standard = "" : file_backup = False : balkentermintext = True
        netzfähig = False : minimiert = False : notify = False : taskleiste = True

        ' Index 0 of these arrays is a placeholder; fonts 1 to 13 use indexes 1 to 13.
        Dim schriftname() As String = {"", "Arial", "Arial", "Arial", "Arial", "Arial", "Arial", "Arial", "Arial", "Arial", "Arial", "Arial", "Arial", "Arial"}
        Dim schriftfarbe() As Color = {Color.Black, Color.Black, Color.Blue, Color.Red, Color.Red, Color.DarkGreen, Color.White, Color.Black, Color.Black, Color.Black, Color.DarkBlue, Color.Black, Color.Black, Color.Black}
        Dim schriftgröße() As Integer = {0, 8, 8, 8, 8, 8, 8, 7, 9, 8, 8, 7, 10, 8}
        For t As Integer = 1 To 13
            schrift(t) = New ClassSchrift
            schrift(t).font = schriftname(t)
            schrift(t).color = schriftfarbe(t)
            schrift(t).Size = schriftgröße(t)
            ' Bold becomes the text "True" for fonts 5, 6, 8 and 13 and "False" otherwise, the
            ' same text form parameter_laden reads.
            schrift(t).Bold = CStr(t = 5 Or t = 6 Or t = 8 Or t = 13)
            schrift(t).Italic = "False"
            schrift(t).Underline = "False"
            schrift(t).Strike = "False"
        Next

        ' Color.Empty fills index 0, so the 31 frame colours sit at 1 to 31.
        Dim farbe() As Color = {Color.Empty, _
            Color.Gainsboro, Color.LightSteelBlue, Color.LightCoral, Color.Khaki, Color.Gold, Color.SteelBlue, _
            Color.White, Color.AliceBlue, Color.MistyRose, Color.LemonChiffon, _
            Color.RoyalBlue, Color.LightSkyBlue, Color.MediumSeaGreen, Color.PaleGreen, _
            Color.Orange, Color.NavajoWhite, Color.Silver, Color.Gainsboro, _
            Color.OrangeRed, Color.LightSalmon, Color.DarkGray, Color.LightGray, _
            Color.Plum, Color.Thistle, Color.Tomato, _
            Color.WhiteSmoke, Color.Honeydew, Color.Yellow, Color.FromArgb(192, 255, 192), _
            Color.FromArgb(220, 240, 220), Color.Honeydew}
        For t As Integer = 1 To 31
            rahmen(t) = New ClassForm
            rahmen(t).Value = 2
            rahmen(t).colorBack = farbe(t)
            rahmen(t).colorFrame = Color.Gray
        Next

        ' 210 × 297 in portrait, the A4 size in millimetres.
        seite.breite = 210 : seite.höhe = 297 : seite.querformat = False : seite.trennlinien = True
        seite.anzahl = 1 : seite.randlinks = 5 : seite.randoben = 5 : seite.randrechts = 5 : seite.randunten = 5
        seite.spalten = 2 : seite.zeilen = 3 : seite.Schriftgröße = 20
        druck_verschiebeX = 0 : druck_verschiebeY = 0 : druck_groesseX = 100 : druck_groesseY = 100

        ' Holidays come last and set feiertag_ende to 17.
        feiertage_standard()
    End Sub
End Module
