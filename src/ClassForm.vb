''' <summary>
''' Carries the settings of one form: a name, a numeric Value, and two colours for background and
''' frame. Each is kept in its own field behind a plain property, and the class runs no logic of its
''' own.
''' </summary>
Public Class ClassForm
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
    Private col2 As Drawing.Color

    ''' <summary>
    ''' A new instance has name Nothing, Value 0 and both colours at the empty Drawing.Color until
    ''' they are assigned.
    ''' </summary>
    Public Sub New()
    End Sub

    ' Name der Form
    Public Property name() As String
        Get
            Return s1
        End Get
        Set(ByVal Value As String)
            s1 = Value
        End Set
    End Property

    ''' <summary>
    ''' Stored as Single, so fractional values are kept as given.
    ''' </summary>
    Public Property Value() As Single
        Get
            Return i1
        End Get
        Set(ByVal Value As Single)
            i1 = Value
        End Set
    End Property

    ' Hintergrundfarbe der Form
    Public Property colorBack() As Drawing.Color
        Get
            Return col1
        End Get
        Set(ByVal Value As Drawing.Color)
            col1 = Value
        End Set
    End Property

    Public Property colorFrame() As Drawing.Color
        Get
            Return col2
        End Get
        Set(ByVal Value As Drawing.Color)
            col2 = Value
        End Set
    End Property

End Class
