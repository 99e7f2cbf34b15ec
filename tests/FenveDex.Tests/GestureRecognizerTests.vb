Imports GestureRecognizer

''' <summary>
''' These tests drive GestureTracker directly, without forms or ProgramTest's home.
''' </summary>
Public Class GestureRecognizerTests

    ''' <summary>
    ''' xUnit builds a new class instance for each test, so each test gets a fresh tracker.
    ''' </summary>
    Private ReadOnly Recognizer As New GestureTracker

    ''' <summary>Feeds the points of a stroke to RecognizeGestures as Form1 does, from the press point.</summary>
    Private Function Stroke(ByVal PixelDist As Integer, ByVal ParamArray Points As Point()) As String
        ' FPointX and FPointY are handed on by reference. The recognizer moves them to the point
        ' where a direction last counted (compare the Y assertions below).
        Dim FPointX As Integer = Points(0).X, FPointY As Integer = Points(0).Y
        ' This starts as Nothing, as TestDiag's MouseDown sets it. A stroke with no counted move
        ' returns Nothing.
        Dim Directions As String = Nothing
        For Each P As Point In Points.Skip(1)
            Recognizer.RecognizeGestures(P.X, P.Y, FPointX, FPointY, Directions, PixelDist)
        Next
        Return Directions
    End Function

    <Fact>
    Public Sub RecognizeGestures_TurnsAStrokeIntoDirectionLetters()
        ' Drifts of 1 or 2 px on the other axis do not change the direction.
        Assert.Equal("RDL", Stroke(30, New Point(100, 100), New Point(140, 100), New Point(180, 102), New Point(180, 140), New Point(181, 190), New Point(120, 190)))
    End Sub

    <Fact>
    Public Sub RecognizeGestures_IgnoresMovesUpToThePixelDistanceAndRepeatedLetters()
        ' Moves of exactly 30 px do not count at a distance of 30.
        Assert.Null(Stroke(30, New Point(0, 0), New Point(30, 0), New Point(0, 30)))
        Assert.Equal("U", Stroke(30, New Point(0, 100), New Point(0, 60), New Point(0, 20)))
    End Sub

    <Fact>
    Public Sub RecognizeGestures_ShrinksARepeatedDiagonalPair()
        ' R, U, R, U folds to one diagonal pair.
        Assert.Equal("RU", Stroke(30, New Point(0, 200), New Point(40, 200), New Point(40, 160), New Point(80, 160), New Point(80, 120)))
    End Sub

    <Fact>
    Public Sub RecognizeGestureDirection_ReturnsOnlyANewLetter()
        Dim X As Integer = 0, Y As Integer = 0
        Assert.Equal("D", Recognizer.RecognizeGestureDirection(0, 50, X, Y, "R", 30))
        ' A counted move updates the reference point to the new position.
        Assert.Equal(50, Y)
        ' A repeated letter gives Nothing, but the reference point still moves to Y 100.
        Assert.Null(Recognizer.RecognizeGestureDirection(0, 100, X, Y, "D", 30))
        Assert.Equal(100, Y)
        ' From (0, 100), the point (10, 110) is within 30 px, so nothing counts.
        Assert.Null(Recognizer.RecognizeGestureDirection(10, 110, X, Y, "", 30))
    End Sub

    <Fact>
    Public Sub ShrinkGestures_DropsOnlyAnEvenLengthRepeatedDiagonal()
        Dim G As String = "RURU"
        Recognizer.ShrinkGestures(G)
        Assert.Equal("RU", G)
        G = "LRURU"
        Recognizer.ShrinkGestures(G)
        Assert.Equal("LRURU", G)
        G = "RLRL"
        Recognizer.ShrinkGestures(G)
        Assert.Equal("RLRL", G)
    End Sub

    <Fact>
    Public Sub VerseAndOppositeDirections()
        Assert.True(Recognizer.VerseDirection("L", "D"))
        Assert.True(Recognizer.VerseDirection("U", "R"))
        Assert.False(Recognizer.VerseDirection("L", "R"))
        Assert.False(Recognizer.VerseDirection("X", "U"))
        Assert.Equal("R", Recognizer.OppositeDir("L"))
        Assert.Equal("U", Recognizer.OppositeDir("D"))
        Assert.Null(Recognizer.OppositeDir("X"))
    End Sub

    <Fact>
    Public Sub TurnGestIn2List_TakesDiagonalPairsGreedily()
        ' The stale entry shows the list is cleared before being filled.
        Dim List As New List(Of String) From {"stale"}
        Recognizer.TurnGestIn2List("RULLD", List)
        Assert.Equal(New String() {"RU", "L", "LD"}, List.ToArray())
    End Sub

End Class
