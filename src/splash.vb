''' <summary>
''' A form that places itself in the bottom-right corner of the working area and hides on its first
''' timer tick. Each of its licence-failure handlers disposes the main form and ends the process.
''' </summary>
Public Class splash

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        Dim wa As Rectangle = Screen.GetWorkingArea(Me)
        ' Sits flush with the corner, with no margin, unlike the main form's 20 pixels.
        Location = New Point(wa.Right - Width, wa.Bottom - Height)

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Hide()
        ' Turning the timer off means the hide happens once per enabling.
        Timer1.Enabled = False
    End Sub

    Private Sub splash_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
    Private Sub AxLockIt1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
 
    Private Sub AxLockIt1_OnBackDate(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Disposes the main form first, because End stops the process at once and main's cleanup
        ' after Application.Run never runs.
        mainForm.Dispose()
        End
    End Sub

    Private Sub AxLockIt1_OnExpired(ByVal sender As System.Object, ByVal e As System.EventArgs)
        mainForm.Dispose()
        End
    End Sub

    Private Sub AxLockIt1_OnIllegal(ByVal sender As System.Object, ByVal e As System.EventArgs)
        mainForm.Dispose()
        End
    End Sub

    Private Sub AxLockIt1_OnMaxtimes(ByVal sender As System.Object, ByVal e As System.EventArgs)
        mainForm.Dispose()
        End
    End Sub

    Private Sub AxLockIt1_OnMissing(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Only this handler shows a message; the other failure handlers end without one.
        MsgBox("Licence is missing or corrupt, please reinstall", MsgBoxStyle.Critical, "AutoExtract")
        mainForm.Dispose()
        End
    End Sub

End Class
