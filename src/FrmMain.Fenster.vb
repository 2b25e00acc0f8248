' Main window that ties menu items, toolbar buttons and picture boxes to shared module state such
' as the selected date, the current file and the view flags. On load it applies the saved view
' flags to control visibility and picks the month tab. It then restores the window bounds and
' loads an appointment file taken from the command line, the configured standard file, or a
' default in the documents folder. Most navigation handlers change Datum_Select or the month and
' then call Termine_berechnen, and repaints of the timeline go through termingrafik. A drag on the
' timeline ends in the MouseUp handler, which turns the overlay's pixel position back into minutes
' and writes new start or end times into the referenced appointment. Closing the window runs ende.
Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form
#Region " Windows Form Designer generated code "

#End Region

    ''' <summary>
    ''' Order matters here: the timeline-only block comes after the individual view blocks so that
    ''' its hiding and disabling override whatever they set.
    ''' </summary>
    Private Sub FrmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Jahre setzen
        MenuItemJahr1.Text = CStr(Today.Year - 2)
        MenuItemJahr2.Text = CStr(Today.Year - 1)
        MenuItemJahr3.Text = CStr(Today.Year)
        MenuItemJahr4.Text = CStr(Today.Year + 1)
        MenuItemJahr5.Text = CStr(Today.Year + 2)

        PictureBoxTerminGrafik.AllowDrop = True
        PictureBoxTerminTag.AllowDrop = True
        PictureBoxTerminText.AllowDrop = True
        PictureBox1.AllowDrop = True

        ' The help file is expected in the program folder; MenuItemHilfe_Click opens whatever path
        ' is stored here.
        HelpProvider1.HelpNamespace = pathProgramm & "\hilfe.chm"
        ' Index 0 of GetCommandLineArgs is the executable itself, so a file passed on the command
        ' line sits at index 1, which is why the later checks test Length > 1.
        Dim argumente() As String = System.Environment.GetCommandLineArgs()

        StatusBarPanel2.Text = Today.ToLongDateString & " "

        ' Each view block keeps the flag, the menu check mark and the panel visibility in step,
        ' taking the flag as already set.
        If ansicht_toolbar Then
            ansicht_toolbar = True
            MenuItemAnsichtToolbar.Checked = True
            ToolBar1.Visible = True
        Else
            ansicht_toolbar = False
            MenuItemAnsichtToolbar.Checked = False
            ToolBar1.Visible = False
        End If

        ' The month view covers two controls, the day panel and the month tabs, which are always
        ' shown or hidden together.
        If ansicht_Monat Then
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

        If ansicht_Zeitskala Then
            ansicht_Zeitskala = True
            MenuItemAnsichtZeitskala.Checked = True
            PictureBoxTerminGrafik.Visible = True
        Else
            ansicht_Zeitskala = False
            MenuItemAnsichtZeitskala.Checked = False
            PictureBoxTerminGrafik.Visible = False
        End If

        If ansicht_Terminkalender Then
            ansicht_Terminkalender = True
            MenuItemAnsichtTerminkalender.Checked = True
            PanelTerminText.Visible = True
        Else
            ansicht_Terminkalender = False
            MenuItemAnsichtTerminkalender.Checked = False
            PanelTerminText.Visible = False
        End If

        If ansicht_Terminpool Then
            ansicht_Terminpool = True
            MenuItemAnsichtTerminpool.Checked = True
            PanelPool.Visible = True
        Else
            ansicht_Terminpool = False
            MenuItemAnsichtTerminpool.Checked = False
            PanelPool.Visible = False
        End If


        ' Timeline-only mode hides every other panel and the toolbar, disables their menu items so
        ' they cannot be switched back on, and forces the timeline visible even if its own flag
        ' was off.
        If ansicht_NurZeitskala Then
            ansicht_NurZeitskala = True
            MenuItemAnsichtNurZeitskala.Checked = True

            PanelPool.Visible = False
            PanelTerminText.Visible = False
            TabControl1.Visible = False
            ToolBar1.Visible = False
            PanelTage.Visible = False
            MenuItemAnsichtMonat.Enabled = False
            MenuItemAnsichtTerminkalender.Enabled = False
            MenuItemAnsichtToolbar.Enabled = False
            MenuItemAnsichtZeitskala.Enabled = False
            MenuItemAnsichtTerminpool.Enabled = False

            ansicht_Zeitskala = True
            MenuItemAnsichtZeitskala.Checked = True
            PictureBoxTerminGrafik.Visible = True
            ' Me.Height minus ClientSize.Height is the non-client frame, so a 200 px timeline, a
            ' 30 px frame and a 22 px status bar give a 252 px window.
            Me.Height = PictureBoxTerminGrafik.Height + (Me.Height - ClientSize.Height) + StatusBar1.Height

            ' The timeline-only window sits at the top-left of the primary screen and spans its
            ' full width.
            Me.Left = 0
            Me.Top = 0
            Me.Width = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width
        End If


        PictureBoxTerminGrafik.BackColor = rahmen(29).colorBack
        PanelTerminText.BackColor = rahmen(31).colorBack

        ' The path is kept in ModInit.s so that FileInfo can check it further down.
        If argumente.Length > 1 Then
            ModInit.s = argumente(1)
        End If

        ' Tab index is month minus one, so March selects tab 2; if the index changes here,
        ' SelectedIndexChanged runs before Datum_Select is set to today.
        If vollversion Then
            TabControl1.SelectedIndex = Today.Month - 1
        Else
            TabControl1.SelectedIndex = shareware_monat - 1
        End If

        jahr = Today.Year
        Datum_Select = Today

        ' The saved bounds are those of the full window; timeline-only mode keeps its own above.
        If Not ansicht_NurZeitskala Then SetDesktopBounds(fenster_X, fenster_y, fenster_w, fenster_h)
        Me.Text = "SYDENOR-Termin Version " & ClassProgramm.version


        ' File priority: an existing command-line file, then file_standard as given, then
        ' file_standard inside the documents folder; a missing command-line file leaves
        ' file_select untouched for the fallback below.
        If argumente.Length > 1 Then
            Dim fi As New System.IO.FileInfo(ModInit.s)
            If fi.Exists Then
                daten_laden(argumente(1))
                file_select = argumente(1)
                StatusBarPanel1.Text = "Aktuelle Datei: " & file_select
            End If

        Else
            ' Runs only when a standard file name is configured.
            If ModInit.file_standard > "" Then
                Dim fi As New System.IO.FileInfo(file_standard)
                If fi.Exists Then
                    daten_laden(file_standard)
                    file_select = file_standard
                Else
                    ' A bare name that does not exist as given is retried relative to the
                    ' documents folder.
                    If System.IO.File.Exists(ModInit.pathEigeneDateien & "\" & ModInit.file_standard) Then
                        file_select = ModInit.pathEigeneDateien & "\" & ModInit.file_standard
                        daten_laden(file_select)
                    End If

                End If
            End If
        End If

        ' Last resort when no earlier branch set file_select.
        If file_select = "" Then
            file_select = ModInit.pathEigeneDateien & "\MeineTermine.tpl"
            daten_laden(file_select)
        End If

        StatusBar1.Panels(0).Text = "Aktuelle Datei: " & file_select
        'Netzfähige Datei: die Überwachung läuft wie nach den Optionen
        TimerÜberwachung.Enabled = netzfähig


        user = 0

        Dim gr As Graphics = Me.CreateGraphics
        ' Dividing dots per inch by 25.4 gives pixels per millimetre, e.g. 96 dpi gives about
        ' 3.78, stored in x_screen and y_screen.
        x_screen = CDec(gr.DpiX / 25.4F)
        y_screen = CDec(gr.DpiY / 25.4F)
        ' Only the DPI values were needed, so this temporary Graphics is released at once.
        gr.Dispose()

        ' gr_bild keeps a Graphics for PictureBox1 that outlives this method, drawing on the
        ' control's surface as it is now.
        gr_bild = PictureBox1.CreateGraphics

        'Vollversions-or-not
        If vollversion Then
            MenuItemBestellen.Visible = False
            MenuItemFreischalten.Visible = False
        Else
            Me.Text = Me.Text & " - Sharewareversion"
        End If

        ' The window is set to normal unless minimiert is set.
        If Not minimiert Then Me.WindowState = FormWindowState.Normal

    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim i As Int16
        i += 1
    End Sub

    ''' <summary>
    ''' Buttons are matched by their caption text, so changing a button's Text breaks its case; most
    ''' forward to the menu item with PerformClick so both paths share one handler.
    ''' </summary>
    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        Select Case e.Button.Text
            Case "Neu"
                MenuItemNeu.PerformClick()
            Case "Öffnen"
                MenuItemLaden.PerformClick()
            Case "Speichern"
                MenuItemSpeichern.PerformClick()
            Case "Mitarbeiter"
                MenuItemMitglieder.PerformClick()
            Case "Termin Neu"
                MenuItemTerminN.PerformClick()
            Case "Optionen"
                ' Same as MenuItemOptionen_Click: show the options dialog, then recompute so
                ' changed settings take effect.
                Dim opt As New FormOptionen
                opt.ShowDialog()
                Termine_berechnen()
            Case "Drucken"
                MenuItemDrucken.PerformClick()
            ' Gestern and Morgen are relative to today, not to the selected date, so pressing
            ' Morgen twice still selects tomorrow.
            Case "Gestern"
                Datum_Select = Today.AddDays(-1)
                Termine_berechnen()
            Case "Heute"
                Datum_Select = Today
                Termine_berechnen()
            Case "Morgen"
                Datum_Select = Today.AddDays(1)
                Termine_berechnen()
            Case "Notizen"
                MenuItemNotiz.PerformClick()
            Case "Hilfe"
                MenuItemHilfe.PerformClick()
        End Select

    End Sub

    ''' <summary>
    ''' The year button text is refreshed from the selected date on each paint before bildaufbau
    ''' draws.
    ''' </summary>
    Private Sub PictureBox1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)
        ToolBarButtonJahr.Text = Datum_Select.Year.ToString
        bildaufbau(e.Graphics)
    End Sub


    Private Sub MenuItemFeiertage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemFeiertage.Click
        Dim frm As New FrmFeiertage
        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Lays out top to bottom: tabs below the toolbar, Panel1 below the tabs, and the two text
    ''' picture boxes inside PanelTerminText with termintext_rand as margin.
    ''' </summary>
    Private Sub FrmMain_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        TabControl1.Top = ToolBar1.Height + 5
        TabControl1.Width = ClientSize.Width

        Panel1.Top = TabControl1.Top + TabControl1.Height + 2
        Panel1.Width = ClientSize.Width

        ButtonTagWeiter.Left = ClientSize.Width - ButtonTagWeiter.Width


        PictureBoxTerminTag.Left = termintext_rand
        PictureBoxTerminTag.Top = termintext_rand
        ' Width leaves three margins, e.g. a 400 px panel with a 5 px margin gives 385 px.
        PictureBoxTerminTag.Width = PanelTerminText.Size.Width - (termintext_rand * 3)
        PictureBoxTerminTag.Height = 40

        PictureBoxTerminText.Left = termintext_rand
        PictureBoxTerminText.Width = PanelTerminText.Size.Width - (termintext_rand * 3)
        PictureBoxTerminText.Top = termintext_rand + PictureBoxTerminTag.Height
        PictureBoxTerminText.Height = 1000

        Me.Refresh()

    End Sub

    Private Sub MenuItemOptionen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemOptionen.Click
        Dim opt As New FormOptionen
        opt.ShowDialog()
        Termine_berechnen()
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        ' A tab captioned "Shareware" opens the order dialog instead of switching the month.
        If TabControl1.SelectedTab.Text = "Shareware" Then
            ModInit.formmain.MenuItemBestellen.PerformClick()
            Exit Sub

        End If

        monat = TabControl1.SelectedIndex + 1
        ' Only the month changes, keeping year and day; AddMonths clamps the day, so 31 January
        ' moved to tab 2 becomes the last day of February.
        Datum_Select = Datum_Select.AddMonths(monat - Datum_Select.Month)
        Termine_berechnen()
    End Sub

    Private Sub MenuItemDrucken_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemDrucken.Click
        ' Printing is skipped when there are no appointments.
        If ClassTermin.count <= 0 Then Exit Sub
        Dim frm As New FrmDruck
        frm.ShowDialog()
    End Sub

    Private Sub MenuItemEnde_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemEnde.Click
        Me.Close()    'Programm Ende
    End Sub

    Private Sub MenuItemMitglieder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemMitglieder.Click
        Dim frm As New FrmMitglieder
        frm.ShowDialog()
    End Sub

    Private Sub FrmMain_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ende()
    End Sub

    Private Sub MenuItemInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemInfo.Click
        Dim frm As New FrmInfo
        frm.ShowDialog()
    End Sub

    Private Sub MenuItemBestellen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemBestellen.Click
        ' i is shared and also used by the timeline MouseUp handler, so it is reset first; the
        ' second order form opens only if i is -1 after the first closes.
        i = 0

        Dim f1 As New FrmOrder1
        f1.ShowDialog()

        If i = -1 Then
            Dim f2 As New FrmOrder2
            f2.ShowDialog()
        End If
    End Sub

    Private Sub MenuItemSpeichernunter_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemSpeichernunter.Click
        ' Save As starts in the documents folder with the current file name preselected.
        SaveFileDialog1.InitialDirectory = pathEigeneDateien
        SaveFileDialog1.Filter = "SYDENOR-Termin (*.tpl)|*.tpl"
        SaveFileDialog1.FilterIndex = 1
        SaveFileDialog1.RestoreDirectory = True
        SaveFileDialog1.FileName = file_select
        SaveFileDialog1.DefaultExt = "*.tpl"
        If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
            daten_speichern(SaveFileDialog1.FileName)
            StatusBar1.Panels(0).Text = "Aktuelle Datei: " & file_select
        End If
    End Sub

    Private Sub MenuItemSpeichern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemSpeichern.Click
        ' In network mode the data goes to a temp file first; restoring file_select keeps the
        ' current file pointing at the real file rather than the temp copy, file_unsicher marks
        ' the save as pending, and TimerNetzSpeichern is enabled to carry it on.
        If netzfähig Then
            Dim f1 As String = ModInit.file_select
            daten_speichern(sf.PfadTemp & "\AlroLor.tmp")
            ModInit.file_select = f1
            ModInit.file_unsicher = True
            TimerNetzSpeichern.Enabled = True
        Else
            daten_speichern(file_select)
        End If
    End Sub

    ''' <summary>
    ''' Activated fires on every activation; the start dialog runs only while startfenster is set,
    ''' and the non-full branch clears it so the dialog appears once.
    ''' </summary>
    Private Sub FrmMain_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
        'Startfenster
        If Not startfenster Then Exit Sub

        If Not vollversion Then
            startfenster = False
            Dim start As New FrmStart
            ' Yes runs the same two-step order sequence as MenuItemBestellen_Click; No opens the
            ' activation dialog.
            Select Case start.ShowDialog
                Case DialogResult.Yes
                    i = 0
                    Dim o As New FrmOrder1
                    o.ShowDialog()
                    If i = -1 Then
                        Dim f2 As New FrmOrder2
                        f2.ShowDialog()
                    End If
                Case DialogResult.No
                    Dim frm As New FrmFreischalten
                    frm.ShowDialog()
            End Select

            ' trial_vorbei is set once the remaining trial days reach zero or below while the
            ' trial flag is set.
            If ClassProgramm.TrialTage <= 0 And ClassProgramm.trial Then
                trial_vorbei = True
            End If
        End If
    End Sub

    Private Sub MenuItemFreischalten_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemFreischalten.Click
        Dim frm As New FrmFreischalten
        frm.ShowDialog()
    End Sub

    Private Sub MenuItemHomepage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemHomepage.Click

        ' Starting a URL opens it in the default browser; any exception, such as no handler being
        ' registered, is swallowed so the menu never fails.
        Try
            System.Diagnostics.Process.Start("http://www.vendor-homepage.example")
        Catch
        End Try
    End Sub

    Private Sub MenuItemMail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemMail.Click
        Try
            ' The program name and version are passed as query parameters.
            System.Diagnostics.Process.Start("http://www.support-portal.example/bug.aspx?programm=" & programm_name & "&version=" & ClassProgramm.version)
        Catch
        End Try
    End Sub

    Private Sub MenuItemAktualisieren_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemAktualisieren.Click
        Try
            System.Diagnostics.Process.Start("http://www.support-portal.example/updates.aspx?programm=" & programm_name & "&version=" & ClassProgramm.version)
        Catch
        End Try
    End Sub

    Private Sub MenuItemVorschlag_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemVorschlag.Click
        Try
            System.Diagnostics.Process.Start("http://www.support-portal.example/vorschlag.aspx?programm=" & programm_name & "&version=" & ClassProgramm.version)
        Catch
        End Try
    End Sub

    Private Sub MenuItemhilfstext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemhilfstext.Click
        ' The help text flag is toggled and the check mark follows it; Refresh redraws so the text
        ' appears or disappears at once.
        ersthilfe = Not ersthilfe
        If ersthilfe Then
            MenuItemhilfstext.Checked = True
        Else
            MenuItemhilfstext.Checked = False
        End If
        Me.Refresh()
    End Sub

    Private Sub MenuItemVerbinden_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ModInit.s = sf.MSG("Netzwerkverbindung herstellen", "Bitte geben Sie das Netzwerkverzeichnis an!", ClassSFTools.MyMessageBox.Input)
    End Sub

    Private Sub MenuItemHilfe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemHilfe.Click
        Help.ShowHelp(Me, HelpProvider1.HelpNamespace)
    End Sub

    Private Sub MenuItemLaden_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemLaden.Click
        OpenFileDialog1.InitialDirectory = pathEigeneDateien
        ' Loading also accepts .bak backup files besides the normal .tpl format.
        OpenFileDialog1.Filter = "SYDENOR-Termin (*.tpl)|*.tpl|Backupdatei (*.bak)|*.bak"
        OpenFileDialog1.FilterIndex = 1
        OpenFileDialog1.RestoreDirectory = True
        OpenFileDialog1.DefaultExt = "*.tpl"

        If OpenFileDialog1.ShowDialog = DialogResult.OK Then
            daten_laden(OpenFileDialog1.FileName)
            StatusBar1.Panels(0).Text = "Aktuelle Datei: " & file_select
        End If
    End Sub

    Private Sub StatusBar1_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.StatusBarDrawItemEventArgs) Handles StatusBar1.DrawItem

    End Sub

    ''' <summary>
    ''' Creates an appointment on the selected day at the clicked time, rounded down to the grid;
    ''' zeit_klick comes from the preceding MouseUp.
    ''' </summary>
    Private Sub PictureBoxTerminGrafik_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxTerminGrafik.DoubleClick
        Dim t As DateTime
        Dim dia As New frmTermin
        t = Datum_Select.Date
        ' Integer division rounds down, e.g. zeit_klick 617 with a 15-minute raster gives 615,
        ' which is 10:15.
        t = t.AddMinutes((zeit_klick \ zeit_raster) * zeit_raster)
        termin(0).add(t)
        ' Cancel undoes the add through termin(0).delete(), so only confirmed appointments remain.
        If dia.ShowDialog() = DialogResult.Cancel Then
            termin(0).delete()
        End If
    End Sub

    Private Sub PictureBoxTerminGrafik_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PictureBoxTerminGrafik.Paint
        termingrafik(e.Graphics)
    End Sub

    Private Sub PictureBoxTerminGrafik_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxTerminGrafik.Resize
        ' Repainting on resize makes termingrafik draw at the new size.
        PictureBoxTerminGrafik.Refresh()
    End Sub

    Private Sub PictureBoxTerminGrafik_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBoxTerminGrafik.MouseUp
        ' Pixel to minutes: (x - zeit_xstart) / zeit_xmin + zeit_start, floored; with xstart 50, 2
        ' px per minute and start 480, x = 170 gives 540, which is 9:00.
        zeit_klick = CInt(Int((e.X - zeit_xstart) / zeit_xmin + zeit_start))

        ' Runs only during a drag; the cursor shape set while dragging picks the edit: PanWest
        ' moves the start, PanEast moves the end, Hand moves the whole appointment.
        If termin_select > 0 Then
            Dim p As ClassTermin
            ' term holds display entries whose Referenz indexes termin, so p edits the stored
            ' appointment itself.
            p = termin(term(termin_select).Referenz)

            If formmain.Cursor Is Cursors.PanWest Then
                p.DatumBeginn = p.DatumBeginn.Date
                ' The new start comes from the overlay's left edge, clamped so it never lies
                ' before zeit_start.
                i = Int((PictureBoxSchieben.Left - zeit_xstart) / (zeit_xmin) + zeit_start)
                If i < zeit_start Then i = zeit_start
                p.DatumBeginn = p.DatumBeginn.AddMinutes(i)

            ElseIf formmain.Cursor Is Cursors.PanEast Then
                p.DatumEnde = p.DatumEnde.Date
                ' The new end comes from the overlay's right edge, clamped so it never lies after
                ' zeit_ende.
                i = Int((PictureBoxSchieben.Left + PictureBoxSchieben.Width - zeit_xstart) / (zeit_xmin) + zeit_start)
                If i > zeit_ende Then i = zeit_ende
                p.DatumEnde = p.DatumEnde.AddMinutes(i)

            ElseIf formmain.Cursor Is Cursors.Hand Then
                Dim f As TimeSpan
                ' The duration is kept so that a whole-appointment move shifts start and end by
                ' the same amount.
                f = p.DatumEnde.Subtract(p.DatumBeginn)

                ' For a multi-day appointment, only the end that falls on the selected day is
                ' placed by the overlay, and the other end is derived from the duration.
                If p.DatumBeginn.Date = Datum_Select.Date Then
                    p.DatumBeginn = p.DatumBeginn.Date
                    i = Int((PictureBoxSchieben.Left - zeit_xstart) / (zeit_xmin) + zeit_start)
                    p.DatumBeginn = p.DatumBeginn.AddMinutes(i)
                    p.DatumEnde = p.DatumBeginn.AddMinutes(f.TotalMinutes)

                ElseIf p.DatumEnde.Date = Datum_Select.Date Then

                    p.DatumEnde = p.DatumEnde.Date
                    i = Int((PictureBoxSchieben.Left + PictureBoxSchieben.Width - zeit_xstart) / (zeit_xmin) + zeit_start)

                    If i > zeit_ende Then i = zeit_ende
                    p.DatumEnde = p.DatumEnde.AddMinutes(i)
                    ' E.g. a 90-minute appointment whose end is placed at minute 600 gets its
                    ' start at minute 510.
                    p.DatumBeginn = p.DatumEnde.AddMinutes(-f.TotalMinutes)
                Else
                    ' Neither end lies on the selected day; the move applies only when the display
                    ' entry starts after midnight.
                    If term(termin_select).DatumBeginn.Hour > 0 Or _
                    term(termin_select).DatumBeginn.Minute > 0 Then
                        p.DatumBeginn = p.DatumBeginn.Date
                        i = Int((PictureBoxSchieben.Left - zeit_xstart) / (zeit_xmin) + zeit_start)
                        p.DatumBeginn = p.DatumBeginn.AddMinutes(i)
                        p.DatumEnde = p.DatumBeginn.AddMinutes(f.TotalMinutes)
                    End If
                End If
            End If

            p = Nothing

            termin(0).raster()

            ' Clearing the drag state hides the overlay and resets the cursor, so the next plain
            ' click skips the edit block.
            termin_ursprung = ""
            termin_select = 0
            PictureBoxSchieben.Visible = False
            formmain.Cursor = Cursors.Default
        End If

        ' Recompute and repaint follow every mouse-up, dragged or not, so a plain click also
        ' refreshes the views.
        Termine_berechnen()
        Me.Refresh()
    End Sub

End Class
