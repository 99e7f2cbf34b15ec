Imports System.Windows.Forms
Public Class MyProgressBar


    Private ProgValue As Integer
    Private MaxWidth As Integer
    Private Handle
    Public ProgItems As List(Of ProgItem)
    Public Maximum As Integer

    ''' <summary>
    ''' Lays one unfilled cell per ProgNotFilled width across the panel, left to right.
    ''' </summary>
    Public Sub New(ByVal Panel As Panel)
        Handle = Panel
        MaxWidth = Panel.Width
        ProgItems = New List(Of ProgItem)
        Dim CellWidth As Integer = My.Resources.ProgNotFilled.Width
        For X As Integer = 0 To MaxWidth - CellWidth Step CellWidth
            ProgItems.Add(New ProgItem With {.bmp = New Bitmap(My.Resources.ProgNotFilled), .loc = New Point(X, 0)})
        Next
    End Sub
    Property Value() As Integer
        Get
            Return ProgValue
        End Get
        Set(ByVal val As Integer)

            ' A value above Maximum wraps to 0 rather than being clamped.
            If val > Maximum Then
                val = 0

            End If
            ProgValue = val


            ' A Maximum of 0 (no gestures to save) fills nothing.
            Dim FillMe As Single = If(Maximum > 0, ProgValue * 100 / Maximum, 0)
            ' T counts the filled cells. Example: Value 50, Maximum 100, MaxWidth 296 and a cell
            ' width of 8 give 18.5, which converts to 18.
            Dim T As Integer = FillMe * MaxWidth / 100 / My.Resources.ProgFilled.Width

            Try

                ' Items 0 to T-1 show filled and the rest unfilled. Each resource read is a new
                ' bitmap, which replaces the item's old one.
                For A As Integer = 0 To T - 1
                    Dim I As ProgItem = ProgItems.Item(A)
                    I.bmp.Dispose()
                    I.bmp = My.Resources.ProgFilled
                    ProgItems.Item(A) = I
                Next
                For A As Integer = T To ProgItems.Count - 1
                    Dim I As ProgItem = ProgItems.Item(A)
                    I.bmp.Dispose()
                    I.bmp = My.Resources.ProgNotFilled
                    ProgItems.Item(A) = I
                Next
                Handle.Invalidate()
            Catch ex As Exception

            End Try
        End Set
    End Property

End Class
