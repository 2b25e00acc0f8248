''' <summary>
''' Holds one appointment or task record as plain properties. Through its shared index and count it
''' also manages an external array termin whose slots 1 to count hold the records. add grows that
''' array, fills a new last slot with defaults and makes it current. delete removes the current slot
''' by copying each later record's values down one place. raster snaps the current record's begin
''' and end to the zeit_raster minute grid. index and count are shared, so every instance sees one
''' selection and one total. delete and raster therefore need index to point at a filled slot first.
''' </summary>
Public Class ClassTermin
    ' Enthält Eigenschaften eines Termine, Aufgaben (-gruppe), Serie (?), Arbeitsablauf
    Private i1 As Double 'Serientyp / Status
    Private i2 As Double 'Serienrate
    Private i3 As Double 'Serientag 
    Private i4 As Double 'Status 
    Private i5 As Double 'Kategorie
    Private i6 As Double 'Erinnerung
    Private i7 As Double 'Ende Typ
    Private i8 As Double 'Ende Wiederhohlungn
    Private i9 As Integer 'Mitarbeiter
    Private i10 As Double 'Extra Integer
    ''' <summary>
    ''' Being shared, this is a single selection for the whole list; delete sets it back to 0, which
    ''' makes a later delete do nothing until index is set again.
    ''' </summary>
    Private Shared i11 As Integer 'Index: Startet bei 1
    Private Shared i12 As Integer 'Gesamtzahl: Servers 0 = none !!!

    Private i13 As Integer
    Private i14 As Integer
    Private i15 As Integer

    Private s1 As String
    Private s2 As String
    Private s3 As String

    Private datum1 As Date
    Private datum2 As Date
    Private datum3 As Date
    Private datum4 As Date

    Private zeit1 As TimeSpan

    Property Titel() As String
        Get
            Return s1
        End Get
        Set(ByVal Value As String)
            s1 = Value
        End Set
    End Property

    Property Text() As String
        Get
            Return s2
        End Get
        Set(ByVal Value As String)
            s2 = Value
        End Set
    End Property

    Property Programmstart() As String
        Get
            Return s3
        End Get
        Set(ByVal Value As String)
            s3 = Value
        End Set
    End Property

    Property Serientyp() As Double
        Get
            Return i1
        End Get
        Set(ByVal Value As Double)
            i1 = Value
        End Set
    End Property

    Property SerienWiederholrate() As Double
        Get
            Return i2
        End Get
        Set(ByVal Value As Double)
            i2 = Value
        End Set
    End Property

    Property SerienWiederholtag() As Double
        Get
            Return i3
        End Get
        Set(ByVal Value As Double)
            i3 = Value
        End Set
    End Property

    Property Status() As Double
        Get
            Return i4
        End Get
        Set(ByVal Value As Double)
            i4 = Value
        End Set
    End Property

    Property Kategorie() As Double
        Get
            Return i5
        End Get
        Set(ByVal Value As Double)
            i5 = Value
        End Set
    End Property

    Property Erinnerungszeit() As Double
        Get
            Return i6
        End Get
        Set(ByVal Value As Double)
            i6 = Value
        End Set
    End Property

    Property EndeTyp() As Double
        Get
            Return i7
        End Get
        Set(ByVal Value As Double)
            i7 = Value
        End Set
    End Property

    Property EndeWiederholungen() As Double
        Get
            Return i8
        End Get
        Set(ByVal Value As Double)
            i8 = Value
        End Set
    End Property

    Property Mitarbeiter() As Integer
        Get
            Return i9
        End Get
        Set(ByVal Value As Integer)
            i9 = Value
        End Set
    End Property

    ''' <summary>
    ''' The value is stored in a Double field but only ever set from an Integer, so CInt returns it
    ''' unchanged.
    ''' </summary>
    Property Extra() As Integer
        Get
            Return CInt(i10)
        End Get
        Set(ByVal Value As Integer)
            i10 = Value
        End Set
    End Property

    Property Bereinigen() As Integer
        Get
            Return i13
        End Get
        Set(ByVal Value As Integer)
            i13 = Value
        End Set
    End Property

    Property TerminVor() As Integer
        Get
            Return i14
        End Get
        Set(ByVal Value As Integer)
            i14 = Value
        End Set
    End Property

    Property TerminNach() As Integer
        Get
            Return i15
        End Get
        Set(ByVal Value As Integer)
            i15 = Value
        End Set
    End Property

    Property DatumBeginn() As Date
        Get
            Return datum1
        End Get
        Set(ByVal Value As Date)
            datum1 = Value
        End Set
    End Property

    Property DatumEnde() As Date
        Get
            Return datum2
        End Get
        Set(ByVal Value As Date)
            datum2 = Value
        End Set
    End Property

    Property DatumSerienende() As Date
        Get
            Return datum3
        End Get
        Set(ByVal Value As Date)
            datum3 = Value
        End Set
    End Property

    Property DatumErinnerung() As Date
        Get
            Return datum4
        End Get
        Set(ByVal Value As Date)
            datum4 = Value
        End Set
    End Property

    Shared Property index() As Integer
        Get
            Return i11
        End Get
        Set(ByVal Value As Integer)
            i11 = Value
        End Set
    End Property

    Shared Property count() As Integer
        Get
            Return i12
        End Get
        Set(ByVal Value As Integer)
            i12 = Value
        End Set
    End Property

    Function delete()
        ' An index of 0 or below means nothing is selected, so the call changes nothing.
        If index > 0 Then
            ' When the current record is the last one, there is nothing to shift and only the last
            ' slot is cleared.
            If index < count Then
                ' This copies values, not references, so each slot keeps its own object. For
                ' example, with count 4 and index 2, slot 3 moves into 2 and slot 4 into 3, then
                ' slot 4 is cleared. Every instance property is listed here, so a new property
                ' must be added to keep it from being left behind.
                For i As Integer = index To count - 1
                    termin(i).DatumBeginn = termin(i + 1).DatumBeginn
                    termin(i).DatumEnde = termin(i + 1).DatumEnde
                    termin(i).DatumErinnerung = termin(i + 1).DatumErinnerung
                    termin(i).DatumSerienende = termin(i + 1).DatumSerienende
                    termin(i).EndeTyp = termin(i + 1).EndeTyp
                    termin(i).EndeWiederholungen = termin(i + 1).EndeWiederholungen
                    termin(i).Erinnerungszeit = termin(i + 1).Erinnerungszeit
                    termin(i).Kategorie = termin(i + 1).Kategorie
                    termin(i).Programmstart = termin(i + 1).Programmstart
                    termin(i).Serientyp = termin(i + 1).Serientyp
                    termin(i).SerienWiederholrate = termin(i + 1).SerienWiederholrate
                    termin(i).SerienWiederholtag = termin(i + 1).SerienWiederholtag
                    termin(i).Status = termin(i + 1).Status
                    termin(i).Text = termin(i + 1).Text
                    termin(i).Titel = termin(i + 1).Titel
                    termin(i).Mitarbeiter = termin(i + 1).Mitarbeiter
                    termin(i).Extra = termin(i + 1).Extra
                    termin(i).Bereinigen = termin(i + 1).Bereinigen
                    termin(i).TerminNach = termin(i + 1).TerminNach
                    termin(i).TerminVor = termin(i + 1).TerminVor
                Next
            End If
            termin(count) = Nothing
            count -= 1
            index = 0
            ' This keeps the upper bound one above count, as add does, so slot 0 and one slot past
            ' the end stay unused. For example, count 3 gives bounds 0 to 4.
            ReDim Preserve termin(count + 1)
        End If
    End Function

    Function add(ByVal datum As Date)
        ' Count is raised first, so the new record lands in the next free slot and index selects
        ' it for a following raster call.
        count += 1
        index = count
        ReDim Preserve termin(count + 1)
        termin(index) = New ClassTermin
        ' Begin, end and series end all start at the same moment. DatumErinnerung and Bereinigen
        ' are not set, so they keep their type defaults.
        termin(index).DatumBeginn = datum
        termin(index).DatumEnde = datum
        termin(index).DatumSerienende = datum
        termin(index).Erinnerungszeit = 0
        termin(index).Kategorie = 0
        termin(index).Serientyp = 0
        termin(index).SerienWiederholrate = 1
        termin(index).SerienWiederholtag = 0
        termin(index).Status = 0
        termin(index).Text = ""
        termin(index).Titel = ""
        termin(index).Programmstart = ""
        termin(index).EndeTyp = 1
        termin(index).EndeWiederholungen = 1
        ' The record is tagged with the index that Class_Mitglieder currently holds.
        termin(index).Mitarbeiter = Class_Mitglieder.index
        termin(index).Extra = 0
        termin(index).TerminVor = 0
        termin(index).TerminNach = 0
    End Function

    Function raster()
        Dim minuten As Integer
        ' This gives minutes since midnight. Seconds are not counted, so they survive the round
        ' trip below.
        minuten = termin(index).DatumBeginn.Hour * 60 + termin(index).DatumBeginn.Minute
        termin(index).DatumBeginn = termin(index).DatumBeginn.AddMinutes(-minuten)
        ' Integer division rounds down to a multiple of the grid. For example, with a 15-minute
        ' grid, 10:37 gives 637 minutes, then 42 steps, then 630, which is 10:30.
        minuten = (minuten \ zeit_raster) * zeit_raster
        termin(index).DatumBeginn = termin(index).DatumBeginn.AddMinutes(minuten)

        minuten = termin(index).DatumEnde.Hour * 60 + termin(index).DatumEnde.Minute
        ' The end time is snapped the same way, always downward, so it can fall onto or before the
        ' snapped begin.
        termin(index).DatumEnde = termin(index).DatumEnde.AddMinutes(-minuten)
        minuten = (minuten \ zeit_raster) * zeit_raster
        termin(index).DatumEnde = termin(index).DatumEnde.AddMinutes(minuten)

        ' Termin kleiner Raster löschen, umsetzen
        If termin(index).DatumEnde <= termin(index).DatumBeginn Then
            ' A record with no length after snapping gets exactly one grid step. For example,
            ' begin 10:30 and end 10:40 on a 15-minute grid both snap to 10:30, so the end becomes
            ' 10:45.
            termin(index).DatumEnde = termin(index).DatumBeginn.AddMinutes(zeit_raster)
        End If
    End Function

End Class
