' Stand-in for DevExpress.XtraSplashScreen (WinForms suite): shows and closes a wait form; called members only.
Namespace DevExpress.XtraSplashScreen
    Public Enum ParentFormState
        Unlocked
        Locked
    End Enum

    ''' Borderless form shown while the program works.
    Public Class WaitForm
        Inherits DevExpress.XtraEditors.XtraForm
        Public Sub New()
            FormBorderStyle = FormBorderStyle.None
            BackColor = Color.White
            ShowInTaskbar = False
            StartPosition = FormStartPosition.Manual
            TopMost = True
        End Sub
    End Class

    Public Class SplashScreenManager
        Inherits Component
        Private Shared current As Form, locked As Form
        Public Sub New()
        End Sub
        Public Sub New(parentForm As Form, splashFormType As Type, useFadeIn As Boolean, useFadeOut As Boolean)
        End Sub

        Public Shared Sub ShowForm(splashFormType As Type)
            ShowForm(Nothing, splashFormType, False, False, False)
        End Sub
        ''' <summary>
        ''' useFadeIn and useFadeOut are ignored here, so the form shows and closes at once, whereas
        ''' the DevExpress library fades it in and out when they are set.
        ''' </summary>
        Public Shared Sub ShowForm(parentForm As Form, splashFormType As Type, useFadeIn As Boolean, useFadeOut As Boolean, throwExceptionIfAlreadyOpened As Boolean, Optional parentFormState As ParentFormState = ParentFormState.Unlocked)
            If current IsNot Nothing Then
                If throwExceptionIfAlreadyOpened Then Throw New InvalidOperationException("Splash Form has already been opened")
                Return
            End If
            Dim area = If(parentForm IsNot Nothing AndAlso parentForm.Visible, parentForm.Bounds, Screen.PrimaryScreen.WorkingArea)
            If parentFormState = ParentFormState.Locked AndAlso parentForm IsNot Nothing Then locked = parentForm : parentForm.Enabled = False
            ' Shown on the caller's thread (Mono's WinForms does not take a second UI thread reliably).
            current = CType(Activator.CreateInstance(splashFormType), Form)
            current.Location = New Point(area.X + (area.Width - current.Width) \ 2, area.Y + (area.Height - current.Height) \ 2)
            current.Show()
            current.Refresh()
        End Sub
        Public Shared Sub CloseForm(Optional throwExceptionIfAlreadyClosed As Boolean = True)
            If current Is Nothing Then
                If throwExceptionIfAlreadyClosed Then Throw New InvalidOperationException("Splash Form has already been closed")
                Return
            End If
            current.Close()
            current.Dispose()
            current = Nothing
            If locked IsNot Nothing Then locked.Enabled = True : locked = Nothing
        End Sub

    End Class
End Namespace
