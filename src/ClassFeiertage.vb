''' <summary>
''' One holiday entry: name, text, art, typ, an enable value and a date.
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
            ' Held as a Single, so any number is accepted, not only 0 and 1. The same holds for
            ' typ.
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
            ' Until it is set, this is Date.MinValue, the default for Date.
            Return datum1
        End Get
        Set(ByVal Value As Date)
            datum1 = Value
        End Set
    End Property

    Public Function berechnen(jahr_berechnung As Date)
        Dim i As Integer

        If Year(jahr_berechnung) <> Year(datum) Then
        End If
    End Function

End Class
