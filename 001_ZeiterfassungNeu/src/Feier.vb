''' <summary>
''' Feiertag holds one holiday: its name, its date and whether the date is fixed or moves with
''' Easter. FeiertagLogic builds the holidays of one year and answers date lookups against them.
''' GetInstance caches one instance and rebuilds it when another year is asked for. Easter Sunday
''' comes from GetOsterSonntag, and every movable holiday is a day offset from it.
''' </summary>
Public Class Feiertag
    Private m_name As String
    Public Property Name() As String
        Get
            Return m_name
        End Get
        Set(ByVal value As String)
            m_name = value
        End Set
    End Property
    Private m_datum As Date
    Public Property Datum() As Date
        Get
            Return m_datum
        End Get
        Set(ByVal value As Date)
            m_datum = value
        End Set
    End Property
    Private m_isFix As Boolean
    Public Property IsFix() As Boolean
        Get
            Return m_isFix
        End Get
        Set(ByVal value As Boolean)
            m_isFix = value
        End Set
    End Property

    Public Sub New(ByVal isFix As Boolean, ByVal datum As Date, ByVal name As String)
        Me.IsFix = isFix
        Me.Datum = datum
        Me.Name = name
    End Sub
End Class

Public Class FeiertagLogic
    ''' <summary>
    ''' Holds only one year at a time, so alternating between two years rebuilds the list on every
    ''' switch.
    ''' </summary>
    Private Shared Instance As FeiertagLogic
    Private feiertage As List(Of Feiertag)
    Private year As Integer
    ''' <summary>
    ''' This constructor leaves the list unset, so the lookups only work on instances built with a
    ''' year.
    ''' </summary>
    Public Sub New()
    End Sub
    Public Property CurrentYear() As Integer
        Get
            Return Me.year
        End Get
        Set(ByVal value As Integer)
            Me.year = value
        End Set
    End Property
    Public Shared Function GetInstance(ByVal year As Integer) As FeiertagLogic
        If Instance Is Nothing OrElse Not (year = Instance.CurrentYear) Then
            Instance = New FeiertagLogic(year)
            Return Instance
        Else
            Return Instance
        End If
    End Function
    Public ReadOnly Property VariableFeiertage() As List(Of Feiertag)
        Get
            Return feiertage.FindAll(Function(f) Not (f.IsFix))
        End Get
    End Property
    Public Function isFeiertag(ByVal value As Date) As Boolean
        ' Only the date part is compared, so a time of day on either side does not matter.
        Return Not (Me.feiertage.Find(Function(f) f.Datum.Date = value.Date) Is Nothing)
    End Function
    Public Function GetFeiertagName(ByVal value As Date) As Feiertag
        ' Find returns the first match in insertion order, or Nothing. When a movable holiday
        ' falls on a fixed one, the fixed entry wins because it was added first.
        Return Me.feiertage.Find(Function(f) f.Datum.Date = value.Date)
    End Function
    Public ReadOnly Property FesteFeiertage() As List(Of Feiertag)
        Get
            Return feiertage.FindAll(Function(f) f.IsFix)
        End Get
    End Property
    Public Sub New(ByVal year As Integer)
        Me.CurrentYear = year
        Feiertage = New List(Of Feiertag)

        Feiertage.Add(New Feiertag(True, New Date(year, 1, 1), "Neujahr"))
        Feiertage.Add(New Feiertag(True, New Date(year, 1, 6), "Heilige Drei Könige"))
        Feiertage.Add(New Feiertag(True, New Date(year, 5, 1), "Tag der Arbeit"))
        Feiertage.Add(New Feiertag(True, New Date(year, 8, 15), "Mariä Himmelfahrt"))
        Feiertage.Add(New Feiertag(True, New Date(year, 10, 3), "Tag der dt. Einheit"))
        Feiertage.Add(New Feiertag(True, New Date(year, 10, 31), "Reformationstag"))
        Feiertage.Add(New Feiertag(True, New Date(year, 11, 1), "Allerheiligen "))
        Feiertage.Add(New Feiertag(True, New Date(year, 12, 25), "1. Weihnachtstag"))
        Feiertage.Add(New Feiertag(True, New Date(year, 12, 26), "2. Weihnachtstag"))

        ' The day and month passed in are overwritten inside GetOsterSonntag before they are used.
        Dim osterSonntag As Date = GetOsterSonntag(year, Now.Day, Now.Month)
        Feiertage.Add(New Feiertag(False, osterSonntag, "Ostersonntag"))
        Feiertage.Add(New Feiertag(False, osterSonntag.AddDays(-3), "Gründonnerstag"))
        Feiertage.Add(New Feiertag(False, osterSonntag.AddDays(-2), "Karfreitag"))
        Feiertage.Add(New Feiertag(False, osterSonntag.AddDays(1), "Ostermontag"))
        ' These are offsets from Easter Sunday: +39 is the Thursday in the sixth week after it,
        ' +49 and +50 are the seventh Sunday and Monday, and +60 is a Thursday.
        Feiertage.Add(New Feiertag(False, osterSonntag.AddDays(39), "Christi Himmelfahrt"))
        Feiertage.Add(New Feiertag(False, osterSonntag.AddDays(49), "Pfingstsonntag"))
        Feiertage.Add(New Feiertag(False, osterSonntag.AddDays(50), "Pfingstmontag"))
        Feiertage.Add(New Feiertag(False, osterSonntag.AddDays(60), "Fronleichnam"))

    End Sub
    ''' <summary>
    ''' Uses Gauss's Easter formula with its two April exceptions. Trace for 2024: a=10, b=0, c=1,
    ''' d=20, e=5, m=6, n=29, M_=24, Ntag=5. This gives d=4 and e=5, and 22+4+5=31, so the result is
    ''' 31 March.
    ''' </summary>
    Private Function GetOsterSonntag(ByVal Jahr As Integer, ByVal Tag As Integer, ByVal Monat As Integer) As Date
        Dim a, b, c, d, e, m, n, M_, Ntag As Integer
        a = Jahr Mod 19
        b = Jahr Mod 4
        c = Jahr Mod 7
        d = Jahr \ 100
        e = d \ 4
        m = (8 * d + 13) \ 25
        n = (38 - (d - e) + m) Mod 30
        M_ = (53 - n) Mod 30
        Ntag = (4 + d - e) Mod 7
        ' d and e are reused here. From this point they hold the formula's day offsets, not the
        ' century values.
        d = (19 * a + M_) Mod 30
        e = (2 * b + 4 * c + 6 * d + Ntag) Mod 7
        If (22 + d + e) <= 31 Then
            Tag = 22 + d + e
            Monat = 3
        Else
            Tag = d + e - 9
            Monat = 4
            ' An April result of 26 is moved to 19. A result of 25 is moved to 18 only when d is
            ' 28 and a is above 10, which keeps Easter on or before 25 April.
            If Tag = 26 Then
                Tag = 19
            ElseIf Tag = 25 Then
                If (d = 28) And (a > 10) Then Tag = 18
            End If
        End If
        Return New Date(Jahr, Monat, Tag)
    End Function
End Class
