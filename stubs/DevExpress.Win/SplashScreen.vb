' Stand-in for DevExpress.XtraSplashScreen (WinForms suite): shows and closes a wait form on the calling (UI) thread; called members only.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace DevExpress.XtraSplashScreen
    Public Enum ParentFormState
        Unlocked
        Locked
    End Enum

    ''' Borderless form shown while the program works; SetCaption/SetDescription are for the derived form to show.
    Public Class WaitForm
        Inherits DevExpress.XtraEditors.XtraForm
        Public Sub New()
            FormBorderStyle = FormBorderStyle.None
            ShowInTaskbar = False
            StartPosition = FormStartPosition.Manual
            TopMost = True
        End Sub
        Public Overridable Sub SetCaption(caption As String)
        End Sub
        Public Overridable Sub SetDescription(description As String)
        End Sub
        Public Overridable Sub ProcessCommand(cmd As [Enum], arg As Object)
        End Sub
    End Class

    Public Class SplashScreenManager
        Inherits Component
        Private Shared current As Form, locked As Form
        Private ReadOnly parent As Form, formType As Type
        Public Property ClosingDelay As Integer
        Public Shared Property [Default] As SplashScreenManager
        Public Sub New()
        End Sub
        Public Sub New(parentForm As Form, splashFormType As Type, useFadeIn As Boolean, useFadeOut As Boolean)
            parent = parentForm : formType = splashFormType
        End Sub

        Public Shared Sub ShowForm(splashFormType As Type)
            ShowForm(Nothing, splashFormType, False, False, False)
        End Sub
        Public Shared Sub ShowForm(parentForm As Form, splashFormType As Type, useFadeIn As Boolean, useFadeOut As Boolean, throwExceptionIfAlreadyOpened As Boolean, Optional parentFormState As ParentFormState = ParentFormState.Unlocked)
            If current IsNot Nothing Then
                If throwExceptionIfAlreadyOpened Then Throw New InvalidOperationException("Splash Form has already been opened")
                Return
            End If
            current = CType(Activator.CreateInstance(splashFormType), Form)
            Dim area = If(parentForm IsNot Nothing AndAlso parentForm.Visible, parentForm.Bounds, Screen.PrimaryScreen.WorkingArea)
            current.Location = New Point(area.X + (area.Width - current.Width) \ 2, area.Y + (area.Height - current.Height) \ 2)
            If parentFormState = ParentFormState.Locked AndAlso parentForm IsNot Nothing Then locked = parentForm : parentForm.Enabled = False
            current.Show()
            For i = 1 To 5 ' the program works on this thread next: let the form paint now
                Application.DoEvents() : current.Refresh() : Threading.Thread.Sleep(20)
            Next
        End Sub
        Public Shared Sub CloseForm(Optional throwExceptionIfAlreadyClosed As Boolean = True)
            If current Is Nothing Then
                If throwExceptionIfAlreadyClosed Then Throw New InvalidOperationException("Splash Form has already been closed")
                Return
            End If
            current.Close() : current.Dispose() : current = Nothing
            If locked IsNot Nothing Then locked.Enabled = True : locked = Nothing
        End Sub

        Public ReadOnly Property IsSplashFormVisible As Boolean
            Get
                Return current IsNot Nothing
            End Get
        End Property
        Public Sub ShowWaitForm()
            [Default] = Me
            ShowForm(parent, formType, False, False, False)
        End Sub
        Public Sub CloseWaitForm()
            CloseForm(False)
        End Sub
        Public Sub SetWaitFormCaption(caption As String)
            TryCast(current, WaitForm)?.SetCaption(caption)
            current?.Refresh()
        End Sub
        Public Sub SetWaitFormDescription(description As String)
            TryCast(current, WaitForm)?.SetDescription(description)
            current?.Refresh()
        End Sub
        Public Sub SendCommand(cmd As [Enum], arg As Object)
            TryCast(current, WaitForm)?.ProcessCommand(cmd, arg)
        End Sub
    End Class
End Namespace
