''' <summary>
''' Modal OK/Cancel dialog. Each button sets the matching DialogResult and closes the form, and once
''' shown the form calls SetForegroundWindow on its own handle to take focus.
''' </summary>
Public Class CWin

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub CWin_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        SetForegroundWindow(Me.Handle)
    End Sub

End Class
