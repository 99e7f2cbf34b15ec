' Gathers the Win32 declarations, constants and helpers a gesture program uses to list, inspect
' and control other top-level windows, send synthetic keys, edit system menus and watch the mouse
' across the desktop. Window listing runs through EnumWindows into the shared WinHandles list via
' WinCallBack, and GetWindows copies that list out minus one excluded handle. FindWindowByName,
' FindMinimizedWindowByName and GetWindowsByState all build on GetWindows, so they share its
' filter of visible, ownerless, non-tool windows. MouseHook installs a low-level mouse hook when
' constructed and turns each hook call into one of its events, moving calls onto the installing
' thread when they arrive elsewhere. GetGestPar prompts for the parameter a chosen gesture action
' needs, and SetName picks the next unused image name in Form1.GesturesDirectory.
Imports System.Runtime.InteropServices
Imports System.Text
Imports System.Threading
Module Functions

    ''' <summary>
    ''' Four margins in the order left, right, top, bottom, matching the layout
    ''' DwmExtendFrameIntoClientArea reads; FullMargin fills every side with -1.
    ''' </summary>
    Public Structure MARGINS
        Dim cxLeftWidth As Integer
        Dim cxRightWidth As Integer
        Dim cyTopHeight As Integer
        Dim cyBottomHeight As Integer
    End Structure

    ''' <summary>
    ''' Returns the first name in the sequence gest0.jpg, gest1.jpg, and so on that does not exist
    ''' in GesturesDirectory. With gest0.jpg, gest1.jpg, gest3.jpg there it returns gest2.jpg. An
    ''' empty directory gives gest0.jpg.
    ''' </summary>
    Public Function SetName() As String
        Dim gestnum As Integer = 0

        Do While System.IO.File.Exists(System.IO.Path.Combine(Form1.GesturesDirectory, "gest" & gestnum & ".jpg"))
            gestnum = gestnum + 1
        Loop

        Return "gest" & gestnum & ".jpg"

    End Function

    ''' <summary>
    ''' Values for GetWindow's uCmd argument; for example, GW_CHILD gives the top child window and
    ''' GW_HWNDNEXT steps to the next sibling in Z order.
    ''' </summary>
    Public Enum GetWindow_Cmd As UInteger

        GW_HWNDFIRST = 0
        GW_HWNDLAST = 1
        GW_HWNDNEXT = 2
        GW_HWNDPREV = 3
        GW_OWNER = 4
        GW_CHILD = 5
        GW_ENABLEDPOPUP = 6

    End Enum

    ''' <summary>
    ''' nCmdShow is an Integer, so WindowShowStyle members are converted when passed here.
    ''' </summary>
    Public Declare Function ShowWindow Lib "user32" (ByVal hwnd As IntPtr, ByVal nCmdShow As Integer) As Long

    Public Enum WindowShowStyle As UInteger
        ''' <summary>Hides the window and activates another window.</summary>
        Hide = 0
        ''' <summary>Activates and displays a window. If the window is minimized or maximized, the system restores it to its original size and position. An application should specify this flag when displaying the window for the first time.</summary>
        ShowNormal = 1
        ''' <summary>Activates the window and displays it as a minimized window.</summary>
        ShowMinimized = 2
        ''' <summary>Activates the window and displays it as a maximized window.</summary>       
        ShowMaximized = 3
        ''' <summary>Maximizes the specified window.</summary>
        Maximize = 3
        ''' <summary>Displays a window in its most recent size and position. This value is similar to <see cref="WindowShowStyle.ShowNormal"/>, except the window is not actived.</summary>
        ShowNormalNoActivate = 4
        ''' <summary>Activates the window and displays it in its current size and position.</summary> 
        Show = 5
        ''' <summary>Minimizes the specified window and activates the next top-level window in the Z order.</summary>
        Minimize = 6
        ''' <summary>Displays the window as a minimized window. This value is similar to <see cref="WindowShowStyle.ShowMinimized"/>, except the window is not activated.</summary>
        ShowMinNoActivate = 7
        ''' <summary>Displays the window in its current size and position. This value is similar to <see cref="WindowShowStyle.Show"/>, except the window is not activated.</summary>
        ShowNoActivate = 8
        ''' <summary>Activates and displays the window. If the window is minimized or maximized, the system restores it to its original size and position. An application should specify this flag when restoring a minimized window.</summary>
        Restore = 9
        ''' <summary>Sets the show state based on the SW_* value specified in the STARTUPINFO structure passed to the CreateProcess function by the program that started the application.</summary>
        ShowDefault = 10
        ''' <summary>Windows 2000/XP: Minimizes a window, even if the thread that owns the window is hung. This flag should only be used when minimizing windows from a different thread.</summary>
        ForceMinimized = 11
    End Enum

    ''' <summary>
    ''' Typed index and flag values taken by GetWindowLong, SetWindowLong and
    ''' SetLayeredWindowAttributes; the Integer constants GWL_EXSTYLE and WS_EX_LAYERED further down
    ''' hold the same numbers, -20 and &amp;H80000.
    ''' </summary>
    Public Enum GWL
        ExStyle = -20
    End Enum

    Public Enum WS_EX
        Transparent = &H20
        Layered = &H80000
    End Enum

    Public Enum LWA
        ColorKey = &H1
        Alpha = &H2
    End Enum

    ''' <summary>
    ''' Flags are combined with Or for RegisterHotKey's fsModifiers, e.g. MOD_CONTROL Or MOD_SHIFT
    ''' gives 6; that parameter is an Integer, so the combination is converted when passed.
    ''' </summary>
    <Flags()> _
    Public Enum HotKeyModifiers
        MOD_ALT = &H1
        MOD_CONTROL = &H2
        MOD_SHIFT = &H4
        MOD_WIN = &H8
    End Enum

    ''' <summary>
    ''' Callers must set length to Marshal.SizeOf of the structure before GetWindowPlacement, as
    ''' FindMinimizedWindowByName and GetWindowState do; showCmd then holds a WindowShowStyle value
    ''' such as 2 for minimized.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential)> Public Structure WINDOWPLACEMENT
        Public length As Integer
        Public flags As Integer
        Public showCmd As Integer
        Public minPosition As Point
        Public maxPosition As Point
        Public normalPosition As RECT
    End Structure

    <StructLayout(LayoutKind.Sequential)>
    Public Structure RECT
        Dim Left As Integer
        Dim Top As Integer
        Dim Right As Integer
        Dim Bottom As Integer
    End Structure

    ''' <summary>
    ''' hWndInsertAfter takes one of the HWND_ values below, and wFlags takes an Or of the SWP_
    ''' values, which are UInteger and so are converted to Integer when passed.
    ''' </summary>
    Public Declare Function SetWindowPos Lib "user32" (ByVal hwnd As IntPtr, ByVal hWndInsertAfter As IntPtr, ByVal x As Integer, ByVal y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal wFlags As Integer) As Boolean

    Public Declare Function GetForegroundWindow Lib "user32" () As IntPtr
    Public Declare Function GetWindowRect Lib "user32.dll" (ByVal hwnd As IntPtr, ByRef lpRect As RECT) As Integer

    Public Declare Function SetForegroundWindow Lib "user32" (ByVal hWnd As IntPtr) As Boolean
    Public Declare Function SetWindowLong Lib "user32" Alias "SetWindowLongA" (ByVal hwnd As IntPtr, ByVal nIndex As GWL, ByVal dwNewLong As WS_EX) As Long

    Public Declare Function SetLayeredWindowAttributes Lib "user32" (ByVal hwnd As IntPtr, ByVal crKey As Integer, ByVal bAlpha As Byte, ByVal dwFlags As LWA) As Boolean

    Public Declare Function GetWindowLong Lib "user32" Alias "GetWindowLongA" (ByVal hwnd As IntPtr, ByVal nIndex As GWL) As Integer
    ''' <summary>
    ''' GetWindowText writes at most cch characters, including the terminator, into the
    ''' StringBuilder, so the buffer must hold the text length plus one, which GetWindowCaption
    ''' arranges.
    ''' </summary>
    Public Declare Function GetWindowText Lib "user32" Alias "GetWindowTextA" (ByVal hwnd As IntPtr, ByVal lpString As System.Text.StringBuilder, ByVal cch As Integer) As Integer
    Public Declare Function GetWindowTextLength Lib "user32" Alias "GetWindowTextLengthA" (ByVal hwnd As IntPtr) As Integer
    Public Declare Function GetWindowPlacement Lib "user32" (ByVal hwnd As IntPtr, ByRef lpwndpl As WINDOWPLACEMENT) As Boolean

    Public Declare Function IsWindowVisible Lib "user32" (ByVal hwnd As IntPtr) As Boolean
    Public Declare Function FindWindow Lib "user32" Alias "FindWindowA" (<MarshalAs(UnmanagedType.VBByRefStr)> ByRef lpClassName As String, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef lpWindowName As String) As IntPtr

    ''' <summary>
    ''' Returns the parent or owner handle as an Integer; WinCallBack and DoesVisibleWin compare it
    ''' with 0 to keep only windows that have neither.
    ''' </summary>
    Public Declare Function GetParent Lib "user32" (ByVal hWnd As IntPtr) As Integer

    ''' <summary>
    ''' EnumWindows calls the delegate once per top-level window until it returns False or the
    ''' windows run out; lParam reaches the delegate unchanged.
    ''' </summary>
    Public Declare Function EnumWindows Lib "user32" (ByVal lpEnumFunc As EnumWindowsProc, ByVal lParam As IntPtr) As Boolean
    Public Delegate Function EnumWindowsProc(ByVal hWnd As IntPtr, ByVal lParam As IntPtr) As Boolean

    Public Declare Function GetWindow Lib "user32" (ByVal hWnd As IntPtr, ByVal uCmd As UInt32) As IntPtr

    Public Declare Function BringWindowToTop Lib "user32" (ByVal hWnd As IntPtr) As Boolean

    Public Declare Function GetDC Lib "user32" (ByVal hwnd As IntPtr) As System.IntPtr
    Public Declare Function ReleaseDC Lib "user32" (ByVal hWnd As IntPtr, ByVal hDc As IntPtr) As Integer

    Public Declare Function PostMessage Lib "user32" Alias "PostMessageA" (ByVal hWnd As IntPtr, ByVal Msg As UInteger, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As Boolean
    Public Declare Function GetDesktopWindow Lib "user32" () As IntPtr

    ''' <summary>
    ''' A hotkey registered here arrives at hWnd as a WM_HOTKEY message with id in wParam, and it is
    ''' released by UnregisterHotKey with the same hWnd and id.
    ''' </summary>
    Public Declare Auto Function RegisterHotKey Lib "user32" (ByVal hWnd As IntPtr, ByVal id As Integer, ByVal fsModifiers As Integer, ByVal vk As Integer) As Boolean
    Public Declare Auto Function UnregisterHotKey Lib "user32" (ByVal hWnd As IntPtr, ByVal id As Integer) As Boolean

    Public Declare Function SendMessage Lib "user32" Alias "SendMessageA" (ByVal hWnd As IntPtr, ByVal Msg As UInt32, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As IntPtr

    Public Declare Function ReleaseCapture Lib "user32" () As Boolean
    ''' <summary>
    ''' Each call synthesizes one key event: dwFlags 0 is a press and KEYEVENTF_KEYUP is a release,
    ''' so every press needs a matching release or the system treats the key as held down.
    ''' </summary>
    Public Declare Sub keybd_event Lib "user32" (ByVal bvk As Byte, ByVal bScan As Byte, ByVal dwFlags As Integer, ByVal dwExtraInfo As Integer)

#Region "Constants Functions"
    'window messages
    Public Const WM_CLOSE As Integer = &H10
    Public Const WS_MAXIMIZE As Integer = &H1000000
    Public Const WS_MAXIMIZEBOX As Integer = &H10000
    Public Const WS_MINIMIZEBOX As Integer = &H20000
    Public Const WM_MDIMAXIMIZE As Integer = &H225
    Public Const WM_LBUTTONDBLCLK = &H203
    Public Const WM_LBUTTONDOWN As Integer = &H201
    Public Const WM_LBUTTONUP = &H202
    Public Const WM_MOVING = &H216
    Public Const WS_SYSMENU = &H80000
    Public Const WM_SYSCOMMAND = &H112
    Public Const WM_NCLBUTTONDOWN = &HA1
    Public Const WM_NCLBUTTONUP = &HA2
    Public Const WM_NCMBUTTONDBLCLK = &HA9
    Public Const HT_CAPTION As Integer = 2
    Public Const SC_MAXIMIZE As Long = &HF030
    Public Const GWL_ID As Integer = (-12)
    Public Const GWL_STYLE As Integer = (-16)
    Public Const GWL_EXSTYLE As Integer = (-20)
    Public Const WS_EX_LAYERED As Integer = &H80000
    Public Const WS_EX_Transparent As Integer = &H20
    Public Const LWA_ALPHA As Integer = &H2
    Public Const WS_EX_TOOLWINDOW As Integer = &H80
    Public Const WS_EX_APPWINDOW As Integer = &H40000
#End Region
#Region "Menu Constants"
    ''' <summary>
    ''' Special insert-after handles for SetWindowPos: 0 places the window at the top, 1 at the
    ''' bottom, -1 above all non-topmost windows and -2 back among them.
    ''' </summary>
    Public ReadOnly HWND_BOTTOM As New IntPtr(1)
    Public ReadOnly HWND_NOTOPMOST As New IntPtr(-2)
    Public ReadOnly HWND_TOP As New IntPtr(0)
    Public ReadOnly HWND_TOPMOST As New IntPtr(-1)
    ''' <summary>
    ''' SWP_ flags combine with Or; SWP_NOSIZE Or SWP_NOMOVE is 3, which keeps the size and position
    ''' and changes only Z order or visibility.
    ''' </summary>
    Public ReadOnly SWP_NOSIZE As UInteger = &H1
    Public ReadOnly SWP_NOMOVE As UInteger = &H2
    Public ReadOnly SWP_NOZORDER As UInteger = &H4
    Public ReadOnly SWP_NOREDRAW As UInteger = &H8
    Public ReadOnly SWP_NOACTIVATE As UInteger = &H10
    Public ReadOnly SWP_FRAMECHANGED As UInteger = &H20
    Public ReadOnly SWP_SHOWWINDOW As UInteger = &H40
    Public ReadOnly SWP_HIDEWINDOW As UInteger = &H80
    Public ReadOnly SWP_NOCOPYBITS As UInteger = &H100
    Public ReadOnly SWP_NOOWNERZORDER As UInteger = &H200
    Public ReadOnly SWP_NOSENDCHANGING As UInteger = &H400
#End Region
#Region "Key Constanst"
    ''' <summary>
    ''' Virtual-key codes for keybd_event; VK_STARTKEY is the left Windows key, so holding it with
    ''' SendKeyDown while tapping another key with PressKey produces a key combination.
    ''' </summary>
    Public Const VK_STARTKEY As Integer = &H5B
    Public Const VK_M As Integer = &H4D
    Public Const VK_D As Integer = &H44
    Public Const VK_LMENU As Integer = &HA4
    Public Const VK_LEFT As Integer = &H25
    Public Const VK_RIGHT As Integer = &H27
    Public Const VK_TAB As Integer = &H9
    Public Const VK_MEDIA_PREV_TRACK As Integer = &HB1
    Public Const VK_MEDIA_NEXT_TRACK As Integer = &HB0
    Public Const VK_MEDIA_PLAY_PAUSE As Integer = &HB3
    Public Const KEYEVENTF_KEYUP As Integer = &H2
    Public Const WM_HOTKEY As Integer = &H312
#End Region
#Region "System Menu Constants"
    ''' <summary>
    ''' With MF_BYPOSITION, RemoveMenu reads nPosition as a zero-based index instead of a command
    ''' id, which RemoveCloseButton and RemoveSystemMenu rely on.
    ''' </summary>
    Public Const MF_BYPOSITION As Integer = &H400
    Public Const MF_REMOVE As Integer = &H1000
    Public Const SC_ARRANGE As Integer = &HF110
    Public Const SC_CLOSE As Integer = &HF060
    Public Const SC_HOTKEY As Integer = &HF150
    Public Const SC_HSCROLL As Integer = &HF080
    Public Const SC_KEYMENU As Integer = &HF100
    Public Const SC_MINIMIZE As Integer = &HF020
    Public Const SC_MOVE As Integer = &HF010
    Public Const SC_NEXTWINDOW As Integer = &HF040
    Public Const SC_PREVWINDOW As Integer = &HF050
    Public Const SC_RESTORE As Integer = &HF120
    Public Const SC_SIZE As Integer = &HF000
    Public Const MF_BYCOMMAND = &H0&
    Public Const MF_DISABLED As Integer = &H2
#End Region

#Region "DropShadowAddon"
    ''' <summary>
    ''' Animates showing or hiding for time milliseconds; flags pair a direction or AW_CENTER with
    ''' AW_SLIDE or AW_BLEND, plus AW_HIDE to hide or AW_ACTIVATE to show and activate.
    ''' </summary>
    <DllImport("user32.dll")> _
    Public Function AnimateWindow(ByVal hwnd As IntPtr, ByVal time As Integer, ByVal flags As Functions.AnimateWindowFlags) As Boolean
    End Function

    <Flags()> _
    Public Enum AnimateWindowFlags As Integer
        AW_HOR_POSITIVE = &H1
        AW_HOR_NEGATIVE = &H2
        AW_VER_POSITIVE = &H4
        AW_VER_NEGATIVE = &H8
        AW_CENTER = &H10
        AW_HIDE = &H10000
        AW_ACTIVATE = &H20000
        AW_SLIDE = &H40000
        AW_BLEND = &H80000
    End Enum

    ''' <summary>
    ''' cbSize must be set to Marshal.SizeOf of this structure before GetTitleBarInfo; the six
    ''' states are laid out as separate fields in the order title bar, reserved, minimize, maximize,
    ''' help, close.
    ''' </summary>
    Public Structure TITLEBARINFO
        Dim cbSize As Integer
        Dim rcTitleBar As RECT
        Dim rgState As TitleBarButtonStates
    End Structure

    Public Structure TitleBarButtonStates
        Dim TitleBarState As TBBStates
        Dim Reserved As TBBStates
        Dim MinState As TBBStates
        Dim MaxState As TBBStates
        Dim HelpState As TBBStates
        Dim CloseState As TBBStates
    End Structure

    ''' <summary>
    ''' Bit flags: one button state can hold several at once, such as STATE_SYSTEM_INVISIBLE Or
    ''' STATE_SYSTEM_UNAVAILABLE, so test them with And rather than equality.
    ''' </summary>
    Public Enum TBBStates
        STATE_SYSTEM_UNAVAILABLE = &H1
        STATE_SYSTEM_PRESSED = &H8
        STATE_SYSTEM_INVISIBLE = &H8000
        STATE_SYSTEM_OFFSCREEN = &H10000
        STATE_SYSTEM_FOCUSABLE = &H100000
    End Enum

    ''' <summary>
    ''' Returns an HRESULT as Integer, 0 on success; passing FullMargin extends the frame over the
    ''' whole client area.
    ''' </summary>
    <DllImport("dwmapi.dll")> _
    Public Function DwmExtendFrameIntoClientArea(ByVal hWnd As IntPtr, ByRef pMarinset As Functions.MARGINS) As Integer
    End Function

    Public Declare Function GetTitleBarInfo Lib "user32" (ByVal hWnd As IntPtr, ByRef Pti As TITLEBARINFO) As Boolean

    ''' <summary>
    ''' Negative margins on all four sides tell DwmExtendFrameIntoClientArea to extend the frame
    ''' across the entire window.
    ''' </summary>
    Public Function FullMargin() As Functions.MARGINS
        Dim fu As New Functions.MARGINS()
        fu.cxLeftWidth = -1
        fu.cxRightWidth = -1
        fu.cyTopHeight = -1
        fu.cyBottomHeight = -1
        Return fu
    End Function

#End Region

    ''' <summary>
    ''' Fills Par with the parameter needed by the gesture action chosen by SelectedIndex. Only 5,
    ''' 11, 12 and 16 prompt; for any other index, or a cancelled or empty prompt, Par keeps the
    ''' value the caller passed in.
    ''' </summary>
    Public Sub GetGestPar(ByVal SelectedIndex As Integer, ByRef Par As String)

        Select Case SelectedIndex

            Case (5)

                Dim Website_URL As String = InputBox("Please type in your website URL (must start with http://)", "Type in website URL", "http://")

                If Len(Website_URL) > 7 Then
                    Par = Website_URL
                End If

            Case (11)
                Dim fbd As New System.Windows.Forms.FolderBrowserDialog

                ' Nothing opens the browser with no folder preselected; Par changes only when the
                ' user confirms with OK.
                fbd.SelectedPath = Nothing
                fbd.Description = "Please select a folder"

                If fbd.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                    Par = fbd.SelectedPath
                End If


            Case (12)

                ' AppDiag is shown through its default instance, so its Target and Parameter boxes
                ' still hold the entered text after it closes; a parameter follows one space, e.g.
                ' app.exe and file.txt give app.exe file.txt.
                If AppDiag.ShowDialog = System.Windows.Forms.DialogResult.OK Then

                    If Len(AppDiag.Parameter.Text) > 0 Then
                        Par = AppDiag.Target.Text & " " & AppDiag.Parameter.Text
                    Else
                        Par = AppDiag.Target.Text
                    End If

                End If

            Case 16


                ' InputBox returns an empty string on Cancel, so the length test leaves Par
                ' unchanged both on Cancel and on an empty entry.
                Dim Message As String = InputBox("Please type in a phrase", "Type in  a phrase")

                If Len(Message) > 0 Then
                    Par = Message
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Taps a key by sending a press immediately followed by its release, with no delay between
    ''' them.
    ''' </summary>
    Public Sub PressKey(ByVal key As Integer)

        keybd_event(key, 0, 0, 0)
        keybd_event(key, 0, KEYEVENTF_KEYUP, 0)

    End Sub

    ''' <summary>
    ''' Presses without releasing, so each call must be followed by SendKeyUp with the same code; in
    ''' between, other keys sent with PressKey act as if this key were held.
    ''' </summary>
    Public Sub SendKeyDown(ByVal key As Integer)
        keybd_event(key, 0, 0, 0)
    End Sub

    Public Sub SendKeyUp(ByVal key As Integer)
        keybd_event(key, 0, KEYEVENTF_KEYUP, 0)
    End Sub

#Region "System Menu Functions"

    ''' <summary>
    ''' With bRevert False this returns the window's own copy of its system menu, so items removed
    ''' from it stay removed for that window.
    ''' </summary>
    Public Declare Function GetSystemMenu Lib "user32.dll" (ByVal hwnd As IntPtr, ByVal bRevert As Boolean) As IntPtr

    Public Declare Function GetMenuItemCount Lib "user32.dll" (ByVal hMenu As IntPtr) As Integer

    Public Declare Function RemoveMenu Lib "user32.dll" (ByVal hMenu As IntPtr, ByVal nPosition As UInteger, ByVal wFlags As UInteger) As Boolean

    Public Declare Function DrawMenuBar Lib "user32.dll" (ByVal hwnd As IntPtr) As Boolean

    ''' <summary>
    ''' Field order and types match the native message record that GetMessage fills.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential)> Public Structure MSG

        Dim hwnd As IntPtr
        Dim message As Integer
        Dim wParam As IntPtr
        Dim lParam As IntPtr
        Dim time As Integer
        Dim pt As System.Drawing.Point
    End Structure

    Public Declare Function GetMessage Lib "user32" Alias "GetMessageA" (ByRef lpMsg As MSG, ByVal hWnd As IntPtr, ByVal wMsgFilterMin As UInt32, ByVal wMsgFilterMax As UInt32) As Boolean

    ''' <summary>
    ''' Removes the last two system-menu entries by position, which on a standard menu are Close and
    ''' the separator above it, then redraws. Returns True after removing them, False for an empty
    ''' menu or an exception, and the default False when no menu handle comes back.
    ''' </summary>
    Public Function RemoveCloseButton(ByVal hWnd As IntPtr) As Boolean
        Try
            Dim hMenu As IntPtr = GetSystemMenu(hWnd, False)

            If hMenu.Equals(IntPtr.Zero) = False Then
                Dim Itemcount As UInteger = GetMenuItemCount(hMenu)

                If Itemcount > 0 Then
                    ' Positions are zero-based, so Itemcount - 1 is the last item; removing it
                    ' first keeps Itemcount - 2 pointing at the item that was second to last.
                    RemoveMenu(hMenu, CUInt(Itemcount - 1), MF_BYPOSITION Or MF_REMOVE)
                    RemoveMenu(hMenu, CUInt(Itemcount - 2), MF_BYPOSITION Or MF_REMOVE)
                    DrawMenuBar(hWnd)
                    Return True
                Else
                    Return False
                End If
            End If

        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Removes the last six system-menu items by position, working from the end so earlier
    ''' positions do not shift; with seven items, positions 6 down to 1 go and position 0 stays.
    ''' Returns True even when no menu was found and False only on an exception.
    ''' </summary>
    Public Function RemoveSystemMenu(ByVal hWnd As IntPtr) As Boolean

        Try
            Dim hMenu As IntPtr = GetSystemMenu(hWnd, False)

            If hMenu.Equals(IntPtr.Zero) = False Then
                Dim Itemcount As UInteger = GetMenuItemCount(hMenu)

                If Itemcount > 0 Then
                    For i As Integer = 1 To 6
                        RemoveMenu(hMenu, CUInt(Itemcount - i), MF_BYPOSITION)
                    Next
                End If
            End If

            DrawMenuBar(hWnd)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Function IsDragged(ByVal hWnd As IntPtr) As Boolean
        Dim winMsg As MSG
        GetMessage(winMsg, hWnd, WM_MOVING, WM_MOVING)
    End Function

#End Region

    ''' <summary>
    ''' Sizes the buffer from GetWindowTextLength plus one for the terminator, so a 5-character
    ''' title gives capacity 6; an untitled window yields Nothing, which VB's = treats as equal to
    ''' an empty string in the name lookups.
    ''' </summary>
    Public Function GetWindowCaption(ByVal hwnd As IntPtr) As String
        Dim length As Integer = GetWindowTextLength(hwnd)
        Dim sb As New StringBuilder("", length + 1)
        GetWindowText(hwnd, sb, sb.Capacity)

        If sb.ToString.Length > 0 Then
            Return sb.ToString
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Shared buffer that WinCallBack fills during EnumWindows and GetWindows reads; GetWindows
    ''' clears it before each enumeration, so it reflects only the latest call.
    ''' </summary>
    Dim WinHandles As New List(Of IntPtr)

    ''' <summary>
    ''' Holds the mouse_event declaration and its flag values; flags combine with Or, so
    ''' MOUSEEVENTF_LEFTDOWN Or MOUSEEVENTF_LEFTUP is 6 and sends a press and release in one call.
    ''' </summary>
    Public Class mousehotkey

        Public Declare Sub mouse_event Lib "user32" _
            (ByVal dwFlags As Integer, _
             ByVal dx As Integer, _
             ByVal dy As Integer, _
             ByVal cButtons As Integer, _
             ByVal dwExtraInfo As IntPtr)

        'vk20 Mouse Events

        Public Const MOUSEEVENTF_MOVE As Integer = &H1
        Public Const MOUSEEVENTF_LEFTDOWN As Integer = &H2
        Public Const MOUSEEVENTF_LEFTUP As Integer = &H4
        Public Const MOUSEEVENTF_RIGHTDOWN As Integer = &H8
        Public Const MOUSEEVENTF_RIGHTUP As Integer = &H10
        Public Const MOUSEEVENTF_MIDDLEDOWN As Integer = &H20
        Public Const MOUSEEVENTF_MIDDLEUP As Integer = &H40
        Public Const MOUSEEVENTF_ABSOLUTE As Integer = &H8000
        Public Const MOUSEEVENTF_WHEEL As Integer = &H800
    End Class

    ''' <summary>
    ''' Exposes the left press and release flags as an enum, with the same numbers as the
    ''' mousehotkey constants.
    ''' </summary>
    Public Enum MouseEventFlag
        LeftDown = mousehotkey.MOUSEEVENTF_LEFTDOWN
        LeftUp = mousehotkey.MOUSEEVENTF_LEFTUP
    End Enum

    ''' <summary>
    ''' Wraps a low-level mouse hook covering the whole desktop: constructing it installs the hook,
    ''' and each mouse action Windows reports is raised as one of the events below with its screen
    ''' position.
    ''' </summary>
    Public Class MouseHook

        ''' <summary>
        ''' Matches the record Windows passes to a low-level mouse hook; for wheel messages the high
        ''' word of mouseData holds the signed wheel amount.
        ''' </summary>
        Public Structure MSLLHOOKSTRUCT
            Dim pt As Point
            Dim mouseData As Integer
            Dim flags As Integer
            Dim time As Integer
            Dim dwExtraInfo As Integer
        End Structure

        Enum Wheel_Direction
            WheelUp
            WheelDown
        End Enum

        ''' <summary>
        ''' With WH_MOUSE_LL and dwThreadId 0 the hook sees mouse input from every thread; the
        ''' returned handle is what CallNextHookEx and UnhookWindowsHookEx take.
        ''' </summary>
        Public Declare Function SetWindowsHookEx Lib "user32" Alias "SetWindowsHookExA" (ByVal idHook As Integer, ByVal lpfn As MouseProcDelegate, ByVal hmod As Integer, ByVal dwThreadId As Integer) As Integer
        Public Declare Function CallNextHookEx Lib "user32" (ByVal hHook As Integer, ByVal nCode As Integer, ByVal wParam As Integer, ByRef lParam As MSLLHOOKSTRUCT) As Integer
        Public Declare Function UnhookWindowsHookEx Lib "user32" (ByVal hHook As Integer) As Integer

        Public Const WH_MOUSE_LL As Integer = 14
        Public Const WM_MOUSEMOVE As Integer = &H200
        Public Const WM_LBUTTONDOWN As Integer = &H201
        Public Const WM_LBUTTONUP As Integer = &H202
        Public Const WM_LBUTTONDBLCLK As Integer = &H203
        Public Const WM_RBUTTONDOWN As Integer = &H204
        Public Const WM_RBUTTONUP As Integer = &H205
        Public Const WM_RBUTTONDBLCLK As Integer = &H206
        Public Const WM_MBUTTONDOWN As Integer = &H207
        Public Const WM_MBUTTONUP As Integer = &H208
        Public Const WM_MBUTTONDBLCLK As Integer = &H209
        Public Const WM_MOUSEWHEEL As Integer = &H20A
        Public Const HC_ACTION As Integer = 0

        Public Delegate Function MouseProcDelegate(ByVal nCode As Integer, ByVal wParam As Integer, ByRef lParam As MSLLHOOKSTRUCT) As Integer

        ''' <summary>
        ''' MouseHookDelegate is kept in a field because Windows holds only a function pointer to
        ''' it; if the delegate were garbage-collected, later hook calls would have nothing to run.
        ''' </summary>
        Public hHook As Integer, MouseHookDelegate As MouseProcDelegate
        ' Windows calls a low-level hook on the thread that installed it, from its message loop.
        Private HookThread As Thread, HookContext As SynchronizationContext

        Public Event Mouse_Move(ByVal ptLocat As System.Drawing.Point)
        Public Event Mouse_Left_Down(ByVal ptLocat As System.Drawing.Point)
        Public Event Mouse_Left_Up(ByVal ptLocat As System.Drawing.Point)
        Public Event Mouse_Left_DoubleClick(ByVal ptLocat As System.Drawing.Point)
        Public Event Mouse_Right_Down(ByVal ptLocat As System.Drawing.Point)
        Public Event Mouse_Right_Up(ByVal ptLocat As System.Drawing.Point)
        Public Event Mouse_Right_DoubleClick(ByVal ptLocat As System.Drawing.Point)
        Public Event Mouse_Middle_Down(ByVal ptLocat As System.Drawing.Point)
        Public Event Mouse_Middle_Up(ByVal ptLocat As System.Drawing.Point)
        Public Event Mouse_Middle_DoubleClick(ByVal ptLocat As System.Drawing.Point)
        Public Event Mouse_Wheel(ByVal ptLocat As System.Drawing.Point, ByVal Direction As Wheel_Direction)

        ''' <summary>
        ''' Must run on a thread that pumps messages, since the hook is called through that thread's
        ''' message loop; the thread and its SynchronizationContext are recorded first so MouseProc
        ''' can tell when it is called elsewhere.
        ''' </summary>
        Public Sub New()
            HookThread = Thread.CurrentThread
            HookContext = SynchronizationContext.Current
            MouseHookDelegate = New MouseProcDelegate(AddressOf MouseProc)
            ' Registers MouseProc for all threads, passing the module handle of this assembly's
            ' first module; hHook is 0 if installation fails.
            hHook = SetWindowsHookEx(WH_MOUSE_LL, MouseHookDelegate, Marshal.GetHINSTANCE(System.Reflection.Assembly.GetExecutingAssembly.GetModules()(0)).ToInt32, 0)
        End Sub

        ''' <summary>
        ''' Maps the message in wParam to one event only when nCode is HC_ACTION, and on both paths
        ''' passes the call on with CallNextHookEx so other hooks and the target window still
        ''' receive the input.
        ''' </summary>
        Public Function MouseProc(ByVal nCode As Integer, ByVal wParam As Integer, ByRef lParam As MSLLHOOKSTRUCT) As Integer
            ' A message given on another thread is handed to the installing thread's message loop,
            ' without waiting for it.
            If HookContext IsNot Nothing AndAlso Thread.CurrentThread IsNot HookThread Then
                ' lParam refers to memory that is valid only during this call, so a copy is taken
                ' for the posted lambda to use later.
                Dim Info As MSLLHOOKSTRUCT = lParam
                HookContext.Post(Sub() MouseProc(nCode, wParam, Info), Nothing)
                Return CallNextHookEx(hHook, nCode, wParam, lParam)
            End If
            If nCode = HC_ACTION Then
                Select Case wParam
                    Case WM_MOUSEMOVE
                        RaiseEvent Mouse_Move(lParam.pt)
                    Case WM_LBUTTONDOWN
                        RaiseEvent Mouse_Left_Down(lParam.pt)
                    Case WM_LBUTTONUP
                        RaiseEvent Mouse_Left_Up(lParam.pt)
                    Case WM_LBUTTONDBLCLK
                        RaiseEvent Mouse_Left_DoubleClick(lParam.pt)
                    Case WM_RBUTTONDOWN
                        RaiseEvent Mouse_Right_Down(lParam.pt)
                    Case WM_RBUTTONUP
                        RaiseEvent Mouse_Right_Up(lParam.pt)
                    Case WM_RBUTTONDBLCLK
                        RaiseEvent Mouse_Right_DoubleClick(lParam.pt)
                    Case WM_MBUTTONDOWN
                        RaiseEvent Mouse_Middle_Down(lParam.pt)
                    Case WM_MBUTTONUP
                        RaiseEvent Mouse_Middle_Up(lParam.pt)
                    Case WM_MBUTTONDBLCLK
                        RaiseEvent Mouse_Middle_DoubleClick(lParam.pt)
                    Case WM_MOUSEWHEEL
                        Dim direction As Wheel_Direction
                        ' The wheel amount sits in the high word, so a downward notch of -120 sets
                        ' the sign bit and makes mouseData negative, while +120 leaves it
                        ' positive.
                        If lParam.mouseData < 0 Then 'down
                            direction = Wheel_Direction.WheelDown
                        Else 'up
                            direction = Wheel_Direction.WheelUp
                        End If
                        RaiseEvent Mouse_Wheel(lParam.pt, direction)
                End Select
            End If
            Return CallNextHookEx(hHook, nCode, wParam, lParam)
        End Function

    End Class

    ''' <summary>
    ''' Enumerates qualifying top-level windows into WinHandles, removes the first entry equal to
    ''' ExceptWin, and copies the rest into WinList, which is cleared first. Returns True when any
    ''' window was found; otherwise it returns the default False and leaves WinList empty.
    ''' </summary>
    Public Function GetWindows(ByVal ExceptWin As IntPtr, ByRef WinList As List(Of IntPtr)) As Boolean

        WinHandles.Clear()
        WinList.Clear()

        EnumWindows(AddressOf WinCallBack, Nothing)

        If WinHandles.Count > 0 Then
            For Each Win As IntPtr In WinHandles
                If Win = ExceptWin Then
                    ' Exit For must follow Remove directly, because changing a list while For Each
                    ' walks it throws on the next step.
                    WinHandles.Remove(Win)
                    Exit For
                End If
            Next

            WinList.AddRange(WinHandles)
            Return True
        End If
    End Function

    ''' <summary>
    ''' Returns the first window from GetWindows, excluding Form1, whose caption equals Name
    ''' exactly; with no match the result is Nothing, which for IntPtr is IntPtr.Zero.
    ''' </summary>
    Public Function FindWindowByName(ByVal Name As String) As IntPtr

        Dim WindowList As New List(Of IntPtr)

        GetWindows(Form1.Handle, WindowList)

        For Each Win As IntPtr In WindowList

            If GetWindowCaption(Win) = Name Then
                Return Win

            Else
                FindWindowByName = Nothing
            End If
        Next
    End Function

    Public Function FindMinimizedWindowByName(ByVal Name As String) As IntPtr

        Dim WindowList As New List(Of IntPtr)

        GetWindows(Form1.Handle, WindowList)

        For Each Win As IntPtr In WindowList
            If GetWindowCaption(Win) = Name Then

                ' Only a window that both has the caption Name and is minimized is returned; a
                ' window with a matching caption that is not minimized does not stop the search.
                Dim WinPlace As WINDOWPLACEMENT
                WinPlace.length = Marshal.SizeOf(WinPlace)
                GetWindowPlacement(Win, WinPlace)
                If WinPlace.showCmd = WindowShowStyle.ShowMinimized Then
                    Return Win
                End If
            Else
                FindMinimizedWindowByName = Nothing
            End If
        Next
    End Function

    ''' <summary>
    ''' Runs once per top-level window during EnumWindows and keeps visible windows that have no
    ''' parent or owner and lack the tool-window style; VB's And evaluates all three calls for each
    ''' window, and returning True keeps the enumeration going.
    ''' </summary>
    Function WinCallBack(ByVal hWnd As IntPtr, ByVal lParam As IntPtr) As Boolean

        Dim ExStyle As Integer = GetWindowLong(hWnd, GWL.ExStyle)

        If (IsWindowVisible(hWnd)) And (GetParent(hWnd) = 0) And (ExStyle And WS_EX_TOOLWINDOW) = 0 Then
            WinHandles.Add(hWnd)
        End If

        Return True

    End Function

    ''' <summary>
    ''' Applies the same three tests as WinCallBack to a single window; Return Nothing converts to
    ''' False.
    ''' </summary>
    Public Function DoesVisibleWin(ByVal hWnd As IntPtr) As Boolean

        Dim ExStyle As Integer = GetWindowLong(hWnd, GWL.ExStyle)

        If (IsWindowVisible(hWnd)) And (GetParent(hWnd) = 0) And (ExStyle And WS_EX_TOOLWINDOW) = 0 Then
            Return True
        Else
            Return Nothing
        End If

    End Function

    ''' <summary>
    ''' Returns showCmd, e.g. 2 for a minimized window, or -1 if the call throws.
    ''' </summary>
    Public Function GetWindowState(ByVal hWnd As IntPtr) As Integer

        Try

            Dim WinPlace As New WINDOWPLACEMENT
            WinPlace.length = Marshal.SizeOf(WinPlace)
            GetWindowPlacement(hWnd, WinPlace)
            Return WinPlace.showCmd

        Catch ex As Exception
            Return -1

        End Try
    End Function

    ''' <summary>
    ''' Minimized True collects minimized windows, and False collects all others.
    ''' ForegroundWindow is left out of both.
    ''' </summary>
    Public Function GetWindowsByState(ByRef WinList As List(Of IntPtr), ByVal Minimized As Boolean, ByVal ForegroundWindow As IntPtr) As Boolean

        Try
            Dim hWnds As New List(Of IntPtr)

            GetWindows(ForegroundWindow, hWnds)

            Dim ResultList As New List(Of IntPtr)

            For Each hWnd As IntPtr In hWnds

                ' With three listed windows, one of them minimized, Minimized True collects that
                ' one and Minimized False collects the other two.
                If Minimized And GetWindowState(hWnd) = WindowShowStyle.ShowMinimized Then
                    ResultList.Add(hWnd)

                ElseIf Minimized = False And GetWindowState(hWnd) <> WindowShowStyle.ShowMinimized Then
                    ResultList.Add(hWnd)
                End If
            Next

            ' WinList is replaced only when something matched; otherwise it keeps its previous
            ' contents and the result is False.
            If ResultList.Count > 0 Then
                WinList.Clear()
                WinList.AddRange(ResultList)
                GetWindowsByState = True
            Else
                GetWindowsByState = False
            End If

        Catch ex As Exception
            ' Nothing converts to False for this Boolean result, so an exception looks the same as
            ' finding no match.
            Return Nothing
        End Try
    End Function

End Module
