''' <summary>
''' Holds one holiday entry (name, text, enable value, typ, art and date) and can carry its date
''' over into another year. berechnen rewrites datum in place. An entry with typ 2 keeps its
''' distance in days from Easter Sunday, which the shared ostersonntag computes, and any other typ
''' keeps its month and day. Callers set datum first, call berechnen, then read the shifted date
''' back through datum.
''' </summary>
Public Class ClassFeiertage
    Private i1 As Single
    Private i2 As Single
    Private i3 As Single
    Private i4 As Single
    Private i5 As Single
    Private i6 As Single
    Private i7 As Single
    Private i8 As Single
    Private i9 As Single
    Private i10 As Single
    Private s1 As String
    Private s2 As String
    Private s3 As String
    Private datum1 As Date
    Private Shared i11 As Integer
    Public Sub New()

    End Sub

    Public Property name() As String
        Get
            Return s1
        End Get
        Set(ByVal Value As String)
            s1 = Value
        End Set
    End Property

    ' Texteigenschaft
    Public Property text() As String
        Get
            Return s2
        End Get
        Set(ByVal Value As String)
            s2 = Value
        End Set
    End Property

    Public Property enable() As Single
        Get
            Return i1
        End Get
        Set(ByVal Value As Single)
            i1 = Value
        End Set
    End Property

    Public Property typ() As Single
        Get
            Return i2
        End Get
        Set(ByVal Value As Single)
            i2 = Value
        End Set
    End Property

    Public Property art() As String
        Get
            Return s3
        End Get
        Set(ByVal Value As String)
            s3 = Value
        End Set
    End Property

    Public Property datum() As Date
        Get
            Return datum1
        End Get
        Set(ByVal Value As Date)
            datum1 = Value
        End Set
    End Property

    ''' <summary>
    ''' Bringt den Feiertag in das Jahr von jahr_berechnung: ein festes Datum auf denselben Tag,
    ''' typ 2 mit demselben Abstand zum Ostersonntag.
    ''' </summary>
    Public Function berechnen(jahr_berechnung As Date)
        Dim i As Integer

        ' Only a change of year moves the date, so a second call for the same year leaves datum as
        ' it is.
        If Year(jahr_berechnung) <> Year(datum) Then
            If typ = 2 Then
                ' Offset from Easter of the entry's current year: 2024-05-09 minus 2024-03-31
                ' gives 39.
                i = CInt(datum.Date.Subtract(ostersonntag(Year(datum))).TotalDays)
                ' Adds the offset to the target year's Easter: 2025-04-20 plus 39 gives
                ' 2025-05-29.
                datum = ostersonntag(Year(jahr_berechnung)).AddDays(i)
            Else
                ' DateSerial rolls an overflowing day forward, so 29 February carried into a
                ' non-leap year becomes 1 March.
                datum = DateSerial(Year(jahr_berechnung), Month(datum), Microsoft.VisualBasic.Day(datum))
            End If
        End If
    End Function

    ''' <summary>
    ''' Ostersonntag eines Jahres (gregorianischer Kalender).
    ''' </summary>
    Public Shared Function ostersonntag(ByVal jahr As Integer) As Date
        Dim a As Integer = jahr Mod 19
        Dim b As Integer = jahr \ 100
        Dim c As Integer = jahr Mod 100
        ' Every division here is an integer division. For 2024, a = 10, b = 20 and c = 24 give d =
        ' 4, and the next line gives e = 5.
        Dim d As Integer = (19 * a + b - b \ 4 - (b - (b + 8) \ 25 + 1) \ 3 + 15) Mod 30
        Dim e As Integer = (32 + 2 * (b Mod 4) + 2 * (c \ 4) - d - c Mod 4) Mod 7
        Dim f As Integer = (a + 11 * d + 22 * e) \ 451
        ' For 2024 the sum d + e - 7 * f + 114 is 123 with f = 0, so the month is 123 \ 31 = 3 and
        ' the day is 123 Mod 31 + 1 = 31, which is 31 March.
        Dim monat As Integer = (d + e - 7 * f + 114) \ 31
        Dim tag As Integer = (d + e - 7 * f + 114) Mod 31 + 1
        Return New Date(jahr, monat, tag)
    End Function

End Class
