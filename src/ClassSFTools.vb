''' <summary>
''' Hilfsfunktionen: Meldungsfenster, Fehlerprotokoll, temporäres Verzeichnis.
''' </summary>
Public Class ClassSFTools
    Public Enum MyMessageBox
        Ok
        Frage
        Input
    End Enum

    ''' <summary>
    ''' Zeigt FrmMsg. Ok: nur der Ok-Knopf; Frage: Ja/Nein, gibt "ja" oder "nein" zurück;
    ''' Input: das Eingabefeld, gibt dessen Text zurück.
    ''' </summary>
    Public Function MSG(ByVal titel As String, ByVal text As String, ByVal art As MyMessageBox) As String
        Dim frm As New FrmMsg
        frm.TextTitel.Text = titel
        frm.TextBox1.Text = text
        frm.TextBoxEingabe.Text = ""
        frm.TextBoxEingabe.Visible = (art = MyMessageBox.Input)
        frm.ButtonOk.Visible = (art <> MyMessageBox.Frage)
        frm.ButtonJa.Visible = (art = MyMessageBox.Frage)
        frm.ButtonNein.Visible = (art = MyMessageBox.Frage)
        frm.ShowDialog()
        MSG = frm.TextBoxEingabe.Text
        frm.Dispose()
    End Function

    ''' <summary>
    ''' Hängt eine Zeile mit Datum und Uhrzeit an AlroLor.log im Anwendungsdatenverzeichnis an.
    ''' </summary>
    Public Sub fehlerLog(ByVal text As String)
        Dim ordner As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
        Try
            IO.Directory.CreateDirectory(ordner)
            IO.File.AppendAllText(IO.Path.Combine(ordner, "AlroLor.log"), Now & " " & text & vbNewLine)
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Das Verzeichnis für temporäre Dateien, ohne Trennzeichen am Ende (die Aufrufer hängen "\" an).
    ''' </summary>
    Public ReadOnly Property PfadTemp() As String
        Get
            Return IO.Path.GetTempPath.TrimEnd(IO.Path.DirectorySeparatorChar)
        End Get
    End Property
End Class
