''' <summary>
''' Keeps program-wide settings in shared fields, so all code reads and writes one set of values
''' without creating an instance: trial days, trial flag, name, application path, version and wort.
''' </summary>
Public Class ClassProgramm
    Private Shared i1, i2 As Integer
    Private Shared s1, s2, s3 As String
    Private Shared bool1 As Boolean

    ''' <summary>
    ''' Because the field is shared, a value set here stays visible to every caller in the process
    ''' until it is set again.
    ''' </summary>
    Public Shared Property TrialTage() As Integer
        Get
            Return i1
        End Get
        Set(ByVal Value As Integer)
            i1 = Value
        End Set
    End Property

    Public Shared Property wort() As Integer
        Get
            Return i2
        End Get
        Set(ByVal Value As Integer)
            i2 = Value
        End Set
    End Property

    Public Shared Property name() As String
        Get
            Return s1
        End Get
        Set(ByVal Value As String)
            s1 = Value
        End Set
    End Property

    Public Shared Property appPath() As String
        Get
            Return s2
        End Get
        Set(ByVal Value As String)
            s2 = Value
        End Set
    End Property

    Public Shared Property version() As String
        Get
            Return s3
        End Get
        Set(ByVal Value As String)
            s3 = Value
        End Set
    End Property

    ''' <summary>
    ''' Starts as False until it is set.
    ''' </summary>
    Public Shared Property trial() As Boolean
        Get
            Return bool1
        End Get
        Set(ByVal Value As Boolean)
            bool1 = Value
        End Set
    End Property
End Class
