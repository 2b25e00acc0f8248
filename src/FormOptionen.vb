''' <summary>
''' Lets the user edit program-wide settings held in shared variables outside the form, such as the
''' zeit_* times, arbeitstage, file_standard and the check box flags. The Load handler copies them
''' into the controls, and ButtonOk writes them back, corrects the time range, calls
''' Termine_berechnen and updates two background colours on formmain. The font entries (schrift) and
''' frame entries (rahmen) work differently: the dialog and track bar handlers write straight into
''' those arrays as soon as a change is confirmed. Each list box position maps to array element
''' position + 1. Most handlers store that index in a shared i rather than in a local variable.
''' </summary>
Public Class FormOptionen
    Inherits System.Windows.Forms.Form

    Private Sub FormOptionen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Vom Server die Checkbox frei geben
        If user > 0 Then CheckBoxnetzfähig.Enabled = False

        ' Every picker is first set to midnight of today so that adding the stored minute counts
        ' below gives the time of day, e.g. zeit_start 480 becomes 08:00; ButtonOk reverses this
        ' with Hour * 60 + Minute.
        DateTimePickerBeginnZeit.Value = Today.Date
        DateTimePickerEndeZeit.Value = Today.Date
        DateTimePickerMittagStart.Value = Today.Date
        DateTimePickerMittagEnde.Value = Today.Date
        DateTimePickerZeitraster.Value = Today.Date
        DateTimePickerTerminlänge.Value = Today.Date


        DateTimePickerBeginnZeit.Value = DateTimePickerBeginnZeit.Value.AddMinutes(zeit_start)
        DateTimePickerEndeZeit.Value = DateTimePickerEndeZeit.Value.AddMinutes(zeit_ende)
        DateTimePickerZeitraster.Value = DateTimePickerZeitraster.Value.AddMinutes(zeit_raster)
        DateTimePickerTerminlänge.Value = DateTimePickerTerminlänge.Value.AddMinutes(zeit_default)
        DateTimePickerMittagStart.Value = DateTimePickerMittagStart.Value.AddMinutes(zeit_mittagstart)
        DateTimePickerMittagEnde.Value = DateTimePickerMittagEnde.Value.AddMinutes(zeit_mittagende)
        ' A NumericUpDown throws if the assigned value lies outside its Minimum and Maximum, so
        ' arbeitstage must already be within that range.
        NumericUpDownArbeitstage.Value = arbeitstage
        TextBoxVerzeichnis.Text = file_standard
        ' SelectedIndex accepts only -1 or an existing item index, so erinnerung_typ has to match
        ' the combo box items.
        ComboBoxErinnerung.SelectedIndex = erinnerung_typ

        ' The order of these 13 entries fixes the mapping to schrift(1) through schrift(13),
        ' because every handler reads schrift(SelectedIndex + 1).
        ListBoxSchrift.Items.Add("Zahl-Arbeitstag")
        ListBoxSchrift.Items.Add("Zahl-Samstag")
        ListBoxSchrift.Items.Add("Zahl-Sonntag")
        ListBoxSchrift.Items.Add("Zahl-Feiertag")
        ListBoxSchrift.Items.Add("Zahl-Heute")
        ListBoxSchrift.Items.Add("Zahl-Selektiert")
        ListBoxSchrift.Items.Add("Wochentage (Mo, Di..)")
        ListBoxSchrift.Items.Add("Termin Titelzeile")
        ListBoxSchrift.Items.Add("Termin Text")
        ListBoxSchrift.Items.Add("Termin Uhrzeit")
        ListBoxSchrift.Items.Add("Termin Boxtext")
        ListBoxSchrift.Items.Add("Termin Tagesbox")
        ListBoxSchrift.Items.Add("Mitarbeitername")
        ' Moving the selection from -1 to 0 raises SelectedIndexChanged, which fills the font
        ' preview label for the first entry.
        ListBoxSchrift.SelectedIndex = 0

        ' These 31 entries map to rahmen(1) through rahmen(31) in order. ButtonOk relies on this
        ' order: it reads rahmen(29) ("Termin-Grafikhintergrund") and rahmen(31) ("Terminkalender
        ' Hintergrund").
        ListBoxRahmen.Items.Add("Datum Standard") 'rahmen(1)
        ListBoxRahmen.Items.Add("Datum Samstag")
        ListBoxRahmen.Items.Add("Datum Sonntag")
        ListBoxRahmen.Items.Add("Datum Feiertag")
        ListBoxRahmen.Items.Add("Datum Heute")
        ListBoxRahmen.Items.Add("Datum Selektiert")
        ListBoxRahmen.Items.Add("Termine Leer")
        ListBoxRahmen.Items.Add("Termine Samstag")
        ListBoxRahmen.Items.Add("Termine Sonntag")
        ListBoxRahmen.Items.Add("Termine Feiertag")
        ListBoxRahmen.Items.Add("Termin Fest") 'rahmen(11)
        ListBoxRahmen.Items.Add("Termin Fest bis")
        ListBoxRahmen.Items.Add("Termin Flexibel")
        ListBoxRahmen.Items.Add("Termin Flexibel bis")
        ListBoxRahmen.Items.Add("Termin Geplant")
        ListBoxRahmen.Items.Add("Termin Geplant bis")
        ListBoxRahmen.Items.Add("Termin Erledigt")
        ListBoxRahmen.Items.Add("Termin Erledigt bis")
        ListBoxRahmen.Items.Add("Aufgabe Offen")
        ListBoxRahmen.Items.Add("Aufgabe Offen bis")
        ListBoxRahmen.Items.Add("Aufgabe gelöst")
        ListBoxRahmen.Items.Add("Aufgabe gelöst bis")
        ListBoxRahmen.Items.Add("Tagesinfo")
        ListBoxRahmen.Items.Add("Tagesinfo bis")
        ListBoxRahmen.Items.Add("Auslastung")
        ListBoxRahmen.Items.Add("Termintext 1")
        ListBoxRahmen.Items.Add("Termintext 2")
        ListBoxRahmen.Items.Add("Termin-Selektiert")
        ListBoxRahmen.Items.Add("Termin-Grafikhintergrund")
        ListBoxRahmen.Items.Add("Mittagszeit")
        ListBoxRahmen.Items.Add("Terminkalender Hintergrund")

        If netzfähig Then CheckBoxnetzfähig.Checked = True
        If minimiert Then CheckBoxMinimieren.Checked = True
        If notify Then CheckBoxIcon.Checked = True
        If taskleiste Then CheckBoxTaskleiste.Checked = True

        ' Selecting entry 0 runs ListBoxRahmen_SelectedIndexChanged, which sets the track bar,
        ' shows or hides the frame controls and repaints the preview.
        ListBoxRahmen.SelectedIndex = 0
        LabelSchrift.Text = schrift(ListBoxSchrift.SelectedIndex + 1).font
        LabelGroesse.Text = schrift(ListBoxSchrift.SelectedIndex + 1).Size
        If file_backup Then CheckBoxBackup.Checked = True
        If balkentermintext Then CheckBoxTermintext.Checked = True
        NumericUpDownHTermin.Value = h_termin
        NumericUpDownWTermin.Value = w_termin

    End Sub

    Private Sub ButtonOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOk.Click

        ' Only the values below are written back here; font and frame edits already went into
        ' schrift and rahmen when their dialogs closed, and this button does not undo or confirm
        ' them.
        w_termin = NumericUpDownWTermin.Value
        h_termin = NumericUpDownHTermin.Value
        zeit_start = DateTimePickerBeginnZeit.Value.Hour * 60 + DateTimePickerBeginnZeit.Value.Minute
        zeit_ende = DateTimePickerEndeZeit.Value.Hour * 60 + DateTimePickerEndeZeit.Value.Minute
        zeit_mittagstart = DateTimePickerMittagStart.Value.Hour * 60 + DateTimePickerMittagStart.Value.Minute
        zeit_mittagende = DateTimePickerMittagEnde.Value.Hour * 60 + DateTimePickerMittagEnde.Value.Minute

        zeit_default = DateTimePickerTerminlänge.Value.Hour * 60 + DateTimePickerTerminlänge.Value.Minute
        ' Only the minute part of the raster picker is read, e.g. a picker showing 00:15 gives 15.
        zeit_raster = DateTimePickerZeitraster.Value.Minute
        arbeitstage = NumericUpDownArbeitstage.Value
        'Plausibilitätsprüfung 24 Stunden ist der Maximalwert ohne die Sekunden
        If zeit_ende = 0 Then zeit_ende = 24 * 60
        ' Capping the start at 23:00 (1380) leaves room for the minimum one-hour span enforced
        ' next.
        If zeit_start > 23 * 60 Then zeit_start = 23 * 60
        ' This forces the end to at least one hour after the start. Example: start 1380 and end
        ' 1410 differ by 30, so the end becomes 1440. Start 480 and end 420 differ by -60, so the
        ' end becomes 540.
        If zeit_ende - zeit_start < 60 Then zeit_ende = zeit_start + 60

        If CheckBoxBackup.Checked = True Then : file_backup = True : Else : file_backup = False : End If
        If CheckBoxTermintext.Checked = True Then : balkentermintext = True : Else : balkentermintext = False : End If
        ' The network flag also switches TimerÜberwachung on formmain on or off, so the main
        ' form's timer follows this check box at once.
        If CheckBoxnetzfähig.Checked = True Then : netzfähig = True : formmain.TimerÜberwachung.Enabled = True : Else : netzfähig = False : formmain.TimerÜberwachung.Enabled = False : End If
        If CheckBoxMinimieren.Checked = True Then : minimiert = True : Else : minimiert = False : End If
        If CheckBoxTaskleiste.Checked = True Then : taskleiste = True : Else : taskleiste = False : End If
        If CheckBoxIcon.Checked = True Then : notify = True : Else : notify = False : End If
        erinnerung_typ = ComboBoxErinnerung.SelectedIndex
        file_standard = TextBoxVerzeichnis.Text
        ' The statements after Close still run in this handler, so Termine_berechnen works with
        ' the settings assigned above.
        Me.Close()
        Termine_berechnen()
        ' The main form's two backgrounds take their colours from rahmen(29) and rahmen(31), so
        ' colour edits made in the frame list appear there only after OK.
        formmain.PictureBoxTerminGrafik.BackColor = rahmen(29).colorBack
        formmain.PanelTerminText.BackColor = rahmen(31).colorBack
    End Sub

    ''' <summary>
    ''' Rebuilds the preview for the selected font entry. Starting from Nothing (zero, i.e.
    ''' FontStyle.Regular), the style is built by OR-ing in one flag for each stored attribute, e.g.
    ''' Bold and Underline set give Bold Or Underline.
    ''' </summary>
    Private Sub ListBoxSchrift_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBoxSchrift.SelectedIndexChanged
        Dim stil As FontStyle = Nothing
        i = ListBoxSchrift.SelectedIndex + 1
        If CBool(schrift(i).Bold) Then stil = stil Or FontStyle.Bold
        If CBool(schrift(i).Italic) Then stil = stil Or FontStyle.Italic
        If CBool(schrift(i).Underline) Then stil = stil Or FontStyle.Underline
        If CBool(schrift(i).Strike) Then stil = stil Or FontStyle.Strikeout
        Dim f As New Font(schrift(i).font, schrift(i).Size, stil)

        LabelSchrift.Text = schrift(i).font
        LabelGroesse.Text = schrift(i).Size
        LabelMuster.Font = f
        LabelMuster.ForeColor = schrift(i).color
    End Sub

    ''' <summary>
    ''' Opens a FontDialog preset with the current font and colour of the selected entry. Only on OK
    ''' are name, size, style flags and colour copied into schrift(i), and the labels then show the
    ''' new values.
    ''' </summary>
    Private Sub ButtonAendern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAendern.Click
        Dim fo As New FontDialog
        Dim stil As FontStyle = Nothing
        i = ListBoxSchrift.SelectedIndex + 1
        s = ""
        If CBool(schrift(i).Bold) Then stil = stil Or FontStyle.Bold
        If CBool(schrift(i).Italic) Then stil = stil Or FontStyle.Italic
        If CBool(schrift(i).Underline) Then stil = stil Or FontStyle.Underline
        If CBool(schrift(i).Strike) Then stil = stil Or FontStyle.Strikeout
        Dim f As New Font(schrift(i).font, schrift(i).Size, stil)

        fo.Font = f
        fo.Color = schrift(ListBoxSchrift.SelectedIndex + 1).color
        fo.ShowColor = True
        If fo.ShowDialog() = DialogResult.OK Then
            f = fo.Font
            LabelMuster.Font = f
            schrift(i).font = f.Name
            schrift(i).Size = f.Size
            schrift(i).Bold = f.Bold
            schrift(i).Italic = f.Italic
            schrift(i).Strike = f.Strikeout
            schrift(i).Underline = f.Underline
            schrift(i).color = fo.Color
            LabelSchrift.Text = schrift(i).font
            LabelGroesse.Text = schrift(i).Size
            LabelMuster.ForeColor = schrift(i).color
        End If

    End Sub

    ''' <summary>
    ''' Loads the entry's thickness into the track bar; assigning a value outside the track bar's
    ''' range throws. The colour button, track bar and thickness label are shown only for entries 1,
    ''' 7 and 11, the entries whose frame the paint handler uses.
    ''' </summary>
    Private Sub ListBoxRahmen_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBoxRahmen.SelectedIndexChanged
        i = ListBoxRahmen.SelectedIndex + 1
        TrackBarRahmen.Value = rahmen(i).Value

        If i = 1 Or i = 7 Or i = 11 Then
            ButtonRahmenfarbe.Visible = True
            TrackBarRahmen.Visible = True
            LabelRahmenstärke.Visible = True
        Else
            ButtonRahmenfarbe.Visible = False
            TrackBarRahmen.Visible = False
            LabelRahmenstärke.Visible = False
        End If

        PictureBoxRahmen.Refresh()
    End Sub

    ''' <summary>
    ''' Declares its own local i, unlike the other handlers. It changes only the background colour
    ''' of the selected entry and then repaints the preview.
    ''' </summary>
    Private Sub ButtonHintergrundfarbe_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonHintergrundfarbe.Click
        Dim i As Integer, f As ColorDialog
        i = ListBoxRahmen.SelectedIndex + 1
        f = New ColorDialog
        f.Color = rahmen(i).colorBack
        If f.ShowDialog() = DialogResult.OK Then rahmen(i).colorBack = f.Color
        PictureBoxRahmen.Refresh()
    End Sub

    ''' <summary>
    ''' Stores the frame colour on the selected entry; this is reachable only for entries 1, 7 and
    ''' 11, since the button is hidden for all others.
    ''' </summary>
    Private Sub ButtonRahmenfarbe_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonRahmenfarbe.Click
        i = ListBoxRahmen.SelectedIndex + 1
        Dim f As ColorDialog = New ColorDialog
        f.Color = rahmen(i).colorFrame
        If f.ShowDialog() = DialogResult.OK Then rahmen(i).colorFrame = f.Color
        PictureBoxRahmen.Refresh()
    End Sub

    ''' <summary>
    ''' Every scroll step writes the track bar value into rahmen(i).Value immediately and repaints,
    ''' so there is no separate confirmation step.
    ''' </summary>
    Private Sub TrackBarRahmen_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrackBarRahmen.Scroll
        i = ListBoxRahmen.SelectedIndex + 1
        rahmen(i).Value = TrackBarRahmen.Value
        PictureBoxRahmen.Refresh()
    End Sub


    ''' <summary>
    ''' Draws a preview rectangle filled with the selected entry's background colour and outlined
    ''' with the frame colour of entry i1.
    ''' </summary>
    Private Sub PictureBoxRahmen_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PictureBoxRahmen.Paint
        i = ListBoxRahmen.SelectedIndex + 1
        ' The date items use the frame of item 1, the day cells that of item 7 and the rest that of
        ' item 11, the three items that offer one.
        If i < 7 Then : i1 = 1 : ElseIf i < 11 Then : i1 = 7 : Else : i1 = 11 : End If
        Dim b As New SolidBrush(rahmen(i).colorBack)
        Dim p As New Pen(rahmen(i1).colorFrame)
        ' The stored thickness is scaled down for the pen, e.g. a value of 5 gives a width of 2.
        p.Width = rahmen(i1).Value / 2.5

        Dim gr As Graphics = e.Graphics 'Palette

        ' The rectangle starts 10 pixels in from the left and top and is Width - 21 wide, so for a
        ' 100-pixel-wide box it spans 10 to 89, leaving roughly the same margin on each side.
        gr.FillRectangle(b, 10, 10, PictureBoxRahmen.Width - 21, PictureBoxRahmen.Height - 21)
        gr.DrawRectangle(p, 10, 10, PictureBoxRahmen.Width - 21, PictureBoxRahmen.Height - 21)
        b.Dispose()
        p.Dispose()
    End Sub

    Private Sub ButtonVerzeichnis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        OpenFileDialog1.Filter = "SYDENOR-Termin (*.tpl)|*.tpl"
        OpenFileDialog1.FilterIndex = 1
        OpenFileDialog1.RestoreDirectory = True
        OpenFileDialog1.DefaultExt = "*.tpl"
        OpenFileDialog1.ShowDialog()
        If OpenFileDialog1.CheckPathExists = True Then
            TextBoxVerzeichnis.Text = OpenFileDialog1.FileName
        End If

    End Sub

    Private Sub CheckBoxBackup_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If CheckBoxBackup.Checked = True Then : file_backup = True : Else : file_backup = False : End If

    End Sub

    Private Sub CheckBoxnetzfähig_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxnetzfähig.CheckedChanged

    End Sub

    ''' <summary>
    ''' Lets the user pick a .tpl file; only a confirmed dialog overwrites the text box. The path
    ''' reaches file_standard only when ButtonOk is clicked.
    ''' </summary>
    Private Sub ButtonVerzeichnis_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonVerzeichnis.Click
        OpenFileDialog1.Filter = "SYDENOR-Termin (*.tpl)|*.tpl"
        OpenFileDialog1.FilterIndex = 1
        OpenFileDialog1.RestoreDirectory = True
        OpenFileDialog1.DefaultExt = "*.tpl"
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            TextBoxVerzeichnis.Text = OpenFileDialog1.FileName
        End If

    End Sub
End Class
