' Lets the user set margins, font scale, grid size, offset, scale, orientation, employee and date
' range, then prints or previews a day-by-day appointment listing with those settings. The load
' handler fills the controls from the shared page settings, and daten_übernehmen writes them back
' before each print or preview. Both print buttons swap the shared selected date and employee
' index for the chosen start date and employee, run PrintDocument1, then restore them. PrintPage
' lays the days into a grid of rows and columns, and carries the next entry in page_Termin and the
' current day in Datum_Select from one page to the next.
Imports System.Windows.Forms

Public Class FrmDruck

    Private Sub ButtonAbbruch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAbbruch.Click

        Close()
    End Sub

    Private Sub ButtonDrucken_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
      ButtonDrucken.Click

        ' anzeige, the shown date and the employee are kept and restored around the print.
        Dim anzeige_merke As String = anzeige
        ' The employee index is saved here because it is overwritten below with the combo box
        ' choice for the length of the print.
        Dim mitarbeiter As Integer = Class_Mitglieder.index

        ' The form values must be written to the shared settings first, because PrintPage reads
        ' only those and not the controls.
        daten_übernehmen()
        ' Datum_Merke keeps the caller's date so it can be restored after printing, since
        ' PrintPage advances Datum_Select day by day.
        Datum_Merke = Datum_Select
        Datum_Select = DateTimePickerVon.Value.Date
        ' druck_neueseite is reset to 0 before each print run.
        druck_neueseite = 0

        '-1 Mitarbeitserwert
        Class_Mitglieder.index = ComboBoxMitarbeiter.SelectedIndex + 1

        Dim printdialog As PrintDialog

        ' Any exception from the dialog or from printing lands in the catch, which shows a message
        ' and logs it; the restore steps after the Try still run.
        Try
            printdialog = New PrintDialog
            printdialog.Document = PrintDocument1
            If printdialog.ShowDialog = DialogResult.OK Then
                PrintDocument1.Print()
            End If
        Catch
            sf.MSG("Fehlermeldung", "Fehler beim Drucken!", ClassSFTools.MyMessageBox.Ok)
            sf.fehlerLog("Drucken - ")
        End Try
        anzeige = anzeige_merke
        Datum_Select = Datum_Merke
        Class_Mitglieder.index = mitarbeiter
    End Sub

    Private Sub FrmDruck_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The main form is disabled while this form is open and enabled again in FrmDruck_Closed.
        formmain.Enabled = False

        NumericUpDownRandlinks.Value = seite.randlinks
        NumericUpDownRandoben.Value = seite.randoben
        NumericUpDownRandunten.Value = seite.randunten
        NumericUpDownRandrechts.Value = seite.randrechts
        NumericUpDownSchrift.Value = seite.Schriftgröße
        NumericUpDownSpalten.Value = seite.spalten
        NumericUpDownZeilen.Value = seite.zeilen
        With ComboBoxMitarbeiter
            ' Members are added in order 1 to mitglied_ende, so combo position k-1 holds
            ' mitglied(k).
            For t = 1 To mitglied_ende
                .Items.Add(mitglied(t).name)
            Next
        End With

        ' Class_Mitglieder.index counts from 1 and the combo box from 0, hence the -1 here and the
        ' +1 when printing.
        ComboBoxMitarbeiter.SelectedIndex = Class_Mitglieder.index - 1

        NumericUpDownPosx.Value = druck_verschiebeX
        NumericUpDownPosy.Value = druck_verschiebeY
        NumericUpDownX.Value = druck_groesseX
        NumericUpDownY.Value = druck_groesseY

        DateTimePickerVon.Value = Today.Date
        DateTimePickerBis.Value = Today.Date
        If seite.querformat = True Then
            RadioButton1.Checked = True
        Else
            RadioButton2.Checked = True
        End If
        If seite.trennlinien = True Then
            CheckBoxTrennlinie.Checked = True
        Else
            CheckBoxTrennlinie.Checked = False
        End If
        i = 0
        i1 = 0
        Dim printdoc As New System.Drawing.Printing.PrintDocument

        ' i counts the printers, and i1 keeps the position of the one whose name matches
        ' PrintDocument1's current printer; with no match it stays 0 and the first printer is
        ' selected.
        For Each s In System.Drawing.Printing.PrinterSettings.InstalledPrinters
            ComboBoxDruckerwahl.Items.Add(s)
            If CStr(ComboBoxDruckerwahl.Items(i)) = PrintDocument1.PrinterSettings.PrinterName Then i1 = i
            i = i + 1
        Next
        ComboBoxDruckerwahl.SelectedIndex = i1
        ' PrintDocument1 takes the printer name of a freshly created PrintDocument, not the combo
        ' selection.
        PrintDocument1.PrinterSettings.PrinterName = printdoc.PrinterSettings.PrinterName
        ' The preview starts on the empty printdoc; ButtonVorschau switches it to PrintDocument1
        ' before showing it.
        PrintPreviewDialog1.Document = printdoc
    End Sub
    Private Sub ButtonVorschau_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonVorschau.Click
        Dim mitarbeiter As Integer = Class_Mitglieder.index
        daten_übernehmen()
        Datum_Merke = Datum_Select
        Datum_Select = DateTimePickerVon.Value.Date
        druck_neueseite = 0
        ' The chosen employee replaces the shared index only while the preview dialog is open.
        Class_Mitglieder.index = ComboBoxMitarbeiter.SelectedIndex + 1
        PrintPreviewDialog1.Document = PrintDocument1

        PrintPreviewDialog1.WindowState = FormWindowState.Normal
        PrintPreviewDialog1.ShowInTaskbar = False
        PrintPreviewDialog1.TopMost = True
        ' ShowDialog blocks until the preview closes, so the restore lines below run only after
        ' all pages have been rendered.
        PrintPreviewDialog1.ShowDialog()

        Datum_Select = Datum_Merke
        Class_Mitglieder.index = mitarbeiter
    End Sub

    Private Sub FrmDruck_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        formmain.Enabled = True
        ' Refreshing PictureBox1 redraws the main view after the print run has temporarily changed
        ' shared date and employee values.
        formmain.PictureBox1.Refresh()
    End Sub
    ''' <summary>
    ''' Copies every print control into seite and the druck_ globals, and sets PrintDocument1's
    ''' orientation; PrintPage depends on these, so this has to run before each render.
    ''' </summary>
    Sub daten_übernehmen()
        seite.randlinks = CType(NumericUpDownRandlinks.Value, Single)
        seite.randoben = CType(NumericUpDownRandoben.Value, Single)
        seite.randunten = CType(NumericUpDownRandunten.Value, Single)
        seite.randrechts = CType(NumericUpDownRandrechts.Value, Single)
        seite.Schriftgröße = CType(NumericUpDownSchrift.Value, Single)
        seite.spalten = CType(NumericUpDownSpalten.Value, Single)
        seite.zeilen = CType(NumericUpDownZeilen.Value, Single)
        druck_verschiebeX = CType(NumericUpDownPosx.Value, Single)
        druck_verschiebeY = CType(NumericUpDownPosy.Value, Single)
        druck_groesseX = CType(NumericUpDownX.Value, Integer)
        druck_groesseY = CType(NumericUpDownY.Value, Integer)

        If CheckBoxTrennlinie.Checked = True Then
            seite.trennlinien = True
        Else
            seite.trennlinien = False
        End If

        If RadioButton1.Checked = True Then
            seite.querformat = True
        Else
            seite.querformat = False
        End If

        If seite.querformat = True Then
            ' Landscape changes DefaultPageSettings.Bounds, which PrintPage uses to size the day
            ' cells.
            PrintDocument1.DefaultPageSettings.Landscape = True
        Else
            PrintDocument1.DefaultPageSettings.Landscape = False
        End If

    End Sub
    
    ''' <summary>
    ''' Index of the sort position at which the next page resumes; 0 when a day starts fresh.
    ''' </summary>
    Private page_Termin As Integer
    Private page_Spalte As Integer
    Private page_Datum As DateTime

    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) _
      Handles PrintDocument1.PrintPage
        ' schritt records the setup stage reached, so the error message can say where rendering
        ' failed.
        Dim schritt As Single
        Try
            Dim g As Graphics
            g = e.Graphics
            Dim h_seite, h_tag As Double
            Dim b_seite, b_tag As Double
            Dim h_tagRand As Double
            Dim b_tagRand As Double
            schritt = 1
            ' Page bounds are scaled by 0.256 into the millimetre units set below; for example a
            ' height of 1169 gives about 299.3, and with 3 rows each day cell is about 99.8 high.
            h_seite = PrintDocument1.DefaultPageSettings.Bounds.Height * 0.256

            schritt = 1.1
            b_seite = PrintDocument1.DefaultPageSettings.Bounds.Width * 0.256

            h_tag = h_seite / seite.zeilen
            b_tag = b_seite / seite.spalten

            ' h_tagRand and b_tagRand are the cell size inside the margins, which is the space
            ' actually used for text.
            h_tagRand = h_tag - seite.randoben - seite.randunten
            b_tagRand = b_tag - seite.randlinks - seite.randrechts
            ' Every font size scales with Schriftgröße as a percentage, so 100 gives 22 and 12
            ' point and 50 gives 11 and 6.
            Dim schrifttag As New System.Drawing.Font("Arial", 22 * seite.Schriftgröße / 100, FontStyle.Bold)
            Dim schrift As New System.Drawing.Font("Times New Roman", 12 * seite.Schriftgröße / 100) 'Font-Objekt erzeugen()
            Dim text1 As New System.Drawing.Font("Times New Roman", 12 * seite.Schriftgröße / 100)
            Dim text2 As New System.Drawing.Font("Times New Roman", 10 * seite.Schriftgröße / 100)
            Dim Zeit As New System.Drawing.Font("Times New Roman", 12 * seite.Schriftgröße / 100)

            Dim X As Double = seite.randlinks
            Dim Y As Double = seite.randoben

            schritt = 2

            Dim pen1 As New Pen(Color.Black)
            Dim pen2 As New Pen(Color.LightGray)
            pen2.Width = 0.3
            Dim tag_zeile As Integer = 1
            Dim tag_spalte As Integer = 1
            Dim x_verschieben As Integer = 0
            Dim y_verschieben As Integer = 0
            schritt = 3

            g.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
            g.PageUnit = GraphicsUnit.Millimeter

            ' The size values are percentages: 100 leaves the drawing unchanged, and 50 halves it
            ' on that axis.
            If druck_groesseX <> 100 Or druck_groesseY <> 100 Then g.ScaleTransform(druck_groesseX / 100, druck_groesseY / 100)
            ' With the default prepend order, this offset is applied before the scale, so it is
            ' also scaled.
            If druck_verschiebeX <> 0 Or druck_verschiebeY <> 0 Then g.TranslateTransform(druck_verschiebeX, druck_verschiebeY)

            ' These widths mark the start and end of the time column: s_time for one time, s_timer
            ' for the whole range plus a space.
            Dim s_time As SizeF = g.MeasureString("22:00 ", Zeit)
            Dim s_timer As SizeF = g.MeasureString("22:00 - 22:00 ", Zeit)
            Dim textgroesse_tag As SizeF = g.MeasureString("99", schrifttag)

            Dim s_unit As SizeF

            ' tt is the sort position being printed; it resumes where the previous page stopped.
            tt = page_Termin
            schritt = 4
            ' Each pass of this loop fills one day cell; x_verschieben and y_verschieben hold that
            ' cell's origin.
            Do
                X = seite.randlinks
                Y = seite.randoben + y_verschieben
                Dim zähler As Integer = 0
                g.TextRenderingHint = System.Drawing.Text.TextRenderingHint.ClearTypeGridFit

                Dim liniengroesse_boxX As RectangleF
                liniengroesse_boxX.X = seite.randlinks + x_verschieben
                liniengroesse_boxX.Y = Y
                liniengroesse_boxX.Width = b_tagRand
                liniengroesse_boxX.Height = textgroesse_tag.Height

                pen1.Width = 0.5 * seite.Schriftgröße / 100
                If seite.trennlinien Then
                    ' Light separators are drawn only on the sides shared with another cell, so
                    ' the first row and column get none.
                    If tag_spalte > 1 Then g.DrawLine(pen2, x_verschieben, seite.randoben + y_verschieben, x_verschieben, CInt(h_tagRand) + seite.randoben + y_verschieben)
                    If tag_zeile > 1 Then g.DrawLine(pen2, x_verschieben + seite.randlinks, y_verschieben, x_verschieben + seite.randlinks + CInt(b_tagRand), y_verschieben)
                End If

                ' The black rule under the day number spans the usable cell width.
                g.DrawLine(pen1, liniengroesse_boxX.X, liniengroesse_boxX.Y + liniengroesse_boxX.Height, liniengroesse_boxX.X + liniengroesse_boxX.Width, liniengroesse_boxX.Y + liniengroesse_boxX.Height)

                Y = liniengroesse_boxX.Y + liniengroesse_boxX.Height - textgroesse_tag.Height / 5
                ' The font's ascent, converted to page units, is subtracted so that the text's
                ' baseline, not its top, sits one fifth of the number's height above the rule.
                Y = Y - schrifttag.FontFamily.GetCellAscent(schrifttag.Style) * schrifttag.GetHeight(g) / schrifttag.FontFamily.GetLineSpacing(FontStyle.Regular)


                ' GenericTypographic drops the default padding so the number starts exactly at the
                ' cell's left edge.
                g.DrawString(CType(Datum_Select.Day, String), schrifttag, Brushes.Black, liniengroesse_boxX.X, Y, System.Drawing.StringFormat.GenericTypographic)

                s = Kalender.GetDayOfWeekName(Datum_Select) & ", " & Datum_Select.ToString("dd.MM.yyyy")

                Dim textgroesse As SizeF
                ' Subtracting the measured width right-aligns the weekday and date at the end of
                ' the rule.
                X = liniengroesse_boxX.X + liniengroesse_boxX.Width - g.MeasureString(s, schrift).Width
                Y = liniengroesse_boxX.Y + liniengroesse_boxX.Height - textgroesse_tag.Height / 5
                Y = Y - schrift.FontFamily.GetCellAscent(schrift.Style) * schrift.GetHeight(g) / schrift.FontFamily.GetLineSpacing(FontStyle.Regular)

                g.DrawString(s, schrift, Brushes.Black, X, Y)

                ' Entries start 1.3 header heights below the cell top, and their text width leaves
                ' out the time column.
                liniengroesse_boxX.Y = seite.randoben + y_verschieben + textgroesse_tag.Height * 1.3
                liniengroesse_boxX.Width = liniengroesse_boxX.Width - s_timer.Width
                s_unit.Width = liniengroesse_boxX.Width
                s_unit.Height = h_tag

                schritt = 5
                ' Each pass handles one sort position tt, scanning every entry for one with that
                ' IndexSort on the current day for the chosen employee.
                Do
                    For t = 1 To ClassTerm.countTerm
                        If term(t).IndexSort = tt Then
                            If (term(t).DatumBeginn.Date = Datum_Select.Date And term(t).Mitarbeiter = Class_Mitglieder.index) Then

                                s1 = term(t).Text
                                ' Text up to the first carriage return is the title; the rest,
                                ' minus the carriage return and the character after it, is the
                                ' smaller second part.
                                i = InStr(s1, vbCr)
                                If i > 0 Then s1 = Microsoft.VisualBasic.Left(s1, i - 1)
                                If s1 = "" Then s1 = "?"
                                If i > 0 Then
                                    s2 = term(t).Text
                                    s2 = Microsoft.VisualBasic.Right(s2, Microsoft.VisualBasic.Len(s2) - i - 1)
                                Else
                                    s2 = ""
                                End If
                                textgroesse = g.MeasureString(s1, text1, s_unit)
                                i1 = textgroesse.Height
                                If i > 0 Then
                                    textgroesse = g.MeasureString(s2, text2, s_unit)
                                    i2 = textgroesse.Height
                                Else
                                    i2 = 0
                                End If
                                liniengroesse_boxX.Height = i1 + i2

                                ' The entry moves on only if it would pass the cell bottom and is
                                ' not the first entry in the cell; without that second test an
                                ' entry taller than a cell would never be printed.
                                If liniengroesse_boxX.Y - y_verschieben + liniengroesse_boxX.Height > h_tagRand + seite.randoben And _
                                  liniengroesse_boxX.Y > seite.randoben + y_verschieben + textgroesse_tag.Height * 1.3 + 3 Then
                                    If tag_zeile < seite.zeilen Then
                                        tag_zeile = tag_zeile + 1
                                        y_verschieben = (tag_zeile - 1) * h_tag
                                        ' Leaving without advancing tt makes the same entry print
                                        ' again at the top of the next cell, under a repeated day
                                        ' header.
                                        Exit Do
                                    ElseIf tag_spalte < seite.spalten Then
                                        tag_spalte = tag_spalte + 1
                                        tag_zeile = 1
                                        y_verschieben = 0
                                        x_verschieben = (tag_spalte - 1) * b_tag
                                        Exit Do
                                    Else
                                        ' With the page full, tt is saved in page_Termin below and
                                        ' the next page starts again with this entry.
                                        e.HasMorePages = True
                                        Exit Do
                                    End If
                                End If

                                zähler = zähler + 1
                                ' This tests whether zähler is even: 2 gives 1 - 1 = 0 and is
                                ' shaded, while 1 gives 0.5 and is not, so every second entry gets
                                ' a grey band across the full cell width.
                                If zähler / 2 - Int(zähler / 2) = 0 Then
                                    liniengroesse_boxX.X = seite.randlinks + x_verschieben
                                    liniengroesse_boxX.Width = b_tagRand
                                    g.FillRectangle(Brushes.LightGray, liniengroesse_boxX)
                                    liniengroesse_boxX.Width = liniengroesse_boxX.Width - s_timer.Width
                                End If

                                liniengroesse_boxX.X = seite.randlinks + x_verschieben
                                s = term(t).DatumBeginn.ToString("t")
                                ' Entries with Status 6 are printed without start and end times.
                                If term(t).Status <> 6 Then g.DrawString(s, Zeit, Brushes.Black, liniengroesse_boxX)
                                liniengroesse_boxX.X = liniengroesse_boxX.X + s_time.Width
                                s = "- " & term(t).DatumEnde.ToString("t")
                                If term(t).Status <> 6 Then g.DrawString(s, Zeit, Brushes.Black, liniengroesse_boxX)
                                liniengroesse_boxX.X = seite.randlinks + x_verschieben + s_timer.Width
                                g.DrawString(s1, text1, Brushes.Black, liniengroesse_boxX)
                                liniengroesse_boxX.Y = liniengroesse_boxX.Y + g.MeasureString(s1, text1, s_unit).Height
                                ' The box height is reduced to the space left in the cell, which
                                ' limits how far the second text part can be drawn.
                                liniengroesse_boxX.Height = h_tagRand - (liniengroesse_boxX.Y - y_verschieben - seite.randoben)
                                If i > 0 Then
                                    g.DrawString(s2, text2, Brushes.Black, liniengroesse_boxX)
                                    liniengroesse_boxX.Y = liniengroesse_boxX.Y + g.MeasureString(s2, text2, s_unit).Height
                                End If
                                ' A third of a line height is left as a gap before the next entry.
                                liniengroesse_boxX.Y = liniengroesse_boxX.Y + s_time.Height / 3
                            End If
                        End If
                    Next t
                    ' With countTerm = 0 this ends on the first pass, and every day in the range
                    ' prints with its header only.
                    ' A finished day leaves tt past countTerm, so it is told apart from an
                    ' overflow of the last entry, which leaves tt at countTerm.
                    If tt = ClassTerm.countTerm Then
                        page_Termin = 0
                        tt = tt + 1
                        Exit Do
                    Else
                        tt = tt + 1
                    End If
                Loop

                ' tt past countTerm means every sort position for this day has been printed.
                If tt > ClassTerm.countTerm Then
                    page_Termin = 0
                    ' HasMorePages = False ends the document on the last day of the chosen range.
                    If Datum_Select.Date >= DateTimePickerBis.Value.Date Then
                        e.HasMorePages = False
                        Exit Do
                    Else
                        tt = 0
                        ' The next day begins in the next cell, or in the next column, and starts
                        ' its scan again at tt = 0.
                        Datum_Select = Datum_Select.Date.AddDays(1)
                        ' On crossing into January 1, Termine_berechnen runs before that day is
                        ' laid out.
                        If Datum_Select.Day = 1 And Datum_Select.Month = 1 Then Termine_berechnen()
                        If tag_zeile < seite.zeilen Then
                            tag_zeile = tag_zeile + 1
                            y_verschieben = (tag_zeile - 1) * h_tag
                        ElseIf tag_spalte < seite.spalten Then
                            tag_spalte = tag_spalte + 1
                            tag_zeile = 1
                            y_verschieben = 0
                            x_verschieben = (tag_spalte - 1) * b_tag
                        Else
                            ' When the grid is full, page_Termin is already 0, so the next page
                            ' starts the new day from its first entry.
                            e.HasMorePages = True
                            Exit Do
                        End If
                    End If
                Else
                    ' An entry that moved to another cell is stored so that a following page would
                    ' resume at it.
                    page_Termin = tt
                End If
                If e.HasMorePages Then Exit Do
            Loop
            ' Fonts and pens are disposed on the normal path only; an exception goes straight to
            ' the catch.
            schrifttag.Dispose() : schrift.Dispose() : text1.Dispose() : text2.Dispose() : Zeit.Dispose()
            pen1.Dispose() : pen2.Dispose()

            schritt = 6

            If e.HasMorePages = False Then
                ' After the last page the date goes back to the start of the range, so a further
                ' run of the document, for example printing from the preview, begins at the first
                ' day again.
                Datum_Select = DateTimePickerVon.Value.Date
            End If
        Catch ex As Exception
            ' The message reports schritt, the stage reached, together with the exception text.
            sf.MSG("Fehler bei der Druckvorschau", "Beim Aufbau der Druckseite Schritt " & schritt & " ist folgender Fehler aufgetreten:" & ex.Message, ClassSFTools.MyMessageBox.Ok)
            sf.fehlerLog("Druckvorschau - " & vbNewLine & ex.Message)
        End Try
    End Sub

End Class
