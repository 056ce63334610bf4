' Stand-in for the DevExpress XtraScheduler appointment edit form (UI.AppointmentForm) and its
' editors: the members P1's CustomAppointmentForm uses. The form edits a copy of the appointment
' and applies it on OK.
Namespace DevExpress.XtraScheduler.UI

    Public Class AppointmentFormController
        Public Sub New(control As SchedulerControl, apt As Appointment)
            Me.Control = control : SourceAppointment = apt : EditedAppointmentCopy = apt.Copy()
        End Sub
        Public ReadOnly Property Control As SchedulerControl
        Public ReadOnly Property SourceAppointment As Appointment
        Public ReadOnly Property EditedAppointmentCopy As Appointment
        Public ReadOnly Property DisplayStart As Date
            Get
                Return EditedAppointmentCopy.Start
            End Get
        End Property
        Public ReadOnly Property DisplayEnd As Date
            Get
                Return EditedAppointmentCopy.End
            End Get
        End Property
        Public ReadOnly Property AllDay As Boolean
            Get
                Return EditedAppointmentCopy.AllDay
            End Get
        End Property
        Public Sub ApplyChanges()
            SourceAppointment.Assign(EditedAppointmentCopy)
        End Sub
    End Class

    ''' <summary>Status (ShowTimeAs) or label list of the storage; the value is the key.</summary>
    Public Class AppointmentStatusEdit
        Inherits ComboBoxEdit
        Friend Sub Fill(list As AppointmentStatusCollection, key As Object)
            Properties.Items.Clear()
            For Each s In list : Properties.Items.Add(If(If(s.DisplayName, s.MenuCaption), "")) : Next
            Dim it = list.GetById(key)
            SelectedIndex = If(it Is Nothing, -1, list.IndexOf(it))
        End Sub
        Friend Function Key(list As AppointmentStatusCollection, old As Object) As Object
            If SelectedIndex < 0 OrElse SelectedIndex >= list.Count OrElse list.GetById(old) Is list(SelectedIndex) Then Return old
            Return If(list(SelectedIndex).Id, SelectedIndex)
        End Function
    End Class
    Public Class AppointmentLabelEdit
        Inherits AppointmentStatusEdit
    End Class
    Public Class AppointmentResourceEdit
        Inherits ComboBoxEdit
    End Class
    Public Class DurationEdit
        Inherits ComboBoxEdit
    End Class
    Public Class ResourcesCheckedListBoxControl
        Inherits CheckedListBox
        Implements ISupportInitialize
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
    Public Class ResourcesPopupCheckedListBoxControl
        Inherits ComboBoxEdit
        Public ReadOnly Property ResourcesCheckedListBoxControl As New ResourcesCheckedListBoxControl
    End Class

    ''' <summary>Progress slider and reminder panel of the form (initialised by the designer).</summary>
    Public Class ProgressTrackBar
        Inherits TrackBar
        Implements ISupportInitialize
        Public ReadOnly Property Properties As New RepositoryItemProgressTrackBar
        Public Shadows Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Shadows Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
    Public Class RepositoryItemProgressTrackBar
        Inherits Repository.RepositoryItem
        Public ReadOnly Property LabelAppearance As New DevExpress.Utils.AppearanceObject
    End Class
    Public Class ReminderPanel
        Inherits PanelControl
        Implements ISupportInitialize
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class AppointmentForm
        Inherits XtraForm
        Private ReadOnly _isNew As Boolean
        Protected lblSubject, lblLocation, lblLabel, lblShowTimeAs, lblStartTime, lblEndTime, lblPercentComplete, lblPercentCompleteValue As LabelControl
        Protected btnOk, btnCancel, btnDelete, btnRecurrence As SimpleButton
        Protected edtStartDate, edtEndDate As DateEdit
        Protected edtStartTime, edtEndTime As TimeEdit
        Protected chkAllDay, chkReminder As CheckEdit
        Protected tbSubject, tbLocation As TextEdit
        Protected tbDescription As MemoEdit
        Protected edtLabel As AppointmentLabelEdit
        Protected edtShowTimeAs As AppointmentStatusEdit
        Protected edtResource As AppointmentResourceEdit
        Protected edtResources As ResourcesPopupCheckedListBoxControl
        Protected cbReminder As DurationEdit
        Protected panel1 As ReminderPanel
        Protected progressPanel As Panel
        Protected tbProgress As ProgressTrackBar

        Public Sub New()
            BuildControls()
        End Sub
        Public Sub New(control As SchedulerControl, apt As Appointment)
            Me.New(control, apt, False)
        End Sub
        Friend Sub New(control As SchedulerControl, apt As Appointment, isNew As Boolean)
            Controller = New AppointmentFormController(control, apt)
            _isNew = isNew
            BuildControls()
        End Sub
        Public ReadOnly Property Controller As AppointmentFormController

        Private Function Add(Of T As Control)(c As T, x As Integer, y As Integer, w As Integer, Optional text As String = Nothing) As T
            c.Location = New Point(x, y) : c.Width = w
            If text IsNot Nothing Then c.Text = text
            Controls.Add(c)
            Return c
        End Function
        Private Sub BuildControls()
            SuspendLayout()
            ' The captions are fixed German strings in this stub, whereas the DevExpress form
            ' takes its captions from its localizer for the current UI culture.
            Text = "Termin"
            ClientSize = New Size(549, 507)
            StartPosition = FormStartPosition.CenterParent
            lblSubject = Add(New LabelControl, 16, 18, 140, "&Betreff:")
            tbSubject = Add(New TextEdit, 161, 15, 376)
            lblLocation = Add(New LabelControl, 16, 233, 60, "&Ort:")
            tbLocation = Add(New TextEdit, 85, 230, 332)
            lblStartTime = Add(New LabelControl, 16, 81, 140, "Beginn:")
            edtStartDate = Add(New DateEdit, 161, 78, 208)
            edtStartTime = Add(New TimeEdit, 375, 78, 162)
            lblEndTime = Add(New LabelControl, 16, 106, 140, "Ende:")
            edtEndDate = Add(New DateEdit, 161, 103, 208)
            edtEndTime = Add(New TimeEdit, 375, 103, 162)
            chkAllDay = Add(New CheckEdit, 161, 127, 160, "Ganztägig")
            lblLabel = Add(New LabelControl, 16, 153, 140, "&Markierung:")
            edtLabel = Add(New AppointmentLabelEdit, 161, 150, 208)
            lblShowTimeAs = Add(New LabelControl, 213, 247, 80, "&Anzeigen als:")
            edtShowTimeAs = Add(New AppointmentStatusEdit, 116, 252, 237)
            edtResource = Add(New AppointmentResourceEdit, 116, 280, 237)
            edtResources = Add(New ResourcesPopupCheckedListBoxControl, 116, 280, 237)
            panel1 = Add(New ReminderPanel, 258, 230, 192)
            chkReminder = New CheckEdit With {.Text = "Erinnerung", .Location = New Point(4, 6), .Width = 90}
            cbReminder = New DurationEdit With {.Location = New Point(96, 6), .Width = 90}
            panel1.Controls.Add(chkReminder) : panel1.Controls.Add(cbReminder)
            progressPanel = Add(New Panel, 213, 266, 227)
            tbProgress = New ProgressTrackBar With {.Location = New Point(60, 2), .Width = 57}
            lblPercentComplete = New LabelControl With {.Text = "Erledigt:", .Location = New Point(2, 6)}
            lblPercentCompleteValue = New LabelControl With {.Text = "0%", .Location = New Point(120, 6)}
            progressPanel.Controls.AddRange({tbProgress, lblPercentComplete, lblPercentCompleteValue})
            tbDescription = Add(New MemoEdit, 16, 178, 521)
            tbDescription.Height = 253
            btnOk = Add(New SimpleButton, 16, 472, 75, "OK")
            btnCancel = Add(New SimpleButton, 96, 472, 75, "Abbrechen")
            btnDelete = Add(New SimpleButton, 177, 472, 75, "&Löschen")
            btnRecurrence = Add(New SimpleButton, 258, 472, 100, "&Wiederholung")
            ' Unlike the DevExpress form, which shows location, show-time-as, resource, reminder
            ' and recurrence editors, this stub hides them, so only subject, start and end,
            ' all-day, label and description can be edited.
            For Each c As Control In {tbLocation, lblLocation, lblShowTimeAs, edtShowTimeAs, edtResource, edtResources, panel1, progressPanel, btnRecurrence}
                c.Visible = False
            Next
            AddHandler btnOk.Click, AddressOf OkClick
            ' Cancel here only closes the form, without the DevExpress form's prompt to save an
            ' edited appointment; IsAppointmentChanged is never called by this stub itself.
            AddHandler btnCancel.Click, Sub() DialogResult = DialogResult.Cancel
            AddHandler btnDelete.Click, AddressOf DeleteClick
            AddHandler chkAllDay.CheckedChanged, Sub()
                                                     edtStartTime.Visible = Not chkAllDay.Checked
                                                     edtEndTime.Visible = Not chkAllDay.Checked
                                                 End Sub
            AcceptButton = btnOk : CancelButton = btnCancel
            ResumeLayout(False)
        End Sub

        Protected Overrides Sub OnLoad(e As EventArgs)
            If Controller IsNot Nothing Then LoadFormData(Controller.EditedAppointmentCopy)
            MyBase.OnLoad(e)
        End Sub

        Private ReadOnly Property Store As AppointmentStorage
            Get
                Return Controller?.Control?.DataStorage?.Appointments
            End Get
        End Property

        Public Overridable Sub LoadFormData(appointment As Appointment)
            tbSubject.Text = appointment.Subject
            tbLocation.Text = appointment.Location
            tbDescription.Text = appointment.Description
            edtStartDate.DateTime = appointment.Start.Date
            edtStartTime.Time = appointment.Start
            edtEndDate.DateTime = appointment.End.Date
            edtEndTime.Time = appointment.End
            chkAllDay.Checked = appointment.AllDay
            If Store IsNot Nothing Then
                edtLabel.Fill(Store.Labels, appointment.LabelKey)
                edtShowTimeAs.Fill(Store.Statuses, appointment.StatusKey)
            End If
            btnDelete.Enabled = Not _isNew AndAlso Controller.Control.OptionsCustomization.AllowAppointmentDelete <> UsedAppointmentType.None
        End Sub

        Public Overridable Function SaveFormData(appointment As Appointment) As Boolean
            appointment.Subject = tbSubject.Text
            appointment.Location = tbLocation.Text
            appointment.Description = tbDescription.Text
            appointment.AllDay = chkAllDay.Checked
            appointment.Start = edtStartDate.DateTime.Date + If(chkAllDay.Checked, TimeSpan.Zero, edtStartTime.Time.TimeOfDay)
            appointment.End = edtEndDate.DateTime.Date + If(chkAllDay.Checked, TimeSpan.FromDays(1), edtEndTime.Time.TimeOfDay)
            If Store IsNot Nothing Then
                appointment.LabelKey = edtLabel.Key(Store.Labels, appointment.LabelKey)
                appointment.StatusKey = edtShowTimeAs.Key(Store.Statuses, appointment.StatusKey)
            End If
            Return True
        End Function

        Public Overridable Function IsAppointmentChanged(appointment As Appointment) As Boolean
            Dim c = appointment.Copy()
            SaveFormData(c)
            Return c.Start <> appointment.Start OrElse c.End <> appointment.End OrElse c.Subject <> appointment.Subject OrElse c.Description <> appointment.Description
        End Function

        Private Sub OkClick(sender As Object, e As EventArgs)
            If edtEndDate.DateTime.Date + edtEndTime.Time.TimeOfDay < edtStartDate.DateTime.Date + edtStartTime.Time.TimeOfDay AndAlso Not chkAllDay.Checked Then
                XtraMessageBox.Show("Das Ende liegt vor dem Beginn.", Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return
            End If
            If Not SaveFormData(Controller.EditedAppointmentCopy) Then Return
            Controller.ApplyChanges()
            DialogResult = DialogResult.OK
        End Sub

        Private Sub DeleteClick(sender As Object, e As EventArgs)
            Dim src = Controller.SourceAppointment
            If src.Storage Is Nothing OrElse src.Storage.Appointments.Remove(src) Then DialogResult = DialogResult.Abort
        End Sub
    End Class

    Public Class MonthEdit
        Inherits ComboBoxEdit
        Public Sub New()
            Properties.Items.AddRange(Globalization.CultureInfo.CurrentCulture.DateTimeFormat.MonthNames.Take(12).ToArray())
            SelectedIndex = Date.Today.Month - 1
        End Sub
    End Class

    Public Class RepositoryItemDuration
        Inherits Repository.RepositoryItemComboBox
        ''' <summary>
        ''' These four settings are only stored in this stub and nothing reads them, whereas the
        ''' DevExpress duration editor uses them for its disabled text, its empty item and its
        ''' validation on the Enter key.
        ''' </summary>
        Public Property DisabledStateText As String
        Public Property ValidateOnEnterKey As Boolean
        Public Property ShowEmptyItem As Boolean
        Public Property NullValuePromptShowForEmptyValue As Boolean
    End Class
End Namespace
