''' <summary>
''' Extends ClassTermin with a reference number, a sort rank and two y values, plus shared counters
''' for the number of entries and a current index. sort ranks term(1) to term(countTerm) by
''' DatumBeginn and writes each entry's rank into IndexSort. For that reason countTerm must match
''' the filled part of term before sort runs.
''' </summary>
Public Class ClassTerm
    Inherits ClassTermin

    Private Shared i31 As Integer
    Private Shared i32 As Integer
    Private i21 As Integer
    Private i22 As Double
    Private i23 As Double
    Private i24 As Double
    Private i25 As Double
    Private i26 As Double
    Private i27 As Double
    Private i28 As Double
    Private i29 As Double
    Private i30 As Double
    Private s21 As String
    Private s22 As String
    Private s23 As String

    Public Sub New()

    End Sub

    Public Property Referenz() As Integer
        Get
            Return i21
        End Get
        Set(ByVal Value As Integer)
            i21 = Value
        End Set
    End Property

    '------------------------------------------------------------
    'ermittelt den Index für die Sortierung aller Termine nach Datum
    'Legt den Index in IndexSort der Terminklasse ab
    'Das Array terminSort enthält diesen Index aller Termine
    Public Property IndexSort() As Integer
        Get
            ' Held as a Double; CInt returns the whole rank that was assigned.
            Return CInt(i22)
        End Get
        Set(ByVal Value As Integer)
            i22 = Value
        End Set
    End Property

    Public Shared Property countTerm() As Integer
        Get
            Return i31
        End Get
        Set(ByVal Value As Integer)
            i31 = Value
        End Set
    End Property
    Public Shared Property IndexTerm() As Integer
        Get
            Return i32
        End Get
        Set(ByVal Value As Integer)
            i32 = Value
        End Set
    End Property

    Public Function sort()
        Dim i As Integer
        ' With countTerm at 0 or below, nothing is ranked and every IndexSort stays as it was.
        If countTerm > 0 Then
            Dim datumA(countTerm - 1) As Date
            Dim Index(countTerm - 1) As Integer
            For i = 0 To countTerm - 1
                ' term is indexed from 1 while the arrays start at 0, hence i + 1.
                datumA(i) = term(i + 1).DatumBeginn
                Index(i) = i
            Next
            ' Sorts the dates and carries each original position along. For example, begin dates
            ' of 5 Mar, 2 Jan and 10 Feb yield Index 1, 2, 0.
            Array.Sort(datumA, Index)
            For i = 0 To countTerm - 1
                ' Writes the ranks back starting at 1: term(2) gets 1, term(3) gets 2 and term(1)
                ' gets 3. Entries with equal dates get their ranks in no guaranteed order.
                term(Index(i) + 1).IndexSort = i + 1
            Next
        End If

    End Function

    ''' <summary>
    ''' Stored as a Double; CInt on read returns the whole number that was set.
    ''' </summary>
    Public Property y1() As Integer
        Get
            Return CInt(i23)
        End Get
        Set(ByVal Value As Integer)
            i23 = Value
        End Set
    End Property

    Public Property y2() As Integer
        Get
            Return CInt(i24)
        End Get
        Set(ByVal Value As Integer)
            i24 = Value
        End Set
    End Property
End Class
