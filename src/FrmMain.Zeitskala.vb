' Handles mouse and menu input for the day view. A click position becomes a minute of the day
' through zeit_xstart, zeit_xmin and zeit_start. The appointment under the cursor is then
' selected, shown as the overlay bar PictureBoxSchieben, or handed off as a drag-and-drop payload
' "Termin n". The mouse handlers store the selection in termin_select or termin_select2,
' ClassTerm.IndexTerm and ClassTermin.index, and the context-menu handlers then act on
' termin(ClassTermin.index), so a mouse handler must run before a menu item is used. The form
' cursor records the drag mode between MouseDown and MouseMove, and each handler here that changes
' appointments or Datum_Select calls Termine_berechnen afterwards.
Imports System.IO

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A left press selects the appointment under the cursor and prepares the overlay bar for
    ''' moving or resizing; a second press over a hit opens the edit dialog. A right press selects
    ''' the appointment and shows the context menu.
    ''' </summary>
    Private Sub PictureBoxTerminGrafik_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBoxTerminGrafik.MouseDown
        ' zeit_xmin is pixels per minute and zeit_start is the first minute on the scale. For
        ' example, with zeit_xstart 50, zeit_xmin 2 and zeit_start 480, a click at x 110 gives
        ' (110-50)/2+480 = 510 minutes, which is 8:30. Int rounds down.
        zeit_klick = CInt(Int((e.X - zeit_xstart) / zeit_xmin + zeit_start))
        Dim datum As DateTime
        datum = Datum_Select.Date
        datum = datum.AddMinutes(zeit_klick)
        ' With no computed appointments, neither button does anything.
        If (ClassTerm.countTerm > 0) Then
            ' Clicks in the top 24 pixels are ignored for the left button; the overlay bar is also
            ' placed from y 24 downward.
            If (e.Button = MouseButtons.Left) And (e.Y > 24) Then
                Dim zeitbeginn, zeitende As Double
                Dim i, sortnr As Integer
                ' The outer loop walks IndexSort values 1..countTerm, and the inner loop finds the
                ' entry with each value, so hits are visited in sort order. Each hit overwrites
                ' termin_select, so the last hit in sort order stays selected. This costs
                ' countTerm² checks.
                For sortnr = 1 To ClassTerm.countTerm
                    For i = 1 To ClassTerm.countTerm
                        If term(i).IndexSort = sortnr Then
                            ' A hit needs the clicked minute inside the appointment (both ends
                            ' inclusive), the appointment's Mitarbeiter equal to the shown member,
                            ' and a status other than 6.
                            If (datum >= term(i).DatumBeginn) And (datum <= term(i).DatumEnde) And (term(i).Mitarbeiter = Class_Mitglieder.index) And (term(i).Status <> 6) Then
                                termin_select = i
                                ClassTerm.IndexTerm = i
                                ClassTermin.index = term(i).Referenz
                                ' doppelklick counts presses that happened while termin_select was
                                ' positive. This handler only increments it, so the first press
                                ' sets up the bar and any later press goes to the edit dialog.
                                If (doppelklick < 1) Then
                                    PictureBoxTerminText.Refresh()
                                    PictureBoxTerminGrafik.Refresh()
                                    PictureBoxSchieben.Height = Me.PictureBoxTerminGrafik.Height - 26
                                    PictureBoxSchieben.Top = 24
                                    ' The begin and end times are converted back to pixels with
                                    ' the inverse of the click formula. With the numbers above,
                                    ' 9:00 (540) gives (540-480)*2+50 = 170.
                                    zeitbeginn = (term(i).DatumBeginn.Hour * 60 + term(i).DatumBeginn.Minute)
                                    zeitende = (term(i).DatumEnde.Hour * 60 + term(i).DatumEnde.Minute)
                                    zeitbeginn = (zeitbeginn - zeit_start) * zeit_xmin
                                    zeitende = (zeitende - zeit_start) * zeit_xmin
                                    zeitbeginn = zeitbeginn + zeit_xstart
                                    zeitende = zeitende + zeit_xstart
                                    PictureBoxSchieben.Left = CInt(zeitbeginn)
                                    PictureBoxSchieben.Width = CInt(zeitende - zeitbeginn)
                                    ' The colour index is Status*2+11, so status 0 uses rahmen(11)
                                    ' and status 3 uses rahmen(17).
                                    PictureBoxSchieben.BackColor = rahmen(CInt(term(i).Status * 2 + 11)).colorBack
                                    select_start = e.X - PictureBoxSchieben.Left
                                    ' A press within 4 pixels of the left edge starts a left-edge
                                    ' resize and a press within 4 pixels of the right edge starts
                                    ' a right-edge resize; any other press moves the bar.
                                    ' MouseMove reads the chosen cursor to know the mode.
                                    If ((e.X - PictureBoxSchieben.Left)) < 4 Then
                                        formmain.Cursor = Cursors.PanWest
                                    ElseIf ((e.X - PictureBoxSchieben.Left - PictureBoxSchieben.Width)) > -4 Then
                                        formmain.Cursor = Cursors.PanEast
                                        ' Resizing the end reads select_start as the bar's right edge.
                                        select_start = PictureBoxSchieben.Left + PictureBoxSchieben.Width
                                    Else
                                        formmain.Cursor = Cursors.Hand
                                    End If
                                    PictureBoxSchieben.Refresh()
                                    PictureBoxSchieben.Visible = True
                                    'Kein Doppelklick
                                Else
                                    ' This runs for a hit while doppelklick is 1 or more, so the
                                    ' dialog opens with the selection just stored in
                                    ' ClassTermin.index.
                                    MenuItemTerminBearbeiten.PerformClick()
                                End If
                            End If
                        End If
                    Next i
                Next sortnr
                ' termin_select is not reset in this handler, so a selection left from an earlier
                ' press also counts here.
                If (termin_select > 0) Then doppelklick += 1

                'rechte Maustaste termin bearbeiten
            ElseIf e.Button = MouseButtons.Right Then
                ' This scan ignores IndexSort and keeps the last matching index in plain order.
                termin_select2 = 0
                Dim p As Point
                Dim i As Integer
                For i = 1 To ClassTerm.countTerm
                    If (datum >= term(i).DatumBeginn) And (datum <= term(i).DatumEnde) And (term(i).Mitarbeiter = Class_Mitglieder.index) And (term(i).Status <> 6) Then
                        termin_select2 = i
                        ClassTerm.IndexTerm = i
                        ClassTermin.index = term(i).Referenz
                        PictureBoxTerminText.Refresh()
                        PictureBoxTerminGrafik.Refresh()
                    End If
                Next
                ' The menu items that need a selected appointment are hidden when nothing was hit,
                ' and shown again on a hit.
                If termin_select2 = 0 Then
                    ' These items only apply to a hit appointment. Neuer Termin stays visible, and
                    ' the link item follows the Popup handler.
                    MenuItemTerminBearbeiten.Visible = False
                    MenuItemTerminLöschen.Visible = False
                    MenuItemTerminVerschieben.Visible = False
                    MenuItemTerminStatus.Visible = False
                    MenuItemPool.Visible = False
                Else
                    MenuItemTerminBearbeiten.Visible = True
                    MenuItemTerminLöschen.Visible = True
                    MenuItemTerminVerschieben.Visible = True
                    MenuItemTerminStatus.Visible = True
                    MenuItemPool.Visible = True
                End If
                p.X = e.X
                p.Y = e.Y
                ' When nothing was hit, termin_select2 is 0, so the selection falls back to
                ' term(0) and its Referenz.
                ClassTerm.IndexTerm = termin_select2
                ClassTermin.index = term(termin_select2).Referenz
                ' The menu opens at the click point in the graphic's coordinates.
                Me.ContextMenuGrafik.Show(PictureBoxTerminGrafik, p)
            End If
        End If
    End Sub

    Private Sub PictureBoxTerminGrafik_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBoxTerminGrafik.MouseMove
        ' The drag mode is taken from the cursor set in MouseDown, so the cursor must not be
        ' changed elsewhere during a drag. The variable i used here is the form-level one, not a
        ' local.
        If (termin_select > 0) Then
            If formmain.Cursor Is Cursors.PanWest Then
                ' For a left-edge resize, the left edge follows the mouse and the width changes by
                ' the same amount in the opposite direction, so the right edge stays put. For
                ' example, with Left 100, Width 60 and select_start 2, a mouse at x 92 gives Left
                ' 90 and Width 70, and the right edge stays at 160.
                i = PictureBoxSchieben.Left
                PictureBoxSchieben.Left = e.X - select_start
                PictureBoxSchieben.Width = PictureBoxSchieben.Width + (i - PictureBoxSchieben.Left)
                select_start = e.X - PictureBoxSchieben.Left
            ElseIf formmain.Cursor Is Cursors.PanEast Then
                ' Here select_start holds the absolute right edge. For example, with Left 100,
                ' Width 60 and select_start 160, a mouse at x 170 gives Width 70, and select_start
                ' becomes 170.
                PictureBoxSchieben.Width = PictureBoxSchieben.Width + (e.X - select_start)
                select_start = PictureBoxSchieben.Left + PictureBoxSchieben.Width
            Else
                ' For a move, the bar keeps the grab offset from MouseDown, so it slides without
                ' jumping. Recomputing select_start gives back the same offset.
                PictureBoxSchieben.Left = e.X - select_start
                select_start = e.X - PictureBoxSchieben.Left
            End If
            ' Dragging above the top or below the bottom of the graphic turns the bar move into a
            ' drag-and-drop of the appointment. Setting termin_select to 0 ends bar handling for
            ' later moves.
            If e.Y <= 0 Then
                If termin_select > 0 Then
                    PictureBoxSchieben.Visible = False
                    ' Str puts a leading space before a positive number, so the payload reads
                    ' "Termin 5". DoDragDrop does not return until the drop finishes.
                    PictureBoxTerminText.DoDragDrop("Termin" + Str((term(termin_select).Referenz)), DragDropEffects.Move)
                    termin_select = 0
                End If
            End If
            If e.Y >= PictureBoxTerminGrafik.Height Then
                If termin_select > 0 Then
                    PictureBoxSchieben.Visible = False
                    PictureBoxTerminText.DoDragDrop("Termin" + Str((term(termin_select).Referenz)), DragDropEffects.Move)
                    termin_select = 0
                End If
            End If
        End If
    End Sub

#Region " Schiebebalken "
    ''' <summary>
    ''' Called through Refresh whenever the bar moves, so the label follows the bar's current start
    ''' time.
    ''' </summary>
    Private Sub PictureBoxSchieben_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PictureBoxSchieben.Paint
        Dim fnt As New Font("Arial", 8)
        Dim datum As New DateTime
        ' Only the time of day is drawn, so today's date is just a base for the minute offset held
        ' in zeit_klick.
        datum = Today.Date
        datum = datum.AddMinutes(zeit_klick)
        e.Graphics.DrawString(datum.ToString("t"), fnt, Brushes.Black, 1, 1)
        fnt.Dispose()
    End Sub
#End Region


#Region " Terminmenu (Rechtsklick)"
    'neuen Termin anlegen
    Private Sub MenuItemTerminNeu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemTerminNeu.Click
        ' The new appointment starts where the selected appointment ends, if that end is on the
        ' shown day and strictly inside zeit_start..zeit_ende; otherwise it starts at 12:00.
        Dim dia As New frmTermin
        Dim datum As DateTime
        datum = Datum_Select.Date
        ' An end at 14:30 gives i = 870, which with zeit_start 480 and zeit_ende 1080 is inside
        ' the range, so the new appointment starts at 14:30.
        i = termin(ClassTermin.index).DatumEnde.Hour * 60 + termin(ClassTermin.index).DatumEnde.Minute
        If termin(ClassTermin.index).DatumEnde.Date = Datum_Select.Date And i > zeit_start And i < zeit_ende Then
            datum = datum.AddMinutes(i)
        Else
            datum = datum.AddHours(12)
        End If
        ' add runs before the dialog opens, and Cancel calls delete on the same termin(0) object,
        ' so the two calls always come as a pair.
        termin(0).add(datum)
        If dia.ShowDialog = DialogResult.Cancel Then
            termin(0).delete()
        End If
    End Sub

    'Termin bearbeiten
    Private Sub MenuItemTerminBearbeiten_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemTerminBearbeiten.Click
        Dim dia As New frmTermin
        ' No arguments are passed to the dialog; the only context this handler has set up is the
        ' shared selection in ClassTermin.index and ClassTerm.IndexTerm.
        dia.ShowDialog()
    End Sub

    'Termin löschen
    Private Sub MenuItemTerminLöschen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemTerminLöschen.Click
        ' Termine_berechnen follows the delete so that the views are updated from the changed
        ' data.
        termin(0).delete()
        Termine_berechnen()
    End Sub

    'Termin schieben 30 min
    Private Sub MenuItemSchiebeMin_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemSchiebeMin.Click
        ' Begin and end move by the same amount, so the length of the appointment stays the same.
        ' The same holds for the hour, day and week shifts below.
        termin(ClassTermin.index).DatumBeginn = termin(ClassTermin.index).DatumBeginn.AddMinutes(30)
        termin(ClassTermin.index).DatumEnde = termin(ClassTermin.index).DatumEnde.AddMinutes(30)
        Termine_berechnen()
    End Sub

    'Termin schieben 1 Stunde
    Private Sub MenuItemSchiebeStd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemSchiebeStd.Click
        termin(ClassTermin.index).DatumBeginn = termin(ClassTermin.index).DatumBeginn.AddHours(1)
        termin(ClassTermin.index).DatumEnde = termin(ClassTermin.index).DatumEnde.AddHours(1)
        Termine_berechnen()
    End Sub

    'Termin schieben 1 Tag
    Private Sub MenuItemSchiebeTag_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemSchiebeTag.Click
        termin(ClassTermin.index).DatumBeginn = termin(ClassTermin.index).DatumBeginn.AddDays(1)
        termin(ClassTermin.index).DatumEnde = termin(ClassTermin.index).DatumEnde.AddDays(1)
        Termine_berechnen()
    End Sub

    'Termin schieben 1 Woche
    Private Sub MenuItemSchiebeWoche_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemSchiebeWoche.Click
        termin(ClassTermin.index).DatumBeginn = termin(ClassTermin.index).DatumBeginn.AddDays(7)
        termin(ClassTermin.index).DatumEnde = termin(ClassTermin.index).DatumEnde.AddDays(7)
        Termine_berechnen()
    End Sub

    'Termin schieben 1 Monat
    Private Sub MenuItemSchiebeMonat_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemSchiebeMonat.Click
        ' AddMonths clamps to the last day of a month (for example, the 31st becomes the 30th or
        ' 28th), so begin and end on different days can end up closer together after the shift.
        ' AddYears below does the same for 29 February.
        termin(ClassTermin.index).DatumBeginn = termin(ClassTermin.index).DatumBeginn.AddMonths(1)
        termin(ClassTermin.index).DatumEnde = termin(ClassTermin.index).DatumEnde.AddMonths(1)
        Termine_berechnen()
    End Sub

    'Termin schieben 1 Jahr
    Private Sub MenuItemSchiebeJahr_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemSchiebeJahr.Click
        termin(ClassTermin.index).DatumBeginn = termin(ClassTermin.index).DatumBeginn.AddYears(1)
        termin(ClassTermin.index).DatumEnde = termin(ClassTermin.index).DatumEnde.AddYears(1)
        Termine_berechnen()
    End Sub

    'Termin festlegen
    Private Sub MenuItemTerminFest_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemTerminFest.Click
        ' Status codes set here are 0, 1, 2, 4, 3 and 5. Status 6 is excluded by the graphic hit
        ' tests, and the status also picks the bar colour in MouseDown.
        termin(ClassTermin.index).Status = 0
        Termine_berechnen()
    End Sub

    'Termin flexibel
    Private Sub MenuItemTerminFlexibel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemTerminFlexibel.Click
        termin(ClassTermin.index).Status = 1
        Termine_berechnen()
    End Sub

    'Termin geplant
    Private Sub MenuItemTerminGeplant_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemTerminGeplant.Click
        termin(ClassTermin.index).Status = 2
        Termine_berechnen()
    End Sub

    'Termin offen
    Private Sub MenuItemTerminAOffen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemTerminAOffen.Click
        termin(ClassTermin.index).Status = 4
        Termine_berechnen()
    End Sub

    'Termin erledigt
    Private Sub MenuItemTerminErledigt_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemTerminErledigt.Click
        termin(ClassTermin.index).Status = 3
        Termine_berechnen()
    End Sub

    'Termin nicht erledigt
    Private Sub MenuItemTerminAErledigt_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemTerminAErledigt.Click
        termin(ClassTermin.index).Status = 5
        Termine_berechnen()
    End Sub


#End Region
#Region " Funktionen "
    Private Sub ButtonTagWeiter_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonTagWeiter.Click
        ' Only the shown day changes; Termine_berechnen then works from the new Datum_Select.
        Datum_Select = Datum_Select.AddDays(1)
        Termine_berechnen()
    End Sub

    Private Sub ButtonTagVor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonTagVor.Click
        Datum_Select = Datum_Select.AddDays(-1)
        Termine_berechnen()
    End Sub

    Private Sub MenuItemNeu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemNeu.Click
        Dim i As Integer
        ' file_alt keeps the current file name so that a cancelled dialog can restore it.
        Dim file_alt As String = file_select
        ' The current data is saved first, before any state is reset below.
        Me.MenuItemSpeichern.PerformClick()
        i = 1
        ' Finds the first free name. If neu1.tpl and neu2.tpl exist, the suggestion becomes
        ' neu3.tpl.
        Do
            file_select = pathEigeneDateien + "\neu" + CStr(i) + ".tpl"
            Dim fi As New FileInfo(file_select)
            If Not fi.Exists Then
                Exit Do
            End If
            i = i + 1
        Loop
        ' The status bar shows the suggested name while the dialog is open; the Else branch puts
        ' the old name back if the dialog is cancelled.
        formmain.StatusBarPanel1.Text = "Aktuelle Datei: " & file_select
        SaveFileDialog1.InitialDirectory = pathEigeneDateien
        SaveFileDialog1.FileName = file_select
        SaveFileDialog1.Filter = "SYDENOR Termin (*.tpl)|*.tpl"
        SaveFileDialog1.FilterIndex = 1
        SaveFileDialog1.RestoreDirectory = True
        SaveFileDialog1.DefaultExt = "*.tpl"
        If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
            ' Only after OK is the data reset to a single member "Mitarbeiter 1", with reminders
            ' cleared and an empty appointment list.
            mitglied_ende = 1
            erinnerung_fenster = False
            erinnerung_ende = 0
            ReDim Preserve mitglied(mitglied_ende + 1) '1 dazuaddieren wegen dem Startwert -1
            mitglied(mitglied_ende) = New Class_Mitglieder()
            With mitglied(mitglied_ende)
                .name = "Mitarbeiter 1"
                .team = "1"
                .punkte = 0
                .urlaubstage = 0
                .team2 = ""
                .schicht = 0
                .punktebewertung = 0
                init_mitglied((mitglied_ende))
            End With
            ' Member 1 is selected because the graphic hit tests compare Mitarbeiter with this
            ' index.
            Class_Mitglieder.index = 1
            Datum_Select = Today
            ' The termin array keeps indices 0 and 1, and the counters are reset to 0, so the new
            ' file starts with no appointments.
            ReDim Preserve termin(1)
            termin(0) = New ClassTermin()
            ClassTermin.count = 0
            ClassTermin.index = 0
            term(0) = New ClassTerm() 'Fehler für Terminindex 0
            i = 1
            ' The data is saved under the name chosen in the dialog, while the status bar shows
            ' file_select.
            daten_speichern(SaveFileDialog1.FileName())
            StatusBar1.Panels(0).Text = "Aktuelle Datei: " & file_select
        Else
            'abgebrochen: die bisherige Datei bleibt die aktuelle
            file_select = file_alt
            StatusBar1.Panels(0).Text = "Aktuelle Datei: " & file_select
        End If
        ' Recalculation runs on both OK and Cancel.
        Termine_berechnen()
    End Sub

    Private Sub MenuItemJahr1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemJahr1.Click
        ' The menu item's text is read as a year. The difference from the current year is added
        ' with AddYears, so day and month stay the same. For example, a text 3 greater than the
        ' current year gives AddYears(3).
        i = Val(MenuItemJahr1.Text) - Datum_Select.Year
        Datum_Select = Datum_Select.AddYears(i)
        Termine_berechnen()
    End Sub

    Private Sub MenuItemJahr2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemJahr2.Click
        i = Val(MenuItemJahr2.Text) - Datum_Select.Year
        Datum_Select = Datum_Select.AddYears(i)
        Termine_berechnen()
    End Sub

    Private Sub MenuItemJahr3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemJahr3.Click
        i = Val(MenuItemJahr3.Text) - Datum_Select.Year
        Datum_Select = Datum_Select.AddYears(i)
        Termine_berechnen()
    End Sub

    Private Sub MenuItemJahr4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemJahr4.Click
        i = Val(MenuItemJahr4.Text) - Datum_Select.Year
        Datum_Select = Datum_Select.AddYears(i)
        Termine_berechnen()
    End Sub

    Private Sub MenuItemJahr5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemJahr5.Click
        i = Val(MenuItemJahr5.Text) - Datum_Select.Year
        Datum_Select = Datum_Select.AddYears(i)
        Termine_berechnen()
    End Sub

    Private Sub PictureBox1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        MenuItemNeu.PerformClick()
    End Sub

    Private Sub MenuItemPool_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemPool.Click
        ' Setting the owner to 0 moves the appointment to the pool. The graphic hit tests then no
        ' longer find it while a member with an index of 1 or more is shown.
        termin(ClassTermin.index).Mitarbeiter = 0
        Termine_berechnen()
    End Sub

    Private Sub PictureBoxTerminTag_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PictureBoxTerminTag.Paint
        tagesinfo_zeichnen(e.Graphics)
    End Sub

    Private Sub PictureBoxTerminText_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PictureBoxTerminText.Paint
        termintext_zeichnen(e.Graphics)
    End Sub

    Private Sub Splitter3_SplitterMoved(ByVal sender As Object, ByVal e As System.Windows.Forms.SplitterEventArgs) Handles Splitter3.SplitterMoved
        ' Both boxes get a margin of termintext_rand and a width of the panel width minus three
        ' margins. For example, a panel width of 300 and a margin of 5 give a width of 285. The
        ' text box sits directly under the tag box.
        PictureBoxTerminTag.Left = termintext_rand
        PictureBoxTerminTag.Top = termintext_rand
        PictureBoxTerminTag.Width = PanelTerminText.Size.Width - (termintext_rand * 3)
        PictureBoxTerminText.Left = termintext_rand
        PictureBoxTerminText.Width = PanelTerminText.Size.Width - (termintext_rand * 3)
        PictureBoxTerminText.Top = termintext_rand + PictureBoxTerminTag.Height
        PictureBoxTerminText.Height = 1000
        Me.Refresh()
    End Sub

#End Region

    Private Sub PictureBoxTerminText_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBoxTerminText.MouseDown
        If e.Button = MouseButtons.Right Then
            termin_select2 = 0
            Dim p As Point
            ' Rows are matched by the y1..y2 range stored on each term, and only for appointments
            ' that begin on the shown day. Exit For keeps the first match, unlike the graphic,
            ' where the last match wins.
            For t = 1 To ClassTerm.countTerm
                If e.Y >= term(t).y1 And e.Y <= term(t).y2 Then
                    If term(t).DatumBeginn.Date = Datum_Select.Date Then
                        termin_select2 = t
                        ClassTerm.IndexTerm = termin_select2
                        ClassTermin.index = term(termin_select2).Referenz
                        PictureBoxTerminText.Refresh()
                        PictureBoxTerminGrafik.Refresh()
                        Exit For
                    End If
                End If
            Next
            If termin_select2 = 0 Then
                MenuItemTerminBearbeiten.Visible = False
                MenuItemTerminLöschen.Visible = False
                MenuItemTerminVerschieben.Visible = False
                MenuItemTerminStatus.Visible = False
                MenuItemPool.Visible = False
            Else
                MenuItemTerminBearbeiten.Visible = True
                MenuItemTerminLöschen.Visible = True
                MenuItemTerminVerschieben.Visible = True
                MenuItemTerminStatus.Visible = True
                MenuItemPool.Visible = True
            End If
            p.X = e.X
            ' The menu is anchored to the graphic box, so the click is shifted down by the
            ' graphic's height plus the text box's top to show the menu near the clicked row.
            p.Y = e.Y + PictureBoxTerminGrafik.Height + PictureBoxTerminText.Top
            Me.ContextMenuGrafik.Show(PictureBoxTerminGrafik, p)
        ElseIf e.Button = MouseButtons.Left Then
            ' The press position is stored for use in a later drag.
            xposmausdrag = e.X
            yposmausdrag = e.Y
            termin_select2 = 0
            For t = 1 To ClassTerm.countTerm
                If e.Y >= term(t).y1 And e.Y <= term(t).y2 Then
                    If term(t).DatumBeginn.Date = Datum_Select.Date Then
                        termin_select2 = t
                        ClassTerm.IndexTerm = termin_select2
                        ClassTermin.index = term(termin_select2).Referenz
                        PictureBoxTerminText.Refresh()
                        PictureBoxTerminGrafik.Refresh()
                        Exit For
                    End If
                End If
            Next
            ' When no row was hit, termindrag takes the Referenz of term(0).
            termindrag = term(termin_select2).Referenz

        End If
    End Sub


    Private Sub PictureBoxSchieben_Move(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBoxSchieben.Move
        If PictureBoxSchieben.Visible And zeit_xstart > 0 Then
            ' The bar's left edge is converted back to minutes and rounded down to a multiple of
            ' 5. For example, 512 becomes 510. The zeit_xstart check skips this before the scale
            ' has been laid out.
            zeit_klick = CInt(Int((PictureBoxSchieben.Left - zeit_xstart) / zeit_xmin + zeit_start))
            zeit_klick = (zeit_klick \ 5) * 5
        End If
        ' The refresh repaints the time label with the new zeit_klick.
        PictureBoxSchieben.Refresh()
    End Sub


    Private Sub ListViewPool_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles ListViewPool.ItemDrag
        i = 0
        ' pool maps a list position to an appointment number. If several items are selected, the
        ' last one wins.
        For t = 0 To (ListViewPool.Items.Count - 1)
            If ListViewPool.Items.Item(t).Selected Then
                i = (pool(t))
            End If
        Next
        If i > 0 Then
            ' The payload has the same "Termin n" format as drags started from the graphic.
            ListViewPool.DoDragDrop("Termin" + Str(i), DragDropEffects.Move)
        End If
    End Sub

    Private Sub ListViewPool_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListViewPool.MouseDown
        If e.Button = MouseButtons.Right Then
            ' The menu items follow the graphic's selection in termin_select, not the clicked pool
            ' item. With no selection, both shared indices are set to 0.
            If (termin_select = 0) Then
                ClassTerm.IndexTerm = 0
                ClassTermin.index = termin_select
                MenuItemTerminBearbeiten.Visible = False
                MenuItemTerminLöschen.Visible = False
                MenuItemTerminVerschieben.Visible = False
                MenuItemTerminStatus.Visible = False
                MenuItemPool.Visible = False
            Else
                MenuItemTerminBearbeiten.Visible = True
                MenuItemTerminLöschen.Visible = True
                MenuItemTerminVerschieben.Visible = True
                MenuItemTerminStatus.Visible = True
                MenuItemPool.Visible = True
            End If
            Dim p As Point
            ' The click is shifted by the text box width and by the heights of the graphic and
            ' Label1 so that the menu, which is anchored to the graphic, opens near the pool
            ' click.
            p.X = e.X + PictureBoxTerminText.Width
            p.Y = e.Y + PictureBoxTerminGrafik.Height + Label1.Height
            Me.ContextMenuGrafik.Show(PictureBoxTerminGrafik, p)
        End If
    End Sub

    Private Sub PictureBoxTerminGrafik_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PictureBoxTerminGrafik.DragEnter
        ' The graphic accepts every drag as a move without checking what kind of data it carries.
        e.Effect = DragDropEffects.Move
    End Sub


End Class
