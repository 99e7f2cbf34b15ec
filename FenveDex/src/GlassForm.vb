''' <summary>
''' Extends the DWM glass frame over the client area, falling back to the system Control color if
''' that fails, optionally fades in, then raises the window whose handle is in Tag to top and
''' foreground.
''' </summary>
Public Class GlassForm
    Private Sub GlassForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Try
            Dim m As MARGINS = FullMargin()
            DwmExtendFrameIntoClientArea(sender.Handle, m)
            sender.BackColor = Color.Black
        Catch ex As Exception
            sender.BackColor = Color.FromKnownColor(System.Drawing.KnownColor.Control)
        End Try
        If Form1.AeroSnapEffect_Animate > 0 Then
            FadeIn(Form1.AeroSnapEffect_Animate, 0.5!)
        End If
        Me.Opacity = 0.5
        SetWindowPos(Me.Tag, HWND_TOP, 0, 0, 0, 0, SWP_NOSIZE Or SWP_NOMOVE Or SWP_SHOWWINDOW)
        SetForegroundWindow(Me.Tag)
    End Sub
    Private Sub FadeIn(ByVal Time As Single, ByVal MaxOpac As Single)
        Opacity = 0
        ' With MaxOpac 0.5 there are 500 steps of 0.001, so Time 1000 gives 2 ms per step.
        Dim interval As Single = Time / (MaxOpac / 0.001!)
        While (Opacity < MaxOpac)
            Threading.Thread.Sleep(interval)
            My.Application.DoEvents()
            Opacity += 0.001!
        End While
    End Sub
End Class
