Imports System.IO

''' <summary>
''' Meldungsfenster, die Fenster Mitarbeiter, Info, Start und Bestellen und die Menüpunkte von FrmMain.
''' </summary>
Public Class DialogTest
    ''' <summary>
    ''' Each melden call starts a 50 ms polling timer before sf.MSG runs, because the message window
    ''' blocks the call until a button is pressed. For Input, the expected return value is the typed
    ''' text, not the name of the button.
    ''' </summary>
    <Fact>
    Public Sub MSG_gibt_ja_nein_und_die_Eingabe_zurueck()
        starten()
        melden("ja")
        Assert.Equal("ja", sf.MSG("Titel", "Frage?", ClassSFTools.MyMessageBox.Frage))
        melden("nein")
        Assert.Equal("nein", sf.MSG("Titel", "Frage?", ClassSFTools.MyMessageBox.Frage))
        melden("ok", "Netzpfad")
        Assert.Equal("Netzpfad", sf.MSG("Titel", "Eingabe", ClassSFTools.MyMessageBox.Input))
    End Sub

    <Fact>
    Public Sub fehlerLog_haengt_datierte_Zeilen_an()
        ' Runs without starten. The log under ApplicationData is never cleared, so only its last
        ' two lines are checked: the first message ends the line before last, and the last line
        ' starts with today's short date.
        sf.fehlerLog("erster Fehler")
        sf.fehlerLog("zweiter Fehler")
        Dim datei As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "AlroLor.log")
        Dim zeilen() As String = File.ReadAllLines(datei)
        Assert.EndsWith("erster Fehler", zeilen(zeilen.Length - 2))
        Assert.StartsWith(Today.ToShortDateString, zeilen(zeilen.Length - 1))
    End Sub

    <Fact>
    Public Sub Mitarbeiter_neu_umbenennen_loeschen_Termine_in_den_Pool()
        starten()
        ' A fresh start has one member, so two Neu clicks give three. The asserts show that the
        ' rename lands on member 3, the last one added.
        antworten(Of FrmMitglieder)(Sub(f)
                                        f.ButtonNeu.PerformClick()
                                        f.ButtonNeu.PerformClick()
                                        f.TextBoxName.Text = "Anna"
                                        f.ButtonUmbenennen.PerformClick()
                                        f.ButtonOk.PerformClick()
                                    End Sub)
        ' The answer is armed before the menu click because the click returns only after ButtonOk
        ' closes FrmMitglieder. The array keeps one slot above mitglied_ende, so three members
        ' give an upper bound of 4.
        formmain.MenuItemMitglieder.PerformClick()
        Assert.Equal(3, mitglied_ende)
        Assert.Equal(4, mitglied.GetUpperBound(0))
        Assert.Equal("Anna", mitglied(3).name)

        ' The current Class_Mitglieder.index becomes the member of each new appointment:
        ' appointment 1 goes to member 2 and appointment 2 to member 3.
        Class_Mitglieder.index = 2 : termin(0).add(Today)
        Class_Mitglieder.index = 3 : termin(0).add(Today)
        antworten(Of FrmMitglieder)(Sub(f)
                                        ' List position 1 is member 2. Deleting it sends
                                        ' appointment 1 to the pool (0). Member 3 and its
                                        ' appointment become 2, Anna moves to slot 2, and
                                        ' mitglied_ende drops from 3 to 2.
                                        f.ListBoxMitglieder.SelectedIndex = 1
                                        melden("ja")
                                        f.ButtonLöschen.PerformClick()
                                        f.ButtonOk.PerformClick()
                                    End Sub)
        formmain.MenuItemMitglieder.PerformClick()
        Assert.Equal(2, mitglied_ende)
        Assert.Equal(3, mitglied.GetUpperBound(0))
        Assert.Equal("Anna", mitglied(2).name)
        Assert.Equal(0, termin(1).Mitarbeiter)
        Assert.Equal(2, termin(2).Mitarbeiter)
        Assert.Equal(2, Class_Mitglieder.index)

        ' Nein löscht nichts; der letzte Mitarbeiter bleibt.
        antworten(Of FrmMitglieder)(Sub(f)
                                        ' This code runs inside the timer tick while FrmMitglieder
                                        ' is open, so each melden arms its own timer before the
                                        ' delete click that asks. Ja then removes member 2, and
                                        ' its appointment 2 goes to the pool.
                                        melden("nein")
                                        f.ButtonLöschen.PerformClick()
                                        Assert.Equal(2, mitglied_ende)
                                        melden("ja")
                                        f.ButtonLöschen.PerformClick()
                                        melden("ok")
                                        f.ButtonLöschen.PerformClick()
                                        f.ButtonOk.PerformClick()
                                    End Sub)
        formmain.MenuItemMitglieder.PerformClick()
        Assert.Equal(1, mitglied_ende)
        Assert.Equal(1, Class_Mitglieder.index)
        Assert.Equal(0, termin(2).Mitarbeiter)
    End Sub

    <Fact>
    Public Sub Startfenster_Bestellen_fuehrt_zu_Order1_und_Order2_Freischalten_zu_FrmFreischalten()
        Dim f As FrmMain = starten()
        Dim gesehen As String = ""
        ' starten leaves a timer waiting to close a FrmStart. It is used up first so that the
        ' Bestellen answer gets the next start window.
        startfenster_vorbereiten()
        startfenster = True
        antworten(Of FrmStart)(Sub(s) s.ButtonBestellen.PerformClick())
        antworten(Of FrmOrder1)(Sub(o) o.ButtonWeiter.PerformClick())
        antworten(Of FrmOrder2)(Sub(o)
                                    gesehen &= "Order2 "
                                    o.ButtonSchließen.PerformClick()
                                End Sub)
        ' With startfenster set, the activation shows FrmStart. The armed answers then lead
        ' through Bestellen, Weiter in FrmOrder1, and FrmOrder2, which appends to gesehen.
        aktivieren(f)
        Assert.Equal("Order2 ", gesehen)
        ' startfenster is cleared after the start window has run once, so it is set again before
        ' the second activation.
        Assert.False(startfenster)

        startfenster = True
        antworten(Of FrmStart)(Sub(s) s.ButtonFreischalten.PerformClick())
        antworten(Of FrmFreischalten)(Sub(fr)
                                          gesehen &= "Freischalten"
                                          fr.ButtonAbbruch.PerformClick()
                                      End Sub)
        aktivieren(f)
        ' gesehen grows in call order, which proves that FrmOrder2 was reached first and
        ' FrmFreischalten second. Cancelling leaves the shareware mode.
        Assert.Equal("Order2 Freischalten", gesehen)
        Assert.False(vollversion)

        ' Abbruch in FrmOrder1 öffnet kein Bestellformular.
        antworten(Of FrmOrder1)(Sub(o) o.ButtonAbbruch.PerformClick())
        f.MenuItemBestellen.PerformClick()
        Assert.Equal(0, i)
    End Sub

    <Fact>
    Public Sub Info_zeigt_Sharewareversion_und_Testtage()
        starten()
        Dim text As String = ""
        ' The three labels are joined with spaces, so the name and version, the shareware note and
        ' "Noch N Tage" can all be found in one string.
        antworten(Of FrmInfo)(Sub(f)
                                  text = f.LabelName.Text & " " & f.LabelVersion.Text & " " & f.LabelLizenz.Text
                                  f.ButtonOk.PerformClick()
                              End Sub)
        formmain.MenuItemInfo.PerformClick()
        Assert.Contains(programm_name & " Version " & ClassProgramm.version, text)
        Assert.Contains("Sharewareversion", text)
        Assert.Contains("Noch " & ClassProgramm.TrialTage & " Tage", text)

        ClassProgramm.TrialTage = 0
        antworten(Of FrmInfo)(Sub(f)
                                  text = f.LabelLizenz.Text
                                  f.ButtonOk.PerformClick()
                              End Sub)
        formmain.MenuItemInfo.PerformClick()
        Assert.Contains("abgelaufen", text)
    End Sub

    <Fact>
    Public Sub Ansicht_Terminpool_und_nur_Zeitskala_schalten()
        Dim f As FrmMain = starten()
        ' A fresh start shows the pool, so the first click turns both the flag and the panel off.
        f.MenuItemAnsichtTerminpool.PerformClick()
        Assert.False(ansicht_Terminpool)
        Assert.False(f.PanelPool.Visible)

        f.MenuItemAnsichtNurZeitskala.PerformClick()
        Assert.True(ansicht_NurZeitskala)
        Assert.False(f.ToolBar1.Visible)
        Assert.False(f.PanelTerminText.Visible)
        Assert.False(f.MenuItemAnsichtMonat.Enabled)
        Assert.True(f.PictureBoxTerminGrafik.Visible)

        ' Zurück kommen die Ansichten, wie ihre Schalter stehen: der Pool bleibt aus.
        f.MenuItemAnsichtNurZeitskala.PerformClick()
        Assert.False(ansicht_NurZeitskala)
        Assert.True(f.ToolBar1.Visible)
        Assert.True(f.PanelTerminText.Visible)
        Assert.True(f.MenuItemAnsichtMonat.Enabled)
        Assert.False(f.PanelPool.Visible)

        f.MenuItemAnsichtTerminpool.PerformClick()
        Assert.True(f.PanelPool.Visible)

        ' Beim Start mit nur Zeitskala liegt der Streifen oben über die ganze Breite; zurück und
        ' beim Beenden gilt die gespeicherte Fensterlage.
        ansicht_NurZeitskala = True
        ' The saved flag is read by the next starten. Finally clears the flag and deletes the
        ' parameter file so that later tests start with the default views.
        parameter_speichern()
        Try
            f = starten()
            ' The saved rectangle is taken after the restart and compared after Close. Closing
            ' from the strip at (0,0), full screen width and reduced height must leave it
            ' unchanged.
            Dim fenster As New Rectangle(fenster_X, fenster_y, fenster_w, fenster_h)
            Assert.Equal(New Point(0, 0), f.Location)
            Assert.Equal(Screen.PrimaryScreen.Bounds.Width, f.Width)
            Assert.True(f.Height < fenster.Height)
            f.Close()
            Assert.Equal(fenster, New Rectangle(fenster_X, fenster_y, fenster_w, fenster_h))
        Finally
            ansicht_NurZeitskala = False
            File.Delete(file_parameter)
        End Try
    End Sub

    <Fact>
    Public Sub Gestern_Heute_Morgen_Notiz_und_Termin_neu()
        Dim f As FrmMain = starten()
        ' Gestern and Morgen count from today, not from the selection: after today minus one,
        ' Morgen gives today plus one, not today.
        f.MenuItemGestern.PerformClick()
        Assert.Equal(Today.AddDays(-1), Datum_Select)
        f.MenuItemMorgen.PerformClick()
        Assert.Equal(Today.AddDays(1), Datum_Select)
        f.MenuItemHeute.PerformClick()
        Assert.Equal(Today, Datum_Select)

        ' Die neue Notiz steht oben und bleibt, wenn die Notizen auf 28000 Zeichen gekürzt werden.
        notiz = New String("x"c, 30000)
        ' offen is read inside the callback because notizen_an is True only while FrmNotizen is
        ' open.
        Dim offen As Boolean
        antworten(Of FrmNotizen)(Sub(n)
                                     offen = notizen_an
                                     n.TextBoxNeu.Text = "Rückruf"
                                     n.ButtonOk.PerformClick()
                                 End Sub)
        f.MenuItemNotiz.PerformClick()
        Assert.True(offen)
        Assert.False(notizen_an)
        Assert.Contains("Rückruf", notiz)
        Assert.Equal(28000, Len(notiz))

        ' The new appointment is the last one, at index ClassTermin.count, and takes its date from
        ' Datum_Select, three days ahead.
        Dim anzahl As Integer = ClassTermin.count
        Datum_Select = Today.AddDays(3)
        ' Ein Ende vor dem Anfang wird durch die Standardlänge ersetzt.
        antworten(Of frmTermin)(Sub(t)
                                    t.DateTimePickerEndeZeit.Value = t.DateTimePickerBeginnZeit.Value.AddHours(-1)
                                    t.ButtonOk.PerformClick()
                                End Sub)
        f.MenuItemTerminN.PerformClick()
        Assert.Equal(anzahl + 1, ClassTermin.count)
        Assert.Equal(Today.AddDays(3), termin(ClassTermin.count).DatumBeginn.Date)
        Assert.Equal(CDbl(zeit_default), (termin(ClassTermin.count).DatumEnde - termin(ClassTermin.count).DatumBeginn).TotalMinutes)
    End Sub

    <Fact>
    Public Sub Entf_fragt_und_loescht_den_Termin_nur_bei_Ja()
        Dim f As FrmMain = starten()
        termin(0).add(Today.AddHours(10))
        ' OnKeyDown is protected, so Delete is sent by reflection. It acts on the appointment that
        ' add has just made current: Nein keeps the count at 1, and Ja brings it to 0.
        Dim taste As Reflection.MethodInfo = GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        melden("nein")
        taste.Invoke(f, {New KeyEventArgs(Keys.Delete)})
        Assert.Equal(1, ClassTermin.count)
        melden("ja")
        taste.Invoke(f, {New KeyEventArgs(Keys.Delete)})
        Assert.Equal(0, ClassTermin.count)
    End Sub

    <Fact>
    Public Sub Klick_auf_Namen_waehlt_Mitarbeiter()
        Dim f As FrmMain = starten()
        antworten(Of FrmMitglieder)(Sub(m)
                                        m.ButtonNeu.PerformClick()
                                        m.ButtonOk.PerformClick()
                                    End Sub)
        f.MenuItemMitglieder.PerformClick()
        ' zeile is one row in pixels. The cursor goes half a row into the second row below
        ' RectSelectAll.Y, for example Y + 30 for 20 pixel rows. OnClick carries no coordinates,
        ' so the real cursor is moved first.
        Dim zeile As Integer = CInt(h_termin * y_screen)
        Cursor.Position = f.PictureBoxName.PointToScreen(New Point(5, RectSelectAll.Y + zeile + zeile \ 2))
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.PictureBoxName, {EventArgs.Empty})
        Assert.Equal(2, Class_Mitglieder.index)
    End Sub

    <Fact>
    Public Sub Schrift_aendern_behaelt_fett_und_kursiv()
        starten()
        schrift(1).Bold = "True" : schrift(1).Italic = "True"
        antworten(Of FormOptionen)(Sub(f)
                                       ' ButtonAendern opens a window of type DialogForm, so a
                                       ' second timer is started before the click to press its
                                       ' AcceptButton. Bold and Italic must stay "True".
                                       Dim uhr As New Timer With {.Interval = 50}
                                       AddHandler uhr.Tick, Sub()
                                                                For Each d As Form In Application.OpenForms
                                                                    If d.GetType().Name = "DialogForm" Then
                                                                        uhr.Stop()
                                                                        d.AcceptButton.PerformClick()
                                                                        Exit For
                                                                    End If
                                                                Next
                                                            End Sub
                                       uhr.Start()
                                       f.TabControl1.SelectedTab = f.TabPage3
                                       f.ButtonAendern.PerformClick()
                                       f.ButtonOk.PerformClick()
                                   End Sub)
        formmain.MenuItemOptionen.PerformClick()
        Assert.Equal({"True", "True"}, {schrift(1).Bold, schrift(1).Italic})
    End Sub

    ''' <summary>
    ''' Ohne Fenstermanager kommt kein Activated: die Antworten, die starten() noch für ein
    ''' Startfenster bereithält, werden erst abgeholt; dann löst OnActivated FrmMain_Activated aus.
    ''' </summary>
    Private Shared Sub startfenster_vorbereiten()
        ' The loop ends only once a start window has stayed open for 300 ms, which is six ticks of
        ' a 50 ms answer timer, so no answer is left waiting.
        Dim s As New FrmStart
        Dim bis As Date = Now.AddMilliseconds(300)
        s.Show()
        Do While Now < bis
            Application.DoEvents()
            If Not s.Visible Then
                s = New FrmStart
                s.Show()
                bis = Now.AddMilliseconds(300)
            End If
        Loop
        s.Close()
    End Sub

    Private Shared Sub aktivieren(ByVal f As FrmMain)
        ' OnActivated is protected on Form, so it is called by reflection to raise Activated.
        GetType(Form).GetMethod("OnActivated", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {EventArgs.Empty})
    End Sub
End Class
