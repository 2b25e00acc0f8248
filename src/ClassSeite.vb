''' <summary>
''' Holds the page layout for the schedule: page width and height, orientation, separator lines,
''' page count, the four margins, column width, row height and default font size. Every value is a
''' plain stored field. Nothing is derived, checked or converted here, so the code that reads these
''' values decides their units and meaning.
''' </summary>
Public Class ClassSeite
    ''' <summary>
    ''' A new page starts with all sizes and margins at 0 and both flags False until they are set.
    ''' </summary>
    Public Sub New()
    End Sub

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
    Private i11 As Single
    Private quer As Boolean
    Private trenn As Boolean

    ' Seitenbreite
    Public Property breite() As Single
        Get
            ' Width and height are stored as given. Switching querformat neither swaps nor
            ' recomputes them.
            Return i1
        End Get
        Set(ByVal Value As Single)
            i1 = Value
        End Set
    End Property

    ' Seitenhöhe
    Public Property höhe() As Single
        Get
            Return i2
        End Get
        Set(ByVal Value As Single)
            i2 = Value
        End Set
    End Property

    ' Orientierung
    Public Property querformat() As Boolean
        Get
            Return quer
        End Get
        Set(ByVal Value As Boolean)
            quer = Value
        End Set
    End Property
    Public Property trennlinien() As Boolean
        Get
            ' A flag of its own, independent of querformat; it only records whether separator
            ' lines are wanted.
            Return trenn
        End Get
        Set(ByVal Value As Boolean)
            trenn = Value
        End Set
    End Property

    ' Seitenanzahl der Terminplanung
    Public Property anzahl() As Single
        Get
            ' The page count is a Single, so it can hold a fraction; code that needs a whole
            ' number has to round it.
            Return i4
        End Get
        Set(ByVal Value As Single)
            i4 = Value
        End Set
    End Property

    ' Randeinstellungen
    'links
    Public Property randlinks() As Single
        Get
            ' The four margins use fields i5 to i8 in the order left, top, right, bottom. None of
            ' them is checked against breite or höhe.
            Return i5
        End Get
        Set(ByVal Value As Single)
            i5 = Value
        End Set
    End Property
    'oben
    Public Property randoben() As Single
        Get
            Return i6
        End Get
        Set(ByVal Value As Single)
            i6 = Value
        End Set
    End Property
    'rechts
    Public Property randrechts() As Single
        Get
            Return i7
        End Get
        Set(ByVal Value As Single)
            i7 = Value
        End Set
    End Property
    'unten
    Public Property randunten() As Single
        Get
            Return i8
        End Get
        Set(ByVal Value As Single)
            i8 = Value
        End Set
    End Property
    'Spaltenbreite
    Public Property spalten() As Single
        Get
            ' Column width and row height are single values for the whole page, not one per column
            ' or row.
            Return i9
        End Get
        Set(ByVal Value As Single)
            i9 = Value
        End Set
    End Property
    'Zeilenhöhe
    Public Property zeilen() As Single
        Get
            Return i10
        End Get
        Set(ByVal Value As Single)
            i10 = Value
        End Set
    End Property

    ' Standardschriftgröße
    Public Property Schriftgröße() As Single
        Get
            ' Kept apart from any ClassSchrift, so changing it alters no font entry.
            Return i11
        End Get
        Set(ByVal Value As Single)
            i11 = Value
        End Set
    End Property

End Class
