''' <summary>
''' A settings dialog that holds a pending list of shortcuts and option controls, and applies the
''' shortcut list to Form1 only when OK is pressed. Shortcuts and ListView1's rows are kept
''' parallel: adding puts a new entry at the end of both, and removing deletes it from both, so a
''' row's index is also its index in Shortcuts. Pressing OK unregisters Form1's hotkeys, swaps in
''' the pending entries and registers them again. Cancel leaves Form1 untouched. Every close clears
''' Shortcuts, so it has to be filled again before the dialog is next shown.
''' </summary>
Public Class AppSettings

    Public Shortcuts As New List(Of Form1.Shortcut)
    
    Private Sub Ok_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ok_Button.Click
        With My.Forms.Form1
            ' Unregistering runs while ShortcutKeys still holds the previously active entries, and
            ' registering runs only after the new list is in place.
            .UnRegisterAll()
            .ShortcutKeys.Clear()
            For Each S As Form1.Shortcut In Shortcuts
                .ShortcutKeys.Add(S)
            Next
            .RegisterAll()
        End With
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub IncPercent_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IncPercent.LostFocus
        ' An empty box falls back to the default before the format checks below.
        If Len(IncPercent.Text) = 0 Then IncPercent.Text = Form1.DefaultSettings.IncPercentage
        ' The text before the last character must be numeric, and the last character a digit or
        ' "%". Example: "30" and "30%" become "30%", and "abc" and "30x" become "42%".
        If Len(IncPercent.Text) > 1 Then
            If Not IsNumeric(Mid(IncPercent.Text, 1, Len(IncPercent.Text) - 1)) Or Not IsNumeric(Replace(Microsoft.VisualBasic.Right(IncPercent.Text, 1), "%", "0")) Then
                IncPercent.Text = Form1.DefaultSettings.IncPercentage
            End If
        ElseIf Len(IncPercent.Text) = 1 AndAlso Not IsNumeric(IncPercent.Text) Then
            IncPercent.Text = Form1.DefaultSettings.IncPercentage
        End If
        ' Any value that passed, or the default, gets a trailing "%" so the box always shows a
        ' percentage.
        If Microsoft.VisualBasic.Right(IncPercent.Text, 1) <> "%" Then
            IncPercent.Text += "%"
        End If
    End Sub

    Private Sub IncPercent_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IncPercent.TextChanged
        ' Val reads the leading number and ignores the "%" sign, so "90%" counts as 90 and is
        ' reset to the default while "85%" is kept.
        If Val(IncPercent.Text) > 85 Then
            IncPercent.Text = Form1.DefaultSettings.IncPercentage
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If MsgBox("Are you sure you want to revert to default settings? this will erase all of your current settings!", MsgBoxStyle.YesNo, "Revert to default settings?") = MsgBoxResult.Yes Then
            MDown.SelectedIndex = Form1.DefaultSettings.MouseActivator
            IncPercent.Text = Form1.DefaultSettings.IncPercentage & "%"
            HTray.Checked = False
            PixelRange.Value = Form1.DefaultSettings.PixelDist
            RestartGesture.Value = Form1.DefaultSettings.GestureRestartTime
            ActiveAfter.Checked = True
            AeroSnap.Checked = True
            AeroSnapEffect.Checked = False
            ASE_Animate.Value = 0
            LWin.Checked = False
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim Shortcut As Form1.Shortcut
        ' Nothing is added unless the add dialog returned OK.
        If My.Forms.AddShortcutKey.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub
        With My.Forms.AddShortcutKey
            Shortcut = New Form1.Shortcut
            Shortcut.SName = .SName.Text
            ' Task stores the selected index of AddShortcutKey's list, and AddShortcut2List later
            ' looks that index up in GestureProperties.ListBox1, so both lists must have the same
            ' item order.
            Shortcut.Task = .ListBox1.SelectedIndex
            Shortcut.TaskPar = .Par
            Shortcut.VKeyName = .VKey.Text
            Shortcut.VKeyCode = .VKeyCode
            Shortcut.ModF = New List(Of Integer)
            ' Modifiers are stored in the order Ctrl, Alt, Shift, Win, which is also the order
            ' they are shown in the key column.
            If .Ctrl.Checked Then Shortcut.ModF.Add(HotKeyModifiers.MOD_CONTROL)
            If .Alt.Checked Then Shortcut.ModF.Add(HotKeyModifiers.MOD_ALT)
            If .Shift.Checked Then Shortcut.ModF.Add(HotKeyModifiers.MOD_SHIFT)
            If .Win.Checked Then Shortcut.ModF.Add(HotKeyModifiers.MOD_WIN)
            ' The entry goes to the end of Shortcuts and, through AddShortcut2List, to the end of
            ' the list view, keeping the two aligned.
            Shortcuts.Add(Shortcut)
            AddShortcut2List(Shortcut)
        End With
    End Sub
    Sub AddShortcut2List(ByVal S As Form1.Shortcut)
        Dim TStr As String
        Dim LVI As ListViewItem = ListView1.Items.Add(S.SName)
        Dim SIndex As Integer
        LVI.SubItems.Add(My.Forms.GestureProperties.ListBox1.Items(S.Task))
        TStr = vbNullString
        ' Example: ModF holding Ctrl then Alt with VKeyName "F5" builds "Ctrl+Alt+F5", and an
        ' empty ModF gives just "F5".
        For Each SIndex In S.ModF
            TStr += Mod2String(SIndex) & "+"
        Next
        TStr += S.VKeyName
        LVI.SubItems.Add(TStr)
    End Sub

    Private Function Mod2String(ByVal ModF As Integer) As String
        Select Case ModF
            Case HotKeyModifiers.MOD_ALT : Return "Alt"
            Case HotKeyModifiers.MOD_CONTROL : Return "Ctrl"
            Case HotKeyModifiers.MOD_SHIFT : Return "Shift"
            ' Any other value is shown as "Win".
            Case Else : Return "Win"
        End Select
    End Function

    Private Sub AppSettings_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Only the pending list is cleared; the entries already copied into Form1.ShortcutKeys
        ' stay there.
        Shortcuts.Clear()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        For Each LVitm As ListViewItem In ListView1.SelectedItems
            ' The row's index doubles as its Shortcuts index, so both removals use the same value.
            Shortcuts.RemoveAt(LVitm.Index)
            ListView1.Items.RemoveAt(LVitm.Index)
        Next
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        If MsgBox("Clearing all of your shortcuts will result lost of all of them are you sure?", MsgBoxStyle.YesNo Or MsgBoxStyle.Information, "Clear all shortcuts?") = MsgBoxResult.Yes Then
            Shortcuts.Clear()
            ListView1.Items.Clear()
        End If
    End Sub

    Private Sub AeroSnap_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AeroSnap.CheckedChanged
        ' Unchecking AeroSnap disables both the effect checkbox and its animation value, whatever
        ' their own state.
        AeroSnapEffect.Enabled = sender.Checked
        ASE_Animate.Enabled = sender.Checked
    End Sub

    Private Sub AeroSnapEffect_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AeroSnapEffect.CheckedChanged
        ' The animation value only applies while the effect is checked.
        ASE_Animate.Enabled = sender.Checked
    End Sub
End Class
