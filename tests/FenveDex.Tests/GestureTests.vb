Imports FenveDex

''' <summary>Strokes drawn with the activator button held, from the hook to the task they run.</summary>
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
    End Sub

    <Fact>
    Public Sub ChkDiffe_ScoresTheShareOfExtraDirectionsAndRejectsMissingOrOutOfOrderOnes()
        Dim Main As Form1 = MainWindow()
        Assert.Equal(0, CallPrivate(Main, "ChkDiffe", "LRLR", "LRLR"))
        Assert.Equal(20, CallPrivate(Main, "ChkDiffe", "LRLR", "LRLRL"))
        Assert.Equal(50, CallPrivate(Main, "ChkDiffe", "LRLR", "LRLRLRLR"))
        Assert.Equal(100, CallPrivate(Main, "ChkDiffe", "RL", "LR"))
        ' Diagonal pairs are single directions: R is not found in RU, DL.
        Assert.Equal(100, CallPrivate(Main, "ChkDiffe", "RDL", "RUDL"))
    End Sub

End Class
