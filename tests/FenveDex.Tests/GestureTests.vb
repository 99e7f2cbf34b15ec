Imports FenveDex

''' <summary>Strokes drawn with the activator button held or while dragging a window, from the hook to the task they run.</summary>
Public Class GestureTests
    Inherits ProgramTest

    Private Shared Function Gesture(ByVal Directions As String, ByVal Task As Integer, Optional ByVal TaskPar As String = Nothing) As Form1.Gesture
        Return New Form1.Gesture With {.GName = Directions, .Directions = Directions, .Task = Task, .TaskPar = TaskPar, .Activator = True}
    End Function

    <Fact>
    Public Sub AStrokeWithTheMiddleButtonRunsTheMatchingGesturesTask()
        Dim Main As Form1 = MainWindow()
        Main.GestList.Add(Gesture("RDL", 0))

        MiddleStroke(New Point(100, 100), New Point(150, 100), New Point(200, 102), New Point(202, 150), New Point(203, 200), New Point(150, 200), New Point(100, 201))

        ' Task 0 makes the foreground window more transparent: one step of 83 down from opaque.
        Assert.Equal(CByte(172), GetPrivate(Main, "Opac"))
    End Sub

    <Fact>
    Public Sub AfterReleaseTheClosestAcceptableGestureRunsAndNoOther()
        Dim Main As Form1 = MainWindow()
        ' Drawn: R L R L R. "RLR" scores 40, "RLRL" 20, "RL" 60 (over the limit of 42).
        Main.GestList.Add(Gesture("RLR", 5, "second"))
        Main.GestList.Add(Gesture("RLRL", 5, "closest"))
        Main.GestList.Add(Gesture("RL", 5, "too far"))

        MiddleStroke(New Point(300, 300), New Point(340, 300), New Point(300, 301), New Point(340, 300), New Point(300, 300), New Point(340, 301))

        Threading.Thread.Sleep(500)
        Assert.Equal({"closest"}, OpenedLines(1))

        ' Drawn: R L R L. "RLRL" matches exactly and runs alone, though "RLR" (25) is acceptable.
        IO.File.Delete(Opened)
        MiddleStroke(New Point(300, 300), New Point(340, 300), New Point(300, 301), New Point(340, 300), New Point(300, 300))
        Threading.Thread.Sleep(500)
        Assert.Equal({"closest"}, OpenedLines(1))
    End Sub

    <Fact>
    Public Sub ADragGestureIsMeasuredFromWhereTheDragStartsNotWhereTheLastStrokeEnded()
        Dim Main As Form1 = MainWindow()
        Main.GestList.Add(New Form1.Gesture With {.GName = "Compare", .Directions = "LURURDLD", .Task = 5, .TaskPar = "shaken", .Activator = False})
        ' A stroke up that ends far above where the drag below begins.
        MiddleStroke(New Point(600, 300), New Point(600, 250), New Point(600, 150))
        Using Other As Form = OtherWindow("Drag me", New Rectangle(400, 500, 300, 200))
            Functions.SetForegroundWindow(Other.Handle)
            Mouse(Functions.MouseHook.WM_LBUTTONDOWN, 450, 510)
            ' The window follows the pointer, as when its title bar is dragged, then is shaken.
            Dim Pointer As New Point(450, 510)
            For Each Move As Size In Enumerable.Repeat(New Size(5, 0), 7).Concat({New Size(-50, 0), New Size(0, -50), New Size(50, 0), New Size(0, -50), New Size(50, 0), New Size(0, 50), New Size(-50, 0), New Size(0, 50)})
                Pointer += Move
                Functions.SetWindowPos(Other.Handle, Functions.HWND_TOP, Pointer.X - 50, Pointer.Y - 10, 0, 0, Functions.SWP_NOSIZE)
                Mouse(Functions.MouseHook.WM_MOUSEMOVE, Pointer.X, Pointer.Y)
            Next
            Mouse(Functions.MouseHook.WM_LBUTTONUP, Pointer.X, Pointer.Y)
        End Using

        Assert.Equal({"shaken"}, OpenedLines(1))
    End Sub

    ''' <summary>Kept for the rest of the run: once installed, the user32 stand-in calls it from its own thread.</summary>
    Private Shared InstalledHook As Functions.MouseHook

    <Fact>
    Public Sub TheHookRaisesItsEventsOnTheThreadThatInstalledItWhenCalledFromAnother()
        ' As in Form1_Load, the hook is installed on the thread that runs the forms.
        Using Owner As New Form
            InstalledHook = New Functions.MouseHook
        End Using
        Dim RaisedOn As Threading.Thread = Nothing
        AddHandler InstalledHook.Mouse_Wheel, Sub(P, Direction) RaisedOn = Threading.Thread.CurrentThread
        Dim Watcher As New Threading.Thread(Sub() InstalledHook.MouseProc(Functions.MouseHook.HC_ACTION, Functions.MouseHook.WM_MOUSEWHEEL, New Functions.MouseHook.MSLLHOOKSTRUCT))

        Watcher.Start()
        Watcher.Join()
        Pump()

        Assert.Same(Threading.Thread.CurrentThread, RaisedOn)
    End Sub

    <Fact>
    Public Sub ChkDiffe_ScoresTheShareOfExtraDirectionsAndRejectsMissingOrOutOfOrderOnes()
        Dim Main As Form1 = MainWindow()
        Assert.Equal(0, CallPrivate(Main, "ChkDiffe", "LRLR", "LRLR"))
        Assert.Equal(20, CallPrivate(Main, "ChkDiffe", "LRLR", "LRLRL"))
        Assert.Equal(50, CallPrivate(Main, "ChkDiffe", "LRLR", "LRLRLRLR"))
        Assert.Equal(100, CallPrivate(Main, "ChkDiffe", "RL", "LR"))
        Assert.Equal(100, CallPrivate(Main, "ChkDiffe", "RDL", "RLRD"))
        ' Diagonal pairs are single directions: R is not found in RU, DL.
        Assert.Equal(100, CallPrivate(Main, "ChkDiffe", "RDL", "RUDL"))
    End Sub

    <Fact>
    Public Sub TheTestPadPassesAStrokeInTheGesturesOrderAndFailsOneOutOfOrder()
        Using Pad As New TestDiag With {.CmpGest = "RDL"}
            Pad.Show()
            ' Right, down, left, right: one direction too many.
            DrawOn(Pad.PictureBox1, New Point(50, 50), New Point(90, 50), New Point(90, 90), New Point(50, 90), New Point(90, 90))
            Assert.Equal("Gesture succesfully recognized! - 33% mistake percentage.", Pad.MiniText.Text)
            ' Right, left, right, down: RD and L are there, but not in that order.
            DrawOn(Pad.PictureBox1, New Point(50, 50), New Point(90, 50), New Point(50, 50), New Point(90, 50), New Point(90, 90))
            Assert.Equal("Gesture failed to be recognized!", Pad.MiniText.Text)
        End Using
    End Sub

End Class
