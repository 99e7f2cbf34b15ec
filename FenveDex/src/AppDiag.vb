Imports System.Windows.Forms

Public Class AppDiag

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' VB's = treats Nothing as an empty string, so an empty Target blocks OK just as Nothing
        ' does; only a non-empty path closes the dialog with OK.
        If Not Target.Text = Nothing Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Else
            MsgBox("You must browse for an application you wish the task will open", MsgBoxStyle.Exclamation, "Application target required")
        End If
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim OBrowse As New OpenFileDialog

        OBrowse.Title = "Select application target"
        OBrowse.FileName = Nothing
        ' Each description|pattern pair is one dropdown entry, so shortcuts can also be chosen as
        ' targets.
        OBrowse.Filter = "Application exectuble file (*.exe)|*.exe|Application shortcuts (*.lnk)|*.lnk"

        ' Cancelling the browse leaves any earlier Target text unchanged.
        If OBrowse.ShowDialog = Windows.Forms.DialogResult.OK Then
            Target.Text = OBrowse.FileName
        End If
    End Sub
End Class
