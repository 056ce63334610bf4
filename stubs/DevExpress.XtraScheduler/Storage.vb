' Stand-in for the DevExpress XtraScheduler data layer (SchedulerStorage, appointments, labels,
' statuses, resources, mappings): the members P1 calls, written from its callers.
Namespace DevExpress.XtraScheduler

    Public Enum AppointmentType
        Normal
        Pattern
        Occurrence
        ChangedOccurrence
        DeletedOccurrence
    End Enum
    Public Enum MappingConversionBehavior
        None
        InternalConvertion
        [Default]
    End Enum
    Public Enum ColorSavingType
        OleColor
        ArgbColor
        [Color]
    End Enum

    Public Interface ISchedulerMappingConverter
        Function Convert(obj As Object, targetType As Type, parameter As Object) As Object
        Function ConvertBack(obj As Object, targetType As Type, parameter As Object) As Object
    End Interface

    Public Interface IAppointmentStatus
        Property Id As Object
        Property DisplayName As String
        Property MenuCaption As String
        Property Color As Color
    End Interface
    Public Interface IAppointmentLabel
        Inherits IAppointmentStatus
    End Interface

    Public Class AppointmentStatus
        Implements IAppointmentStatus
        Public Property Id As Object Implements IAppointmentStatus.Id
        Public Property DisplayName As String Implements IAppointmentStatus.DisplayName
        Public Property MenuCaption As String Implements IAppointmentStatus.MenuCaption
        Public Property Color As Color Implements IAppointmentStatus.Color
    End Class
    Public Class AppointmentLabel
        Inherits AppointmentStatus
        Implements IAppointmentLabel
    End Class

    ''' <summary>Statuses/labels; an item without Id is found by its position.</summary>
    Public Class AppointmentStatusCollection
        Inherits List(Of IAppointmentStatus)
        Public Function GetById(key As Object) As IAppointmentStatus
            If key Is Nothing OrElse IsDBNull(key) Then Return Nothing
            Dim k = key.ToString()
            For i = 0 To Count - 1
                If If(Me(i).Id, i).ToString() = k Then Return Me(i)
            Next
            Return Nothing
        End Function
    End Class
    Public Class AppointmentLabelCollection
        Inherits AppointmentStatusCollection
        Public Overloads Sub Add(label As IAppointmentLabel)
            MyBase.Add(label)
        End Sub
    End Class

    Public Class Appointment
        Friend Storage As SchedulerStorage
        Private ReadOnly _f As New Dictionary(Of String, Object)
        Public Sub New(type As AppointmentType)
            Me.Type = type
        End Sub
        Public ReadOnly Property Type As AppointmentType
        Public ReadOnly Property CustomFields As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
        Private Function G(n As String) As Object
            Dim v As Object = Nothing
            _f.TryGetValue(n, v)
            Return v
        End Function
        Private Sub S(n As String, v As Object)
            ' An empty text counts as no text, so an edit form that changes nothing raises no change.
            If TypeOf v Is String AndAlso CStr(v) = "" Then v = Nothing
            Dim old = G(n)
            If Equals(old, v) Then Return
            _f(n) = v
            If Storage IsNot Nothing Then Storage.OnChanged(Me)
        End Sub
        Public Property Id As Object
            Get
                Return G("Id")
            End Get
            Friend Set(value As Object)
                _f("Id") = value
            End Set
        End Property
        Public Property Start As Date
            Get
                Return If(G("Start"), Date.Today)
            End Get
            Set(value As Date)
                S("Start", value)
            End Set
        End Property
        Public Property [End] As Date
            Get
                Return If(G("End"), Start)
            End Get
            Set(value As Date)
                S("End", value)
            End Set
        End Property
        ''' <summary>
        ''' Read-only in this stub and always computed as End minus Start. In DevExpress, Duration
        ''' can also be set, which moves End.
        ''' </summary>
        Public ReadOnly Property Duration As TimeSpan
            Get
                Return [End] - Start
            End Get
        End Property
        Public Property AllDay As Boolean
            Get
                Return If(G("AllDay"), False)
            End Get
            Set(value As Boolean)
                S("AllDay", value)
            End Set
        End Property
        Public Property Subject As String
            Get
                Return G("Subject")
            End Get
            Set(value As String)
                S("Subject", value)
            End Set
        End Property
        Public Property Description As String
            Get
                Return G("Description")
            End Get
            Set(value As String)
                S("Description", value)
            End Set
        End Property
        Public Property Location As String
            Get
                Return G("Location")
            End Get
            Set(value As String)
                S("Location", value)
            End Set
        End Property
        Public Property StatusKey As Object
            Get
                Return G("StatusKey")
            End Get
            Set(value As Object)
                S("StatusKey", value)
            End Set
        End Property
        Public Property LabelKey As Object
            Get
                Return G("LabelKey")
            End Get
            Set(value As Object)
                S("LabelKey", value)
            End Set
        End Property
        Public Property ResourceId As Object
            Get
                Return G("ResourceId")
            End Get
            Set(value As Object)
                S("ResourceId", value)
            End Set
        End Property
        Public Function Copy() As Appointment
            Dim c As New Appointment(Type)
            For Each kv In _f : c._f(kv.Key) = kv.Value : Next
            For Each kv In CustomFields : c.CustomFields(kv.Key) = kv.Value : Next
            Return c
        End Function
        ''' <summary>Takes the values of an edited copy (one change notification).</summary>
        Friend Sub Assign(src As Appointment)
            Dim st = Storage, changed = False
            Storage = Nothing
            For Each kv In src._f
                If kv.Key <> "Id" AndAlso Not Equals(G(kv.Key), kv.Value) Then _f(kv.Key) = kv.Value : changed = True
            Next
            Storage = st
            If changed AndAlso st IsNot Nothing Then st.OnChanged(Me)
        End Sub
    End Class

    Public Class AppointmentBaseCollection
        Inherits List(Of Appointment)
    End Class
    Public Class AppointmentCollection
        Inherits AppointmentBaseCollection
    End Class

    Public Class Resource
        Public Property Id As Object
        Public Property Caption As String
        Public Property Color As Color = Color.Empty
    End Class

    Public Class AppointmentCustomFieldMapping
        Public Sub New(name As String, member As String)
            Me.Name = name : Me.Member = member
        End Sub
        Public Property Name As String
        Public Property Member As String
    End Class

    Public Class AppointmentMappingInfo
        Public Property AppointmentId As String
        Public Property Start As String
        Public Property [End] As String
        Public Property Subject As String
        Public Property Description As String
        Public Property Location As String
        Public Property AllDay As String
        Public Property Type As String
        Public Property Status As String
        Public Property Label As String
        Public Property ResourceId As String
        Public Property StatusConverter As ISchedulerMappingConverter
        Public Property LabelConverter As ISchedulerMappingConverter
        Public Property StatusConversionBehavior As MappingConversionBehavior
        Public Property LabelConversionBehavior As MappingConversionBehavior
    End Class
    Public Class ResourceMappingInfo
        Public Property Id As String
        Public Property Caption As String
        Public Property Color As String
        Public Property Image As String
        Public Property ColorConverter As ISchedulerMappingConverter
        Public Property ColorConversionBehavior As MappingConversionBehavior
    End Class

    ''' <summary>Reads rows of a DataTable/DataView/BindingSource/list by member names.</summary>
    Friend Module DataRows
        Function Rows(ds As Object) As IList
            If TypeOf ds Is IListSource Then Return DirectCast(ds, IListSource).GetList()
            Return TryCast(ds, IList)
        End Function
        Function Val(row As Object, member As String) As Object
            If String.IsNullOrEmpty(member) Then Return Nothing
            Dim p = TypeDescriptor.GetProperties(row).Find(member, True)
            If p Is Nothing Then Return Nothing
            Dim v = p.GetValue(row)
            Return If(IsDBNull(v), Nothing, v)
        End Function
        Function Conv(row As Object, member As String, c As ISchedulerMappingConverter) As Object
            Dim v = Val(row, member)
            Return If(c Is Nothing, v, c.Convert(v, GetType(Object), row))
        End Function
        ''' <summary>
        ''' Ignores ColorSaving. A Color is taken as it is, and any other value is parsed as an
        ''' integer and read as ARGB. DevExpress reads the stored value according to ColorSaving,
        ''' for example as an OLE color.
        ''' </summary>
        Function ToColor(v As Object) As Color
            If TypeOf v Is Color Then Return v
            If v Is Nothing Then Return Color.Empty
            Dim i As Integer
            If Integer.TryParse(v.ToString(), i) Then Return Color.FromArgb(i)
            Return Color.Empty
        End Function
    End Module

    Public MustInherit Class PersistentStorageBase
        Protected _ds As Object
        ''' <summary>
        ''' Never read in this stub: setting DataSource always reloads, and the stub does not listen
        ''' for list-change notifications. In DevExpress, AutoReload decides whether changes in the
        ''' bound source reload the storage.
        ''' </summary>
        Public Property AutoReload As Boolean = True
        Public Property DataMember As String
        Public Property DataSource As Object
            Get
                Return _ds
            End Get
            Set(value As Object)
                _ds = value
                Reload()
            End Set
        End Property
        Friend MustOverride Sub Reload()
    End Class

    Public Class ResourceStorage
        Inherits PersistentStorageBase
        Private ReadOnly _added As New List(Of Resource)
        Public ReadOnly Property Mappings As New ResourceMappingInfo
        Public Property ColorSaving As ColorSavingType
        Public ReadOnly Property Items As New List(Of Resource)
        Public ReadOnly Property Count As Integer
            Get
                Return Items.Count
            End Get
        End Property
        Public Sub Add(r As Resource)
            _added.Add(r) : Items.Add(r)
        End Sub
        Public Sub Clear()
            _added.Clear() : Items.Clear()
        End Sub
        Public Function GetResourceById(id As Object) As Resource
            Return Items.FirstOrDefault(Function(r) r.Id IsNot Nothing AndAlso id IsNot Nothing AndAlso r.Id.ToString() = id.ToString())
        End Function
        Friend Overrides Sub Reload()
            Items.Clear()
            Dim rows = DataRows.Rows(_ds)
            If rows IsNot Nothing Then
                For Each row In rows
                    Dim c = DataRows.Conv(row, Mappings.Color, Mappings.ColorConverter)
                    Items.Add(New Resource With {.Id = DataRows.Val(row, Mappings.Id), .Caption = CStr(DataRows.Val(row, Mappings.Caption)), .Color = DataRows.ToColor(c)})
                Next
            End If
            Items.AddRange(_added)
        End Sub
    End Class

    Public Class AppointmentDependencyStorage
        Public Property AutoReload As Boolean
    End Class

    Public Class AppointmentStorage
        Inherits PersistentStorageBase
        Private ReadOnly _owner As SchedulerStorage
        Friend Sub New(owner As SchedulerStorage)
            _owner = owner
        End Sub
        Public ReadOnly Property Mappings As New AppointmentMappingInfo
        Public ReadOnly Property CustomFieldMappings As New List(Of AppointmentCustomFieldMapping)
        Public ReadOnly Property Labels As New AppointmentLabelCollection
        Public ReadOnly Property Statuses As New AppointmentStatusCollection
        Public ReadOnly Property Items As New AppointmentCollection
        Public ReadOnly Property Count As Integer
            Get
                Return Items.Count
            End Get
        End Property
        Default Public ReadOnly Property Item(i As Integer) As Appointment
            Get
                Return Items(i)
            End Get
        End Property
        Public Function Add(apt As Appointment) As Integer
            AddRange({apt})
            Return Items.Count - 1
        End Function
        ''' <summary>
        ''' In this stub, adding, removing or editing an appointment changes only the in-memory
        ''' Items list and never writes a row to the bound DataSource. In DevExpress, a bound
        ''' storage adds, updates and deletes the matching records in the source.
        ''' </summary>
        Public Sub AddRange(apts As Appointment())
            For Each a In apts : a.Storage = _owner : Items.Add(a) : Next
            _owner.OnInserted(apts)
        End Sub
        Public Function Remove(apt As Appointment) As Boolean
            If Not _owner.OnDeleting(apt) Then Return False
            Items.Remove(apt) : apt.Storage = Nothing
            _owner.OnDeleted(apt)
            Return True
        End Function
        Public Sub Clear()
            For Each a In Items : a.Storage = Nothing : Next
            Items.Clear()
            _owner.OnRefresh()
        End Sub
        Public Function CreateAppointment(type As AppointmentType) As Appointment
            Return New Appointment(type)
        End Function
        ''' <summary>
        ''' Starts with Clear, so appointments added through Add or AddRange are lost on every
        ''' reload. The resource Reload keeps manually added items in its separate _added list.
        ''' </summary>
        Friend Overrides Sub Reload()
            Clear()
            Dim rows = DataRows.Rows(_ds)
            If rows Is Nothing Then Return
            Dim m = Mappings
            For Each row In rows
                Dim a As New Appointment(If(DataRows.Val(row, m.Type), AppointmentType.Normal))
                a.Id = DataRows.Val(row, m.AppointmentId)
                a.Start = If(DataRows.Val(row, m.Start), Date.Today)
                a.End = If(DataRows.Val(row, m.End), a.Start)
                a.Subject = DataRows.Val(row, m.Subject)
                a.Description = DataRows.Val(row, m.Description)
                a.Location = DataRows.Val(row, m.Location)
                a.AllDay = If(DataRows.Val(row, m.AllDay), False)
                a.StatusKey = DataRows.Conv(row, m.Status, m.StatusConverter)
                a.LabelKey = DataRows.Conv(row, m.Label, m.LabelConverter)
                a.ResourceId = DataRows.Val(row, m.ResourceId)
                For Each cf In CustomFieldMappings : a.CustomFields(cf.Name) = DataRows.Val(row, cf.Member) : Next
                a.Storage = _owner
                Items.Add(a)
            Next
            _owner.OnRefresh()
        End Sub
    End Class

    Public Class PersistentObjectsEventArgs
        Inherits EventArgs
        Public Sub New(objects As IList)
            Me.Objects = objects
        End Sub
        Public ReadOnly Property Objects As IList
    End Class
    Public Class PersistentObjectCancelEventArgs
        Inherits CancelEventArgs
        Public Sub New(obj As Object)
            [Object] = obj
        End Sub
        Public ReadOnly Property [Object] As Object
    End Class

    Public Class FetchAppointmentsEventArgs
        Inherits EventArgs
        Public Sub New(interval As TimeInterval)
            Me.Interval = interval
        End Sub
        Public ReadOnly Property Interval As TimeInterval
        ''' <summary>
        ''' The stub never reads this value after the event is raised. In DevExpress, setting
        ''' ForceReload to true makes the storage reload its data for the fetched interval.
        ''' </summary>
        Public Property ForceReload As Boolean
    End Class

    <DesignerCategory("Component")>
    Public Class SchedulerStorage
        Inherits Component
        Implements ISupportInitialize
        Public Event AppointmentsChanged As EventHandler(Of PersistentObjectsEventArgs)
        Public Event AppointmentsInserted As EventHandler(Of PersistentObjectsEventArgs)
        Public Event AppointmentsDeleted As EventHandler(Of PersistentObjectsEventArgs)
        Public Event AppointmentDeleting As EventHandler(Of PersistentObjectCancelEventArgs)
        Public Event FetchAppointments As EventHandler(Of FetchAppointmentsEventArgs)
        ''' <summary>Raised after any change so that the attached controls redraw.</summary>
        Friend Event Refreshed As EventHandler

        Public Sub New()
            Appointments = New AppointmentStorage(Me)
        End Sub
        Public Sub New(container As IContainer)
            Me.New()
            container?.Add(Me)
        End Sub
        Public ReadOnly Property Appointments As AppointmentStorage
        Public ReadOnly Property Resources As New ResourceStorage
        Public ReadOnly Property AppointmentDependencies As New AppointmentDependencyStorage

        Public Function CreateAppointment(type As AppointmentType) As Appointment
            Return New Appointment(type)
        End Function
        Public Function CreateAppointment(type As AppointmentType, start As Date, [end] As Date, subject As String) As Appointment
            Return New Appointment(type) With {.Start = start, .End = [end], .Subject = subject}
        End Function
        Public Function CreateResource(id As Object, caption As String) As Resource
            Return New Resource With {.Id = id, .Caption = caption}
        End Function
        Public Sub SetAppointmentId(apt As Appointment, id As Object)
            apt.Id = id
        End Sub
        Public Sub RefreshData()
            If Appointments.DataSource IsNot Nothing Then Appointments.Reload()
            If Resources.DataSource IsNot Nothing Then Resources.Reload()
            OnRefresh()
        End Sub

        Friend Sub OnFetch(interval As TimeInterval)
            RaiseEvent FetchAppointments(Me, New FetchAppointmentsEventArgs(interval))
        End Sub
        Friend Sub OnRefresh()
            RaiseEvent Refreshed(Me, EventArgs.Empty)
        End Sub
        Friend Sub OnChanged(apt As Appointment)
            RaiseEvent AppointmentsChanged(Me, New PersistentObjectsEventArgs({apt}))
            OnRefresh()
        End Sub
        Friend Sub OnInserted(apts As Appointment())
            RaiseEvent AppointmentsInserted(Me, New PersistentObjectsEventArgs(apts))
            OnRefresh()
        End Sub
        Friend Function OnDeleting(apt As Appointment) As Boolean
            Dim e As New PersistentObjectCancelEventArgs(apt)
            RaiseEvent AppointmentDeleting(Me, e)
            Return Not e.Cancel
        End Function
        Friend Sub OnDeleted(apt As Appointment)
            RaiseEvent AppointmentsDeleted(Me, New PersistentObjectsEventArgs({apt}))
            OnRefresh()
        End Sub
        ''' <summary>Writes all appointments as VEVENTs of an iCalendar file.</summary>
        Public Sub ExportToICalendar(path As String)
            Dim esc = Function(t As String) If(t, "").Replace("\", "\\").Replace(";", "\;").Replace(",", "\,").Replace(vbCrLf, "\n").Replace(vbLf, "\n")
            Dim utc = Function(d As Date) d.ToUniversalTime().ToString("yyyyMMdd'T'HHmmss'Z'")
            Dim sb As New System.Text.StringBuilder("BEGIN:VCALENDAR" & vbCrLf & "VERSION:2.0" & vbCrLf & "PRODID:-//Zeiterfassung//Kalender//DE" & vbCrLf)
            For Each a In Appointments.Items
                Dim st = Appointments.Statuses.GetById(a.StatusKey)
                sb.Append("BEGIN:VEVENT" & vbCrLf & $"UID:{If(a.Id, Guid.NewGuid())}@zeiterfassung" & vbCrLf & $"DTSTAMP:{utc(Date.Now)}" & vbCrLf)
                sb.Append($"DTSTART:{utc(a.Start)}" & vbCrLf & $"DTEND:{utc(If(a.End < a.Start, a.Start, a.End))}" & vbCrLf & $"SUMMARY:{esc(a.Subject)}" & vbCrLf)
                If a.Description <> "" Then sb.Append($"DESCRIPTION:{esc(a.Description)}" & vbCrLf)
                If a.Location <> "" Then sb.Append($"LOCATION:{esc(a.Location)}" & vbCrLf)
                If st IsNot Nothing Then sb.Append($"CATEGORIES:{esc(st.DisplayName)}" & vbCrLf)
                sb.Append("END:VEVENT" & vbCrLf)
            Next
            sb.Append("END:VCALENDAR" & vbCrLf)
            IO.File.WriteAllText(path, sb.ToString(), New System.Text.UTF8Encoding(False))
        End Sub
        ''' <summary>
        ''' Both methods are empty, so setting DataSource inside an initialization block reloads at
        ''' once. In DevExpress, data loading is deferred until EndInit.
        ''' </summary>
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace
