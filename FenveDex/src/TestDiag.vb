' Tests a drawn gesture against CmpGest. Mouse-down clears the stroke and the gesture string and
' records the start point. Each move while the button is down passes the point to
' Form1.RecognizeGesture and extends the drawn path, and mouse-up scores the result. ChkDiffe
' splits both gesture strings into direction tokens with TurnGestIn2List and returns a mistake
' percentage, which MouseUp compares with Form1.IncorrectPercentage to pick the status image and
' text.
Imports System.Drawing
Imports System.Drawing.Drawing2D
Public Class TestDiag

#Region "Variables"

    Private FPointX As Integer
    Private FPointY As Integer
    Private FPoint As Point
    Private ThisGest As String
    Public CmpGest As String
#End Region
    Private mousePath As New GraphicsPath()
    Private P As New Pen(Color.Black, 3)
    Private MDown As Boolean = False


    Private Sub TestDiag_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        MDown = False
        mousePath.Reset()
    End Sub

    Private Sub TestDiag_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MDown = False
        StatImg.Image = My.Resources.XImg
        mousePath.Reset()
    End Sub

    Private Sub PictureBox1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseDown
        FPointX = e.Location.X
        FPointY = e.Location.Y
        ThisGest = Nothing
        mousePath.Reset()
        mousePath.StartFigure()
        PictureBox1.Image = Nothing
        MDown = True
    End Sub

    Private Sub PictureBox1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseUp
        MDown = False
        Dim percentage As Integer = ChkDiffe(CmpGest, ThisGest)

        ' A score above the allowed percentage fails; 100 means a token of CmpGest was never
        ' found, so no figure is shown.
        If percentage > Form1.IncorrectPercentage Then
            If percentage < 100 Then
                MiniText.Text = "Gesture failed to be recognized! - " & percentage & "% mistake percentage."
            Else
                MiniText.Text = "Gesture failed to be recognized!"
            End If
            StatImg.Image = My.Resources.XImg
        Else
            ' A perfect match scores 0 and gets the plain success text.
            If percentage > 0 Then
                MiniText.Text = "Gesture succesfully recognized! - " & percentage & "% mistake percentage."
            Else
                MiniText.Text = "Gesture succesfully recognized!"

            End If
            StatImg.Image = My.Resources.SuccessImg
        End If
    End Sub

    Private Sub PictureBox1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseMove
        If MDown Then
            Form1.RecognizeGesture.RecognizeGestures(e.X, e.Y, FPointX, FPointY, ThisGest, Form1.PixelDist)
            ' Within the open figure each added segment is joined to the previous point, so these
            ' zero-length lines trace the stroke that Paint draws.
            mousePath.AddLine(e.X, e.Y, e.X, e.Y)
            PictureBox1.Invalidate()

        End If
    End Sub

    Private Sub PictureBox1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PictureBox1.Paint
        e.Graphics.DrawPath(P, mousePath)
    End Sub


    Private Function ChkDiffe(ByVal OriginalGesture As String, ByVal CompareGesture As String) As Integer

        Dim Orig As New List(Of String)
        TurnGestIn2List(OriginalGesture, Orig)

        Dim Comp As New List(Of String)
        TurnGestIn2List(CompareGesture, Comp)

        Dim CurrentIndex As Integer = 0
        Dim Found As Boolean = False
        Dim FoundAmount As Integer = 0
        ' Example: Orig R,L against Comp R,L,R,L matches R at 0 and L at 1, so FoundAmount is 2
        ' and the result is (4-2)*100/4 = 50.
        For Each N As String In Orig
            ' The search begins just past the last matched index, so tokens match in order and
            ' none is used twice.
            For X As Integer = CurrentIndex To Comp.Count - 1
                If N = Comp.Item(X) Then
                    CurrentIndex = X + 1
                    Found = True
                    FoundAmount += 1
                    Exit For
                End If
            Next
            ' Any token of the original with no later match makes the whole gesture fail with 100.
            If Found = False Then
                Return 100
            Else
                Found = False
            End If
        Next

        ' Otherwise the score is the share of extra tokens in the drawn gesture; an exact token
        ' match gives 0.
        If FoundAmount = Orig.Count Then
            Return Int(((Comp.Count - FoundAmount) * 100) / Comp.Count)
        End If
    End Function

    Private Sub TurnGestIn2List(ByVal Direction As String, ByRef GestList As List(Of String))
        ' we seperate the direction string in a list of directions (direction tokens) to check for errors
        GestList.Clear()

        Dim X As Integer = 0

        ' Mid is 1-based, so X is raised before use; a diagonal pair takes two characters, so
        ' "RUL" gives RU then L, and "RL" gives R then L.
        While X < Len(Direction)
            X += 1

            If RecognizeDiagonal(Mid(Direction, X, 2)) Then
                GestList.Add(Mid(Direction, X, 2))
                X += 1

            Else
                GestList.Add(Mid(Direction, X, 1))
            End If
        End While
    End Sub

    Private Function RecognizeDiagonal(ByVal GestCouple As String) As Boolean
        ' Only a horizontal and a vertical letter together, in either order, form a diagonal; a
        ' single trailing character never matches.
        If GestCouple = "RU" Or GestCouple = "RD" Or GestCouple = "LU" Or GestCouple = "LD" Or GestCouple = "UL" Or GestCouple = "UR" Or GestCouple = "DL" Or GestCouple = "DR" Then
            Return True
        Else
            Return False
        End If
    End Function
End Class
