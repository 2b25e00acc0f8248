Imports System.Collections.Generic
Imports System.Globalization

''' <summary>
''' Die Zeichenroutinen des Hauptfensters.
''' </summary>
Partial Module ModHilfFunktionen
    ''' <summary>
    ''' Monatsübersicht in PictureBox1: Kopf mit Tageszahl und Wochentag, je Mitarbeiter eine Zeile,
    ''' je Tag eine Spalte, die Termine als kleine Balken; rechts daneben die Namen.
    ''' </summary>
    Public Sub bildaufbau(ByVal g As Graphics)
        ' Exits until the arrays exist and x_screen is set; x_screen 0 would give zero-width
        ' columns.
        If term Is Nothing Or mitglied Is Nothing Or x_screen = 0 Then Exit Sub
        Dim tage As Integer = Date.DaysInMonth(Datum_Select.Year, Datum_Select.Month)
        ' Example: on the 17th, AddDays(1 - 17) = AddDays(-16) gives the 1st of the month.
        Dim erster As Date = Datum_Select.Date.AddDays(1 - Datum_Select.Day)
        Dim wochentag_kurz() As String = {"So", "Mo", "Di", "Mi", "Do", "Fr", "Sa"}
        Dim sb As Single = w_termin * x_screen   'Spaltenbreite
        Dim zh As Single = h_termin * y_screen   'Zeilenhöhe

        ' fZahl(1..6) matches the style index k chosen per day below. hZahl is the tallest of
        ' these fonts, so all day numbers share one line.
        Dim fZahl(6) As Font
        Dim hZahl As Integer = 0
        For t As Integer = 1 To 6
            fZahl(t) = schriftart(t)
            If fZahl(t).Height > hZahl Then hZahl = fZahl(t).Height
        Next
        Dim fTag As Font = schriftart(7)
        Dim fName As Font = schriftart(13)
        ' Header height is the day-number line plus the weekday line plus 4 pixels.
        Dim kopf As Integer = hZahl + fTag.Height + 4

        ' Namensspalte rechts neben dem Raster
        Dim monatname As String = erster.ToString("MMMM yyyy", New CultureInfo("de-DE"))
        ' The name column is as wide as the widest of the month title and all names, plus 10
        ' pixels.
        Dim nb As Single = g.MeasureString(monatname, fTag).Width
        For m As Integer = 1 To mitglied_ende
            nb = Math.Max(nb, g.MeasureString(mitglied(m).name, fName).Width)
        Next
        nb += 10

        ' Width is days × column width, for example 30 × 20 = 600. Height is the full image height
        ' kopf + mitglied_ende × zh, which sets the picture box size below.
        RectSelectAll = New Rectangle(0, kopf, CInt(tage * sb), CInt(kopf + mitglied_ende * zh))

        ' Bildgröße und Höhe der Monatsleiste
        With formmain
            ' Grid plus name column; the extra pixel leaves room for the bottom frame line.
            Dim groesse As New Size(CInt(RectSelectAll.Width + nb), RectSelectAll.Height + 1)
            If .PictureBox1.ClientSize <> groesse Then .PictureBox1.ClientSize = groesse
            If .PictureBoxName.Visible Then .PictureBoxName.Visible = False
            Dim h As Integer = .PictureBox1.Height
            ' Limits the day panel so that Splitter2.MinExtra stays free below it, but only while
            ' that limit is still larger than the header. Example: panel 400, MinExtra 150,
            ' picture 300 gives h = 250.
            If h > .Panel1.ClientSize.Height - .Splitter2.MinExtra And .Panel1.ClientSize.Height - .Splitter2.MinExtra > kopf Then
                h = .Panel1.ClientSize.Height - .Splitter2.MinExtra
            End If
            ' Adds the scrollbar height when the image is wider than the panel, so the scrollbar
            ' does not cover the last row.
            If .PictureBox1.Width > .PanelTage.ClientSize.Width Then h += SystemInformation.HorizontalScrollBarHeight
            If .PanelTage.Height <> h Then .PanelTage.Height = h
        End With

        Dim mitte As New StringFormat
        mitte.Alignment = StringAlignment.Center
        mitte.LineAlignment = StringAlignment.Center
        ' Frame width is Value / 2.5; for example, Value 5 gives a 2-pixel pen.
        Dim pKopf As New Pen(rahmen(1).colorFrame, rahmen(1).Value / 2.5F)
        Dim pZelle As New Pen(rahmen(7).colorFrame, rahmen(7).Value / 2.5F)

        For d As Integer = 1 To tage
            Dim tag As Date = erster.AddDays(d - 1)
            ' 0 Arbeitstag, 1 Samstag, 2 Sonntag, 3 Feiertag
            Dim art As Integer = 0
            If tag.DayOfWeek = DayOfWeek.Saturday Then art = 1
            If tag.DayOfWeek = DayOfWeek.Sunday Then art = 2
            ' A holiday overrides Saturday or Sunday.
            If feiertag_name(tag) > "" Then art = 3
            ' k = art + 1 picks style 1..4. Today uses 5, and the selected day uses 6, which wins
            ' over today.
            Dim k As Integer = art + 1
            If tag = Today Then k = 5
            If tag = Datum_Select.Date Then k = 6

            Dim x As Single = (d - 1) * sb
            g.FillRectangle(New SolidBrush(rahmen(k).colorBack), x, 0, sb, kopf)
            g.DrawRectangle(pKopf, x, 0, sb, kopf)
            g.DrawString(CStr(d), fZahl(k), New SolidBrush(schrift(k).color), New RectangleF(x, 2, sb, hZahl), mitte)
            g.DrawString(wochentag_kurz(tag.DayOfWeek), fTag, New SolidBrush(schrift(7).color), New RectangleF(x, 2 + hZahl, sb, fTag.Height), mitte)

            For m As Integer = 1 To mitglied_ende
                ' Cell colours come from rahmen(7..10) by day type; today and the selected day
                ' affect only the header.
                g.FillRectangle(New SolidBrush(rahmen(7 + art).colorBack), x, kopf + (m - 1) * zh, sb, zh)
                g.DrawRectangle(pZelle, x, kopf + (m - 1) * zh, sb, zh)
            Next
        Next

        ' Termine je Tag und Mitarbeiter: erst zählen, dann untereinander als Balken,
        ' waagerecht nach der Uhrzeit zwischen zeit_start und zeit_ende
        Dim anzahl(tage, mitglied_ende) As Integer
        Dim lage(tage, mitglied_ende) As Integer
        ' First pass: counts entries per day and member, so the bar height is known before any bar
        ' is drawn. term_im_monat keeps both indexes inside the array bounds.
        For t As Integer = 1 To ClassTerm.countTerm
            If term_im_monat(t, erster) Then anzahl(term(t).DatumBeginn.Day, term(t).Mitarbeiter) += 1
        Next
        For t As Integer = 1 To ClassTerm.countTerm
            If term_im_monat(t, erster) Then
                Dim d As Integer = term(t).DatumBeginn.Day
                Dim m As Integer = term(t).Mitarbeiter
                ' Example: with zh = 30 and 2 entries, min(26 / 2, 10) = 10; with 5 entries,
                ' min(5.2, 10) = 5.2.
                Dim bh As Single = Math.Min((zh - 4) / anzahl(d, m), zh / 3)
                Dim a As Integer = minute_beginn(t)
                Dim b As Integer = minute_ende(t)
                ' Times outside zeit_start..zeit_ende are clamped to the edges of the cell.
                a = Math.Min(Math.Max(a, zeit_start), zeit_ende)
                b = Math.Min(Math.Max(b, zeit_start), zeit_ende)
                ' Example: zeit_start 480, zeit_ende 1080, sb 24, start 780 gives x1 = column
                ' start + 2 + 300 / 600 × 20 = column start + 12.
                Dim x1 As Single = (d - 1) * sb + 2 + (a - zeit_start) / (zeit_ende - zeit_start) * (sb - 4)
                Dim x2 As Single = (d - 1) * sb + 2 + (b - zeit_start) / (zeit_ende - zeit_start) * (sb - 4)
                ' lage stacks the bars of one cell downwards. Each bar is at least 2 pixels wide
                ' and 1 pixel high.
                g.FillRectangle(New SolidBrush(rahmen(balkenfarbe(t)).colorBack), x1, kopf + (m - 1) * zh + 2 + lage(d, m) * bh, Math.Max(x2 - x1, 2), Math.Max(bh - 1, 1))
                lage(d, m) += 1
            End If
        Next

        ' Gewählter Tag des gewählten Mitarbeiters
        If Class_Mitglieder.index >= 1 And Class_Mitglieder.index <= mitglied_ende Then
            ' Frames the selected day in the row of the selected member.
            g.DrawRectangle(New Pen(rahmen(6).colorBack, 2), (Datum_Select.Day - 1) * sb, kopf + (Class_Mitglieder.index - 1) * zh, sb, zh)
        End If

        ' Namen
        Dim links As New StringFormat
        links.LineAlignment = StringAlignment.Center
        ' The month title sits in the name column beside the header.
        g.DrawString(monatname, fTag, New SolidBrush(schrift(7).color), New RectangleF(RectSelectAll.Width + 5, 0, nb, kopf), links)
        For m As Integer = 1 To mitglied_ende
            Dim r As New RectangleF(RectSelectAll.Width + 1, kopf + (m - 1) * zh, nb - 1, zh)
            ' The selected member's name row is filled with the same colour as the cell frame.
            If m = Class_Mitglieder.index Then g.FillRectangle(New SolidBrush(rahmen(6).colorBack), r)
            ' The indent is applied after filling, so the fill still covers the whole cell.
            r.X += 4
            g.DrawString(mitglied(m).name, fName, New SolidBrush(schrift(13).color), r, links)
        Next
    End Sub

    ''' <summary>
    ''' Zeitskala des gewählten Tages für den gewählten Mitarbeiter, zeit_start..zeit_ende über die Breite.
    ''' </summary>
    Public Sub termingrafik(ByVal g As Graphics)
        ' An empty or reversed range is excluded because it is the divisor for zeit_xmin.
        If term Is Nothing Or zeit_ende <= zeit_start Then Exit Sub
        Dim breite As Integer = formmain.PictureBoxTerminGrafik.ClientSize.Width
        Dim hoehe As Integer = formmain.PictureBoxTerminGrafik.ClientSize.Height
        ' A 40-pixel margin on each side. Example: width 680 over 600 minutes gives (680 − 80) /
        ' 600 = 1 pixel per minute.
        zeit_xstart = 40
        zeit_xmin = (breite - 2 * zeit_xstart) / (zeit_ende - zeit_start)
        ' Ganze Pixel je Rasterschritt, damit ein Klick auf einen Balken seine Zeit nicht verschiebt
        If zeit_raster > 0 And zeit_xmin * zeit_raster >= 1 Then zeit_xmin = Int(zeit_xmin * zeit_raster) / zeit_raster
        ' Fallback for a box narrower than both margins.
        If zeit_xmin <= 0 Then zeit_xmin = 0.1F

        g.FillRectangle(New SolidBrush(rahmen(29).colorBack), 0, 0, breite, hoehe)

        'Mittagszeit
        g.FillRectangle(New SolidBrush(rahmen(30).colorBack), zeit_x(zeit_mittagstart), 24, CSng((zeit_mittagende - zeit_mittagstart) * zeit_xmin), hoehe - 24)

        'Stundenskala in den oberen 24 Pixeln
        Dim f10 As Font = schriftart(10)
        Dim b10 As New SolidBrush(schrift(10).color)
        Dim pLinie As New Pen(rahmen(29).colorFrame)
        Dim pRaster As New Pen(rahmen(29).colorFrame)
        pRaster.DashStyle = Drawing2D.DashStyle.Dot
        Dim mitte As New StringFormat
        mitte.Alignment = StringAlignment.Center
        Dim schritt As Integer = 1
        ' schritt is the label step in hours. Example: at 0.5 pixels per minute an hour is 30
        ' pixels; if "00:00" needs 32 + 4, schritt becomes 2. It is capped at 24.
        Do While schritt * 60 * zeit_xmin < g.MeasureString("00:00", f10).Width + 4 And schritt < 24
            schritt += 1
        Loop
        g.DrawLine(pLinie, 0, 23, breite, 23)
        ' Starts at the half hour at or before zeit_start. Example: zeit_start 485 starts at 480,
        ' which the check skips, so the first mark is 510.
        For minute As Integer = (zeit_start \ 30) * 30 To zeit_ende Step 30
            If minute >= zeit_start Then
                Dim x As Single = zeit_x(minute)
                ' Full hours get a long tick, a dotted line and a label when divisible by schritt;
                ' half hours get only a short tick.
                If minute Mod 60 = 0 Then
                    g.DrawLine(pLinie, x, 15, x, 23)
                    g.DrawLine(pRaster, x, 24, x, hoehe)
                    If (minute \ 60) Mod schritt = 0 Then g.DrawString(CStr(minute \ 60) & ":00", f10, b10, x, 1, mitte)
                Else
                    g.DrawLine(pLinie, x, 19, x, 23)
                End If
            End If
        Next

        'Termine als Balken; spätere liegen oben wie beim Anklicken
        Dim f11 As Font = schriftart(11)
        Dim pBalken As New Pen(rahmen(11).colorFrame, rahmen(11).Value / 2.5F)
        For Each t As Integer In tagesliste()
            ' Status 6 entries are day infos; tagesinfo_zeichnen draws them in the header instead.
            If term(t).Status <> 6 Then
                Dim x1 As Single = zeit_x(minute_beginn(t))
                ' Bars start 2 pixels below the scale line and are at least 2 pixels wide.
                Dim r As New RectangleF(x1, 26, Math.Max(zeit_x(minute_ende(t)) - x1, 2), hoehe - 29)
                g.FillRectangle(New SolidBrush(rahmen(balkenfarbe(t)).colorBack), r)
                g.DrawRectangle(pBalken, r.X, r.Y, r.Width, r.Height)
                If balkentermintext Then
                    g.DrawString(titelzeile(term(t).Text), f11, New SolidBrush(schrift(11).color), New RectangleF(r.X + 2, r.Y + 2, r.Width - 4, r.Height - 4))
                End If
                ' The entry selected in ClassTermin.index is framed in rahmen(28), 3 pixels wide.
                If ClassTermin.index > 0 And term(t).Referenz = ClassTermin.index Then
                    g.DrawRectangle(New Pen(rahmen(28).colorBack, 3), r.X, r.Y, r.Width, r.Height)
                End If
            End If
        Next

        'Aktuelle Uhrzeit
        If Datum_Select.Date = Today Then
            ' The red time line appears only when today is the day shown.
            Dim x As Single = zeit_x(Now.Hour * 60 + Now.Minute)
            g.DrawLine(New Pen(Color.Red, 2), x, 0, x, hoehe)
        End If
    End Sub

    ''' <summary>
    ''' Tageskopf: Datum in Worten, Feiertag und die Tagesinfos (Status 6) des gewählten Mitarbeiters.
    ''' </summary>
    Public Sub tagesinfo_zeichnen(ByVal g As Graphics)
        If term Is Nothing Then Exit Sub
        Dim f12 As Font = schriftart(12)
        ' German weekday name from Kalender, followed by the date in German format.
        Dim text As String = Kalender.GetDayOfWeekName(Datum_Select) & ", " & Datum_Select.ToString("d. MMMM yyyy", New CultureInfo("de-DE"))
        g.DrawString(text, f12, New SolidBrush(schrift(12).color), 2, 2)
        ' Holiday text starts 10 pixels after the date.
        Dim x As Single = 2 + g.MeasureString(text, f12).Width + 10
        Dim feiertag_text As String = feiertag_name(Datum_Select.Date)
        If feiertag_text > "" Then g.DrawString(feiertag_text, schriftart(4), New SolidBrush(schrift(4).color), x, 2)

        Dim f11 As Font = schriftart(11)
        x = 2
        ' Day infos are lined up from left to right in a row below the date.
        Dim y As Single = 4 + f12.Height
        For Each t As Integer In tagesliste()
            If term(t).Status = 6 Then
                text = titelzeile(term(t).Text)
                Dim b As Single = g.MeasureString(text, f11).Width + 6
                ' Each label is 6 pixels wider than its text and 4 pixels apart from the next.
                g.FillRectangle(New SolidBrush(rahmen(balkenfarbe(t)).colorBack), x, y, b, f11.Height + 2)
                g.DrawString(text, f11, New SolidBrush(schrift(11).color), x + 3, y + 1)
                x += b + 4
            End If
        Next
    End Sub

    ''' <summary>
    ''' Terminliste des gewählten Tages und Mitarbeiters nach Uhrzeit; setzt term(t).y1/y2 auf das
    ''' Band jeder Zeile (alle anderen -1).
    ''' </summary>
    Public Sub termintext_zeichnen(ByVal g As Graphics)
        If term Is Nothing Then Exit Sub
        ' Entries not drawn in this pass keep y1 = y2 = -1.
        For t As Integer = 1 To ClassTerm.countTerm
            term(t).y1 = -1
            term(t).y2 = -1
        Next

        Dim f8 As Font = schriftart(8)
        Dim f9 As Font = schriftart(9)
        Dim f10 As Font = schriftart(10)
        Dim breite As Integer = formmain.PictureBoxTerminText.ClientSize.Width
        ' The time column is as wide as a full time range plus 12 pixels.
        Dim zeitbreite As Single = g.MeasureString("00:00 - 00:00", f10).Width + 12
        ' At least 20 pixels remain for text.
        Dim textbreite As Integer = CInt(Math.Max(breite - zeitbreite - 4, 20))
        Dim y As Single = 0
        Dim nr As Integer = 0
        For Each t As Integer In tagesliste()
            Dim titel As String = titelzeile(term(t).Text)
            Dim rest As String = ""
            ' rest is the text after the title line, trimmed of CR/LF at both ends. Example:
            ' "Meeting" + CrLf + "Room 2" gives the title "Meeting" and the rest "Room 2".
            If term(t).Text IsNot Nothing And Len(term(t).Text) > Len(titel) Then rest = Mid(term(t).Text, Len(titel) + 1).Trim(ControlChars.Cr, ControlChars.Lf)
            Dim h1 As Single = g.MeasureString(titel, f8, textbreite).Height
            Dim h2 As Single = 0
            If rest > "" Then h2 = g.MeasureString(rest, f9, textbreite).Height
            ' Row height is title plus rest, at least the time font height, plus 6 pixels.
            Dim hz As Single = Math.Max(h1 + h2, f10.Height) + 6

            ' Rows alternate between rahmen(26) and rahmen(27); the selected entry uses rahmen(28)
            ' instead.
            Dim farbe As Color = rahmen(26 + nr Mod 2).colorBack
            If ClassTermin.index > 0 And term(t).Referenz = ClassTermin.index Then farbe = rahmen(28).colorBack
            g.FillRectangle(New SolidBrush(farbe), 0, y, breite, hz)
            ' Day infos show no time range.
            If term(t).Status <> 6 Then
                g.DrawString(term(t).DatumBeginn.ToString("HH:mm") & " - " & term(t).DatumEnde.ToString("HH:mm"), f10, New SolidBrush(schrift(10).color), 4, y + 3)
            End If
            g.DrawString(titel, f8, New SolidBrush(schrift(8).color), New RectangleF(zeitbreite, y + 3, textbreite, h1))
            If rest > "" Then g.DrawString(rest, f9, New SolidBrush(schrift(9).color), New RectangleF(zeitbreite, y + 3 + h1, textbreite, h2))

            ' Inclusive band; for example, y 0 and hz 40 give y1 0 and y2 39.
            term(t).y1 = CInt(y)
            term(t).y2 = CInt(y + hz) - 1
            y += hz
            nr += 1
        Next
        ' The picture box only grows to fit the rows; it is never made smaller here.
        If y + 8 > formmain.PictureBoxTerminText.Height Then formmain.PictureBoxTerminText.Height = CInt(y) + 8
    End Sub

    ''' <summary>
    ''' Font aus schrift(n).
    ''' </summary>
    Private Function schriftart(ByVal n As Integer) As Font
        ' Style flags are stored as strings and count only when they equal "True".
        Dim stil As FontStyle = FontStyle.Regular
        If schrift(n).Bold = "True" Then stil = stil Or FontStyle.Bold
        If schrift(n).Italic = "True" Then stil = stil Or FontStyle.Italic
        If schrift(n).Underline = "True" Then stil = stil Or FontStyle.Underline
        If schrift(n).Strike = "True" Then stil = stil Or FontStyle.Strikeout
        Return New Font(schrift(n).font, schrift(n).Size, stil)
    End Function

    ''' <summary>
    ''' Name des eingeschalteten Feiertags an diesem Tag, sonst "".
    ''' </summary>
    Private Function feiertag_name(ByVal tag As Date) As String
        For t As Integer = 1 To feiertag_ende
            ' Only enabled holidays count; the first match in list order wins.
            If feiertag(t).enable = 1 And feiertag(t).datum.Date = tag.Date Then Return feiertag(t).name
        Next
        Return ""
    End Function

    ''' <summary>
    ''' Die Einträge des gewählten Mitarbeiters am gewählten Tag nach IndexSort.
    ''' </summary>
    Private Function tagesliste() As List(Of Integer)
        Dim liste As New List(Of Integer)
        For t As Integer = 1 To ClassTerm.countTerm
            ' Takes only entries of the chosen member whose start falls on the selected date.
            If term(t).Mitarbeiter = Class_Mitglieder.index And term(t).DatumBeginn.Date = Datum_Select.Date Then liste.Add(t)
        Next
        ' List.Sort is not stable, so entries with equal IndexSort may appear in any order.
        liste.Sort(Function(a, b) term(a).IndexSort.CompareTo(term(b).IndexSort))
        Return liste
    End Function

    Private Function term_im_monat(ByVal t As Integer, ByVal erster As Date) As Boolean
        ' The month and member-range check keeps the array indexes in bildaufbau within bounds.
        Return term(t).DatumBeginn.Year = erster.Year And term(t).DatumBeginn.Month = erster.Month And _
            term(t).Mitarbeiter >= 1 And term(t).Mitarbeiter <= mitglied_ende
    End Function

    ''' <summary>
    ''' rahmen-Index nach Status; Folgetage (Beginn 00:00, Termin begann früher) mit "bis".
    ''' </summary>
    Private Function balkenfarbe(ByVal t As Integer) As Integer
        ' A status outside 0..6 is treated as 0.
        Dim status As Integer = CInt(term(t).Status)
        If status < 0 Or status > 6 Then status = 0
        Dim r As Integer = term(t).Referenz
        ' A continuation day starts at 00:00 and its source entry in termin started earlier.
        If term(t).DatumBeginn.TimeOfDay = TimeSpan.Zero And r > 0 And r <= ClassTermin.count Then
            If termin(r).DatumBeginn < term(t).DatumBeginn Then Return 12 + 2 * status
        End If
        ' Example: status 2 gives 15, or 16 on a continuation day, so the indexes cover
        ' rahmen(11..24).
        Return 11 + 2 * status
    End Function

    Private Function minute_beginn(ByVal t As Integer) As Integer
        Return term(t).DatumBeginn.Hour * 60 + term(t).DatumBeginn.Minute
    End Function

    ''' <summary>
    ''' Endminute am Tag des Beginns; ein Ende am Folgetag zählt als 24:00.
    ''' </summary>
    Private Function minute_ende(ByVal t As Integer) As Integer
        ' An entry that ends on a later day is drawn up to 1440, the end of the start day.
        If term(t).DatumEnde.Date > term(t).DatumBeginn.Date Then Return 24 * 60
        Return term(t).DatumEnde.Hour * 60 + term(t).DatumEnde.Minute
    End Function

    Private Function zeit_x(ByVal minute As Integer) As Single
        ' Example: zeit_start 480 at 1 pixel per minute puts minute 540 at x = 40 + 60 = 100.
        Return zeit_xstart + (minute - zeit_start) * zeit_xmin
    End Function

    Private Function titelzeile(ByVal text As String) As String
        If text Is Nothing Then Return ""
        Dim i As Integer = InStr(text, vbLf)
        ' The title ends at the first CR or LF, whichever comes first; for "A" + CrLf + "B", i = 2
        ' and the result is "A".
        If InStr(text, vbCr) > 0 And (i = 0 Or InStr(text, vbCr) < i) Then i = InStr(text, vbCr)
        If i > 0 Then Return Microsoft.VisualBasic.Left(text, i - 1)
        Return text
    End Function
End Module

''' <summary>
''' Kalenderhilfen.
''' </summary>
Public Class Kalender
    ''' <summary>
    ''' Indexed by DayOfWeek, where Sunday is 0.
    ''' </summary>
    Public Shared Function GetDayOfWeekName(ByVal datum As Date) As String
        Dim namen() As String = {"Sonntag", "Montag", "Dienstag", "Mittwoch", "Donnerstag", "Freitag", "Samstag"}
        Return namen(datum.DayOfWeek)
    End Function
End Class
