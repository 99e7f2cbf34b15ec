''' <summary>
''' Task-picker dialog: OK closes it with an OK result only when a list item is selected and MDown
''' or WinDrag is checked, Cancel closes it with Cancel, and each selection change passes the new
''' index and Par to GetGestPar.
''' </summary>
Public Class GestureProperties
    Public Par As String
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        If ListBox1.SelectedIndices.Count > 0 And (MDown.Checked = True Or WinDrag.Checked = True) Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Else
            MsgBox("Please select a task", vbInformation, "Select a task")
        End If
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub ListBox1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ListBox1.KeyPress
        Dim index As Integer
        ' FindString returns -1 when no item begins with the typed character, and assigning -1
        ' clears the selection.
        index = ListBox1.FindString(e.KeyChar)
        ListBox1.SelectedIndex = index
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        GetGestPar(ListBox1.SelectedIndex, Par)
    End Sub
End Class
