''' <summary>
''' Turns a stream of pointer positions into a string of direction letters L, R, U and D. The caller
''' keeps an anchor point in FPointX and FPointY and passes it by reference with each new position.
''' Once the move from the anchor exceeds PixelDist on either axis, the axis that moved more picks
''' the letter, and the anchor moves to the new point on that axis only. RecognizeGestures appends
''' the letter and trims repeated diagonal pairs through ShrinkGestures, while
''' RecognizeGestureDirection only returns the letter. TurnGestIn2List splits a finished string into
''' diagonal pairs and single letters.
''' </summary>
Public Class GestureTracker

    Public Sub RecognizeGestures(ByVal x As Integer, ByVal y As Integer, ByRef FPointX As Integer, _
                               ByRef FPointY As Integer, ByRef GestList As String, _
                               ByVal PixelDist As Integer)

        Dim ActualX As Integer, ActualY As Integer

        ActualX = x 'Actual points
        ActualY = y
        ' Example: anchor (100,100), point (80,105), PixelDist 10. The X distance of 20 exceeds 10
        ' and beats the Y distance of 5, so FPointX becomes 80 and "L" is appended.
        If Math.Abs(FPointX - ActualX) > PixelDist Or _
           Math.Abs(FPointY - ActualY) > PixelDist Then
            ' When both distances are equal, the Y branch is taken.
            If Math.Abs(FPointX - ActualX) > Math.Abs(FPointY - ActualY) Then 'X changed most
                If FPointX > ActualX Then
                    FPointX = ActualX
                    If Right$(GestList, 1) <> "L" Then GestList = GestList & "L"
                Else
                    FPointX = ActualX
                    If Right$(GestList, 1) <> "R" Then GestList = GestList & "R"
                End If
            Else 'Y changed most
                If FPointY > ActualY Then
                    FPointY = ActualY
                    If Right$(GestList, 1) <> "U" Then GestList = GestList & "U"
                Else
                    FPointY = ActualY
                    If Right$(GestList, 1) <> "D" Then GestList = GestList & "D"
                End If
            End If
            ' ShrinkGestures compares the last two letters with the two before them, so shorter
            ' lists are not checked.
            If Len(GestList) >= 4 Then
                ShrinkGestures(GestList)
            End If
        End If
    End Sub

    Public Function RecognizeGestureDirection(ByVal x As Integer, ByVal y As Integer, ByRef FPointX As Integer, _
                               ByRef FPointY As Integer, ByVal GestList As String, _
                               ByVal PixelDist As Integer) As Object

        Dim ActualX As Integer, ActualY As Integer

        ActualX = x 'Actual points
        ActualY = y
        ' The result stays Nothing when the move is within the threshold or the letter repeats the
        ' end of GestList. In the repeat case the anchor has still moved.
        RecognizeGestureDirection = Nothing
        If Math.Abs(FPointX - ActualX) > PixelDist Or _
           Math.Abs(FPointY - ActualY) > PixelDist Then
            If Math.Abs(FPointX - ActualX) > Math.Abs(FPointY - ActualY) Then 'X changed most
                If FPointX > ActualX Then
                    FPointX = ActualX
                    If Right$(GestList, 1) <> "L" Then Return "L"
                Else
                    FPointX = ActualX
                    If Right$(GestList, 1) <> "R" Then Return "R"
                End If
            Else 'Y changed most
                If FPointY > ActualY Then
                    FPointY = ActualY
                    If Right$(GestList, 1) <> "U" Then Return "U"
                Else
                    FPointY = ActualY
                    If Right$(GestList, 1) <> "D" Then Return "D"
                End If
            End If
        End If
    End Function

    Public Sub ShrinkGestures(ByRef GestList As String)
        Dim LastGest As String, AntepGest As String

        ' Only even-length lists are checked. For example, "RDRD" has "RD" as its last pair and
        ' "RD" before it, so it shrinks to "RD".
        If Len(GestList) Mod 2 = 0 Then
            LastGest = Right$(GestList, 2)
            AntepGest = Right$(GestList, 4)
            AntepGest = Mid$(AntepGest, 1, 2)
            If RecognizeDiagonal(LastGest) And AntepGest = LastGest Then
                GestList = Mid$(GestList, 1, Len(GestList) - 2)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns True only when one letter is horizontal and the other is vertical. Letters on the
    ''' same axis, or unrecognised letters, give False.
    ''' </summary>
    Public Function VerseDirection(ByVal dir As String, ByVal fdir As String) As Boolean
        VerseDirection = False
        If (dir = "L" Or dir = "R") And (fdir = "U" Or fdir = "D") Then
            Return True
        End If
        If (dir = "U" Or dir = "D") And (fdir = "L" Or fdir = "R") Then
            Return True
        End If
    End Function

    Public Function OppositeDir(ByVal dir As String) As String
        ' Any input other than the four letters returns Nothing.
        OppositeDir = Nothing
        Select Case dir
            Case "L"
                Return "R"
            Case "U"
                Return "D"
            Case "R"
                Return "L"
            Case "D"
                Return "U"
        End Select
    End Function

    Public Sub TurnGestIn2List(ByVal Direction As String, ByRef GestList As List(Of String))
        Dim I As Integer
        ' The caller's list is emptied first, so afterwards it holds only the parts of Direction.
        GestList.Clear()
        I = 0
        While I < Len(Direction)
            I += 1
            If RecognizeDiagonal(Mid$(Direction, I, 2)) Then
                GestList.Add(Mid$(Direction, I, 2))
                I += 1
            Else
                GestList.Add(Mid$(Direction, I, 1))
            End If
        End While
    End Sub

    ''' <summary>
    ''' A diagonal is one horizontal and one vertical letter, in either order.
    ''' </summary>
    Private Function RecognizeDiagonal(ByVal GestCouple As String) As Boolean
        If GestCouple = "RU" Or GestCouple = "RD" Or _
           GestCouple = "LU" Or GestCouple = "LD" Or _
           GestCouple = "UL" Or GestCouple = "UR" Or _
           GestCouple = "DL" Or GestCouple = "DR" Then Return True
        Return False
    End Function

End Class
