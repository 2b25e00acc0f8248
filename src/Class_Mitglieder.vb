''' <summary>
''' Ein Mitarbeiter: eine Zeile der Monatsübersicht. Der gemeinsame index ist der gewählte
''' Mitarbeiter.
''' </summary>
Public Class Class_Mitglieder
    ''' <summary>
    ''' s1 to s3 back name, team and team2. Each property reads and writes its field without checks,
    ''' so Nothing passes through unchanged.
    ''' </summary>
    Private s1 As String
    Private s2 As String
    Private s3 As String
    ''' <summary>
    ''' i1 to i4 are Double, so punkte, urlaubstage, schicht and punktebewertung can hold fractions
    ''' such as 0.5.
    ''' </summary>
    Private i1 As Double
    Private i2 As Double
    Private i3 As Double
    Private i4 As Double
    ''' <summary>
    ''' i5 is Shared, so a single value serves every instance, and the form reads and sets it
    ''' without an object.
    ''' </summary>
    Private Shared i5 As Integer

    Property name() As String
        Get
            Return s1
        End Get
        Set(ByVal Value As String)
            s1 = Value
        End Set
    End Property

    Property team() As String
        Get
            Return s2
        End Get
        Set(ByVal Value As String)
            s2 = Value
        End Set
    End Property

    Property team2() As String
        Get
            Return s3
        End Get
        Set(ByVal Value As String)
            s3 = Value
        End Set
    End Property

    Property punkte() As Double
        Get
            Return i1
        End Get
        Set(ByVal Value As Double)
            i1 = Value
        End Set
    End Property

    Property urlaubstage() As Double
        Get
            Return i2
        End Get
        Set(ByVal Value As Double)
            i2 = Value
        End Set
    End Property

    Property schicht() As Double
        Get
            Return i3
        End Get
        Set(ByVal Value As Double)
            i3 = Value
        End Set
    End Property

    Property punktebewertung() As Double
        Get
            Return i4
        End Get
        Set(ByVal Value As Double)
            i4 = Value
        End Set
    End Property

    ''' <summary>
    ''' The setter takes any value. FrmMain clamps the row number to 1..mitglied_ende after
    ''' assigning it, and the drop handlers copy this index into an appointment's Mitarbeiter.
    ''' </summary>
    Shared Property index() As Integer
        Get
            Return i5
        End Get
        Set(ByVal Value As Integer)
            i5 = Value
        End Set
    End Property
End Class
