' Stand-in for the Task Scheduler 1.0 API (namespace TaskScheduler). Windows' task scheduler is a
' host that is not here: each task is kept as an XML file "<name>.job" in the folder
' <LocalApplicationData>/TaskScheduler. Running the tasks is the host's part, not done here.
Namespace TaskScheduler
    <Flags> Public Enum DaysOfTheWeek As Short
        Sunday = 1
        Monday = 2
        Tuesday = 4
        Wednesday = 8
        Thursday = 16
        Friday = 32
        Saturday = 64
    End Enum

    <Flags> Public Enum TaskFlags
        RunOnlyIfLoggedOn = &H2000
    End Enum

    Public Class ScheduledTasks
        Implements IDisposable

        Friend Shared ReadOnly Ordner As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "TaskScheduler")

        Public Sub New()
        End Sub

        ''' <summary>Only the local machine's tasks are kept; the computer name is not used.</summary>
        Public Sub New(computer As String)
        End Sub

        Public Function GetTaskNames() As String()
            If Not Directory.Exists(Ordner) Then Return New String() {}
            Return Directory.GetFiles(Ordner, "*.job").Select(Function(f) Path.GetFileName(f)).ToArray()
        End Function

        Public Function CreateTask(name As String) As Task
            If File.Exists(Task.Datei(name)) Then Throw New ArgumentException(String.Format("Der Task '{0}' ist bereits vorhanden.", name))
            Return New Task With {.Name = Task.OhneEndung(name)}
        End Function

        ''' <summary>Returns Nothing when no task of that name exists.</summary>
        Public Function OpenTask(name As String) As Task
            If Not File.Exists(Task.Datei(name)) Then Return Nothing
            Return Task.Laden(Task.Datei(name))
        End Function

        Public Function DeleteTask(name As String) As Boolean
            If Not File.Exists(Task.Datei(name)) Then Return False
            File.Delete(Task.Datei(name))
            Return True
        End Function

        ''' <summary>
        ''' Dispose is empty in this stub, whereas the library's ScheduledTasks releases its COM
        ''' connection to the scheduler here.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class Task
        Friend Property Name As String
        Public Property ApplicationName As String = ""
        Public Property Parameters As String = ""
        Public Property Comment As String = ""
        Public Property Creator As String = ""
        Public Property Flags As TaskFlags
        Public Property MaxRunTimeLimited As Boolean = True
        Friend ReadOnly Property AccountName As String = ""
        Public ReadOnly Property Triggers As New Triggers

        Friend Shared Function OhneEndung(name As String) As String
            Return If(name.EndsWith(".job", StringComparison.OrdinalIgnoreCase), name.Substring(0, name.Length - 4), name)
        End Function

        Friend Shared Function Datei(name As String) As String
            Return Path.Combine(ScheduledTasks.Ordner, OhneEndung(name) & ".job")
        End Function

        ''' <summary>The password is the host's business and is not kept.</summary>
        Public Sub SetAccountInformation(accountName As String, password As String)
            _AccountName = accountName
        End Sub

        Public Sub Save()
            Directory.CreateDirectory(ScheduledTasks.Ordner)
            Dim x As New XElement("Task", New XAttribute("Name", Name), New XAttribute("ApplicationName", ApplicationName),
                New XAttribute("Parameters", Parameters), New XAttribute("Comment", Comment), New XAttribute("Creator", Creator),
                New XAttribute("Flags", CInt(Flags)), New XAttribute("MaxRunTimeLimited", MaxRunTimeLimited), New XAttribute("Account", AccountName),
                Triggers.OfType(Of WeeklyTrigger).Select(Function(t) New XElement("WeeklyTrigger", New XAttribute("Hour", t.StartHour), New XAttribute("Minute", t.StartMinute), New XAttribute("Days", CInt(t.WeekDays)))))
            x.Save(Datei(Name))
        End Sub

        ''' <summary>Saves the task under a new name.</summary>
        Public Sub Save(name As String)
            Me.Name = OhneEndung(name)
            Save()
        End Sub

        ''' <summary>
        ''' Close does nothing in this stub, whereas the library's Close releases the task's
        ''' underlying COM object, so code that keeps using a task after Close works here but not
        ''' there.
        ''' </summary>
        Public Sub Close()
        End Sub

        Friend Shared Function Laden(datei As String) As Task
            Dim x = XElement.Load(datei)
            Dim t As New Task With {.Name = x.@Name, .ApplicationName = x.@ApplicationName, .Parameters = x.@Parameters, .Comment = x.@Comment,
                .Creator = x.@Creator, .Flags = CType(CInt(x.@Flags), TaskFlags), .MaxRunTimeLimited = CBool(x.@MaxRunTimeLimited), ._AccountName = x.@Account}
            For Each tr In x.<WeeklyTrigger>
                t.Triggers.Add(New WeeklyTrigger(CShort(tr.@Hour), CShort(tr.@Minute), CType(CShort(tr.@Days), DaysOfTheWeek)))
            Next
            Return t
        End Function

        Public Overrides Function ToString() As String
            Return String.Format("{0}: {1} {2}", Name, ApplicationName, Parameters)
        End Function
    End Class

    Public Class Triggers
        Inherits ObjectModel.Collection(Of Trigger)
    End Class

    Public MustInherit Class Trigger
        Friend Property StartHour As Short
        Friend Property StartMinute As Short
    End Class

    Public Class WeeklyTrigger
        Inherits Trigger

        Friend Property WeekDays As DaysOfTheWeek

        Public Sub New(hour As Short, minutes As Short, daysOfTheWeek As DaysOfTheWeek)
            StartHour = hour
            StartMinute = minutes
            WeekDays = daysOfTheWeek
        End Sub

        ''' <summary>German text as the Windows scheduler shows it, e.g. "Um 08:30 jeden Mo der Woche".</summary>
        Public Overrides Function ToString() As String
            Dim tage = {"So", "Mo", "Di", "Mi", "Do", "Fr", "Sa"}.Where(Function(t, i) (CInt(WeekDays) And (1 << i)) <> 0)
            Return String.Format("Um {0:00}:{1:00} jeden {2} der Woche", StartHour, StartMinute, String.Join(", ", tage))
        End Function
    End Class
End Namespace
