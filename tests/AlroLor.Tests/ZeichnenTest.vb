Imports System.Reflection

Public Class ZeichnenTest
    ''' <summary>
    ''' Drei Mitarbeiter; Termine (Datum, Dauer in Minuten, Mitarbeiter) werden über termin(0).add
    ''' angelegt und berechnet, dann wird das Hauptfenster gezeichnet.
    ''' </summary>
    Private Function vorbereiten(ByVal ParamArray termine() As Object) As FrmMain
        Dim f As FrmMain = starten()
        ' Members 2 and 3 are added next to the first member that starten gives.
        mitglied_ende = 3
        ReDim Preserve mitglied(4)
        init_mitglied(2)
        init_mitglied(3)
        ' The arguments come in triples of begin, minutes and member, and add makes each new
        ' appointment current through ClassTermin.index.
        For t As Integer = 0 To termine.Length - 1 Step 3
            termin(0).add(CDate(termine(t)))
            termin(ClassTermin.index).DatumEnde = CDate(termine(t)).AddMinutes(CInt(termine(t + 1)))
            termin(ClassTermin.index).Mitarbeiter = CInt(termine(t + 2))
            termin(ClassTermin.index).Text = "Termin " & ClassTermin.index
        Next
        ' Resetting the index to 0 leaves no appointment selected before drawing.
        ClassTermin.index = 0
        Termine_berechnen()
        f.Refresh()
        Application.DoEvents()
        Return f
    End Function

    Private Sub auslösen(ByVal c As Control, ByVal methode As String, ByVal e As EventArgs)
        GetType(Control).GetMethod(methode, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, New Object() {e})
    End Sub

    ''' <summary>
    ''' Links, rechts, oben, unten der Pixel in Farbe farbe.
    ''' </summary>
    Private Function umriss(ByVal bild As Bitmap, ByVal farbe As Color) As Rectangle
        ' The bounds start inverted, so if no pixel matches, r < l and the width comes out
        ' negative, for example -1 - Width.
        Dim l As Integer = bild.Width, r As Integer = -1, o As Integer = bild.Height, u As Integer = -1
        For x As Integer = 0 To bild.Width - 1
            For y As Integer = 0 To bild.Height - 1
                If bild.GetPixel(x, y).ToArgb = farbe.ToArgb Then
                    l = Math.Min(l, x) : r = Math.Max(r, x) : o = Math.Min(o, y) : u = Math.Max(u, y)
                End If
            Next
        Next
        Return Rectangle.FromLTRB(l, o, r, u)
    End Function

    <Fact>
    Public Sub Klick_auf_einen_Balken_der_Monatsübersicht_wählt_seinen_Tag_und_Mitarbeiter()
        ' tag10 is the 10th of the current month.
        Dim tag10 As Date = Today.AddDays(10 - Today.Day)
        Dim f As FrmMain = vorbereiten(tag10.AddHours(10), 60, 2)
        Assert.True(f.PanelTage.Height >= RectSelectAll.Height)
        Dim bild As New Bitmap(f.PictureBox1.ClientSize.Width, f.PictureBox1.ClientSize.Height)
        bildaufbau(Graphics.FromImage(bild))
        ' The bar is found by the fill colour of rahmen(11) in the month overview; its centre is
        ' then clicked.
        Dim balken As Rectangle = umriss(bild, rahmen(11).colorBack)
        Assert.True(balken.Width >= 0)
        auslösen(f.PictureBox1, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, balken.X + balken.Width \ 2, balken.Y + balken.Height \ 2, 0))
        Assert.Equal(tag10, Datum_Select.Date)
        Assert.Equal(2, Class_Mitglieder.index)
    End Sub

    <Fact>
    Public Sub Klick_auf_die_Zeitskala_gibt_die_Minute_des_gezeichneten_Balkens()
        Dim f As FrmMain = vorbereiten(Today.AddHours(10), 60, 1)
        Dim bild As New Bitmap(f.PictureBoxTerminGrafik.ClientSize.Width, f.PictureBoxTerminGrafik.ClientSize.Height)
        termingrafik(Graphics.FromImage(bild))
        ' Anfang und Ende des Balkens (Farbe "Termin Fest") unter dem Text
        Dim links As Integer = -1, rechts As Integer = -1
        For x As Integer = 0 To bild.Width - 1
            ' The scan runs five pixels above the bottom edge, below the text, and keeps the first
            ' and last pixels of the bar colour.
            If bild.GetPixel(x, bild.Height - 5).ToArgb = rahmen(11).colorBack.ToArgb Then
                If links < 0 Then links = x
                rechts = x
            End If
        Next
        Assert.True(links > 0)
        auslösen(f.PictureBoxTerminGrafik, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, (links + rechts) \ 2, 10, 0))
        ' The bar runs from 10:00 to 11:00, so its middle is about minute 630, with one minute
        ' allowed either way for pixel rounding.
        Assert.InRange(zeit_klick, 629, 631)
    End Sub

    <Fact>
    Public Sub Ziehen_am_rechten_Rand_verschiebt_das_Ende_um_die_Mausstrecke()
        Dim f As FrmMain = vorbereiten(Today.AddHours(10), 60, 1)
        termingrafik(Graphics.FromImage(New Bitmap(f.PictureBoxTerminGrafik.ClientSize.Width, f.PictureBoxTerminGrafik.ClientSize.Height)))
        doppelklick = 0
        ' Pixels follow (minute - zeit_start) * zeit_xmin + zeit_xstart. rand lies one pixel left
        ' of the 11:00 end, and strecke covers 31 minutes of pixels.
        Dim rand As Integer = CInt((11 * 60 - zeit_start) * zeit_xmin + zeit_xstart) - 1
        Dim strecke As Integer = CInt(31 * zeit_xmin)
        auslösen(f.PictureBoxTerminGrafik, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, rand, 40, 0))
        Assert.Same(Cursors.PanEast, f.Cursor)
        auslösen(f.PictureBoxTerminGrafik, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, rand + strecke, 40, 0))
        auslösen(f.PictureBoxTerminGrafik, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, rand + strecke, 40, 0))
        ' The drag to the right is expected to set the end to 11:30.
        Assert.Equal(Today.AddMinutes(11 * 60 + 30), termin(1).DatumEnde)
    End Sub

    <Fact>
    Public Sub Ablegen_auf_eine_Zeile_der_Tagesliste_hängt_den_Termin_an_diesen_an()
        Dim f As FrmMain = vorbereiten(Today.AddHours(9), 60, 1, Today.AddHours(14), 60, 1, Today.AddDays(1).AddHours(8), 30, 2)
        Dim ziel As ClassTerm = Nothing
        For t As Integer = 1 To ClassTerm.countTerm
            If term(t).Referenz = 2 Then ziel = term(t)
            ' Appointment 3 is tomorrow's, so its entry has no rows in today's list.
            If term(t).Referenz = 3 Then Assert.True(term(t).y1 < 0 And term(t).y2 < 0)
        Next
        Assert.True(ziel.y2 > ziel.y1)
        ' The drop arguments carry no coordinates, so the real cursor is placed on the row of
        ' appointment 2 (14:00 to 15:00).
        Cursor.Position = f.PictureBoxTerminText.PointToScreen(New Point(20, (ziel.y1 + ziel.y2) \ 2))
        auslösen(f.PictureBoxTerminText, "OnDragDrop", New DragEventArgs(New DataObject(DataFormats.Text, "Termin 3"), 0, 0, 0, DragDropEffects.Move, DragDropEffects.Move))
        ' Appointment 3 is expected to begin at 15:00, the end of its target, and to take member 1
        ' from the target.
        Assert.Equal(Today.AddHours(15), termin(3).DatumBeginn)
        Assert.Equal(1, termin(3).Mitarbeiter)
    End Sub

    <Fact>
    Public Sub Wochentag_deutsch()
        ' 1 January 2025 is a Wednesday and 5 January a Sunday.
        Assert.Equal("Mittwoch", Kalender.GetDayOfWeekName(#1/1/2025#))
        Assert.Equal("Sonntag", Kalender.GetDayOfWeekName(#1/5/2025#))
    End Sub
End Class
