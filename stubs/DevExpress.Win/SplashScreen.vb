' Stand-in for DevExpress.XtraSplashScreen (WinForms suite): shows and closes a wait form (on its own UI thread); called members only.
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
        Public Shared Sub ShowForm(parentForm As Form, splashFormType As Type, useFadeIn As Boolean, useFadeOut As Boolean, throwExceptionIfAlreadyOpened As Boolean, Optional parentFormState As ParentFormState = ParentFormState.Unlocked)
            If current IsNot Nothing Then
                If throwExceptionIfAlreadyOpened Then Throw New InvalidOperationException("Splash Form has already been opened")
                Return
            End If
            Dim area = If(parentForm IsNot Nothing AndAlso parentForm.Visible, parentForm.Bounds, Screen.PrimaryScreen.WorkingArea)
            If parentFormState = ParentFormState.Locked AndAlso parentForm IsNot Nothing Then locked = parentForm : parentForm.Enabled = False
            ' Like the original, the form runs its own message loop on a second thread, so it paints while the caller works.
            Dim ready As New Threading.ManualResetEvent(False)
            Dim t As New Threading.Thread(Sub()
                                              Dim f = CType(Activator.CreateInstance(splashFormType), Form)
                                              f.Location = New Point(area.X + (area.Width - f.Width) \ 2, area.Y + (area.Height - f.Height) \ 2)
                                              AddHandler f.Shown, Sub() ready.Set()
                                              current = f
                                              Application.Run(f)
                                          End Sub) With {.IsBackground = True}
            t.SetApartmentState(Threading.ApartmentState.STA)
            t.Start()
            ready.WaitOne(5000)
        End Sub
        Public Shared Sub CloseForm(Optional throwExceptionIfAlreadyClosed As Boolean = True)
            If current Is Nothing Then
                If throwExceptionIfAlreadyClosed Then Throw New InvalidOperationException("Splash Form has already been closed")
                Return
            End If
            Dim f = current : current = Nothing
            f.Invoke(New MethodInvoker(AddressOf f.Close))
            If locked IsNot Nothing Then locked.Enabled = True : locked = Nothing
        End Sub

    End Class
End Namespace
