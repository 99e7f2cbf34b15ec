''' <summary>
''' Lets the user pick several open windows by caption and tiles them over the primary screen,
''' either side by side, stacked, or in two rows. On load, GetWindows fills WinList with handles,
''' and their non-empty captions go into ListBox1. On OK, every handle in WinList is minimized, and
''' each selected caption is looked up again by name, restored and positioned with SetWindowPos.
''' WinList is the state shared between loading and arranging, so Load must fill it before OK is
''' used.
''' </summary>
Public Class CompareWin
    ''' <summary>
    ''' Handles gathered at load; on OK every one of them is minimized, not only the selected ones.
    ''' </summary>
    Dim WinList As New List(Of IntPtr)

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click


        ' With fewer than two selections the click does nothing and the dialog stays open.
        If ListBox1.SelectedItems.Count > 1 Then

            Dim nextpt As New Point(0, 0)
            #Disable Warning BC42016 ' Conversion from 'Double' to 'Integer' may lose precision.
            ' Column width for side-by-side mode, e.g. a 1920-pixel working area with 3 selections
            ' gives 640 each; verti_height below is the matching row height for stacked mode.
            Dim horiz_width As Integer = Int(Screen.PrimaryScreen.WorkingArea.Width / ListBox1.SelectedItems.Count)
            Dim verti_height As Integer = Int(Screen.PrimaryScreen.WorkingArea.Height / ListBox1.SelectedItems.Count)

            Try
                For Each win As IntPtr In WinList

                    ' Minimizing all first means the later lookups by caption go through
                    ' FindMinimizedWindowByName while the windows are minimized.
                    ShowWindow(win, WindowShowStyle.Minimize)

                Next

                mousehotkey.mouse_event(MouseEventFlag.LeftUp, 0, 0, 0, 0)

                If vert.Checked Then
                    For Each t As Object In ListBox1.SelectedItems
                        Dim hwnd As IntPtr = FindMinimizedWindowByName(t.ToString)

                        ' Restore and ShowNormal bring the window out of the minimized state
                        ' before SetWindowPos moves and sizes it.
                        ShowWindow(hwnd, WindowShowStyle.Restore)
                        ShowWindow(hwnd, WindowShowStyle.ShowNormal)

                        ' Each column spans the full working-area height, and X advances by one
                        ' column width per window.
                        SetWindowPos(hwnd, HWND_TOP, nextpt.X, nextpt.Y, horiz_width, Screen.PrimaryScreen.WorkingArea.Height, SWP_SHOWWINDOW)

                        nextpt.X += horiz_width
                    Next
                Else
                    If horiz.Checked Then
                        For Each t As Object In ListBox1.SelectedItems
                            Dim hwnd As IntPtr = FindMinimizedWindowByName(t.ToString)

                            ShowWindow(hwnd, WindowShowStyle.Restore)
                            ShowWindow(hwnd, WindowShowStyle.ShowNormal)
                            ' Each row spans the full working-area width, and Y advances by one
                            ' row height per window.
                            SetWindowPos(hwnd, HWND_TOP, nextpt.X, nextpt.Y, Screen.PrimaryScreen.WorkingArea.Width, verti_height, SWP_SHOWWINDOW)

                            nextpt.Y += verti_height
                        Next
                    Else
                        ' Grid mode: the first row holds k windows, half the selection rounded
                        ' down, each half the working-area height tall and a k-th of the full
                        ' screen width (Bounds, not WorkingArea) wide. With 4 selections k is 2,
                        ' so two windows of width W/2 go on top.
                        Dim k As Integer = Int(ListBox1.SelectedIndices.Count / 2)
                        Dim dim2 As Boolean = False
                        verti_height = My.Computer.Screen.WorkingArea.Height / 2
                        horiz_width = My.Computer.Screen.Bounds.Width / k
                        Dim j As Integer = 0
                        For Each t As Object In ListBox1.SelectedItems
                            Dim hwnd As IntPtr = FindMinimizedWindowByName(t.ToString)

                            ShowWindow(hwnd, WindowShowStyle.Restore)
                            ShowWindow(hwnd, WindowShowStyle.ShowNormal)
                            SetWindowPos(hwnd, HWND_TOP, nextpt.X, nextpt.Y, horiz_width, verti_height, SWP_SHOWWINDOW)
                            nextpt.X += horiz_width
                            j += 1
                            ' When the first row fills, X returns to 0, the width is recomputed
                            ' for the windows left (4 selected, j=2 gives W/2) and Y moves to the
                            ' second row; dim2 keeps this reset from repeating.
                            If j >= k Then
                                If dim2 = False Then
                                    nextpt.X = 0
                                    horiz_width = My.Computer.Screen.Bounds.Width / (ListBox1.SelectedIndices.Count - j)
                                    dim2 = True
                                End If
                                nextpt.Y = verti_height
                                j = 0
                            End If
                        Next
                    End If
                End If
                #Enable Warning BC42016 ' Conversion from 'Double' to 'Integer' may lose precision.
            Catch ex As Exception
                ' The error is reported, but the dialog still closes with OK below.
                MsgBox("An error occured while trying to compare selected windows: " & vbNewLine & ex.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Error!")
            End Try

            Me.DialogResult = DialogResult.OK
            Me.Close()
        End If


    End Sub

    Private Function IntToUpper(ByVal val As Single) As Integer

        Dim temp = CInt(Int(val))
        If InStr(val, ".") > 0 And Math.Abs(val) <> 1 Then
            temp += 1
        End If

        Return temp

    End Function

    Private Function IntToLower(ByVal val As Single) As Integer

        Dim temp = CInt(Int(val))
        If InStr(val, ".") > 0 And Math.Abs(val) <> 1 Then
            temp += -1
        End If
        Return temp

    End Function

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click

        Me.DialogResult = DialogResult.Cancel
        Me.Close()

    End Sub

    Private Sub CompareWin_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            ' Needs GetWindows to succeed and return at least two handles; otherwise the form
            ' closes from Load.
            If GetWindows(Me.Handle, WinList) AndAlso WinList.Count > 1 Then
                For Each win As IntPtr In WinList
                    Dim str As String = GetWindowCaption(win)

                    ' Empty captions and Mouse Shaker are left out, so the list holds captions
                    ' only and OK resolves them back to handles by name.
                    If str <> "Mouse Shaker" And str <> "" Then

                        ListBox1.Items.Add(str)
                    End If
                Next
                Me.Focus()
            Else
                MsgBox("Not enough windows are currently open to compare", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "No enough windows")
                Me.Close()
            End If
        Catch ex As Exception
            MsgBox("An error had occured while trying to get a list of all current window:" & vbNewLine & ex.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Error!")
        End Try
    End Sub

    Private Sub CompareWin_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown

        ' Load closes the form when there are too few windows; Shown may still follow.
        If Me.IsDisposed Then Exit Sub
        ' BringToFront, Focus and SetForegroundWindow in turn raise the dialog above the other
        ' windows.
        Me.BringToFront()
        Me.Focus()
        SetForegroundWindow(Me.Handle)

    End Sub

End Class
