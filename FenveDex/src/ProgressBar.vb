' Dialog that shows a cell-based progress bar on its Progress panel. Load wraps the panel in a
' MyProgressBar, Paint draws each item's bitmap at its location, and closing resets the bar and
' releases its bitmaps. Load must run before any Paint, since MyProg is created there.
Imports System.Windows.Forms
Public Class ProgressBar
    Public MyProg As MyProgressBar

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Progress_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Progress.Paint
        For Each T As ProgItem In MyProg.ProgItems

            e.Graphics.DrawImage(T.bmp, T.loc)
        Next
    End Sub

    Private Sub ProgressBar_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Value 0 swaps every cell to an unfilled bitmap first, so the loop below disposes the
        ' bitmaps the cells currently hold and Clear leaves an empty list.
        MyProg.Value = 0

        For Each T As ProgItem In MyProg.ProgItems
            T.bmp.Dispose()
        Next
        MyProg.ProgItems.Clear()
    End Sub

    Private Sub ProgressBar_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MyProg = New MyProgressBar(Progress)
    End Sub
End Class
