' Moves appointments by drag and drop between the timeline graphic, the day text list, the month
' grid, the day box and the pool list. It also handles keyboard editing of the selected
' appointment, the minute, save, watch and network timers, context-menu forwarding and the view
' toggles. A drag starts in PictureBoxTerminText_MouseMove with a text payload "Termin" plus the
' index. Each drop handler parses that index and rewrites DatumBeginn, DatumEnde or Mitarbeiter on
' the shared termin array, then calls Termine_berechnen to rebuild what is shown. The handlers
' share form-level state such as s, termin_select, Datum_Select, ClassTermin.index,
' Class_Mitglieder.index, file_select and file_lasttime. The watch and network-save timers
' coordinate through file_lasttime and file_netzfilename.
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form


#Region "png"

    ''' <summary>
    ''' A drop on the timeline sets the appointment's start to the time under the mouse on
    ''' Datum_Select, snapped down to zeit_raster. It keeps the duration and assigns the currently
    ''' selected member.
    ''' </summary>
    Private Sub PictureBoxTerminGrafik_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PictureBoxTerminGrafik.DragDrop


        'PictureBoxTerminGrafik
        '------------------------------------------------------------
        Dim dauer_termin As TimeSpan
        Dim pos_selecttermin As New Point
        ' MousePosition is in screen coordinates, so it is converted to this picture box's client
        ' coordinates before mapping X to a time.
        pos_selecttermin = PictureBoxTerminGrafik.PointToClient(MousePosition)
        s = e.Data.GetData(DataFormats.Text).ToString
        ' Only payloads starting with "Termin" are handled, and any other dropped text is ignored.
        If Strings.Left(s, 6) = "Termin" Then
            ' The index starts at character 7. Str in the drag source writes a leading space for
            ' positive numbers ("Termin 12"), which Val skips.
            termin_select = Val(Mid$(s, 7, Len(s) - 6))
            ' The duration is captured before DatumBeginn is overwritten, so the end can be
            ' rebuilt from it afterwards.
            dauer_termin = termin(termin_select).DatumEnde.Subtract(termin(termin_select).DatumBeginn)
            ' Starting from midnight of the selected day, only the snapped minutes are added, so
            ' the old time of day is discarded.
            termin(termin_select).DatumBeginn = Datum_Select.Date
            ' X maps to minutes of the day. With zeit_xstart 10, zeit_xmin 2 and zeit_start 480, X
            ' = 264 gives Int(254 / 2 + 480) = 607.
            zeit_klick = Int((pos_selecttermin.X - zeit_xstart) / zeit_xmin + zeit_start)
            ' Integer division snaps down to the grid. With zeit_raster 15, 607 \ 15 * 15 = 600,
            ' so the start becomes 10:00.
            termin(termin_select).DatumBeginn = termin(termin_select).DatumBeginn.AddMinutes(zeit_klick \ zeit_raster * zeit_raster)
            termin(termin_select).DatumEnde = termin(termin_select).DatumBeginn.AddMinutes(dauer_termin.TotalMinutes)
            termin(termin_select).Mitarbeiter = Class_Mitglieder.index
            ' The shared selection is cleared once the drop has been applied.
            termin_select = 0
            Termine_berechnen()
        End If

    End Sub

    Private Sub PictureBoxTerminText_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PictureBoxTerminText.DragEnter

        ' Without a non-None effect in DragEnter, WinForms does not raise DragDrop on this
        ' control.
        e.Effect = DragDropEffects.Move

        '-------------------------------------------------------------

    End Sub

    
    ''' <summary>
    ''' Each repaint also refreshes the year shown on the toolbar button, then hands the drawing to
    ''' bildaufbau.
    ''' </summary>
    Private Sub PictureBox1_Paint1(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PictureBox1.Paint
 
        ToolBarButtonJahr.Text = Datum_Select.Year.ToString

        bildaufbau(e.Graphics)

    End Sub


    '-------------------------------------------------------------
    Private Sub PictureBox1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseDown


        ' Only a left click does anything here. Right and middle clicks are ignored.
        If Not e.Button = Windows.Forms.MouseButtons.Right Then
            If e.Button = Windows.Forms.MouseButtons.Left Then
                ' A click inside the RectSelectAll area picks a day column and a member row. A
                ' click outside it resets mousestart.
                If e.X < RectSelectAll.Width And e.Y < RectSelectAll.Height Then
                    Dim xpos As Double
                    xpos = e.X
                    xpos /= x_screen
                    ' The pixel is scaled by x_screen, then divided by the cell width to get a
                    ' 1-based day. With x_screen 1 and w_termin 20, X = 130 gives Int(6.5) + 1 =
                    ' 7.
                    xpos = Int(xpos / w_termin) + 1

                    Dim ypos As Double
                    ypos = e.Y - RectSelectAll.Y
                    ypos /= y_screen
                    ' Rows are counted from the top of RectSelectAll and are 1-based like the
                    ' columns.
                    ypos = Int(ypos / h_termin) + 1

                    ' Subtracting Day lands on the last day of the previous month, so adding xpos
                    ' gives the xpos-th day of the current month. From 15 March, this goes to the
                    ' end of February, and 7 more days give 7 March.
                    Datum_Select = Datum_Select.AddDays(-Datum_Select.Day)
                    Datum_Select = Datum_Select.AddDays(xpos)

                    ' The row is clamped to 1..mitglied_ende, so clicks above or below the member
                    ' rows select the first or last member.
                    Class_Mitglieder.index = ypos
                    If Class_Mitglieder.index < 1 Then
                        Class_Mitglieder.index = 1
                    End If
                    If Class_Mitglieder.index > mitglied_ende Then
                        Class_Mitglieder.index = mitglied_ende
                    End If
                    ' The whole form repaints so the new day and member show everywhere.
                    Me.Refresh()

                Else
                    mousestart.X = 0
                    mousestart.Y = 0
                End If
            End If

        End If
     

    End Sub

    '-------------------------------------------------------------
    Private Sub PictureBox1_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PictureBox1.DragEnter

        e.Effect = DragDropEffects.Move

    End Sub

    '-------------------------------------------------------------
    Private Sub PictureBox1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PictureBox1.DragDrop

        ' This uses the same grid mapping as a mouse click, but computes the target day locally,
        ' so Datum_Select stays unchanged. The appointment moves by whole days, keeping its clock
        ' times and duration.
        Dim pos_selecttermin As New Point
        pos_selecttermin = PictureBox1.PointToClient(MousePosition)
        s = e.Data.GetData(DataFormats.Text).ToString
        If Strings.Left(s, 6) = "Termin" Then
            ' This local declaration shadows the shared termin_select, so the shared selection is
            ' left untouched by this drop.
            Dim termin_select As Integer
            termin_select = Val(Mid$(s, 7, Len(s) - 6))
            With termin(termin_select)
                Dim xpos As Double
                xpos = pos_selecttermin.X
                xpos /= x_screen
                xpos = Int(xpos / w_termin) + 1

                Dim ypos As Double
                ypos = pos_selecttermin.Y - RectSelectAll.Y
                ypos /= y_screen
                ypos = Int(ypos / h_termin) + 1

                Dim datum_select_temp As Date
                ' The month arithmetic matches MouseDown: the last day of the previous month plus
                ' the column number.
                datum_select_temp = Datum_Select.AddDays(-Datum_Select.Day)
                datum_select_temp = datum_select_temp.AddDays(xpos)

                ' The clamped row becomes the new member, so drops outside the rows go to the
                ' first or last member.
                If ypos < 1 Then
                    ypos = 1
                End If
                If ypos > mitglied_ende Then
                    ypos = mitglied_ende
                End If

                ' The day offset is taken between dates only. An appointment on 3 March from 14:30
                ' to 15:00 dropped on 7 March gets +4 days on both begin and end.
                Dim dauer_datum As TimeSpan = datum_select_temp.Date.Subtract(.DatumBeginn.Date)

                .DatumBeginn = .DatumBeginn.AddDays(dauer_datum.TotalDays)
                .DatumEnde = .DatumEnde.AddDays(dauer_datum.TotalDays)
                .Mitarbeiter = ypos
            End With

            Termine_berechnen()

        End If

    End Sub

    Private Sub PictureBoxTerminText_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBoxTerminText.Click

   

    End Sub
      
    ''' <summary>
    ''' A drop on the text list first moves the appointment to Datum_Select and the selected member,
    ''' keeping its times. If it lands on another entry of that day, the appointment is then placed
    ''' directly after that entry.
    ''' </summary>
    Private Sub PictureBoxTerminText_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PictureBoxTerminText.DragDrop

        Dim dauer_datum As TimeSpan
        Dim pos_selecttermin As New Point
        ' The drop point in the list's own coordinates is needed to compare against the y1..y2
        ' bands of the term entries.
        pos_selecttermin = PictureBoxTerminText.PointToClient(MousePosition)
        s = e.Data.GetData(DataFormats.Text).ToString
        If Strings.Left(s, 6) = "Termin" Then

            termin_select = Val(Mid$(s, 7, Len(s) - 6))
            With termin(termin_select)
                ' The whole-day offset is computed as in the other drop handlers, so the time of
                ' day and duration survive this first step.
                dauer_datum = Datum_Select.Date.Subtract((.DatumBeginn.Date))
                .DatumBeginn = .DatumBeginn.AddDays(dauer_datum.TotalDays)
                .DatumEnde = .DatumEnde.AddDays(dauer_datum.TotalDays)
                .Mitarbeiter = Class_Mitglieder.index
            End With

            ' This resets the shared slot index so a value left from an earlier drop cannot be
            ' mistaken for a hit.
            termin_select2 = 0
            ' The first term row whose vertical band contains the drop point and that begins on
            ' the selected day wins, and the search stops there.
            For t = 1 To ClassTerm.countTerm
                If pos_selecttermin.Y >= term(t).y1 And pos_selecttermin.Y <= term(t).y2 Then
                    With term(t)
                        If .DatumBeginn.Date = Datum_Select.Date Then
                            termin_select2 = t
                            Exit For

                        End If
                    End With
                End If
            Next

            If termin_select2 > 0 Then
                With term(termin_select2)

                    ' The appointment is chained after the hit entry only if that entry ends
                    ' before zeit_ende in minutes of the day. For example, an end at 17:30 gives
                    ' 1050, which is accepted when zeit_ende is 1080.
                    If .DatumEnde.Hour * 60 + .DatumEnde.Minute < zeit_ende Then

                        With termin(termin_select)

                            ' The duration is taken before the begin moves, so the end can be set
                            ' to the new begin plus the same length.
                            Dim dauer_termin = .DatumEnde.Subtract(.DatumBeginn)

                            .DatumBeginn = term(termin_select2).DatumEnde

                            .DatumEnde = .DatumBeginn.AddMinutes(dauer_termin.TotalMinutes)
                        End With
                    End If
                End With
            End If

            ' The slot index is cleared after use so the next drop starts from no match.
            termin_select2 = 0

            Termine_berechnen()

        End If


    End Sub

    '----------------------------------------------------------------------
    Private Sub ListViewPool_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ListViewPool.DragEnter

        e.Effect = DragDropEffects.Move

    End Sub

    '----------------------------------------------------------------------
    Private Sub ListViewPool_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ListViewPool.DragDrop

        'In den Pool
        s = e.Data.GetData(DataFormats.Text).ToString
        ' A drop into the pool only clears the member to 0. The appointment's dates stay as they
        ' were.
        If Strings.Left(s, 6) = "Termin" Then
            Dim termin_select As Integer
            termin_select = Val(Mid$(s, 7, Len(s) - 6))
            With termin(termin_select)
                .Mitarbeiter = 0
            End With

            Termine_berechnen()

        End If

    End Sub

    '-------------------------------------------------------------
    Private Sub PictureBoxTerminText_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBoxTerminText.MouseUp

        'Termintext Drag
        xposmausdrag = 0
        yposmausdrag = 0
        ' All three drag-start values are cleared on release, and MouseMove starts a drag only
        ' while all of them are above zero.
        termindrag = 0

    End Sub

    '-------------------------------------------------------------
    Private Sub PictureBoxTerminText_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBoxTerminText.MouseMove

        'Termintext Drag
        If xposmausdrag > 0 And yposmausdrag > 0 And termindrag > 0 Then
            ' A move of more than 5 pixels along either axis starts the drag, so a purely
            ' vertical move onto another entry starts it too.
            If Math.Abs(e.X - xposmausdrag) > 5 Or Math.Abs(e.Y - yposmausdrag) > 5 Then
                ' DoDragDrop blocks until the drop finishes, and the payload format matches what
                ' every drop handler parses.
                PictureBoxTerminText.DoDragDrop("Termin" & Str(termindrag), DragDropEffects.Move)
                ' The start state is cleared after the drag, so further movement does not start a
                ' second drag.
                xposmausdrag = 0
                yposmausdrag = 0
                termindrag = 0
            End If
        End If


        '---------------------------------------------------------------------


    End Sub

    Private Sub PictureBoxTerminTag_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBoxTerminTag.Click

    End Sub


    Private Sub PictureBoxTerminTag_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PictureBoxTerminTag.DragEnter

        e.Effect = DragDropEffects.Move

    End Sub

    ''' <summary>
    ''' A drop on the day box moves the appointment to Datum_Select and the selected member, keeping
    ''' its clock times and duration, without the slot chaining used by the text list.
    ''' </summary>
    Private Sub PictureBoxTerminTag_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PictureBoxTerminTag.DragDrop

        Dim dauer_datum As TimeSpan
        s = e.Data.GetData(DataFormats.Text).ToString
        If Strings.Left(s, 6) = "Termin" Then

            termin_select = Val(Mid$(s, 7, Len(s) - 6))
            With termin(termin_select)
                ' With a begin on 2 May 09:00 and Datum_Select 5 May, the offset is 3 days, and
                ' both begin and end shift by 3 days.
                dauer_datum = Datum_Select.Date.Subtract((.DatumBeginn.Date))
                .DatumBeginn = .DatumBeginn.AddDays(dauer_datum.TotalDays)
                .DatumEnde = .DatumEnde.AddDays(dauer_datum.TotalDays)
                .Mitarbeiter = Class_Mitglieder.index
            End With

            Termine_berechnen()

        End If
    End Sub

    ''' <summary>
    ''' Keys act on the appointment at ClassTermin.index, and every key including H is handled only
    ''' when that appointment's begin date equals Datum_Select.
    ''' </summary>
    Private Sub FrmMain_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown


        'Plus +
        'Minus -
        'Bild auf
        'Bild ab
        'H
        'Entf
        'Einfügen
        'Enter 

        'Termin
        With termin(ClassTermin.index)
            If .DatumBeginn.Date = Datum_Select Then

                Select Case e.KeyCode

                    Case Keys.Subtract 'Minus
                        ' Minus moves both ends one grid step earlier. With zeit_raster 15,
                        ' 10:00–11:00 becomes 09:45–10:45.
                        .DatumBeginn = .DatumBeginn.AddMinutes(zeit_raster * -1)
                        .DatumEnde = .DatumEnde.AddMinutes(zeit_raster * -1)
                        Termine_berechnen()

                    Case Keys.Add 'Plus
                        .DatumBeginn = .DatumBeginn.AddMinutes(zeit_raster)
                        .DatumEnde = .DatumEnde.AddMinutes(zeit_raster)
                        Termine_berechnen()

                    Case Keys.PageUp 'Bild auf
                        ' Page Up lengthens the appointment by one grid step and leaves its start
                        ' in place.
                        .DatumEnde = .DatumEnde.AddMinutes(zeit_raster)
                        Termine_berechnen()

                    Case Keys.PageDown 'Bild ab
                        Dim dauer As TimeSpan = .DatumEnde.Subtract((.DatumBeginn))
                        ' Page Down shortens only while the duration is longer than one step, so
                        ' it never goes below one step. With a step of 15, 30 minutes becomes 15,
                        ' and 15 stays 15.
                        If dauer.TotalMinutes > zeit_raster Then
                            .DatumEnde = .DatumEnde.AddMinutes(zeit_raster * -1)
                            Termine_berechnen()
                        End If

                    Case Keys.Delete 'Entf, Löschen
                        ' Deletion happens only when the confirmation dialog returns "ja".
                        If sf.MSG("Termin löschen", "Soll der Termin gelöscht werden?", ClassSFTools.MyMessageBox.Frage) = "ja" Then
                            .delete()
                            Termine_berechnen()
                        End If

                    Case Keys.Insert 'Einfügen, Neu
                        Dim dia As frmTermin
                        Dim datum_temp As New Date
                        dia = New frmTermin
                        ' The new appointment starts on the selected day at the selected
                        ' appointment's end time, so it follows it directly.
                        datum_temp = Datum_Select.Date
                        datum_temp = datum_temp.AddHours(.DatumEnde.Hour)
                        datum_temp = datum_temp.AddMinutes(.DatumEnde.Minute)
                        termin(0).add(datum_temp)


                        ' If the dialog is cancelled, the entry just added is removed again.
                        If dia.ShowDialog = Windows.Forms.DialogResult.Cancel Then
                            termin(0).delete()
                        End If

                    Case Keys.Enter 'Enter, Bearbeiten
                        Dim dia As frmTermin
                        dia = New frmTermin
                        ' Enter opens the editor modally, and no appointment is passed to it here.
                        dia.ShowDialog()

                    Case Keys.H
                        ' H jumps the selection to today and recomputes the display.
                        Datum_Select = Today()
                        Termine_berechnen()

                End Select

            End If

        End With


    End Sub


    Private Sub PictureBoxTerminText_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBoxTerminText.DoubleClick
        ' The editor opens on double-click only when the term entry at ClassTerm.IndexTerm begins
        ' on the selected day.
        If term(ClassTerm.IndexTerm).DatumBeginn.Date = Datum_Select.Date Then
            Dim dia As frmTermin
            dia = New frmTermin
            dia.ShowDialog()
        End If

    End Sub

    Private Sub PictureBoxTerminTag_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBoxTerminTag.DoubleClick

        ' Double-clicking the day box does the same as the "new appointment" menu item.
        MenuItemTerminNeu.PerformClick()


    End Sub

    '---------------------------------------------------------------------
    Private Sub PictureBox1_DoubleClick1(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.DoubleClick

        ' The month grid's double-click also routes to the "new appointment" menu item.
        MenuItemTerminNeu.PerformClick()

    End Sub
    '---------------------------------------------------------------------
    Private Sub TimerMinute_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerMinute.Tick

        ' Nothing runs while formmain is disabled, including the alarms and the status bar update.
        If formmain.Enabled = False Then
            Exit Sub
        End If

        Dim grafik As Graphics


        ' Any shorter starting interval is raised to 60000 ms after the first tick, so later ticks
        ' come about once a minute.
        If TimerMinute.Interval < 60000 Then
            TimerMinute.Interval = 60000
        End If

        ' Today's bar on the timeline is redrawn only while today is the selected day. The
        ' Graphics is created outside Paint and must be disposed here.
        If Datum_Select.Date = Today.Date Then
            'Balken des aktuellen Tages
            grafik = PictureBoxTerminGrafik.CreateGraphics
            termingrafik(grafik)
            grafik.Dispose()
        End If

        'Alarm
        If alarm_ende > 0 Then
            ' The current time is reduced to minutes since midnight. 14:05 gives 845, which is
            ' compared with column 0 of each alarm row.
            i = TimeOfDay.Hour * 60 + TimeOfDay.Minute
            ' Alarm rows run from 1 to alarm_ende. Column 1 holds the appointment index, and
            ' column 2 chooses between the appointment's Extra action (value 2) and the reminder
            ' handling.
            For a As Integer = 1 To alarm_ende
                If alarm(a, 0) = i Then
                    If alarm(a, 2) = 2 Then
                        ' Extra 2 starts the stored program if the file exists, and Extra 3 closes
                        ' the form. Values 1 and 5, and any other value, do nothing.
                        Select Case termin(alarm(a, 1)).Extra
                            Case 1 'Verknüpfung ist nicht für ALarm

                            Case 2 'Programmstart
                                If IO.File.Exists((termin(alarm(a, 1)).Programmstart)) Then
                                    System.Diagnostics.Process.Start((termin(alarm(a, 1)).Programmstart))
                                End If


                            Case 3 'AlroLor schließen
                                Me.Close()

                            Case 5 'SFStammdaten

                            Case Else

                        End Select

                    Else
                        ' erinnerung_typ 0 queues a reminder window, and 1 selects the appointment
                        ' and opens its editor. Values 2 and 3 act as Extra 2 and 3 above.
                        Select Case erinnerung_typ
                            Case 0 'einzeln

                                ' Reminders are appended to the 1-based erinnerung list, one entry
                                ' per fired alarm.
                                erinnerung_ende += 1

                                erinnerung(erinnerung_ende) = alarm(a, 1)
                                formErinnerung.Show()

                            Case 1
                                ClassTermin.index = alarm(a, 1)
                                MenuItemTerminBearbeiten.PerformClick()

                            Case 2 'Programmstart
                                If IO.File.Exists((termin(alarm(a, 1)).Programmstart)) Then
                                    System.Diagnostics.Process.Start((termin(alarm(a, 1)).Programmstart))
                                End If

                            Case 3 'AlroLor schließen
                                Me.Close()

                            Case 5 'SFStammdaten

                            Case Else

                        End Select
                    End If
                End If
            Next
        End If

        'Erinnerung
        If erinnerung_fenster And erinnerung_ende > 0 Then
            ' A pending request to show the reminder window is served once, and the flag is then
            ' cleared.
            formErinnerung.Show()
            erinnerung_fenster = False
        End If


        ' The status bar date is rewritten each tick, so it rolls over after midnight.
        StatusBarPanel2.Text = Today.ToLongDateString & " "

    End Sub

    '---------------------------------------------------------------------
    Private Sub TimerDoppelklick_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerDoppelklick.Tick

        ' Each tick clears doppelklick, so any count kept there lasts at most one timer interval.
        doppelklick = 0

    End Sub

    Private Sub ContextMenuGrafik_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContextMenuGrafik.Popup

        With termin(ClassTermin.index)
            ' The file link item appears only for appointments with Extra 1 and a non-empty
            ' Programmstart path.
            If .Extra = 1 And .Programmstart > "" Then
                MenuItemDateiverknüpfung.Visible = True
            Else
                MenuItemDateiverknüpfung.Visible = False
            End If
        End With


    End Sub

    Private Sub MenuItemDateiverknüpfung_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemDateiverknüpfung.Click

        ' The linked file is started only if it exists, and Process.Start opens a document path
        ' with its associated program.
        If IO.File.Exists(termin(ClassTermin.index).Programmstart) Then
            System.Diagnostics.Process.Start(termin(ClassTermin.index).Programmstart)
        End If


    End Sub

#End Region

    '--------------------------------------------------------------------
    Private Sub PictureBoxTerminGrafik_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBoxTerminGrafik.MouseLeave

        ' Leaving the timeline drops the selection, restores the cursor and hides the move
        ' indicator.
        termin_select = 0
        formmain.Cursor = Cursors.Default
        PictureBoxSchieben.Visible = False

    End Sub

    '--------------------------------------------------------------------
    Private Sub TimerÜberwachung_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerÜberwachung.Tick

        'Timer zum Überwachen der geänderten Datei (z.B. im Netzwerk)
        If formmain.Enabled = False Then
            Exit Sub
        End If

        ' The file is watched only when a file is selected and network mode is on.
        If file_select > "" And netzfähig Then

            ' The timer stays off while the file is copied and loaded, so a slow network read is
            ' not started again by the next tick.
            TimerÜberwachung.Enabled = False
            Dim file_select_temp As String = file_select
            Try
                If IO.File.Exists(file_select) Then
                    'Aktuelle Datei
                    If IO.File.GetLastWriteTime(file_select) = file_lasttime Then
                        'nichts
                    Else
                        StatusBar1.Refresh()
                        'Datei wurde gefunden, geändert und wird eingelesen
                        If file_netzfilename > "" Then
                            'Datei wurde im Netz gespeichert --> sie kann derzeit nicht gelesen werden
                            formmain.TimerNetzSpeichern.Enabled = False
                        End If

                        ' The new write time is stored before loading, so the same change is not
                        ' loaded twice.
                        file_lasttime = IO.File.GetLastWriteTime(file_select)
                        ' The file is loaded from a copy in the temp folder. file_select points at
                        ' the copy during daten_laden and is restored afterwards.
                        IO.File.Copy(file_select, IO.Path.GetTempPath & IO.Path.GetFileName(file_select), True)
                        file_select = IO.Path.GetTempPath & IO.Path.GetFileName(file_select)
                        daten_laden(file_select)
                        ' The temp copy has the same file name as the original, so this deletes
                        ' the copy made above.
                        IO.File.Delete(IO.Path.GetTempPath & IO.Path.GetFileName(file_select))
                        file_select = file_select_temp
                        formmain.StatusBarPanel1.Text = "Aktuelle Datei: " & file_select

                    End If
                Else
                    ' A missing file only refreshes the status bar. The stored write time is kept.
                    StatusBar1.Refresh()
                End If

            Catch ex As Exception
                ' A failed copy or load points file_select back at the share and forgets the
                ' stored write time, so the next tick reads the file again.
                file_select = file_select_temp
                file_lasttime = Nothing
                StatusBar1.Refresh()
            End Try

            ' The timer is re-enabled after success, an unchanged file and a failure alike.
            TimerÜberwachung.Enabled = True

        End If


    End Sub

    Private Sub TimerNetzSpeichern_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerNetzSpeichern.Tick

        If formmain.Enabled = False Then
            Exit Sub
        End If

        ' Saving to the share happens only when changes are pending (file_unsicher) and the local
        ' AlroLor.tmp exists.
        If netzfähig And file_unsicher And IO.File.Exists(sf.PfadTemp & "\" & "AlroLor.tmp") Then
            ' file_netzfilename is non-empty for the duration of a save, and TimerÜberwachung
            ' checks it when it finds a changed file.
            file_netzfilename = file_select
            Try
                ' The timer is off during the copy so ticks cannot overlap a slow network write.
                TimerNetzSpeichern.Enabled = False

                ' When backups are on, the existing target is backed up in its own folder before
                ' being overwritten.
                If file_backup Then
                    If IO.File.Exists(file_netzfilename) Then
                        backup(file_netzfilename, IO.Path.GetDirectoryName(file_netzfilename))
                    End If
                End If

                ' The local temp file overwrites the network file, and only after that do the
                ' pending flag and the temp file go away.
                IO.File.Copy(sf.PfadTemp & "\" & "AlroLor.tmp", file_netzfilename, True)
                file_unsicher = False
                IO.File.Delete(sf.PfadTemp & "\" & "AlroLor.tmp")
                ' The write time of this save is recorded so TimerÜberwachung does not reload the
                ' program's own save as an outside change.
                file_lasttime = IO.File.GetLastWriteTime(file_netzfilename)
                file_netzfilename = ""
                formmain.StatusBar1.Refresh()
                TimerNetzSpeichern.Start()
            Catch ex As Exception
                ' On failure file_unsicher stays set and the temp file is kept, so the next tick
                ' tries the save again.
                TimerNetzSpeichern.Enabled = True
            End Try
        Else
            ' With nothing pending the timer stops itself.
            TimerNetzSpeichern.Enabled = False
        End If

    End Sub

    Private Sub MenuItemBereinigen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemBereinigen.Click

        Dim i As Integer
        Dim antwort As String

        antwort = sf.MSG("Datenbereinigung", "Sollen Termine, die älter als 6 Monate sind, gelöscht werden?", ClassSFTools.MyMessageBox.Frage)

        If antwort = "ja" Then
            ' Termine_berechnen runs once with bereinigen set, and the cleanup below then works on
            ' the Bereinigen field of each appointment.
            bereinigen = True
            Termine_berechnen()
            bereinigen = False

            ' The scan finds the first appointment with Bereinigen = 0, selects it and deletes it,
            ' then restarts from 1. It ends when the scan passes ClassTermin.count without a
            ' match.
            While True
                Do
                    i += 1
                    If i > ClassTermin.count Then
                        Exit While
                    End If
                Loop Until termin(i).Bereinigen = 0
                ' termin(0).delete acts on the appointment chosen through ClassTermin.index, so
                ' the index is set first.
                ClassTermin.index = i
                termin(0).delete()
                i = 0
            End While
            Termine_berechnen()
        End If
    End Sub

    Private Sub TimerSpeichern_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerSpeichern.Tick

        If formmain.Enabled = False Then
            Exit Sub
        End If

        ' A pending save is done through the save menu item, and the flag is then cleared.
        If speichern Then
            formmain.MenuItemSpeichern.PerformClick()
            speichern = False
        End If


    End Sub


    ''' <summary>
    ''' The context menu items forward to the main menu items with PerformClick, so each action is
    ''' written in one place.
    ''' </summary>
    Private Sub MenuItem2Bearbeiten_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem2Bearbeiten.Click

        formmain.MenuItemTerminBearbeiten.PerformClick()

    End Sub

    Private Sub MenuItem2Löschen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem2Löschen.Click

        formmain.MenuItemTerminLöschen.PerformClick()

    End Sub

   
    Private Sub MenuItem2VMinuten_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem2VMinuten.Click

        formmain.MenuItemSchiebeMin.PerformClick()

    End Sub

    Private Sub MenuItem2VStunde_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem2VStunde.Click

        formmain.MenuItemSchiebeStd.PerformClick()

    End Sub

    Private Sub MenuItem2VTag_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem2VTag.Click

        formmain.MenuItemSchiebeTag.PerformClick()

    End Sub

    Private Sub MenuItem2VWoche_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem2VWoche.Click

        formmain.MenuItemSchiebeWoche.PerformClick()

    End Sub
   
    Private Sub MenuItem2VMonat_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem2VMonat.Click

        formmain.MenuItemSchiebeMonat.PerformClick()

    End Sub

    Private Sub MenuItem2VJahr_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem2VJahr.Click

        formmain.MenuItemSchiebeJahr.PerformClick()

    End Sub

    Private Sub MenuItem2Fest_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem2Fest.Click

        formmain.MenuItemTerminFest.PerformClick()

    End Sub

    Private Sub MenuItem2Flexibel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem2Flexibel.Click

        formmain.MenuItemTerminFlexibel.PerformClick()

    End Sub

    Private Sub MenuItem2Geplant_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem2Geplant.Click

        formmain.MenuItemTerminGeplant.PerformClick()

    End Sub

    Private Sub MenuItem2Erledigt_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem2Erledigt.Click

        formmain.MenuItemTerminErledigt.PerformClick()

    End Sub

   
    Private Sub MenuItem2AOffen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem2AOffen.Click

        formmain.MenuItemTerminAOffen.PerformClick()

    End Sub

    Private Sub MenuItem2AErledigt_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem2AErledigt.Click

        formmain.MenuItemTerminAErledigt.PerformClick()

    End Sub

    Private Sub MenuItem2Pool_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem2Pool.Click

        formmain.MenuItemPool.PerformClick()

    End Sub

    Private Sub MenuItem2Verknüpfung_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem2Verknüpfung.Click

        formmain.MenuItemDateiverknüpfung.PerformClick()

    End Sub

    Private Sub PanelTerminText_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PanelTerminText.Paint

        Dim rahmenrechteck As Rectangle
        rahmenrechteck.X = 0
        rahmenrechteck.Y = 0
        rahmenrechteck.Width = PanelTerminText.DisplayRectangle.Width
        rahmenrechteck.Height = PanelTerminText.DisplayRectangle.Height

        ' The panel background is a vertical gradient from rahmen(24) at the top to rahmen(23) at
        ' the bottom, over the panel's display area. The brush is disposed after use.
        Dim quadpinsel As New LinearGradientBrush(rahmenrechteck, rahmen(24).colorBack, rahmen(23).colorBack, LinearGradientMode.Vertical)
        e.Graphics.FillRectangle(quadpinsel, rahmenrechteck)
        quadpinsel.Dispose()



    End Sub

    ''' <summary>
    ''' Each view toggle flips its flag, its menu check mark and the control's visibility together,
    ''' so the three stay in step.
    ''' </summary>
    Private Sub MenuItemAnsichtToolbar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemAnsichtToolbar.Click

        If ansicht_toolbar = False Then
            ansicht_toolbar = True
            MenuItemAnsichtToolbar.Checked = True
            ToolBar1.Visible = True
        Else
            ansicht_toolbar = False
            MenuItemAnsichtToolbar.Checked = False
            ToolBar1.Visible = False
        End If


    End Sub

    ''' <summary>
    ''' The month view hides or shows both PanelTage and TabControl1 together.
    ''' </summary>
    Private Sub MenuItemAnsichtMonat_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemAnsichtMonat.Click

        If ansicht_Monat = False Then
            ansicht_Monat = True
            MenuItemAnsichtMonat.Checked = True
            PanelTage.Visible = True
            TabControl1.Visible = True
        Else
            ansicht_Monat = False
            MenuItemAnsichtMonat.Checked = False
            PanelTage.Visible = False
            TabControl1.Visible = False
        End If

    End Sub

    Private Sub MenuItemAnsichtZeitskala_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemAnsichtZeitskala.Click

        If ansicht_Zeitskala = False Then
            ansicht_Zeitskala = True
            MenuItemAnsichtZeitskala.Checked = True
            PictureBoxTerminGrafik.Visible = True
        Else
            ansicht_Zeitskala = False
            MenuItemAnsichtZeitskala.Checked = False
            PictureBoxTerminGrafik.Visible = False
        End If


    End Sub

    Private Sub MenuItemAnsichtTerminkalender_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemAnsichtTerminkalender.Click


        If ansicht_Terminkalender = False Then
            ansicht_Terminkalender = True
            MenuItemAnsichtTerminkalender.Checked = True
            PanelTerminText.Visible = True
        Else
            ansicht_Terminkalender = False
            MenuItemAnsichtTerminkalender.Checked = False
            PanelTerminText.Visible = False
        End If


    End Sub

End Class
