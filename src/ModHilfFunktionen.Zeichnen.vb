''' <summary>
''' Die Zeichenroutinen des Hauptfensters.
''' </summary>
Partial Module ModHilfFunktionen
    Public Sub bildaufbau(ByVal g As Graphics)
    End Sub

    Public Sub termingrafik(ByVal g As Graphics)
    End Sub

    Public Sub tagesinfo_zeichnen(ByVal g As Graphics)
    End Sub

    Public Sub termintext_zeichnen(ByVal g As Graphics)
    End Sub
End Module

''' <summary>
''' Kalenderhilfen.
''' </summary>
Public Class Kalender
    Public Shared Function GetDayOfWeekName(ByVal datum As Date) As String
        Return ""
    End Function
End Class
