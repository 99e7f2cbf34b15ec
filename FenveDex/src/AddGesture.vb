Public Class AddGesture
    '
    ' Add Gesture Screen.
    ' draw a gesture dialog.
    ' Passes gesture name, direction and task info to calling function.
    ' Some support functions.
    Dim MDown As Boolean = False
    Public Directions As String 'our gesture in standard windows arrow naming
    Public TaskPar As String 'task parameters
    Public GestName As String 'our gesture's name
    Public Task As Integer 'the gesture's task
    Public Activator As Boolean = True 'used to chek if right mouse button was used to Activate Task instead of Left Mouse
    ' Gesture recognizer
    Private FPointX As Integer 'the recognized point x
    Private FPointY As Integer 'the recognized point Y
    Private FPoint As Point
    Private mousePath As New System.Drawing.Drawing2D.GraphicsPath
    Private tick As Single
    'Color changing and pen
    Private col As Color = Color.Black
    Private P As New Pen(col, 3)
   

    Public Const PixelRange As Integer = 30 'Number of pixels to move before a turn 
    'in gesture should be counted.

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        ' VB treats Nothing as an empty string here, so an empty name or empty Directions also
        ' fails this check.
        If Me.Directions <> Nothing And Me.GestureName.Text <> Nothing Then
            ' A new gesture starts with Task -1 (Form1.AddGest), so it is sent to the task list first.
            If Me.Task > -1 Then
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            Else
                'The gesture had no task assigned or needed to change task, we show
                'Gesture properties to add or change a task.
                GestureProperties.ListBox1.SelectedIndex = 0
                ' If the properties dialog is cancelled, this dialog stays open and nothing is
                ' returned.
                If GestureProperties.ShowDialog = Windows.Forms.DialogResult.OK Then
                    Call GetGestureProp()
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                    Me.Close()
                End If
            End If
        Else
            MsgBox("Gesture name field must be filled and gesture must be drawn", MsgBoxStyle.Exclamation, "Required fields are missing")
        End If

    End Sub

    Private Sub GetGestureProp()
        Me.Task = GestureProperties.ListBox1.SelectedIndex
        Me.TaskPar = GestureProperties.Par
        If GestureProperties.MDown.Checked = True Then
            Me.Activator = True
        Else
            Me.Activator = False
        End If
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub PictureBox1_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseUp
        MDown = False
        ' Marks the start of the stroke, the mouse-down point, with a 10 by 10 circle whose
        ' top-left corner is that point.
        mousePath.AddEllipse(FPoint.X, FPoint.Y, 10, 10)
        PictureBox1.Invalidate()
        ' The next stroke starts its colour cycle again from black.
        col = Color.Black
    End Sub
 
    Private Sub PictureBox1_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseMove
        If MDown = True Then
            Form1.RecognizeGesture.RecognizeGestures(e.X, e.Y, FPointX, FPointY, Directions, PixelRange) 'send to gesture recognizer
            ' Adds each point as a zero-length line; GraphicsPath joins it to the previous line in
            ' the figure, which forms the visible stroke.
            mousePath.AddLine(e.X, e.Y, e.X, e.Y)
            ' Limits colour changes to at most one every 10 ms, however often MouseMove fires.
            If My.Computer.Clock.TickCount - tick >= 10 Then ' Change the color after at least 10 millisecond has passed.
                tick = My.Computer.Clock.TickCount
                ChangeColor(col) ' begin changing the color of the line.
                ' The whole path is drawn with this one pen, so every stroke on the canvas
                ' repaints in the current colour.
                P.Color = col
            End If
            PictureBox1.Invalidate()
        End If
    End Sub

    Private Sub AddGesture_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closes the test pad together with this dialog.
        TestDiag.Close()
    End Sub

    
    Private Sub AddGesture_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FPointX = 0 'reset gesture recognizer
        FPointY = 0
        MDown = False
        mousePath.Reset()
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        'clear the directions
        Me.Directions = Nothing
        'delete the drawing
        Me.PictureBox1.Image = Nothing
        'reset the gesture path
        mousePath.Reset()
        ' The path is drawn in Paint, not stored in Image, so a repaint is needed to clear it from
        ' the screen.
        Me.PictureBox1.Invalidate()
    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        GestureProperties.Par = Me.TaskPar
        GestureProperties.ListBox1.SelectedIndex = Me.Task
        If Activator = True Then
            GestureProperties.MDown.Checked = True
        Else
            GestureProperties.WinDrag.Checked = True
        End If

        If GestureProperties.ShowDialog = Windows.Forms.DialogResult.OK Then
            Call GetGestureProp()
            'gesture name set
            If GestureName.Text = "" Then
                ' Task is the list index, so an unnamed gesture takes the text of the chosen task.
                GestureName.Text = GestureProperties.ListBox1.Items.Item(Me.Task)
            End If
        End If
    End Sub


    Private Sub GestureName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GestureName.TextChanged
        'set the gesture name
        GestName = GestureName.Text
    End Sub

    ''' <summary>
    ''' Cycles the stroke colour in steps of 5 from black: red rises to 255, then green to 255, then
    ''' blue to 155, then red falls to 0 and green falls to 0. From black that is 51 ticks to
    ''' (255,0,0), 102 to (255,255,0) and 133 to (255,255,155). The limits are only hit exactly
    ''' while every channel stays a multiple of 5.
    ''' </summary>
    Private Function ChangeColor(ByRef CurrentColor As Color) As Boolean
        Dim RedColor As Byte = CurrentColor.R 'red
        Dim GreenColor As Byte = CurrentColor.G 'green
        Dim BlueColor As Byte = CurrentColor.B 'blue
        If BlueColor = 155 And RedColor > 0 Then ' If blue is 155 and red > 0, Then deduct red by 5.
            RedColor -= 5
            CurrentColor = Color.FromArgb(RedColor, GreenColor, BlueColor) 'set the new color
        ElseIf BlueColor = 155 And RedColor = 0 And GreenColor > 0 Then ' If blue is 155 and red = 0, Then deduct green by 5.
            GreenColor -= 5
            CurrentColor = Color.FromArgb(RedColor, GreenColor, BlueColor) 'set the new color
        ElseIf RedColor < 255 Then ' add 5 to Color red.
            RedColor += 5
            CurrentColor = Color.FromArgb(RedColor, GreenColor, BlueColor) 'set the new color
        ElseIf GreenColor < 255 Then ' add 5 to Color green.
            GreenColor += 5
            CurrentColor = Color.FromArgb(RedColor, GreenColor, BlueColor) 'set the new color
        ElseIf BlueColor < 155 Then ' add 5 to Color blue.
            BlueColor += 5
            CurrentColor = Color.FromArgb(RedColor, GreenColor, BlueColor) 'set the new color
        End If
    End Function

    Private Sub PictureBox1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PictureBox1.Paint
        'Draw the path
        e.Graphics.DrawPath(P, mousePath)
    End Sub

    Private Sub PictureBox1_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseDown
        FPointX = e.X
        FPointY = e.Y
        FPoint = e.Location
        tick = My.Computer.Clock.TickCount
        MDown = True
    End Sub

    Private Sub TestButt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TestButt.Click
        'we show a message pad that will display which directions the user is making
        'the movement in
        If Len(Me.Directions) > 0 Then         'if no directions just exit
            TestDiag.CmpGest = Me.Directions
            TestDiag.Show()
        End If

    End Sub

End Class
