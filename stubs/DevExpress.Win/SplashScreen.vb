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
            BackColor = Color.White
            ShowInTaskbar = False
            StartPosition = FormStartPosition.Manual
            TopMost = True
        End Sub
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            ControlPaint.DrawBorder(e.Graphics, ClientRectangle, Color.Gray, ButtonBorderStyle.Solid)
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
            OnForm(Sub(w) w.SetCaption(caption))
        End Sub
        Public Sub SetWaitFormDescription(description As String)
            OnForm(Sub(w) w.SetDescription(description))
        End Sub
        Public Sub SendCommand(cmd As [Enum], arg As Object)
            OnForm(Sub(w) w.ProcessCommand(cmd, arg))
        End Sub
        Private Shared Sub OnForm(a As Action(Of WaitForm))
            Dim w = TryCast(current, WaitForm)
            If w IsNot Nothing Then w.Invoke(a, w)
        End Sub
    End Class
End Namespace
