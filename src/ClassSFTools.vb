''' <summary>
''' Hilfsfunktionen: Meldungsfenster, Fehlerprotokoll, temporäres Verzeichnis.
''' </summary>
Public Class ClassSFTools
    Public Enum MyMessageBox
        Ok
        Frage
        Input
    End Enum

    Public Function MSG(ByVal titel As String, ByVal text As String, ByVal art As MyMessageBox) As String
        Return ""
    End Function

    Public Sub fehlerLog(ByVal text As String)
    End Sub

    Public ReadOnly Property PfadTemp() As String
        Get
            Return IO.Path.GetTempPath
        End Get
    End Property
End Class
