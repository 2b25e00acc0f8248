''' <summary>
''' Lets the user edit one appointment from the shared termin array through a working copy held in
''' termin_muster. On load the entry at ClassTermin.index is copied field by field into
''' termin_muster, and the controls are filled from it. Each control's change or LostFocus handler
''' writes its value back into termin_muster, and the date and time handlers keep begin, end and the
''' shown duration in step. OK copies termin_muster back into the array entry that was loaded and
''' calls Termine_berechnen; any close then refreshes formmain, while Cancel discards the working
''' copy.
''' </summary>
Public Class frmTermin
    ''' <summary>
    ''' Index of the entry being edited, captured on load so OK writes back to that entry even if
    ''' the shared ClassTermin.index changes while the form is open.
    ''' </summary>
    Dim index_merke As Integer

    Private Sub ButtonOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOk.Click
        ' Restores the shared index from the saved value before it is used below and by
        ' Termine_berechnen.
        ClassTermin.index = index_merke
        ' Only a monthly series can hold a weekday choice above 0, because the series-type handler
        ' resets it to 0 for the other types; in that case the repeat rate is capped at 4.
        If termin_muster.SerienWiederholtag > 0 And termin_muster.SerienWiederholrate > 4 Then
            termin_muster.SerienWiederholrate = 4
        End If
        ' A day info entry always spans the whole day: for example a begin of 14:30 becomes 00:01
        ' and the end becomes 23:59 (1439 minutes) on the same date, whatever was picked.
        If termin_muster.Status = 6 Then 'Tagesinfo => Zeit setzen
            termin_muster.DatumBeginn = termin_muster.DatumBeginn.Date
            termin_muster.DatumBeginn = termin_muster.DatumBeginn.Date.AddMinutes(1)
            termin_muster.DatumEnde = termin_muster.DatumBeginn.Date
            termin_muster.DatumEnde = termin_muster.DatumEnde.Date.AddMinutes(1439)
        End If
        ' Commits the working copy field by field to the remembered entry; nothing reaches termin
        ' before this point, so Cancel leaves the entry unchanged.
        termin(ClassTermin.index).DatumBeginn = termin_muster.DatumBeginn
        termin(ClassTermin.index).DatumEnde = termin_muster.DatumEnde
        termin(ClassTermin.index).DatumSerienende = termin_muster.DatumSerienende
        termin(ClassTermin.index).Erinnerungszeit = termin_muster.Erinnerungszeit
        termin(ClassTermin.index).Kategorie = termin_muster.Kategorie
        termin(ClassTermin.index).Serientyp = termin_muster.Serientyp
        termin(ClassTermin.index).SerienWiederholrate = termin_muster.SerienWiederholrate
        termin(ClassTermin.index).SerienWiederholtag = termin_muster.SerienWiederholtag
        termin(ClassTermin.index).Status = termin_muster.Status
        termin(ClassTermin.index).Text = termin_muster.Text
        termin(ClassTermin.index).Titel = termin_muster.Titel
        termin(ClassTermin.index).Programmstart = termin_muster.Programmstart
        termin(ClassTermin.index).EndeTyp = termin_muster.EndeTyp
        termin(ClassTermin.index).EndeWiederholungen = termin_muster.EndeWiederholungen
        termin(ClassTermin.index).Extra = termin_muster.Extra
        ' Recalculates the appointments only after every field has been stored, so the
        ' recalculation sees the edited values.
        Call Termine_berechnen()
        Me.Close()
    End Sub

    Private Sub frmTermin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' termin_muster must be filled completely before any control is set, because setting a
        ' control fires its handler, which reads termin_muster and writes back into it.
        index_merke = ClassTermin.index 'index und Kopie des Termins zwischenspeichern
        termin_muster.DatumBeginn = termin(ClassTermin.index).DatumBeginn
        termin_muster.DatumEnde = termin(ClassTermin.index).DatumEnde
        termin_muster.DatumSerienende = termin(ClassTermin.index).DatumSerienende
        termin_muster.Erinnerungszeit = termin(ClassTermin.index).Erinnerungszeit
        termin_muster.Kategorie = termin(ClassTermin.index).Kategorie
        termin_muster.Serientyp = termin(ClassTermin.index).Serientyp
        termin_muster.SerienWiederholrate = termin(ClassTermin.index).SerienWiederholrate
        termin_muster.SerienWiederholtag = termin(ClassTermin.index).SerienWiederholtag
        termin_muster.Status = termin(ClassTermin.index).Status
        termin_muster.Text = termin(ClassTermin.index).Text
        termin_muster.Titel = termin(ClassTermin.index).Titel
        termin_muster.Programmstart = termin(ClassTermin.index).Programmstart
        termin_muster.EndeTyp = termin(ClassTermin.index).EndeTyp
        termin_muster.EndeWiederholungen = termin(ClassTermin.index).EndeWiederholungen
        termin_muster.Extra = termin(ClassTermin.index).Extra
        ' Extras 1 and 2 need a program path, so the path box and browse button are shown only for
        ' them; they are also updated by ComboBoxExtra's handler.
        If termin_muster.Extra = 1 Or termin_muster.Extra = 2 Then
            TextBoxProgrammstart.Visible = True
            ButtonProgrammstart.Visible = True
        End If

        ' These assignments fire the picker handlers; since termin_muster already holds the loaded
        ' begin and end, their duration arithmetic reproduces the same end.
        DateTimePickerBeginn.Value = termin_muster.DatumBeginn
        DateTimePickerEnde.Value = termin_muster.DatumEnde
        DateTimePickerBeginnZeit.Value = termin_muster.DatumBeginn
        DateTimePickerEndeZeit.Value = termin_muster.DatumEnde
        ' Status, repeat type and reminder time are stored as list indexes, so each must be a
        ' valid index for its combo box.
        ComboBoxStatus.SelectedIndex = CInt(termin_muster.Status)
        TextBoxTermin.Text = termin_muster.Text
        ' Setting the repeat type runs ComboBoxWiederholung_SelectedIndexChanged_1, which shows or
        ' hides the series controls and resets the weekday field for non-monthly types.
        ComboBoxWiederholung.SelectedIndex = CInt(termin_muster.Serientyp)
        ComboBoxErinnerung.SelectedIndex = CInt(termin_muster.Erinnerungszeit)
        TextBoxProgrammstart.Text = termin_muster.Programmstart
        ComboBoxWiederholung.SelectedIndex = CInt(termin_muster.Serientyp)
        ComboBoxExtra.SelectedIndex = termin_muster.Extra
        ' The stored values must lie inside each NumericUpDown's Minimum and Maximum, otherwise
        ' assigning Value throws ArgumentOutOfRangeException.
        NumericUpDownWRate.Value = New Decimal(termin_muster.SerienWiederholrate)
        NumericUpDownEnde.Value = New Decimal(termin_muster.EndeWiederholungen)
        DateTimePickerWEnde.Value = termin_muster.DatumSerienende
        ' End types 1 and 2 select their own radio buttons; any other value, including 0, falls
        ' through to RadioButton3.
        If termin_muster.EndeTyp = 1 Then
            RadioButton1.Checked = True
        ElseIf termin_muster.EndeTyp = 2 Then
            RadioButton2.Checked = True
        Else
            RadioButton3.Checked = True
        End If

        ' When the trial has run out without a full version, the notice replaces the text box
        ' content and the box becomes read-only.
        If trial_vorbei And vollversion = False Then
            'Meldung in der Neueingabe
            Dim str_neueingabe As String
            str_neueingabe = "Sehr geehrte Damen und Herren" & vbCrLf & vbCrLf
            str_neueingabe &= "Der Testzeitraum dieser Software ist überschritten. Wenn Sie SYDENOR Termin weiter "
            str_neueingabe &= "nutzen wollen, bestellen Sie bitte die Vollversion. Der Preis dieses Programms "
            str_neueingabe &= "ist wirklich günstig. Bedenken Sie, dass Jahre an Arbeit in diesem Programm stecken." & vbCrLf & vbCrLf
            str_neueingabe &= "Max Beispiel, der Autor dieses Programms"
            TextBoxTermin.Text = str_neueingabe
            TextBoxTermin.ReadOnly = True
        End If
        TextBoxTermin.Focus()
    End Sub

    Private Sub ButtonAbbruch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAbbruch.Click
        Me.Close()
    End Sub

    Private Sub DateTimePickerBeginn_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePickerBeginn.ValueChanged
        ' The duration is taken before the begin is overwritten, so the appointment keeps its
        ' length: moving 10:00–11:30 one day ahead gives an end of 11:30 on the new day.
        Dim differenz As TimeSpan = termin_muster.DatumEnde.Subtract(termin_muster.DatumBeginn)
        termin_muster.DatumBeginn = DateTimePickerBeginn.Value
        ' Setting the time picker re-enters its own handler, which computes the end with a mixed
        ' duration; the two lines below overwrite DatumEnde with the duration captured here, so
        ' that value wins.
        DateTimePickerBeginnZeit.Value = DateTimePickerBeginn.Value
        termin_muster.DatumEnde = termin_muster.DatumBeginn
        termin_muster.DatumEnde = termin_muster.DatumEnde.Add(differenz)
        DateTimePickerEnde.Value = termin_muster.DatumEnde
        DateTimePickerEndeZeit.Value = termin_muster.DatumEnde
    End Sub

    Private Sub DateTimePickerEnde_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePickerEnde.ValueChanged
        ' An end date that is not later than the begin date is rejected by putting the stored end
        ' back into the picker.
        If DateTimePickerEnde.Value > DateTimePickerBeginn.Value Then
            termin_muster.DatumEnde = DateTimePickerEnde.Value
            DateTimePickerEndeZeit.Value = DateTimePickerEnde.Value
        Else
            DateTimePickerEnde.Value = termin_muster.DatumEnde
        End If
    End Sub

    Private Sub DateTimePickerBeginnZeit_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePickerBeginnZeit.ValueChanged
        ' Same duration-keeping logic as for the date picker, driven by the begin time instead.
        Dim differenz As TimeSpan = termin_muster.DatumEnde.Subtract(termin_muster.DatumBeginn)
        termin_muster.DatumBeginn = DateTimePickerBeginnZeit.Value
        DateTimePickerBeginn.Value = termin_muster.DatumBeginn
        termin_muster.DatumEnde = termin_muster.DatumBeginn
        termin_muster.DatumEnde = termin_muster.DatumEnde.Add(differenz)
        DateTimePickerEnde.Value = termin_muster.DatumEnde
        DateTimePickerEndeZeit.Value = termin_muster.DatumEnde
        ' Shows the kept duration as a TimeSpan string such as "01:30:00"; the duration combo box
        ' ignores such text because it matches none of its labels.
        ComboBoxDauer.Text = differenz.ToString
    End Sub

    Private Sub DateTimePickerEndeZeit_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePickerEndeZeit.ValueChanged
        'minimal 5 minuten
        termin_muster.DatumEnde = DateTimePickerEndeZeit.Value
        ' The end picker gets the new end before the check below, so a too-short end is shown
        ' briefly and then corrected.
        Dim differenz As TimeSpan = termin_muster.DatumEnde.Subtract(termin_muster.DatumBeginn)
        DateTimePickerEnde.Value = termin_muster.DatumEnde
        ' Any duration under 5 minutes, including a negative one, is replaced by zeit_default
        ' minutes after the begin: with a begin of 10:00, an end of 10:03 resets to 10:00 plus
        ' zeit_default.
        If differenz.TotalMinutes < 5 Then
            termin_muster.DatumEnde = termin_muster.DatumBeginn
            termin_muster.DatumEnde = termin_muster.DatumEnde.AddMinutes(zeit_default)
            DateTimePickerEnde.Value = termin_muster.DatumEnde
            DateTimePickerEndeZeit.Value = termin_muster.DatumEnde
            ' Recomputed so the displayed duration matches the corrected end rather than the
            ' rejected one.
            differenz = termin_muster.DatumEnde.Subtract(termin_muster.DatumBeginn)
        End If
        ComboBoxDauer.Text = differenz.ToString
    End Sub

    Private Sub ComboBoxDauer_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxDauer.SelectedIndexChanged
        Dim differenz As Double
        Dim mychoice As String = ComboBoxDauer.Text
        ' Maps each list label to minutes; text that matches no label leaves differenz at 0, so
        ' nothing below changes.
        If mychoice = "5 min" Then
            differenz = 5
        ElseIf mychoice = "10 min" Then
            differenz = 10
        ElseIf mychoice = "15 min" Then
            differenz = 15
        ElseIf mychoice = "30 min" Then
            differenz = 30
        ElseIf mychoice = "45 min" Then
            differenz = 45
        ElseIf mychoice = "1 Stunde" Then
            differenz = 60
        ElseIf mychoice = "2 Stunden" Then
            differenz = 120
        ElseIf mychoice = "3 Stunden" Then
            differenz = 180
        ElseIf mychoice = "ganztägig" Then
            ' 1439 minutes is 23 hours 59 minutes, so an all-day entry ends at 23:59 of its begin
            ' day.
            differenz = 1439
        End If
        If differenz > 0 Then
            Dim ts As TimeSpan = TimeSpan.FromMinutes(differenz)
            ' All-day moves the begin back by its hours and minutes to midnight: for example 14:35
            ' becomes 00:00, and the end then becomes 23:59.
            If ComboBoxDauer.Text = "ganztägig" Then
                termin_muster.DatumBeginn = termin_muster.DatumBeginn.AddMinutes(0 - termin_muster.DatumBeginn.Minute)
                termin_muster.DatumBeginn = termin_muster.DatumBeginn.AddHours(0 - termin_muster.DatumBeginn.Hour)
                ' These assignments fire the begin handlers, which shift the end by the old
                ' duration; the lines below then set the end explicitly from the new begin.
                DateTimePickerBeginn.Value = termin_muster.DatumBeginn
                DateTimePickerBeginnZeit.Value = termin_muster.DatumBeginn
            End If
            ' The end is always the begin plus the chosen minutes, replacing the previous
            ' duration.
            termin_muster.DatumEnde = termin_muster.DatumBeginn
            termin_muster.DatumEnde = termin_muster.DatumEnde.AddMinutes(differenz)
            DateTimePickerEnde.Value = termin_muster.DatumEnde
            DateTimePickerEndeZeit.Value = termin_muster.DatumEnde
        End If
    End Sub

    Private Sub ComboBoxStatus_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxStatus.SelectedIndexChanged
        termin_muster.Status = ComboBoxStatus.SelectedIndex
    End Sub

    Private Sub TextBoxTermin_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxTermin.LostFocus
        ' The text is copied only when the box loses focus, not on each keystroke.
        termin_muster.Text = TextBoxTermin.Text
    End Sub

    Private Sub ComboBoxWiederholung_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        termin_muster.Serientyp = ComboBoxWiederholung.SelectedIndex
    End Sub

    Private Sub ComboBoxErinnerung_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxErinnerung.SelectedIndexChanged
        termin_muster.Erinnerungszeit = ComboBoxErinnerung.SelectedIndex
    End Sub

    Private Sub TextBoxProgrammstart_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxProgrammstart.LostFocus
        termin_muster.Programmstart = TextBoxProgrammstart.Text
    End Sub

    Private Sub ButtonProgrammstart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonProgrammstart.Click
        ' Uses the file dialog owned by formmain; with FilterIndex 1 the .exe filter is
        ' preselected.
        formmain.OpenFileDialog1.InitialDirectory = pathEigeneDateien
        formmain.OpenFileDialog1.Filter = "Anwendungsprogramm (*.exe)|*.exe|Alle Dateien (*.*)|*.*"
        formmain.OpenFileDialog1.FilterIndex = 1
        formmain.OpenFileDialog1.RestoreDirectory = True
        formmain.OpenFileDialog1.DefaultExt = "*.exe"
        If formmain.OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            TextBoxProgrammstart.Text = formmain.OpenFileDialog1.FileName
            ' The chosen path is written both to the box and to the working copy, because the
            ' box's LostFocus handler might not run after a programmatic change.
            termin_muster.Programmstart = formmain.OpenFileDialog1.FileName
        End If
    End Sub

    ''' <summary>
    ''' Type 0 means no series and hides every series control; any higher type shows them and
    ''' rebuilds the unit list for that type.
    ''' </summary>
    Private Sub ComboBoxWiederholung_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxWiederholung.SelectedIndexChanged
        termin_muster.Serientyp = ComboBoxWiederholung.SelectedIndex
        If termin_muster.Serientyp > 0 Then
            RadioButton1.Visible = True
            RadioButton2.Visible = True
            RadioButton3.Visible = True
            ComboBoxWTag.Visible = True
            DateTimePickerWEnde.Visible = True
            NumericUpDownEnde.Visible = True
            NumericUpDownWRate.Visible = True
            LabelWAbstand.Visible = True
            LabelTerminen.Visible = True
            ' The list is rebuilt on every change, so the selected index below must fit the new
            ' item count.
            ComboBoxWTag.Items.Clear()
            Select Case termin_muster.Serientyp
                ' Types 1, 2, 3 and 5 offer a single unit entry, so the weekday field is forced to
                ' 0 to stay a valid index.
                Case Is = 1, 2
                    ComboBoxWTag.Items.Add("Tag(e)")
                    termin_muster.SerienWiederholtag = 0
                Case 3
                    ComboBoxWTag.Items.Add("Woche(n)")
                    termin_muster.SerienWiederholtag = 0
                ' Monthly keeps the stored weekday field, so a weekday-of-month choice survives
                ' reloading; index 0 is a plain month interval and indexes 1 to 7 pick Monday to
                ' Sunday.
                Case 4 'monatlich
                    ComboBoxWTag.Items.Add("Monat(e)")
                    ComboBoxWTag.Items.Add(".Montag im Monat")
                    ComboBoxWTag.Items.Add(".Dienstag im Monat")
                    ComboBoxWTag.Items.Add(".Mittwoch im Monat")
                    ComboBoxWTag.Items.Add(".Donnerstag im Monat")
                    ComboBoxWTag.Items.Add(".Freitag im Monat")
                    ComboBoxWTag.Items.Add(".Samstag im Monat")
                    ComboBoxWTag.Items.Add(".Sonntag im Monat")
                Case 5
                    ComboBoxWTag.Items.Add("Jahr(e)")
                    termin_muster.SerienWiederholtag = 0
            End Select
            ' Writes the weekday field back through ComboBoxWTag's handler, which stores the same
            ' index into termin_muster.
            ComboBoxWTag.SelectedIndex = CInt(termin_muster.SerienWiederholtag)
        Else
            RadioButton1.Visible = False
            RadioButton2.Visible = False
            RadioButton3.Visible = False
            ComboBoxWTag.Visible = False
            DateTimePickerWEnde.Visible = False
            NumericUpDownEnde.Visible = False
            NumericUpDownWRate.Visible = False
            LabelWAbstand.Visible = False
            LabelTerminen.Visible = False
        End If
    End Sub

    Private Sub NumericUpDownWRate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDownWRate.ValueChanged
        ' The Decimal value of the control is converted implicitly to the field's type.
        termin_muster.SerienWiederholrate = NumericUpDownWRate.Value
    End Sub

    Private Sub ComboBoxWTag_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxWTag.SelectedIndexChanged
        termin_muster.SerienWiederholtag = ComboBoxWTag.SelectedIndex
    End Sub

    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        ' Only the newly checked button sets the end type, so unchecking RadioButton1 does not
        ' overwrite it.
        If RadioButton1.Checked Then
            termin_muster.EndeTyp = 1
        End If
    End Sub

    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        termin_muster.EndeTyp = 2
    End Sub

    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        termin_muster.EndeTyp = 3
    End Sub

    Private Sub NumericUpDownEnde_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDownEnde.ValueChanged
        termin_muster.EndeWiederholungen = NumericUpDownEnde.Value
    End Sub

    Private Sub DateTimePickerWEnde_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePickerWEnde.ValueChanged
        termin_muster.DatumSerienende = DateTimePickerWEnde.Value
    End Sub

    Private Sub frmTermin_Closed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        ' Redraws the main calendar after OK, Cancel or delete so it reflects the current
        ' appointment data.
        Call formmain.Refresh() 'Kalender aktualisieren
    End Sub

    Private Sub ButtonLöschen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonLöschen.Click
        Me.Close()
        termin(0).delete()
    End Sub

    Private Sub DateTimePickerEndeZeit_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTimePickerEndeZeit.LostFocus
        ' When the time picker is left with an end before the begin, the end is moved to 5 minutes
        ' after the begin.
        If termin_muster.DatumEnde < termin_muster.DatumBeginn Then
            termin_muster.DatumEnde = termin_muster.DatumBeginn.AddMinutes(5)
            DateTimePickerEndeZeit.Value = termin_muster.DatumEnde
        End If
    End Sub

    Private Sub ComboBoxExtra_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxExtra.SelectedIndexChanged
        'mögliche Extras nun
        termin_muster.Extra = ComboBoxExtra.SelectedIndex
        ' Same visibility rule as on load, with the else branch hiding the fields again for other
        ' extras.
        If termin_muster.Extra = 1 Or termin_muster.Extra = 2 Then
            TextBoxProgrammstart.Visible = True
            ButtonProgrammstart.Visible = True
        Else
            TextBoxProgrammstart.Visible = False
            ButtonProgrammstart.Visible = False
        End If
    End Sub

    Private Sub NumericUpDownEnde_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDownEnde.LostFocus
        ' Commits the value on leaving the control as well as on each value change.
        termin_muster.EndeWiederholungen = NumericUpDownEnde.Value
    End Sub

    Private Sub LabelBeginn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelBeginn.Click

    End Sub

    Private Sub Group1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Group1.Enter

    End Sub

    Private Sub LabelEnde_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelEnde.Click

    End Sub

    Private Sub GroupBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox1.Enter

    End Sub
End Class
