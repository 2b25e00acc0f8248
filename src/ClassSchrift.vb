''' <summary>
''' Holds one font setting: a name, the font family, colour, size, and four style values for
''' underline, italic, bold and strikethrough. Each value sits in its own private field behind a
''' plain property. Nothing is checked here, and nothing is combined into a Drawing.Font.
''' </summary>
Public Class ClassSchrift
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
    Private s4 As String
    Private s5 As String
    Private s6 As String
    Private r1, r2, r3 As Integer
    Private g1, g2, g3 As Integer
    Private b1, b2, b3 As Integer
    Private col1 As Drawing.Color
    Public Sub New()
    End Sub

    ''' <summary>
    ''' name is backed by s6 and font by s1, so the entry's name and the font family are independent
    ''' strings.
    ''' </summary>
    Public Property name() As String
        Get
            Return s6
        End Get
        Set(ByVal Value As String)
            s6 = Value
        End Set
    End Property
    ' Schriftart
    Public Property font() As String
        Get
            Return s1
        End Get
        Set(ByVal Value As String)
            s1 = Value
        End Set
    End Property
    ' Schriftfarbe
    Public Property color() As Drawing.Color
        Get
            ' Stays the empty Drawing.Color until a colour is assigned.
            Return col1
        End Get
        Set(ByVal Value As Drawing.Color)
            col1 = Value
        End Set
    End Property

    ' Schriftgröße
    Public Property Size() As Integer
        Get
            ' Size lives in the Single i1. Values written through this property are whole numbers,
            ' so CInt returns them unchanged.
            Return CInt(i1)
        End Get
        Set(ByVal Value As Integer)
            i1 = Value
        End Set
    End Property

    ' Schrift unterstrichen
    Public Property Underline() As String
        Get
            ' The style values are strings, not Boolean. Whatever text is assigned comes back as
            ' it is, and an unset one is Nothing.
            Return s2
        End Get
        Set(ByVal Value As String)
            s2 = Value
        End Set
    End Property

    ' Schrift kursiv
    Public Property Italic() As String
        Get
            Return s3
        End Get
        Set(ByVal Value As String)
            s3 = Value
        End Set
    End Property

    ' Schrift fett
    Public Property Bold() As String
        Get
            Return s4
        End Get
        Set(ByVal Value As String)
            s4 = Value
        End Set
    End Property

    ' Schrift durchstrichen
    Public Property Strike() As String
        Get
            Return s5
        End Get
        Set(ByVal Value As String)
            s5 = Value
        End Set
    End Property


End Class
