Imports System.Drawing.Printing
Imports System.Reflection

Public Class DruckTest
    ''' <summary>
    ''' Druckt von bis wie PrintDocument.Print: Seite um Seite, solange HasMorePages; höchstens 20.
    ''' </summary>
    Private Function seiten(ByVal von As Date, ByVal bis As Date) As Integer
        Dim d As New FrmDruck
        d.DateTimePickerVon.Value = von
        d.DateTimePickerBis.Value = bis
        Datum_Select = von
        Dim seite As MethodInfo = GetType(FrmDruck).GetMethod("PrintDocument1_PrintPage", BindingFlags.NonPublic Or BindingFlags.Instance)
        For n As Integer = 1 To 20
            Dim e As New PrintPageEventArgs(Graphics.FromImage(New Bitmap(800, 1100)), Rectangle.Empty, Rectangle.Empty, d.PrintDocument1.DefaultPageSettings)
            seite.Invoke(d, {d.PrintDocument1, e})
            If Not e.HasMorePages Then Return n
        Next
        Return 20
    End Function

    <Fact>
    Public Sub Tage_drucken_letzter_Termin_auf_neuer_Seite_und_Bis_vor_Von()
        starten()
        seite.zeilen = 1 : seite.spalten = 1 : seite.Schriftgröße = 100
        termin(0).add(Today.AddHours(9))
        termin(ClassTermin.index).Text = "Kurz"
        termin(0).add(Today.AddHours(10))
        termin(ClassTermin.index).Text = "Lang" & vbCr & vbLf & String.Join(vbCrLf, Enumerable.Repeat("Zeile", 200))
        Termine_berechnen()
        'der letzte Termin passt nicht mehr in die Zelle und kommt auf die zweite Seite
        Assert.Equal(2, seiten(Today, Today))
        'ein Ende vor dem Anfang druckt nur den ersten Tag
        Assert.Equal(1, seiten(Today.AddDays(3), Today.AddDays(2)))
    End Sub
End Class
