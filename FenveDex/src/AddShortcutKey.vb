''' <summary>
''' Dialog that defines a keyboard shortcut. On load it copies the task list from GestureProperties,
''' then records the last released key in VKeyCode. OK closes with an OK result only when a name, a
''' task and a key have all been given.
''' </summary>
Public Class AddShortcutKey
    ''' <summary>
    ''' Zero means no key has been captured yet, and OK_Button_Click refuses to close while it stays
    ''' zero.
    ''' </summary>
    Public VKeyCode As Integer = 0
    Public Par As String


    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        If SName.Text = "" Then
            MsgBox("Please type a shortcut name", MsgBoxStyle.Exclamation, "Error")
            Exit Sub
        End If

        If ListBox1.SelectedIndices.Count = 0 Then
            MsgBox("Please select a task type", MsgBoxStyle.Exclamation, "Error")
            Exit Sub
        End If

        If VKeyCode = 0 Then
            MsgBox("Please select the shortcut key box and press on the key you wish to perform the task", MsgBoxStyle.Exclamation, "Error")
            Exit Sub
        End If

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub AddShortcutKey_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ListBox1.Items.Clear()
        ' AddRange keeps the source order, so an index here matches the same index in
        ' GestureProperties.ListBox1.
        ListBox1.Items.AddRange(GestureProperties.ListBox1.Items)
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        GetGestPar(ListBox1.SelectedIndex, Par)
    End Sub

    Private Sub VKey_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles VKey.KeyUp
        VKey.Text = e.KeyCode.ToString
        ' This runs on KeyUp, so the key kept is the last one released; pressing F5 stores 116.
        VKeyCode = CInt(e.KeyCode)
    End Sub
End Class
