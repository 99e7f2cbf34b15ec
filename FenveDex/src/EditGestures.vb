''' <summary>
''' A dialog that edits a working copy of the gestures in Form1.GestList. On load, each gesture is
''' paired in an NGest with an in-memory copy of its picture, and the copies are shown by name in
''' ListBox1. Editing, removing and testing touch only that copy. OK first deletes the picture files
''' of gestures that are no longer in the list, then replaces Form1.GestList and writes every bitmap
''' back to the gestures directory. Cancel leaves Form1.GestList as it was.
''' </summary>
Public Class EditGestures

    ''' <summary>
    ''' Filled in the same order as ListBox1, and entries are removed from both together, so a list
    ''' box index selects the matching NGest.
    ''' </summary>
    Dim GestureList As New List(Of NGest)


    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Cancel_Button.Enabled = False
        OK_Button.Enabled = False
        Drawzone.Image = Nothing
        Dim i As Integer
        Dim FoundGest As Boolean = False

        ' A file is deleted when no remaining entry has the same PictureLoc; a failed delete is
        ' ignored, so the file stays.
        For Each gest In Form1.GestList
            FoundGest = False
            For Each g1 In GestureList
                If g1.Gest.PictureLoc = gest.PictureLoc Then
                    FoundGest = True
                    Exit For
                End If
            Next
            If FoundGest = False Then
                Try
                    IO.File.Delete(IO.Path.Combine(Form1.GesturesDirectory, gest.PictureLoc))
                Catch ex As Exception

                End Try
            End If
        Next
        ' This must come after the deletion loop, which compares against the old contents of
        ' Form1.GestList.
        Form1.GestList.Clear()
        For Each nG As NGest In GestureList
            Form1.GestList.Add(nG.Gest)
        Next
        Drawzone.Image = My.Resources.error1
        i = 0
        ProgressBar.Show()
        ProgressBar.MyProg.Maximum = GestureList.Count
        Application.DoEvents()

        For Each gest In GestureList
            Application.DoEvents()
            i = i + 1
            ProgressBar.MyProg.Value = i
            ' This adds a fixed 200 ms per gesture, so saving 10 gestures takes at least about 2
            ' seconds.
            Threading.Thread.Sleep(200)
            Try

                Dim p As String = IO.Path.Combine(Form1.GesturesDirectory, gest.Gest.PictureLoc)
                ' The image is saved from a fresh copy, and both the copy and the original are
                ' disposed afterwards, so the NGest bitmaps cannot be used once OK has run. A
                ' gesture that failed to load was given error1 in place of its picture, so that
                ' image is what gets written to its file.
                Dim Source As Image = New Bitmap(gest.bit)

                Source.Save(p)
                Source.Dispose()
                gest.bit.Dispose()
            Catch
            End Try
        Next
        i = 0

        ProgressBar.Close()

        OK_Button.Enabled = True
        Cancel_Button.Enabled = True

        DialogResult = Windows.Forms.DialogResult.OK

        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Try
            ' Directory.Delete without the recursive flag throws if the folder is not empty; that
            ' error is swallowed, and the dialog still closes as cancelled.
            If IO.Directory.Exists(IO.Path.Combine(Form1.AppDirectory, "tmp")) Then
                IO.Directory.Delete(IO.Path.Combine(Form1.AppDirectory, "tmp"))
            End If
        Catch ex As Exception

        End Try
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        If ListBox1.SelectedIndices.Count > 0 Then
            Try
                ' If the index is out of range or the assignment throws, the error image is shown
                ' instead.
                Drawzone.Image = GestureList(ListBox1.SelectedIndex).bit
            Catch ex As Exception
                Drawzone.Image = My.Resources.error1

            End Try

        End If

    End Sub

    Private Sub EditGestures_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closes the test window that TestButt may have opened, so it does not outlive this
        ' dialog.
        TestDiag.Close()
    End Sub

    Private Sub EditGestures_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        GestureList.Clear()
        ListBox1.Items.Clear()
        For Each gest In Form1.GestList
            Dim GT As New NGest
            GT.Gest = gest
            Try
                ' The picture is copied, because an image read from a stream needs that stream open.
                Using stream As New System.IO.FileStream(System.IO.Path.Combine(Form1.GesturesDirectory, gest.PictureLoc),  _
                  IO.FileMode.Open, IO.FileAccess.Read)
                    Using Picture As Image = Bitmap.FromStream(stream)
                        GT.bit = New Bitmap(Picture)
                    End Using
                End Using
            Catch ex As Exception
                ' If the file is missing or cannot be read as an image, the gesture is still
                ' listed, with the error image as its picture.
                GT.bit = My.Resources.error1
            End Try
            GestureList.Add(GT)
        Next

        For Each nGest In GestureList
            ListBox1.Items.Add(nGest.Gest.GName)
        Next

        OK_Button.Enabled = True
        Cancel_Button.Enabled = True
    End Sub

    Private Sub EditGest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditGest.Click
        If ListBox1.SelectedIndices.Count > 0 Then
            With AddGesture
                ' Copies every field of the selected gesture into AddGesture, plus the picture
                ' currently on show in Drawzone.
                .GestName = GestureList(ListBox1.SelectedIndex).Gest.GName
                .GestureName.Text = GestureList(ListBox1.SelectedIndex).Gest.GName
                .Task = GestureList(ListBox1.SelectedIndex).Gest.Task
                .TaskPar = GestureList(ListBox1.SelectedIndex).Gest.TaskPar
                .Directions = GestureList(ListBox1.SelectedIndex).Gest.Directions
                .Activator = GestureList(ListBox1.SelectedIndex).Gest.Activator
                .PictureBox1.Image = Drawzone.Image
            End With    'AddGesture
            If AddGesture.ShowDialog = Windows.Forms.DialogResult.OK Then
                With AddGesture
                    Dim gest As New Form1.Gesture
                    gest.Activator = .Activator
                    gest.Directions = .Directions
                    gest.GName = .GestName
                    gest.Task = .Task
                    gest.TaskPar = .TaskPar
                    ' The old PictureLoc is kept, so on OK the edited picture overwrites the same
                    ' file.
                    gest.PictureLoc = GestureList(ListBox1.SelectedIndex).Gest.PictureLoc
                    GestureList(ListBox1.SelectedIndex).Gest = gest
                    ListBox1.Items.Item(ListBox1.SelectedIndex) = gest.GName
                    ' Captures what AddGesture's picture box shows at its client size; this
                    ' becomes the image saved on OK.
                    Dim b As New Bitmap(.PictureBox1.ClientSize.Width, AddGesture.PictureBox1.ClientSize.Height)
                    .PictureBox1.DrawToBitmap(b, .PictureBox1.ClientRectangle)
                    GestureList(ListBox1.SelectedIndex).bit = b
                    Drawzone.Image = GestureList(ListBox1.SelectedIndex).bit
                End With    'AddGesture
            End If
        End If


    End Sub

    Private Sub RemoveGest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveGest.Click
        If ListBox1.SelectedIndices.Count > 0 Then
            ' The list entry is removed before the list box item; both removals use the same
            ' SelectedIndex, which keeps the two lists aligned.
            GestureList.RemoveAt(ListBox1.SelectedIndex)
            Drawzone.Image = My.Resources.error1
            ListBox1.Items.RemoveAt(ListBox1.SelectedIndex)
        End If
    End Sub

    Private Sub TestButt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TestButt.Click
        If ListBox1.SelectedIndices.Count > 0 Then
            ' Passes only the direction sequence of the selected gesture to the test window.
            TestDiag.CmpGest = GestureList(ListBox1.SelectedIndex).Gest.Directions
            TestDiag.Show()
        End If
    End Sub
End Class

''' <summary>
''' Pairs a gesture record with the bitmap that is shown and later saved for it.
''' </summary>
Public Class NGest
    Public Gest As New Form1.Gesture
    Public bit As Bitmap

End Class
