''' <summary>
''' Die gemeinsamen Variablen des Programms.
''' </summary>
Module ModGlobal
    'Termine
    Public termin() As ClassTermin
    Public termin_muster As New ClassTermin
    Public term() As ClassTerm
    Public termin_select, termin_select2, termindrag As Integer
    Public termin_ursprung As String = ""
    Public pool() As Integer

    'Mitarbeiter
    Public mitglied() As Class_Mitglieder
    ''' <summary>
    ''' Members occupy mitglied(1..mitglied_ende); slot 0 is not used for a member.
    ''' </summary>
    Public mitglied_ende As Integer

    'Feiertage
    Public feiertag() As ClassFeiertage
    ''' <summary>
    ''' Holidays occupy feiertag(1..feiertag_ende); parameter_speichern writes this count before
    ''' them.
    ''' </summary>
    Public feiertag_ende As Integer

    'Erinnerungen und Alarme des Tages
    Public erinnerung(0) As Integer
    ''' <summary>
    ''' daten_laden resets this to 0.
    ''' </summary>
    Public erinnerung_ende As Integer
    Public erinnerung_fenster As Boolean
    Public erinnerung_typ As Integer
    Public alarm(0, 2) As Integer
    Public alarm_ende As Integer
    Public formErinnerung As FrmErinnerung

    'Darstellung
    Public schrift(13) As ClassSchrift
    ''' <summary>
    ''' Indices 1..31 are saved; the drawing code picks colours from this array by fixed index.
    ''' </summary>
    Public rahmen(31) As ClassForm
    Public ansicht_toolbar, ansicht_Monat, ansicht_Zeitskala, ansicht_Terminkalender, ansicht_Terminpool, ansicht_NurZeitskala As Boolean
    Public fenster_X, fenster_y, fenster_w, fenster_h As Integer
    Public zeit_start, zeit_ende, zeit_raster, zeit_default, zeit_mittagstart, zeit_mittagende As Integer
    Public zeit_klick As Integer
    ''' <summary>
    ''' Set by termingrafik: left margin in pixels and pixels per minute of the time scale.
    ''' </summary>
    Public zeit_xstart, zeit_xmin As Double
    ''' <summary>
    ''' While x_screen is 0, bildaufbau draws nothing.
    ''' </summary>
    Public x_screen, y_screen As Single
    Public h_termin, w_termin As Integer
    Public termintext_rand As Integer = 8
    Public arbeitstage As Integer
    Public balkentermintext As Boolean
    Public RectSelectAll As Rectangle
    Public gr_bild As Graphics
    Public mousestart As Point
    Public xposmausdrag, yposmausdrag As Integer
    Public doppelklick As Integer
    Public ersthilfe As Boolean
    Public anzeige As String = ""

    'Datum
    Public Datum_Select, Datum_Merke As Date
    Public monat, jahr As Integer

    'Datei und Programm
    Public pathProgramm As String = ""
    Public programm_name As String = "SYDENOR-Termin"
    Public file_backup, netzfähig, minimiert, notify, taskleiste As Boolean
    Public file_netzfilename As String = ""
    ''' <summary>
    ''' Last write time of the loaded or saved file; it is not updated when saving to the network
    ''' temp file.
    ''' </summary>
    Public file_lasttime As Date
    Public speichern, bereinigen As Boolean
    Public notiz As String = ""
    Public notizen_an As Boolean
    Public user As Integer
    ''' <summary>
    ''' A shared instance used for message boxes and the error log.
    ''' </summary>
    Public sf As New ClassSFTools

    'Druck
    Public seite As New ClassSeite
    Public druck_verschiebeX, druck_verschiebeY As Single
    Public druck_groesseX, druck_groesseY As Integer
    Public druck_neueseite As Integer

    'Lizenz
    Public vollversion, trial_vorbei, startfenster As Boolean
    Public shareware_monat As Integer
    Public zahl1 As Integer
    Public reg_nummer As Long

    'Hilfsvariablen
    Public i, i1, i2, tt As Integer
    Public s1, s2, s3 As String
End Module
