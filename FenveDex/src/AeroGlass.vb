' Extends the Windows DWM glass frame into a form's client area and restores the form when glass
' is turned off. The Enabled setter does the work. Turning it on saves the form's colour and
' image, paints the form black or its transparency key with no image, then calls DWM with the
' stored margins. Turning it off restores the saved look and calls DWM with zero margins.
' GlassArea stores margins and reapplies them while enabled, and Refresh reruns the Enabled setter
' with the current state.
Imports System.Runtime.InteropServices

Public Class AeroGlass
    <DllImport("dwmapi.dll")> _
    Private Shared Function DwmExtendFrameIntoClientArea(ByVal hWnd As IntPtr, ByRef pMarinset As MARGINS) As Integer
    End Function
    Private Handle As IntPtr
    Private GlassForm As Form
    Private BackColor As Color
    Private BackgroundImage As Image
    Private GlassEnabled As Boolean
    Private Margin As MARGINS
    ''' <summary>
    ''' The field order (left, right, top, bottom) must match the native DWM margins layout, since
    ''' the structure is passed ByRef to the native call.
    ''' </summary>
    Public Structure MARGINS
        Dim cxLeftWidth As Integer
        Dim cxRightWidth As Integer
        Dim cyTopHeight As Integer
        Dim cyBottomHeight As Integer
        Public Sub New(ByVal cxL As Integer, ByVal cxR As Integer, ByVal cyT As Integer, ByVal cyB As Integer)
            cxLeftWidth = cxL
            cxRightWidth = cxR
            cyTopHeight = cyT
            cyBottomHeight = cyB
        End Sub
    End Structure
    Public Property GlassArea() As MARGINS
        Get
            Return Margin
        End Get
        Set(ByVal Value As MARGINS)
            Margin = Value
            If GlassEnabled Then
                Try
                    DwmExtendFrameIntoClientArea(GlassForm.Handle, Margin)
                Catch e As Exception
                    ' A throwing call, such as dwmapi.dll not being found, switches glass off,
                    ' which restores the saved colour and image.
                    Me.Enabled = False
                End Try
            End If
        End Set
    End Property

    Public Sub Refresh()
        If GlassEnabled Then
            Me.Enabled = True
        Else
            Me.Enabled = False
        End If
    End Sub
    Public Property Enabled() As Boolean
        Get
            Return GlassEnabled
        End Get
        Set(ByVal Value As Boolean)
            Dim WasEnabled As Boolean = GlassEnabled
            GlassEnabled = Value
            If GlassEnabled Then
                Try
                    Dim Transparent As Color
                    ' The form's colour and image are saved before being overwritten, so turning
                    ' glass off or a failed DWM call can restore them. With glass already on
                    ' (Refresh), the form shows the glass look, so the saved one is kept.
                    If Not WasEnabled Then
                        BackColor = GlassForm.BackColor
                        BackgroundImage = GlassForm.BackgroundImage
                    End If
                    ' Transparent is never assigned, so it holds the empty Color. With no
                    ' transparency key set the form goes black; otherwise the key colour is used.
                    If GlassForm.TransparencyKey = Transparent Then GlassForm.BackColor = Color.Black Else GlassForm.BackColor = GlassForm.TransparencyKey
                    GlassForm.BackgroundImage = Nothing
                    ' The returned HRESULT is ignored, so only a thrown exception reaches the
                    ' Catch.
                    DwmExtendFrameIntoClientArea(Handle, Margin)
                Catch e As Exception
                    GlassEnabled = False
                    GlassForm.BackgroundImage = BackgroundImage
                    GlassForm.BackColor = BackColor
                End Try
            Else
                Try
                    GlassForm.BackgroundImage = BackgroundImage
                    GlassForm.BackColor = BackColor
                    ' Zero margins shrink the glass back to the window frame.
                    DwmExtendFrameIntoClientArea(Handle, New MARGINS(0, 0, 0, 0))
                Catch e As Exception

                End Try
            End If
        End Set
    End Property
End Class
