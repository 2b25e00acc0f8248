''' <summary>
''' Checks that a fresh start shows the main window with MeineTermine.tpl, today's date, one member
''' and no full version.
''' </summary>
Public Class StartTest
    <Fact>
    Public Sub Start_zeigt_Hauptfenster_mit_Standarddatei_und_heute()
        Dim f As FrmMain = starten()
        Assert.True(f.Visible)
        Assert.EndsWith("MeineTermine.tpl", f.StatusBar1.Panels(0).Text)
        Assert.StartsWith("Aktuelle Datei: ", f.StatusBar1.Panels(0).Text)
        Assert.Equal(Today, Datum_Select.Date)
        Assert.Equal(1, mitglied_ende)
        Assert.False(vollversion)
    End Sub
End Class
