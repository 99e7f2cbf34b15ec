' Runs a desktop mouse-gesture and hotkey tool from its main window. A global mouse hook feeds
' button and move events into this form, which builds a direction string from cursor movement and
' matches it against the stored gesture list; the matched task then runs through PerformTasks.
' Gestures are recognised either while a chosen activator button is held or while a window is
' dragged with the left button, and the same drag tracking snaps windows to the left, right or top
' edge of the working area. Gestures and hotkey shortcuts live in a tab-separated text file, and
' settings in a per-user registry key. Load reads both and registers the hotkeys; FormClosing
' unregisters and saves them, and hotkey presses arrive through WndProc into the same PerformTasks
' switch.
Imports System.IO
Imports GestureRecognizer.GestureTracker
Imports Microsoft.Win32
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices

Public Class Form1

#Region "Standard declarations (Gestures templates structures, defaults, constrants, etc...)"

#Region "Gestures templates structures"

    ''' <summary>
    ''' Values written to the registry on first run, used as plain numbers. IncPercentage is the
    ''' highest mismatch score still accepted (42), GestureRestartTime is a millisecond interval
    ''' (2500), and PixelDist is handed to the recognizer as pixels (30). The rest are 0 or 1 flags
    ''' that load back as False or True.
    ''' </summary>
    Public Enum DefaultSettings

        MouseActivator = 0
        IncPercentage = 42
        GestureRestartTime = 2500
        PixelDist = 30
        HideTray = 0
        ActiveAfter = 1
        AeroSnap = 1
        AeroSnapEffect = 0
        AeroSnapEffect_Animate = 0
        DisableCDiag = 0
        DisableACDiag = 0
    End Enum

    ''' <summary>
    ''' One stored gesture. Directions is compared with the drawn Direction string, Task picks the
    ''' PerformTasks case and TaskPar is its argument. Activator True means the gesture is drawn
    ''' with the activator button held; False means it is drawn while dragging a window. PictureLoc
    ''' is a file name inside GesturesDirectory, saved as Null when unset.
    ''' </summary>
    Public Structure Gesture
        Dim GName As String
        Dim Directions As String
        Dim Task As Integer
        Dim TaskPar As String
        Dim Activator As Boolean
        Dim PictureLoc As String
    End Structure

#End Region

#Region "Standard Declarations (fields and etc...)"

    ''' <summary>
    ''' Per-user data folder under ApplicationData; Form1_Load creates it and the Gestures folder
    ''' beneath it before LoadGesturess may write default images there.
    ''' </summary>
    Public Shared AppDirectory As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Mouse Shaker")
    Public Shared DefaultListFile As String = Path.Combine(AppDirectory, "savedlist.gest")
    Public Shared GesturesDirectory As String = Path.Combine(AppDirectory, "Gestures")

#End Region

    ''' <summary>
    ''' Cursor position where the current gesture began; RecognizeGestures measures movement from
    ''' it.
    ''' </summary>
    Dim FPoint As Point
    Public GestList As New List(Of Gesture)
    ''' <summary>
    ''' Direction text built up for the gesture in progress; Nothing means no gesture has started or
    ''' the last one was consumed.
    ''' </summary>
    Dim Direction As String
    Public MDown As Boolean 'Is MiddleMouse down
    Public Dragged As Boolean 'Is mouse dragged while MiddleMouse down
    Public LDown As Boolean 'is LeftMouse down
    ''' <summary>
    ''' Tick count when the current gesture started; TimerCounter clears Direction once more than
    ''' RestartGesture milliseconds have passed since it.
    ''' </summary>
    Dim CurTick As Single 'Current mouse tick
    ''' <summary>
    ''' Index of the activator button, in MIndex order, which is also the settings combo box order.
    ''' </summary>
    Dim MouseActivator As Integer = DefaultSettings.MouseActivator
    Public PixelDist As Integer = DefaultSettings.PixelDist
    Public IncorrectPercentage As Integer = DefaultSettings.IncPercentage
    Dim RestartGesture As Single = DefaultSettings.GestureRestartTime
    ''' <summary>
    ''' When True, held-button gestures are judged once at button release and the best match wins;
    ''' when False they are judged on every move.
    ''' </summary>
    Dim ActiveAfter As Boolean
    Public ShortcutKeys As New List(Of Shortcut)
    Public RecognizeGesture As New GestureRecognizer.GestureTracker
    Dim HTray As Boolean
    Dim DisableCDiag As Boolean = False
    Dim DisableACDiag As Boolean = False

#Region "Standard structures and Enums"


    ''' <summary>
    ''' One global hotkey. RegisterAll adds the ModF values together. The file stores them as one
    ''' digit string and reloads each character as one entry, so only one-digit values survive a
    ''' save and load.
    ''' </summary>
    Public Structure Shortcut 'List of shortcut keys

        Dim SName As String
        Dim VKeyName As String
        Dim VKeyCode As Integer
        Dim ModF As List(Of Integer)
        Dim Task As Integer
        Dim TaskPar As String
        Dim id As Integer '<-- used when registering hotkeys

    End Structure

    ''' <summary>
    ''' Values match AppSettings.MDown.SelectedIndex, which is copied straight into MouseActivator.
    ''' </summary>
    Private Enum MIndex As Integer 'Index of mousekey with the combobox control (Middle,Right or Left mouse keys)

        MiddleMouse = 0
        RightMouse = 1
        LeftMouse = 2

    End Enum

#End Region

#Region "Mouse Hook and Window Tracking setup"

    ''' <summary>
    ''' WithEvents lets the mHook_* handlers below attach through Handles; the hook object is
    ''' created in Form1_Load.
    ''' </summary>
    Dim WithEvents MHook As Functions.MouseHook 'Main mouse event
    ''' <summary>
    ''' Foreground window at the activator press; MinimizeAllWin also reuses it to remember which
    ''' window it worked around.
    ''' </summary>
    Dim ForWin As IntPtr
    Dim G As Graphics

#End Region

#End Region

#Region "Aero snap feature declarations"

#Region "Standard aero snap declarations (fields and etc...)"

    Dim AeroSnap As Boolean 'Is aero snap feature enabled
    Dim AeroSnapDrag As Boolean = False 'is dragging feature enabled
    ''' <summary>
    ''' Records a window snapped to half the screen. S is its size before snapping, restored on
    ''' unsnap, and Left tells which half. Top snaps maximize the window and are not recorded here.
    ''' </summary>
    Private Structure SnappedWindow 'stucture that contains all information on a snapped window

        Public S As Size
        Public hWnd As IntPtr
        Public Left As Boolean

        Public Sub New(ByVal Siz As Size, ByVal handle As IntPtr, ByVal L As Boolean)

            S = Siz
            hWnd = handle
            Left = L

        End Sub

    End Structure

    ''' <summary>
    ''' SnapLeft and SnapRight add one entry per snap; UnSnapWindow removes every equal entry for
    ''' the window.
    ''' </summary>
    Dim SnappedWindows As New List(Of SnappedWindow)

    ''' <summary>
    ''' Width in pixels of each snap band. With a working area starting at 0, the left band covers X
    ''' from 0 to 10 inclusive.
    ''' </summary>
    Const AeroSnapZone As Integer = 10 'Mouse cursor position for window snapping event
    Dim AeroSnapEffect As Boolean 'Is window snapping effect enabled

    Public AeroSnapEffect_Animate As Integer

#End Region

    ''' <summary>
    ''' Mouse moves counted since the left press, before the window-moved check begins.
    ''' </summary>
    Dim PixelCnt As Integer = 0
    ''' <summary>
    ''' WinLoc is the foreground window's rectangle at the left press; AfterWinLoc is read during
    ''' moves to decide whether that window is being dragged.
    ''' </summary>
    Dim WinLoc, AfterWinLoc As Functions.RECT 'Current window location (used to see if window wasn't dragged)
    Dim WinLocHandle As IntPtr 'The handle of the window
    ''' <summary>
    ''' A candidate collected by AnalyzeNPerform in ActiveAfter mode, together with its ChkDiffe
    ''' score.
    ''' </summary>
    Private Structure AnalyzedGesture
        Public Gest As Gesture
        Public IncorrectPer As Integer
    End Structure

    Dim AnalyzedGestures As New List(Of AnalyzedGesture)
    ''' <summary>
    ''' Direction of the next transparency step: False lowers Opac and True raises it. It flips on
    ''' each activator release and at the end of each window drag.
    ''' </summary>
    Dim OpacBol As Boolean
    ''' <summary>
    ''' Windows affected by the last minimize-all; the next call restores this same set while the
    ''' same window is still foreground.
    ''' </summary>
    Dim WinList As New List(Of IntPtr) 'The list of windows for mouse gesture minimize all windows
    ''' <summary>
    ''' Caption of the window minimized by task 9, or Nothing when none is remembered.
    ''' </summary>
    Dim LastForWin As String
    ''' <summary>
    ''' Alpha applied to the foreground window by task 0; it starts fully opaque at 255.
    ''' </summary>
    Dim Opac As Byte
    ''' <summary>
    ''' Whether the last minimize-all left its windows minimized.
    ''' </summary>
    Dim Minimized As Boolean

#End Region

#Region "Main Form load methods, unload and shown"
    ''' <summary>
    ''' Hotkeys are unregistered and the lists saved before the fade. Any exception along the way,
    ''' including one from the fade, shows the save error message, and the form still closes because
    ''' the close is not cancelled.
    ''' </summary>
    Private Sub Form1_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Try
            UnRegisterAll()
            SaveGestures(DefaultListFile)
            NotifyIcon1.Visible = False
            FadeOut(2, Me)
        Catch ex As Exception
            MsgBox("An error had occured while saving your gestures: " & ex.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Error!")
        End Try

    End Sub


#Region "Load and Shown"
    ''' <summary>
    ''' Order matters here. The hook is created first, and the folders must exist before
    ''' LoadGesturess may save default images into them. LoadGesturess fills ShortcutKeys before
    ''' RegisterAll numbers and registers them. Opacity 0 keeps the form invisible until
    ''' Form1_Shown.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Minimized = False
        OpacBol = False
        Opac = 255
        MDown = False
        Dragged = False

        MHook = New Functions.MouseHook

        If Directory.Exists(AppDirectory) = False Then Directory.CreateDirectory(AppDirectory)
        If Directory.Exists(GesturesDirectory) = False Then Directory.CreateDirectory(GesturesDirectory)

        AddHandler Add.MouseEnter, AddressOf Mouse_Enter
        AddHandler EditGesture.MouseEnter, AddressOf Mouse_Enter
        AddHandler HowTo.MouseEnter, AddressOf Mouse_Enter
        AddHandler Finish.MouseEnter, AddressOf Mouse_Enter

        AddHandler Add.MouseLeave, AddressOf Mouse_Leave
        AddHandler EditGesture.MouseLeave, AddressOf Mouse_Leave
        AddHandler HowTo.MouseLeave, AddressOf Mouse_Leave
        AddHandler Finish.MouseLeave, AddressOf Mouse_Leave

        LoadSettings()
        ' On first run LoadSettings shows the greeting dialog and writes the defaults before
        ' reading them.
        LoadGesturess(DefaultListFile)
        RegisterAll()

        ' Alt+Shift+PageUp. Id 0 is outside RegisterAll's numbering, and it shows the form from
        ' WndProc even when the tray icon is hidden.
        Functions.RegisterHotKey(Me.Handle, 0, Functions.HotKeyModifiers.MOD_ALT Or Functions.HotKeyModifiers.MOD_SHIFT, Keys.PageUp)

        Opacity = 0
    End Sub
    Private Sub Form1_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown

        ' A -minimize argument, as written into the startup entry by the settings dialog, sends
        ' the form to the tray before it becomes visible.
        For Each cmdArg As String In My.Application.CommandLineArgs 'load command lines
            If cmdArg = "-minimize" Then
                ShowToTray()
            End If
        Next

        Opacity = 1
    End Sub
#End Region

    ''' <summary>
    ''' Steps Opacity from 0.1 up to 1 by 0.01, about 90 steps, sleeping Delay milliseconds at each
    ''' and pumping messages so the form repaints. obj is late bound, so any object with an Opacity
    ''' property works.
    ''' </summary>
    Private Sub FadeIn(ByVal Delay As Single, ByVal obj As Object)

        Dim Value As Double = 0.1

        Do
            My.Application.DoEvents()
            obj.Opacity = Value
            Threading.Thread.Sleep(Delay)
            Value += 0.01
        Loop While Value <= 1

    End Sub
    ''' <summary>
    ''' Mirror of FadeIn, going from 1 down to about 0.1. FormClosing passes 2 ms per step, so the
    ''' fade takes roughly 180 ms plus message handling.
    ''' </summary>
    Private Sub FadeOut(ByVal Delay As Single, ByVal obj As Object)

        Dim Value As Double = 1

        Do
            My.Application.DoEvents()
            obj.Opacity = Value
            Threading.Thread.Sleep(Delay)
            Value += -0.01
        Loop While Value >= 0.1

    End Sub

    ''' <summary>
    ''' Hover image swap for the four menu buttons wired in Form1_Load; sender must be a Button or
    ''' DirectCast throws.
    ''' </summary>
    Private Sub Mouse_Enter(ByVal sender As Object, ByVal e As System.EventArgs)

        DirectCast(sender, Button).Image = My.Resources.ButtonOver

    End Sub
    Private Sub Mouse_Leave(ByVal sender As Object, ByVal e As System.EventArgs)

        DirectCast(sender, Button).Image = My.Resources.ButtonNormal


    End Sub

    ''' <summary>
    ''' Waits Mill milliseconds by polling the tick count while pumping messages, so the UI keeps
    ''' responding while the thread stays busy.
    ''' </summary>
    Private Sub Delay(ByVal Mill As Single)

        Dim T As Single = My.Computer.Clock.TickCount

        Do While (My.Computer.Clock.TickCount - T) < Mill
            My.Application.DoEvents()
        Loop

    End Sub

    ''' <summary>
    ''' Paints a vertical blue gradient over the whole menu strip, disposing the brush after each
    ''' paint.
    ''' </summary>
    Private Sub MenuStrip1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MenuStrip1.Paint

        Dim GradBrush As LinearGradientBrush
        Dim Gr As Graphics = e.Graphics
        Dim Rect As New Rectangle(0, 0, MenuStrip1.Width, MenuStrip1.Height)
        GradBrush = New LinearGradientBrush(Rect, Color.FromArgb(255, 0, 100, 255), Color.FromArgb(255, 0, 119, 255), LinearGradientMode.Vertical)
        Gr.FillRectangle(GradBrush, Rect)
        GradBrush.Dispose()

    End Sub

    ''' <summary>
    ''' Same gradient technique for the form background, using a different pair of blues.
    ''' </summary>
    Private Sub Form1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint

        Dim GradBrush As LinearGradientBrush
        Dim Gr As Graphics = e.Graphics
        Dim Rect As New Rectangle(0, 0, Me.Width, Me.Height)
        GradBrush = New LinearGradientBrush(Rect, Color.FromArgb(255, 0, 121, 255), Color.FromArgb(255, 20, 84, 228), LinearGradientMode.Vertical)
        Gr.FillRectangle(GradBrush, Rect)
        GradBrush.Dispose()

    End Sub
#End Region

#Region "Mouse Events (And other related methods (Compare gestures...))"

    ''' <summary>
    ''' Activator True covers gestures drawn with the activator button held; False covers gestures
    ''' drawn while dragging a window. An exact match runs at once and alone. Otherwise, with
    ''' ActiveAfter off, the first acceptable gesture runs at once. With it on, held-button
    ''' candidates are collected and only the best one runs, while drag gestures still run at once.
    ''' </summary>
    Private Sub AnalyzeNPerform(ByVal Activator As Boolean)

        ' Only gestures of the requested kind are compared, and an exact string match is checked
        ' before any fuzzy scoring.
        For Each temp As Gesture In GestList
            If temp.Activator = Activator Then
                If temp.Directions = Direction Then 'Check for correct gesture
                    Direction = Nothing
                    PerformTasks(temp.Task, temp.TaskPar)
                    AnalyzedGestures.Clear()
                    Exit For
                Else
                    ' ChkDiffe gives 0 to 99 for a partial match and 100 for no match, so only
                    ' scores at or under IncorrectPercentage (42 by default) reach this case.
                    Dim result As Integer = ChkDiffe(temp.Directions, Direction)
                    Select Case result
                        Case Is <= IncorrectPercentage
                            If ActiveAfter = False Then
                                Direction = Nothing
                                PerformTasks(temp.Task, temp.TaskPar)
                                Exit For
                            Else
                                If Activator = True Then
                                    Dim analyze As New AnalyzedGesture With {.IncorrectPer = result, .Gest = temp}
                                    AnalyzedGestures.Add(analyze)
                                Else
                                    Direction = Nothing
                                    PerformTasks(temp.Task, temp.TaskPar)
                                End If
                            End If
                    End Select


                End If
            End If
        Next

        ' Picks the lowest score, and the strict less-than keeps the earliest gesture on ties. For
        ' example, candidates scored 33, 20 and 20 run the one listed first among those with 20.
        If AnalyzedGestures.Count > 0 And Activator Then
            Dim Best As New Gesture
            Dim lowest As Integer = 100

            For Each analyze In AnalyzedGestures
                If analyze.IncorrectPer < lowest Then
                    lowest = analyze.IncorrectPer
                    Best = analyze.Gest
                End If
            Next

            If lowest < 100 Then PerformTasks(Best.Task, Best.TaskPar)

            AnalyzedGestures.Clear()
        End If
        ' Runs after every evaluation, so a gesture left unfinished for longer than RestartGesture
        ' starts over from an empty Direction.
        TimerCounter()

    End Sub

    ''' <summary>
    ''' Button release sets CurTick to Nothing (0), so the difference then equals the raw tick
    ''' count. That normally exceeds RestartGesture and clears Direction.
    ''' </summary>
    Private Sub TimerCounter()

        Dim CurrentTime As Single = My.Computer.Clock.TickCount
        If (CurrentTime - CurTick) > RestartGesture Then 'Setup restart gesture
            Direction = Nothing
            CurTick = My.Computer.Clock.TickCount
        End If

    End Sub
    ''' <summary>
    ''' Scores how far the drawn gesture CompareGesture strays from the template OriginalGesture,
    ''' after TurnGestIn2List splits both into element lists. Every template element must be found
    ''' in the drawn list, in order. The score is the share of drawn elements left unmatched,
    ''' truncated: for template L,R and drawn L,U,R both match, one of three is extra, and
    ''' Int(100/3) gives 33.
    ''' </summary>
    Private Function ChkDiffe(ByVal OriginalGesture As String, ByVal CompareGesture As String) As Integer

        'Check if 2 gestures are differnets 
        '  ---If return value is 100, then the 2 gestures are different 
        '  ---If return value is less than 100, then the 2 gestures are similar 

        Dim OriginalGestureList As New List(Of String)
        RecognizeGesture.TurnGestIn2List(OriginalGesture, OriginalGestureList)

        Dim CompareGestureList As New List(Of String)
        RecognizeGesture.TurnGestIn2List(CompareGesture, CompareGestureList)

        Dim CurrentIndex As Integer = 0
        Dim Found As Boolean = False
        Dim FoundAmount As Integer = 0


        ' Each search starts just past the position where the last match was found, so the
        ' elements must appear in order and none is used twice.
        For Each Direction As String In OriginalGestureList
            For i As Integer = CurrentIndex To CompareGestureList.Count - 1
                If Direction = CompareGestureList(i) Then
                    CurrentIndex = i + 1
                    Found = True
                    FoundAmount += 1
                    Exit For
                End If
            Next
            If Found = False Then
                ' One template element with no later match rejects the whole gesture.
                Return 100
            End If
            Found = False
        Next

        If FoundAmount = OriginalGestureList.Count Then
            ' An exact copy scores 0. Extra drawn elements push the score toward 100 but never
            ' reach it while at least one element matched.
            Return Int(((CompareGestureList.Count - FoundAmount) * 100) / CompareGestureList.Count)
        Else
            Return 100 'Incorrect gesture
        End If

    End Function

    ''' <summary>
    ''' LDown guards against repeated down events before an up. Only the first one records the
    ''' foreground window and its rectangle, which mHook_Mouse_Move later compares to tell whether
    ''' the window is being dragged.
    ''' </summary>
    Private Sub mHook_Mouse_Left_Down(ByVal ptLocat As System.Drawing.Point) Handles MHook.Mouse_Left_Down

        If LDown = False Then
            Dim w As IntPtr = Functions.GetForegroundWindow
            WinLocHandle = w

            Functions.GetWindowRect(w, WinLoc)

            If AeroSnap = True Then
                AeroSnapDrag = False

                ' Only a maximized window has a title-bar press armed for restore-and-drag,
                ' and only when the press is more than 125 px from both sides of the working area.
                If Functions.GetWindowState(w) = Functions.WindowShowStyle.ShowMaximized Then
                    ' cbSize must be set before GetTitleBarInfo, because the call reads the
                    ' structure size to know what it is filling.
                    Dim TitleBar As New Functions.TITLEBARINFO
                    TitleBar.cbSize = Marshal.SizeOf(TitleBar)
                    Functions.GetTitleBarInfo(w, TitleBar)
                    ' The press point and the title bar rectangle are both in screen coordinates.
                    ' With a 1920-wide working area, the press must fall between X 126 and 1794.
                    If ptLocat.X >= TitleBar.rcTitleBar.Left And ptLocat.X <= TitleBar.rcTitleBar.Right And ptLocat.Y >= TitleBar.rcTitleBar.Top And ptLocat.Y <= TitleBar.rcTitleBar.Bottom And ptLocat.X > 125 And ptLocat.X < My.Computer.Screen.WorkingArea.Width - 125 Then
                        AeroSnapDrag = True
                    End If
                End If


            End If

            LDown = True
        End If
        ' Runs after the drag bookkeeping, so a left-button activator still starts a gesture.
        If MouseActivator = MIndex.LeftMouse Then MouseActivatorDown()
    End Sub

    ''' <summary>
    ''' Ends a left press. If the press had become a window drag, the drop position decides the
    ''' snap: left band first, then right, then top, so a drop in the top-left corner snaps left.
    ''' The preview form is closed before the window is moved.
    ''' </summary>
    Private Sub mHook_Mouse_Left_Up(ByVal ptLocat As System.Drawing.Point) Handles MHook.Mouse_Left_Up
        LDown = False

        If Me.Dragged = True Then
            Dragged = False
            ' CurTick 0 makes TimerCounter clear Direction at its next run.
            CurTick = Nothing
            OpacBol = Not OpacBol
            Dim w As IntPtr = Functions.GetForegroundWindow
            If AeroSnap = True AndAlso AcceptableSnapWindow(w) = True Then
                If AeroSnapEffect = True Then CloseAeroGlassForm()
                If LeftSnapZone(ptLocat) Then
                    SnapLeft(w)
                ElseIf RightSnapZone(ptLocat) Then
                    SnapRight(w)
                ElseIf TopSnapZone(ptLocat) Then
                    SnapTop(w)
                End If
            End If
        End If

        Dragged = False
        ' Resetting the counter lets the next press start its drag check afresh.
        PixelCnt = 0
        If MouseActivator = MIndex.LeftMouse Then MouseActivatorUp()


    End Sub

    ''' <summary>
    ''' Right and middle buttons matter only when chosen as the activator.
    ''' </summary>
    Private Sub mHook_Mouse_Right_Down(ByVal ptLocat As System.Drawing.Point) Handles MHook.Mouse_Right_Down
        If MouseActivator = MIndex.RightMouse Then MouseActivatorDown()
    End Sub
    Private Sub mHook_Mouse_Right_Up(ByVal ptLocat As System.Drawing.Point) Handles MHook.Mouse_Right_Up
        If MouseActivator = MIndex.RightMouse Then MouseActivatorUp()
    End Sub

    Private Sub mHook_Mouse_Middle_Down(ByVal ptLocat As System.Drawing.Point) Handles MHook.Mouse_Middle_Down
        If MouseActivator = MIndex.MiddleMouse Then MouseActivatorDown()
    End Sub
    Private Sub mHook_Mouse_Middle_Up(ByVal ptLocat As System.Drawing.Point) Handles MHook.Mouse_Middle_Up
        If MouseActivator = MIndex.MiddleMouse Then MouseActivatorUp()

    End Sub
#Region "Mouse Clicks Sub's"
    ''' <summary>
    ''' Ignored while the add-gesture dialog is open, so drawing inside that dialog does not start a
    ''' gesture here. Otherwise it starts a fresh gesture: it records the tick, empties Direction,
    ''' and stores the foreground window and the start point.
    ''' </summary>
    Private Sub MouseActivatorDown()

        If AddGesture.Visible = False Then
            CurTick = My.Computer.Clock.TickCount
            Direction = Nothing
            ForWin = Functions.GetForegroundWindow
            MDown = True

            FPoint = Cursor.Position
        End If


    End Sub
    ''' <summary>
    ''' In ActiveAfter mode this release is the one point where a held-button gesture is judged; in
    ''' the other mode judging already happened during the moves. The state is then reset for the
    ''' next press.
    ''' </summary>
    Private Sub MouseActivatorUp()

        If ActiveAfter = True And Len(Direction) >= 1 Then AnalyzeNPerform(True)
        CurTick = Nothing
        MDown = False
        OpacBol = Not OpacBol
        Direction = Nothing
    End Sub
#End Region

    ''' <summary>
    ''' Does three things on each move. It detects whether a left press has turned into a window
    ''' drag. It feeds the cursor into the recognizer for an activator gesture or a drag gesture.
    ''' And while the left button is down, it drives snapping, unsnapping and the snap preview.
    ''' </summary>
    Private Sub mHook_Mouse_Move(ByVal ptLocat As System.Drawing.Point) Handles MHook.Mouse_Move

        If LDown = True And Dragged = False Then

            ' Counting trace: moves 1 to 5 only raise PixelCnt, with a foreground recheck at the
            ' second move. From the sixth move on, every move compares the rectangles until a drag
            ' is seen.
            If PixelCnt >= 5 Then
                Functions.GetWindowRect(Functions.GetForegroundWindow, AfterWinLoc)
                ' And binds tighter than Or, so this reads as (top and bottom both changed) or
                ' (left and right both changed). Moving a window shifts opposite edges together,
                ' while resizing from one edge changes only one of them, so a resize does not
                ' count as a drag.
                If Not AfterWinLoc.Top = WinLoc.Top And Not AfterWinLoc.Bottom = WinLoc.Bottom Or Not AfterWinLoc.Left = WinLoc.Left And Not AfterWinLoc.Right = WinLoc.Right Then
                    Dragged = True 'If window moved then the mouse is dragged
                    CurTick = My.Computer.Clock.TickCount
                    ' The drag gesture starts where the drag was detected, not where the button
                    ' went down.
                    Direction = Nothing
                    FPoint = Cursor.Position
                End If
            ElseIf PixelCnt = 1 AndAlso Functions.GetForegroundWindow <> WinLocHandle Then
                WinLocHandle = Functions.GetForegroundWindow
                Functions.GetWindowRect(WinLocHandle, WinLoc)
                PixelCnt = 0
            Else
                PixelCnt += 1
            End If


        End If

        If MDown = True Then
            ' RecognizeGestures gets the current cursor, the start point, the running Direction
            ' and PixelDist. Once Direction holds a character, matching runs on each move unless
            ' ActiveAfter defers it to release.
            RecognizeGesture.RecognizeGestures(Cursor.Position.X, Cursor.Position.Y, FPoint.X, FPoint.Y, Direction, PixelDist)
            If ActiveAfter = False And Len(Direction) >= 1 Then AnalyzeNPerform(True)

        ElseIf Dragged = True Then

            ' Drag gestures are matched on every move; ActiveAfter does not apply to them.
            RecognizeGesture.RecognizeGestures(Cursor.Position.X, Cursor.Position.Y, FPoint.X, FPoint.Y, Direction, PixelDist)
            If Len(Direction) >= 1 Then AnalyzeNPerform(False)

        End If

        If LDown = True And AeroSnap = True Then

            Dim ForWin As IntPtr = Functions.GetForegroundWindow

            ' Cleared before use, so a maximized window is restored and picked up for dragging
            ' only once per press.
            If AeroSnapDrag = True Then
                AeroSnapDrag = False
                DragMaximized(ForWin)
            End If
            If Dragged = True Then


                Dim OriginPos As New Point With {.X = WinLoc.Left, .Y = WinLoc.Top}
                Dim WidthPos As New Point With {.X = WinLoc.Right, .Y = WinLoc.Top}

                ' A window already in SnappedWindows goes back to its saved size as soon as its
                ' drag is detected.
                Dim ListIndex As Integer = FindSnappedByHandle(ForWin)
                If ListIndex > -1 Then
                    If SnappedWindows(ListIndex).Left = True Then
                        '   Unsnaping window

                        UnSnapLeft(ForWin)
                    ElseIf SnappedWindows(ListIndex).Left = False Then
                        '   Unsnaping window

                        UnSnapRight(ForWin)
                    End If

                ElseIf AeroSnapEffect = True Then


                    ' The preview runs only when AeroSnapEffect is on and the window is a visible
                    ' one other than this form.
                    If AcceptableSnapWindow(Functions.GetForegroundWindow) = True Then

                        ' A preview is shown only while none is open. When one is shown, the
                        ' dragged window is forced back to the foreground so it stays above the
                        ' preview.
                        If GlassForm.Visible = False Then

                            If LeftSnapZone(Cursor.Position) Then
                                '   Snaping window Left

                                If ShowAeroGlassForm(New Size(HalfScreen, My.Computer.Screen.WorkingArea.Height), New Point(My.Computer.Screen.WorkingArea.Left, My.Computer.Screen.WorkingArea.Top), ForWin) Then ForceAeroGlassBehind(ForWin)
                            ElseIf RightSnapZone(Cursor.Position) Then
                                '   Snaping window Right

                                If ShowAeroGlassForm(New Size(HalfScreen, My.Computer.Screen.WorkingArea.Height), New Point(My.Computer.Screen.WorkingArea.Left + HalfScreen, My.Computer.Screen.WorkingArea.Top), ForWin) Then ForceAeroGlassBehind(ForWin)
                            ElseIf TopSnapZone(Cursor.Position) Then
                                '   Snaping window Maximized

                                If ShowAeroGlassForm(New Size(My.Computer.Screen.WorkingArea.Width, My.Computer.Screen.WorkingArea.Height), New Point(My.Computer.Screen.WorkingArea.Left, My.Computer.Screen.WorkingArea.Top), ForWin, FormWindowState.Maximized) Then ForceAeroGlassBehind(ForWin)
                            End If

                        ElseIf GlassForm.Visible = True And InAnySnapZone(Cursor.Position) = False Then
                            ' Leaving every band hides the preview, so the next band entered can
                            ' show a fresh one.
                            CloseAeroGlassForm()
                        End If
                    End If
                End If

            End If
        End If

    End Sub

#End Region

#Region "Aero snap methods (window docking to the screen,un-docking, check if the window is docked...)"

    ''' <summary>
    ''' Half the working-area width, truncated: 1920 gives 960 and 1365 gives 682. It comes from the
    ''' width alone, so callers add WorkingArea.Left to it for the X of the right half.
    ''' </summary>
    Private ReadOnly Property HalfScreen() As Integer
        Get
            Return Int(My.Computer.Screen.WorkingArea.Width * 0.5)
        End Get
    End Property

    ''' <summary>
    ''' Returns the window to its pre-snap size in place (SWP_NOMOVE keeps its position). It then
    ''' starts a system move with the title bar centred on the cursor, so the user keeps dragging.
    ''' Value-type equality lets Remove find the entry, and the loop drops any duplicates.
    ''' </summary>
    Private Sub UnSnapWindow(ByVal hWnd As IntPtr)

        For Each window As SnappedWindow In SnappedWindows
            If window.hWnd = hWnd Then
                Functions.SetWindowPos(hWnd, Functions.HWND_TOP, 0, 0, window.S.Width, window.S.Height, Functions.SWP_SHOWWINDOW Or Functions.SWP_NOMOVE)
                DragWindow(hWnd, True)

                Try
                    Do While SnappedWindows.Remove(window) = True
                    Loop
                Catch ex As Exception

                End Try
                ' Leaving at once is required: the list has just changed, and continuing the For
                ' Each over it would throw.
                Exit Sub
            End If
        Next

    End Sub

    ''' <summary>
    ''' Index of the first record for hWnd, or -1 when there is none.
    ''' </summary>
    Private Function FindSnappedByHandle(ByVal hWnd As IntPtr) As Integer

        If SnappedWindows.Count = 0 Then Return -1
        For i As Integer = 0 To SnappedWindows.Count - 1
            If SnappedWindows(i).hWnd = hWnd Then
                Return i
            End If
        Next

        Return -1

    End Function
    ''' <summary>
    ''' Shows the preview form at S and Loc only if it is hidden, leaving InsertAfter in its Tag.
    ''' Returns True only when it was shown by this call; any exception gives False.
    ''' </summary>
    Private Function ShowAeroGlassForm(ByVal S As Size, ByVal Loc As Point, ByVal InsertAfter As IntPtr, Optional ByVal WinState As FormWindowState = FormWindowState.Normal) As Boolean

        Try

            If Not GlassForm.Visible Then
                GlassForm.Size = S
                GlassForm.Location = Loc
                GlassForm.WindowState = WinState
                GlassForm.Tag = InsertAfter
                GlassForm.Show()
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Closes the preview if it is visible, returning True only when it was open.
    ''' </summary>
    Private Function CloseAeroGlassForm() As Boolean

        Try

            If GlassForm.Visible = True Then
                GlassForm.Close()
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try

    End Function
    ''' <summary>
    ''' This returns once After is the foreground window, calling SetForegroundWindow repeatedly
    ''' until then, or False once the system refuses it (or After is gone).
    ''' </summary>
    Private Function ForceAeroGlassBehind(ByVal After As IntPtr) As Boolean
        Try

            Do While Functions.GetForegroundWindow <> After
                If Not Functions.SetForegroundWindow(After) Then Return False
            Loop
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Converts edges to a size: a rectangle from 100 to 900 across and 50 to 650 down gives 800 by
    ''' 600.
    ''' </summary>
    Private Function Rect2Size(ByVal R As Functions.RECT) As Size

        Return New Size(R.Right - R.Left, R.Bottom - R.Top)

    End Function
    ''' <summary>
    ''' Bands include both ends and span the full working-area height; My.Computer.Screen is the
    ''' primary screen.
    ''' </summary>
    Private Function LeftSnapZone(ByVal ptLocat As Point) As Boolean

        If ptLocat.X >= My.Computer.Screen.WorkingArea.Left And ptLocat.X <= (My.Computer.Screen.WorkingArea.Left + AeroSnapZone) And ptLocat.Y >= My.Computer.Screen.WorkingArea.Top And ptLocat.Y <= My.Computer.Screen.WorkingArea.Bottom Then Return True

        Return False

    End Function

    ''' <summary>
    ''' Mirror of the left band at the right edge: with a working area 1920 wide starting at 0, X
    ''' from 1910 to 1920 qualifies.
    ''' </summary>
    Private Function RightSnapZone(ByVal ptLocat As Point) As Boolean

        If ptLocat.X <= My.Computer.Screen.WorkingArea.Right And ptLocat.X >= (My.Computer.Screen.WorkingArea.Right - AeroSnapZone) And ptLocat.Y >= My.Computer.Screen.WorkingArea.Top And ptLocat.Y <= My.Computer.Screen.WorkingArea.Bottom Then Return True

        Return False
    End Function

    Private Function TopSnapZone(ByVal ptLocat As Point) As Boolean

        If ptLocat.Y >= My.Computer.Screen.WorkingArea.Top And ptLocat.Y <= (My.Computer.Screen.WorkingArea.Top + AeroSnapZone) And ptLocat.X >= My.Computer.Screen.WorkingArea.Left And ptLocat.X <= My.Computer.Screen.WorkingArea.Right Then Return True
        Return False
    End Function


    ''' <summary>
    ''' Records the current size first so UnSnapWindow can restore it, then moves the window to the
    ''' left half of the working area. With a 1920 by 1040 area, the window becomes 960 by 1040 at
    ''' the area's top-left corner. Any exception gives False.
    ''' </summary>
    Private Function SnapLeft(ByVal hWnd As IntPtr) As Boolean
        Try
            Dim WinRect As Functions.RECT
            Functions.GetWindowRect(hWnd, WinRect)

            SnappedWindows.Add(New SnappedWindow(Rect2Size(WinRect), hWnd, True))

            Functions.mousehotkey.mouse_event(Functions.MouseEventFlag.LeftDown, 0, 0, 0, 0)
            Functions.SetWindowPos(hWnd, Functions.HWND_TOP, My.Computer.Screen.WorkingArea.Left, My.Computer.Screen.WorkingArea.Top, HalfScreen, My.Computer.Screen.WorkingArea.Height, Functions.SWP_SHOWWINDOW)
            Return True

        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Wraps UnSnapWindow in a synthesized left press and release. It matches UnSnapRight, because
    ''' the saved record already holds the size.
    ''' </summary>
    Private Function UnSnapLeft(ByVal hWnd As IntPtr) As Boolean
        Try
            Functions.mousehotkey.mouse_event(Functions.MouseEventFlag.LeftDown, 0, 0, 0, 0)

            UnSnapWindow(hWnd)
            Functions.mousehotkey.mouse_event(Functions.MouseEventFlag.LeftUp, 0, 0, 0, 0)

            Return True

        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Same as SnapLeft, but with X offset by HalfScreen, so a 1920-wide area puts the window at X
    ''' 960. The record's Left is False, so a later drag unsnaps through UnSnapRight.
    ''' </summary>
    Private Function SnapRight(ByVal hWnd As IntPtr) As Boolean
        Try
            Dim WinRect As Functions.RECT
            Functions.GetWindowRect(hWnd, WinRect)

            SnappedWindows.Add(New SnappedWindow(Rect2Size(WinRect), hWnd, False))


            Functions.mousehotkey.mouse_event(Functions.MouseEventFlag.LeftDown, 0, 0, 0, 0)
            Functions.SetWindowPos(hWnd, Functions.HWND_TOP, My.Computer.Screen.WorkingArea.Left + HalfScreen, My.Computer.Screen.WorkingArea.Top, HalfScreen, My.Computer.Screen.WorkingArea.Height, Functions.SWP_SHOWWINDOW)
            Return True

        Catch ex As Exception
            Return False
        End Try
    End Function
    Private Function UnSnapRight(ByVal hWnd As IntPtr) As Boolean
        Try
            Functions.mousehotkey.mouse_event(Functions.MouseEventFlag.LeftDown, 0, 0, 0, 0)
            UnSnapWindow(hWnd)
            Functions.mousehotkey.mouse_event(Functions.MouseEventFlag.LeftUp, 0, 0, 0, 0)

            Return True

        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Top snaps maximize instead of resizing and add no SnappedWindows record. They are undone by
    ''' the title-bar press handled in mHook_Mouse_Left_Down.
    ''' </summary>
    Private Function SnapTop(ByVal hWnd As IntPtr) As Boolean
        Try
            Functions.mousehotkey.mouse_event(Functions.MouseEventFlag.LeftDown, 0, 0, 0, 0)
            Functions.ShowWindow(hWnd, Functions.WindowShowStyle.Maximize)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Restores the maximized window to normal size and hands it to DragWindow so it follows the
    ''' cursor; errors are ignored.
    ''' </summary>
    Private Sub DragMaximized(ByVal hwnd As IntPtr)

        Try
            Functions.ShowWindow(hwnd, Functions.WindowShowStyle.ShowNormal)
            DragWindow(hwnd, True)
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' With SetCursorOnTitleBar, places the window's top-left half a title-bar width left of and
    ''' half its height above the cursor. For an 800 by 30 title bar and the cursor at (500, 10),
    ''' that is (100, -5); SWP_NOSIZE ignores the 1 by 1 size. Releasing capture and sending
    ''' WM_NCLBUTTONDOWN with HT_CAPTION makes the window act as if its caption were pressed, so the
    ''' system runs its move loop with the held button.
    ''' </summary>
    Private Function DragWindow(ByVal hWnd As IntPtr, Optional ByVal SetCursorOnTitleBar As Boolean = False) As Boolean
        Try
            If SetCursorOnTitleBar = True Then
                Dim WinTitleBar As New Functions.TITLEBARINFO
                WinTitleBar.cbSize = Marshal.SizeOf(WinTitleBar)
                Functions.GetTitleBarInfo(hWnd, WinTitleBar)
                Dim x As Integer = WinTitleBar.rcTitleBar.Right - WinTitleBar.rcTitleBar.Left
                Dim y As Integer = WinTitleBar.rcTitleBar.Bottom - WinTitleBar.rcTitleBar.Top

                Functions.SetWindowPos(hWnd, Functions.HWND_TOP, Cursor.Position.X - (x * 0.5), Cursor.Position.Y - (y * 0.5), 1, 1, Functions.SWP_NOSIZE)
            End If

            Functions.ReleaseCapture()
            Functions.SendMessage(hWnd, Functions.WM_NCLBUTTONDOWN, Functions.HT_CAPTION, 0)

            Return True

        Catch ex As Exception
            Return False
        End Try
    End Function

#Region "Check for snap zone"

    ''' <summary>
    ''' True when the point lies in the left, right or top band.
    ''' </summary>
    Private Function InAnySnapZone(ByVal Pos As Point) As Boolean

        If LeftSnapZone(Pos) = True Then Return True
        If RightSnapZone(Pos) = True Then Return True
        If TopSnapZone(Pos) = True Then Return True

        Return False

    End Function

#End Region

    ''' <summary>
    ''' Snapping applies only to windows that DoesVisibleWin accepts, and never to this form.
    ''' </summary>
    Private Function AcceptableSnapWindow(ByVal hWnd As IntPtr) As Boolean

        If Functions.DoesVisibleWin(hWnd) = True And hWnd <> Me.Handle Then Return True

        Return False

    End Function
#End Region

#Region "Saving and Loading Gesuters and Shortcut Keys (and unregistered hot keys)"

    ''' <summary>
    ''' Builds the whole file in memory, then writes it in one call. Lines starting with ; are
    ''' comments, and each region opens with a header line and closes with #Region End. A gesture
    ''' line holds name, activator, directions, picture and task|parameter, separated by tabs. A
    ''' shortcut line holds name, code|key name, modifier digits and task|parameter.
    ''' </summary>
    Private Sub SaveGestures(ByVal Target As String)


        Dim GestureList2Save As String = ";Mouse Shaker Gestures and Shortcuts list file comments are marked by the "";"" character"

        GestureList2Save += vbNewLine & "#Gestures List Region"

        For Each G As Gesture In GestList

            ' G is a copy of the list element, so the Null placeholder goes into the file without
            ' changing GestList.
            If G.PictureLoc Is Nothing Then G.PictureLoc = "Null"
            ' The Boolean is written as a number, which LoadGesturess converts back: zero loads as
            ' False and any other number as True.
            GestureList2Save += vbNewLine & G.GName & vbTab & Int(G.Activator) & vbTab & G.Directions & vbTab & G.PictureLoc & vbTab & Task2Str(G.Task) & "|" & G.TaskPar
        Next

        GestureList2Save += vbNewLine & "#Region End"

        GestureList2Save += vbNewLine & "#Shortcuts List Region"


        'Saving all shortcut keys
        For Each Shortcut As Shortcut In ShortcutKeys

            ' Modifiers are joined without separators, so values 1 and 4 become 14.
            Dim Modifs As String = Nothing
            For Each VSub As Integer In Shortcut.ModF
                Modifs &= VSub
            Next


            GestureList2Save += vbNewLine & Shortcut.SName & vbTab & Shortcut.VKeyCode & "|" & Shortcut.VKeyName & vbTab & Modifs & vbTab & Task2Str(Shortcut.Task) & "|" & Shortcut.TaskPar

        Next

        GestureList2Save += vbNewLine & "#Region End"

        GestureList2Save += vbNewLine & ";Mouse Shaker list file ended"

        Try
            ' A failed write only shows a message, and the caller goes on.
            File.WriteAllText(Target, GestureList2Save)
        Catch ex As Exception
            MsgBox("Error saving your gestures and shortcuts!" & vbNewLine & ex.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Error!")
        End Try


    End Sub
    ''' <summary>
    ''' Gives the task index as decimal text, with 0 becoming 0.
    ''' </summary>
    Private Function Task2Str(ByVal Task As Integer) As String

        If Task = 0 Then Return "0"
        Return Task

    End Function

    ''' <summary>
    ''' Reads the file written by SaveGestures, appending to GestList and ShortcutKeys. Outside
    ''' regions only the two region headers matter; inside, each non-comment line is split on tabs
    ''' and on | into its fields. A line missing a field raises an exception that stops loading with
    ''' a message, keeping the entries already added. When there is no file, six built-in gestures
    ''' are created, their images written to GesturesDirectory and the file saved.
    ''' </summary>
    Private Sub LoadGesturess(ByVal Target As String)

        Try
            If File.Exists(Target) Then
                Using reader As StreamReader = File.OpenText(Target)
                    Dim readLine As String
                    ' Reused for every line; Add stores a copy of the structure, so each list
                    ' entry keeps its own values.
                    Dim newgest As New Gesture
                    Dim TaskInfo As String()
                    Dim gestinfo As String()
                    Dim shortcutinfo As String()
                    Dim newshortcut As New Shortcut
                    Dim modif As String
                    Dim skeys As String()

                    Do
                        readLine = reader.ReadLine

                        ' ReadLine returns Nothing at end of file, and VB treats an empty string
                        ' as equal to Nothing, so the outer loop also stops at the first blank
                        ' line outside a region.
                        If Not Mid(readLine, 1, 1) = ";" Then 'Dont load comments
                            If LCase(readLine) = "#gestures list region" Then
                                Do
                                    readLine = reader.ReadLine 'reading list of gestures
                                    If LCase(readLine) = "#region end" Then Exit Do
                                    If Not Mid(readLine, 1, 1) = ";" Then

                                        gestinfo = Split(readLine, vbTab)

                                        newgest.GName = gestinfo(0)
                                        ' Any text CBool accepts works here; numeric text other
                                        ' than 0 loads as True.
                                        newgest.Activator = gestinfo(1)
                                        ' Directions are upper-cased on load, so stored text is
                                        ' matched in upper case.
                                        newgest.Directions = UCase(gestinfo(2))
                                        newgest.PictureLoc = gestinfo(3)
                                        TaskInfo = Split(gestinfo(4), "|")
                                        newgest.Task = TaskInfo(0)
                                        newgest.TaskPar = TaskInfo(1)
                                        GestList.Add(newgest)

                                    End If
                                Loop
                            ElseIf LCase(readLine) = "#shortcuts list region" Then
                                Do
                                    readLine = reader.ReadLine 'reading list of shortcuts
                                    If LCase(readLine) = "#region end" Then Exit Do
                                    If Not Mid(readLine, 1, 1) = ";" Then

                                        Dim temp() As String
                                        shortcutinfo = Split(readLine, vbTab)

                                        newshortcut.SName = shortcutinfo(0)
                                        temp = Split(shortcutinfo(1), "|")
                                        newshortcut.VKeyCode = temp(0)
                                        newshortcut.VKeyName = temp(1)

                                        ' A fresh list is needed for each line because List is a
                                        ' reference type; reusing one would make every shortcut
                                        ' share the same modifiers.
                                        newshortcut.ModF = New List(Of Integer)
                                        ' Iterating a string yields its characters, and each
                                        ' character is converted to one Integer modifier.
                                        For Each modif In shortcutinfo(2)
                                            newshortcut.ModF.Add(modif)
                                        Next

                                        skeys = Split(shortcutinfo(3), "|")
                                        newshortcut.Task = skeys(0)
                                        newshortcut.TaskPar = skeys(1)

                                        ShortcutKeys.Add(newshortcut)

                                    End If
                                Loop
                            End If
                        End If
                    Loop Until readLine = Nothing
                End Using

            Else 'Create default file

                ' The task numbers pick PerformTasks cases: 10 minimizes all, 0 changes
                ' transparency, 1 compares windows, and 18, 17 and 19 are the media keys. The
                ' first three are drag gestures and the last three held-button gestures. TaskPar
                ' is left Nothing and saves as an empty parameter.
                Dim x As Gesture
                x.Activator = False
                x.GName = "Minimize My Windows"
                x.Directions = "LRLRLRLR"
                x.Task = 10
                x.PictureLoc = Functions.SetName()
                My.Resources.mini.Save(Path.Combine(GesturesDirectory, x.PictureLoc))
                GestList.Add(x)

                x.Activator = False
                x.GName = "Make My Windows Invisible"
                x.Directions = "UDUDUD"
                x.Task = 0
                x.PictureLoc = Functions.SetName()
                My.Resources.trans.Save(Path.Combine(GesturesDirectory, x.PictureLoc))
                GestList.Add(x)

                x.Activator = False
                x.GName = "Compare My Windows"
                x.Directions = "LURURDLD"
                x.Task = 1
                x.PictureLoc = Functions.SetName()
                My.Resources.circ.Save(Path.Combine(GesturesDirectory, x.PictureLoc))
                GestList.Add(x)

                x.Activator = True
                x.GName = "Go to next track"
                x.Directions = "RDL"
                x.Task = 18
                x.PictureLoc = Functions.SetName()
                My.Resources.nexttrack.Save(Path.Combine(GesturesDirectory, x.PictureLoc))
                GestList.Add(x)

                x.Activator = True
                x.GName = "Go to previous track"
                x.Directions = "LDR"
                x.Task = 17
                x.PictureLoc = Functions.SetName()
                My.Resources.pretrack.Save(Path.Combine(GesturesDirectory, x.PictureLoc))
                GestList.Add(x)

                x.Activator = True
                x.GName = "Play\Pause Track"
                x.Directions = "URDL"
                x.Task = 19
                x.PictureLoc = Functions.SetName()
                My.Resources.playpause.Save(Path.Combine(GesturesDirectory, x.PictureLoc))
                GestList.Add(x)

                ' Writing the defaults at once means the next start takes the file-reading path.
                SaveGestures(Target)


            End If
        Catch ex As Exception
            MsgBox("An error occured while trying to load your last gestures and shortcuts! " & vbNewLine & ex.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Error!")
        End Try
    End Sub

    ''' <summary>
    ''' WM_HOTKEY's WParam carries the id given to RegisterHotKey. Id 0 is the show-window hotkey;
    ''' all others come from RegisterAll.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As Message) 'Hotkey messages
        ' The base handler runs first, so normal message processing is unchanged; a hotkey id with
        ' no matching shortcut does nothing.
        MyBase.WndProc(m)
        If m.Msg = Functions.WM_HOTKEY Then

            Dim keyid As Integer = m.WParam.ToInt32 'keyid determines if the shortcuts key is to show the window or perform a task
            Select Case keyid
                Case 0
                    Me.Show()
                    Me.WindowState = FormWindowState.Normal
                Case Else
                    For Each shortkey In ShortcutKeys
                        If shortkey.id = keyid Then
                            PerformTasks(shortkey.Task, shortkey.TaskPar)
                            Exit Sub
                        End If
                    Next
            End Select
        End If

    End Sub

    ''' <summary>
    ''' Releases the ids RegisterAll assigned; id 0, the show-window hotkey, is not among them.
    ''' </summary>
    Public Sub UnRegisterAll()

        For Each skey In ShortcutKeys
            Functions.UnregisterHotKey(Me.Handle, skey.id)
        Next

    End Sub

    ''' <summary>
    ''' Numbers the shortcuts 1, 2, 3 and so on in list order and registers each with the sum of its
    ''' modifiers, so 1 and 4 register as 5. Shortcut is a structure, so skey is a copy. The
    ''' renumbered copies are gathered and swapped in; without that the ids would be lost.
    ''' </summary>
    Public Sub RegisterAll()

        Dim newid As Integer = 1
        Dim newlist As New List(Of Shortcut)
        For Each skey As Shortcut In ShortcutKeys
            skey.id = newid
            Dim modifier As Integer = 0
            For Each mod1 As Integer In skey.ModF
                modifier += mod1
            Next
            Functions.RegisterHotKey(Me.Handle, skey.id, modifier, skey.VKeyCode) 'register actual key
            newid += 1

            newlist.Add(skey)
        Next

        ShortcutKeys.Clear()
        ShortcutKeys.AddRange(newlist)

    End Sub

#End Region

#Region "Form1 Settings and add and edit gestures"

    ''' <summary>
    ''' Writes one flag to the settings key as a number; any failure, such as a missing key, is
    ''' ignored.
    ''' </summary>
    Private Sub ChangeABooleanSetting(ByVal bol As Boolean, ByVal setting As String) 'For disable confirmation dialog checkbox

        Try
            Dim RegEditSoftware As RegistryKey = Registry.CurrentUser.OpenSubKey("SOFTWARE\Lanvitro\Mouse Shaker", True)
            RegEditSoftware.SetValue(setting, Int(bol))
            RegEditSoftware.Close()
        Catch ex As Exception
        End Try

    End Sub

#Region "Save and load registry settings"

    ''' <summary>
    ''' Saves the fields that the settings dialog edits; the two confirmation flags are written
    ''' separately by ChangeABooleanSetting.
    ''' </summary>
    Private Sub SaveSettings()

        Dim newregkey As RegistryKey = Registry.CurrentUser.OpenSubKey("SOFTWARE\Lanvitro\Mouse Shaker", True)
        newregkey.SetValue("MouseActivator", MouseActivator)
        newregkey.SetValue("IncPercent", IncorrectPercentage)
        ' Int drops any fraction of the Single.
        newregkey.SetValue("GestureTime", Int(RestartGesture))
        newregkey.SetValue("PixelDist", PixelDist)

        newregkey.SetValue("HideTray", Int(HTray))
        newregkey.SetValue("ActiveAfter", Int(ActiveAfter))
        newregkey.SetValue("AeroSnap", Int(AeroSnap))
        newregkey.SetValue("AeroSnapEffect", Int(AeroSnapEffect))
        newregkey.SetValue("AeroSnapEffect_Animate", AeroSnapEffect_Animate)
        newregkey.Close()

    End Sub
    ''' <summary>
    ''' On first run the key is missing, so the greeting dialog is shown, defaults are written and
    ''' the key is reopened for the reads below. Stored numbers convert implicitly to the field
    ''' types, with zero becoming False and other numbers True.
    ''' </summary>
    Private Sub LoadSettings()

        Dim newregkey As RegistryKey = Registry.CurrentUser.OpenSubKey("SOFTWARE\Lanvitro\Mouse Shaker", True)

        If newregkey Is Nothing Then
            Greeting.ShowDialog()
            SetDefaultSettings()
            newregkey = Registry.CurrentUser.OpenSubKey("SOFTWARE\Lanvitro\Mouse Shaker", True)
        End If


        MouseActivator = newregkey.GetValue("MouseActivator")
        IncorrectPercentage = newregkey.GetValue("IncPercent")
        RestartGesture = newregkey.GetValue("GestureTime")
        PixelDist = newregkey.GetValue("PixelDist")

        HTray = newregkey.GetValue("HideTray")
        ActiveAfter = newregkey.GetValue("ActiveAfter")
        DisableCDiag = newregkey.GetValue("DisableCDiag")
        DisableACDiag = newregkey.GetValue("DisableACDiag")
        AeroSnap = newregkey.GetValue("AeroSnap")
        AeroSnapEffect = newregkey.GetValue("AeroSnapEffect")
        AeroSnapEffect_Animate = newregkey.GetValue("AeroSnapEffect_Animate")

        newregkey.Close()

    End Sub
    ''' <summary>
    ''' Creates the settings key under SOFTWARE and fills every value from DefaultSettings,
    ''' including the two confirmation flags.
    ''' </summary>
    Private Sub SetDefaultSettings()

        Dim newregkey As RegistryKey = Registry.CurrentUser.OpenSubKey("SOFTWARE", True)
        newregkey.CreateSubKey("Lanvitro\Mouse Shaker")

        newregkey = Registry.CurrentUser.OpenSubKey("SOFTWARE\Lanvitro\Mouse Shaker", True)
        newregkey.SetValue("MouseActivator", Int(DefaultSettings.MouseActivator))
        newregkey.SetValue("IncPercent", Int(DefaultSettings.IncPercentage))
        newregkey.SetValue("GestureTime", Int(DefaultSettings.GestureRestartTime))
        newregkey.SetValue("PixelDist", Int(DefaultSettings.PixelDist))
        newregkey.SetValue("HideTray", Int(DefaultSettings.HideTray))
        newregkey.SetValue("ActiveAfter", Int(DefaultSettings.ActiveAfter))
        newregkey.SetValue("DisableCDiag", Int(DefaultSettings.DisableCDiag))
        newregkey.SetValue("DisableACDiag", Int(DefaultSettings.DisableACDiag))
        newregkey.SetValue("AeroSnap", Int(DefaultSettings.AeroSnap))
        newregkey.SetValue("AeroSnapEffect", Int(DefaultSettings.AeroSnapEffect))
        newregkey.SetValue("AeroSnapEffect_Animate", Int(DefaultSettings.AeroSnapEffect_Animate))

        newregkey.Close()

    End Sub

#End Region

    Private Sub Add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Add.Click
        AddGest()
    End Sub

    ''' <summary>
    ''' Clears the add dialog's public fields, setting Task to -1 and Activator to True, before
    ''' showing it. On OK a new Gesture is built from those fields, and the dialog's picture box is
    ''' rendered to a JPEG under a name from Functions.SetName. The gesture is added only if the
    ''' image saved.
    ''' </summary>
    Private Sub AddGest()

        With AddGesture
            .Directions = Nothing
            .TaskPar = Nothing
            .GestName = Nothing
            .GestureName.Text = Nothing
            .Task = -1
            .Activator = True

            .PictureBox1.Image = Nothing

        End With


        If AddGesture.ShowDialog = DialogResult.OK Then
            With AddGesture

                Dim newgest As Gesture

                newgest.Activator = .Activator
                newgest.Directions = .Directions
                newgest.GName = .GestName
                newgest.Task = .Task
                newgest.TaskPar = .TaskPar
                newgest.PictureLoc = Functions.SetName()

                ' DrawToBitmap captures what the picture box shows at its client size.
                Dim bmp As New Bitmap(.PictureBox1.ClientSize.Width, .PictureBox1.ClientSize.Height)
                .PictureBox1.DrawToBitmap(bmp, .PictureBox1.ClientRectangle)
                Try
                    Dim LocS As String = Path.Combine(GesturesDirectory, newgest.PictureLoc)
                    bmp.Save(LocS, ImageFormat.Jpeg)
                    GestList.Add(newgest)
                Catch ex As Exception
                    MsgBox("Cannot save your current gesture, an error had occured: " & vbNewLine & ex.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Error!")
                End Try
                bmp.Dispose()

            End With
        End If

    End Sub


#Region "Menu's finish button"

    Private Sub Finish_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Finish.Click
        Me.Close()
    End Sub

#End Region

#Region "PerformTasks"

#Region "PerformTasks Sub-Methods"

    ''' <summary>
    ''' Toggles between minimizing a set of windows and restoring the same set. The list is rebuilt
    ''' whenever the foreground window differs from the one remembered in ForWin. Counting the
    ''' minimized members decides the action: none minimized means minimize, all minimized means
    ''' restore, and a mix keeps the previous Minimized value. Afterward ForWin is raised and forced
    ''' to the foreground.
    ''' </summary>
    Private Sub MinimizeAllWin()

        Try
            If ForWin <> Functions.GetForegroundWindow Then
                WinList.Clear()
            End If
            If WinList.Count = 0 Then ' does the windows list contains any items?
                Minimized = False 'is the mouse shaker minimize all windows was ran before?
                ForWin = Functions.GetForegroundWindow

                If Functions.GetWindowsByState(WinList, Minimized, ForWin) = False Then
                    Minimized = True
                    Call Functions.GetWindowsByState(WinList, Minimized, ForWin)
                End If
            End If
            Dim MinimizedAmount As Integer = 0
            For Each WinPtr As IntPtr In WinList 'If none of the windows in list are state 2 (minimized), then minimized is set to false
                If Functions.GetWindowState(WinPtr) = Functions.WindowShowStyle.ShowMinimized Then
                    MinimizedAmount += 1
                End If
            Next
            If MinimizedAmount = 0 Then
                Minimized = False
            ElseIf MinimizedAmount = WinList.Count Then
                Minimized = True 'if all the windows were minimized then minimized is set to true
            End If

            If Minimized = True Then
                For i As Integer = WinList.Count - 1 To 0 Step -1
                    Functions.ShowWindow(WinList(i), Functions.WindowShowStyle.Restore)
                Next

            Else
                Functions.GetWindowsByState(WinList, False, ForWin)
                For Each window As IntPtr In WinList
                    Functions.ShowWindow(window, Functions.WindowShowStyle.Minimize)
                Next
            End If

            ' Minimized now records the state just produced, for the next call.
            Minimized = Not Minimized

            My.Application.DoEvents() 'waiting for the windows to react
            Functions.SetWindowPos(ForWin, Functions.HWND_TOP, 0, 0, 0, 0, Functions.SWP_NOMOVE Or Functions.SWP_NOSIZE Or Functions.SWP_SHOWWINDOW)
            Functions.BringWindowToTop(ForWin)

            ' This loops until ForWin is foreground; a refused SetForegroundWindow (ForWin gone, or
            ' the system said no) or an exception from it ends it early.
            Do While Functions.GetForegroundWindow <> ForWin
                Try
                    If Not Functions.SetForegroundWindow(ForWin) Then Exit Sub 'Force main window foregrounded
                Catch ex As Exception
                    Exit Sub
                End Try
            Loop


        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Adds the layered extended style to the foreground window, then sets its alpha with
    ''' LWA_ALPHA; the value applied is the Opac field. ForWin is overwritten with this window.
    ''' </summary>
    Private Sub ChangeTransperent(ByVal translevel As Byte)
        Try

            ForWin = Functions.GetForegroundWindow
            Functions.SetWindowLong(ForWin, Functions.GWL.ExStyle, Functions.GetWindowLong(ForWin, Functions.GWL.ExStyle) Or Functions.WS_EX.Layered)
            Functions.SetLayeredWindowAttributes(ForWin, 0, Opac, Functions.LWA.Alpha)

        Catch ex As Exception
            MsgBox("An error occured while trying to change your window transperent level: " & vbNewLine & ex.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Error!")
        End Try


    End Sub

    ''' <summary>
    ''' Sends WM_CLOSE to each handle that GetWindows returns for except. WM_CLOSE asks a window to
    ''' close, so applications may still prompt or refuse.
    ''' </summary>
    Private Sub CloseAllWindows(ByVal [except] As IntPtr)

        Dim list As New List(Of IntPtr)
        Functions.GetWindows([except], list)
        For Each window As IntPtr In list
            Try
                Functions.SendMessage(window, Functions.WM_CLOSE, 0, 0)
            Catch ex As Exception
            End Try

        Next
    End Sub

#End Region

    ''' <summary>
    ''' Runs the task numbered index with par as its argument; an index with no case does nothing.
    ''' Gestures, through AnalyzeNPerform, and hotkeys, through WndProc, share these numbers, which
    ''' are stored in the gestures file.
    ''' </summary>
    Private Sub PerformTasks(ByVal index As Integer, ByVal par As String)

        Select Case index
            Case 0
                ' Each call moves Opac by 83: down through 255, 172, 89, 6 and then stays, or up
                ' through 6, 89, 172, 255. OpacBol flips on each activator release or drag end, so
                ' alternate gestures fade or restore.
                If OpacBol = False And Opac > 6 Then
                    Opac -= 83
                ElseIf OpacBol = True And Opac < 255 Then
                    Opac += 83
                End If
                ChangeTransperent(Opac)
            Case 1

                CompareWin.Show()

            Case 2
                ' Once the confirmation checkbox is ticked and the dialog accepted, the choice is
                ' stored and later requests skip the dialog. Cancel closes nothing.
                If DisableACDiag = False Then
                    CWin.ShowDiag.Checked = False
                    CWin.Content.Text = "Are you sure you want to close all windows?"

                    If CWin.ShowDialog = DialogResult.OK Then
                        DisableACDiag = CWin.ShowDiag.Checked
                        ChangeABooleanSetting(DisableACDiag, "DisableACDiag")

                        CloseAllWindows(IntPtr.Zero)

                    End If
                Else

                    CloseAllWindows(IntPtr.Zero)

                End If
            Case 3

                Try
                    Functions.SendMessage(Functions.GetForegroundWindow, Functions.WM_CLOSE, 0, 0)

                Catch ex As Exception
                End Try

            Case 4

                ' Holding the Windows key while pressing D toggles showing the desktop.
                Functions.SendKeyDown(Keys.LWin)
                ' Win+D
                Functions.SendKeyDown(Functions.VK_D)
                Functions.SendKeyUp(Keys.LWin)
                Functions.SendKeyUp(Functions.VK_D)

            Case 5

                Try
                    ' Help.ShowHelp opens par as a URL; a failure shows a message asking the user
                    ' to re-edit it.
                    Help.ShowHelp(Me, par) 'vist url
                Catch ex As Exception
                    MsgBox("The requested url isn't correct, please re-edit URL address", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Error")
                End Try

            Case 6

                Functions.mousehotkey.mouse_event(Functions.MouseEventFlag.LeftDown, 0, 0, 0, 0)
                Functions.SendKeyDown(Keys.LMenu)
                Functions.SendKeyDown(Keys.Left)
                Functions.SendKeyUp(Keys.LMenu)
                Functions.SendKeyUp(Keys.Left)


            Case 7

                Functions.mousehotkey.mouse_event(Functions.MouseEventFlag.LeftDown, 0, 0, 0, 0)

                Functions.SendKeyDown(Keys.LMenu)
                Functions.SendKeyDown(Keys.Right)
                Functions.SendKeyUp(Keys.LMenu)
                Functions.SendKeyUp(Keys.Right)


            ' Reads the placement's showCmd to toggle: a maximized foreground window is restored,
            ' and any other is maximized.
            Case 8
                Dim W As IntPtr = Functions.GetForegroundWindow
                Dim placement As New Functions.WINDOWPLACEMENT
                placement.length = Marshal.SizeOf(placement)
                Functions.GetWindowPlacement(W, placement)

                If placement.showCmd = Functions.WindowShowStyle.ShowMaximized Then

                    Functions.ShowWindow(W, Functions.WindowShowStyle.Restore)
                Else

                    Functions.ShowWindow(W, Functions.WindowShowStyle.Maximize)
                End If

            Case 9
                ' The window is remembered by its caption text and found again with
                ' FindWindowByName.
                If LastForWin = Nothing And Functions.IsWindowVisible(Functions.GetForegroundWindow) Then
                    LastForWin = Functions.GetWindowCaption(Functions.GetForegroundWindow)
                    Functions.ShowWindow(Functions.FindWindowByName(LastForWin), Functions.WindowShowStyle.Minimize)
                Else
                    Dim placement As New Functions.WINDOWPLACEMENT
                    Dim LastWin As IntPtr
                    placement.length = Marshal.SizeOf(placement)
                    LastWin = Functions.FindWindowByName(LastForWin)
                    Functions.GetWindowPlacement(LastWin, placement)

                    ' A minimized remembered window is restored and forgotten. Otherwise the
                    ' current foreground window takes its place and is minimized, so repeated
                    ' calls alternate.
                    If placement.showCmd = Functions.WindowShowStyle.ShowMinimized Then
                        Functions.ShowWindow(LastWin, Functions.WindowShowStyle.Restore)
                        LastForWin = Nothing
                    Else
                        LastForWin = Functions.GetWindowCaption(Functions.GetForegroundWindow)
                        Functions.ShowWindow(Functions.GetForegroundWindow, Functions.WindowShowStyle.Minimize)
                    End If
                End If

            Case 10

                MinimizeAllWin()

            Case 11
                Try
                    ' Opens par as a folder in Explorer; if Shell cannot start the program, the
                    ' exception is shown as a message.
                    Shell("explorer.exe " & par, AppWinStyle.NormalFocus)
                Catch ex As Exception
                    MsgBox("An error had occured while trying to open your folder: " & vbNewLine & ex.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Error!")
                End Try

            Case 12
                Try
                    ' par is a whole command line run by Shell.
                    Shell(par, AppWinStyle.NormalFocus)
                Catch ex As Exception
                    MsgBox("An error had occured while trying to open your application: " & vbNewLine & ex.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Error!")
                End Try
            Case 13


                Functions.PressKey(Keys.LWin)

            Case 14

                Favorites.ShowDialog()

            Case 15

                ' Releasing first clears any held Alt or Tab. Both keys are then held for 3000 ms
                ' while messages are pumped, keeping the task switcher open for the user to pick a
                ' window, and released to switch.
                Functions.SendKeyUp(Keys.LMenu)
                Functions.SendKeyUp(Keys.Tab)
                Functions.SendKeyDown(Keys.LMenu)
                Functions.SendKeyDown(Keys.Tab)

                Dim StartTime As Single = My.Computer.Clock.TickCount

                Do While (My.Computer.Clock.TickCount - StartTime) < 3000
                    My.Application.DoEvents()
                Loop

                Functions.SendKeyUp(Keys.LMenu)
                Functions.SendKeyUp(Keys.Tab)

            Case 16

                ' SendKeys.Send reads par in its own key syntax, where braces and the + ^ % signs
                ' mean special keys; a synthesized left press and release wrap it.
                Functions.mousehotkey.mouse_event(Functions.MouseEventFlag.LeftDown, 0, 0, 0, 0)

                System.Windows.Forms.SendKeys.Send(par)

                Functions.mousehotkey.mouse_event(Functions.MouseEventFlag.LeftUp, 0, 0, 0, 0)

            Case 17
                Functions.PressKey(Keys.MediaPreviousTrack)
            Case 18
                Functions.PressKey(Keys.MediaNextTrack)

            Case 19

                Functions.PressKey(Keys.MediaPlayPause)
            Case 20


                ' Captured before the dialog takes the foreground, so the window that was in use
                ' is the one spared.
                Dim ForWin As IntPtr = Functions.GetForegroundWindow
                If DisableCDiag = False Then
                    CWin.ShowDiag.Checked = False
                    CWin.Content.Text = "Are you sure you want to close all windows except the current one?"

                    If CWin.ShowDialog = DialogResult.OK Then
                        DisableCDiag = CWin.ShowDiag.Checked
                        ChangeABooleanSetting(DisableCDiag, "DisableCDiag")
                        CloseAllWindows(ForWin)

                    End If
                Else
                    CloseAllWindows(ForWin)
                End If

        End Select
    End Sub

#End Region

#Region "Main Form Context menus (tray menu and toolbar menu)"

#Region "Menus main Strip"


    ''' <summary>
    ''' Copies the current settings and shortcuts into the settings dialog and, on OK, copies them
    ''' back and saves them. The program's entry in the user's Run key sets the startup checkbox,
    ''' and on OK is written or deleted to match it.
    ''' </summary>
    Private Sub SettingsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SettingsToolStripMenuItem.Click
        AppSettings.HTray.Checked = HTray
        AppSettings.ActiveAfter.Checked = ActiveAfter
        AppSettings.MDown.SelectedIndex = MouseActivator
        ' Shown as text with a trailing percent sign; on OK the last character is cut off, so 42%
        ' reads back as 42.
        AppSettings.IncPercent.Text = IncorrectPercentage & "%"
        AppSettings.RestartGesture.Value = RestartGesture
        AppSettings.PixelRange.Value = PixelDist

        AppSettings.AeroSnap.Checked = AeroSnap

        AppSettings.AeroSnapEffect.Checked = AeroSnapEffect
        AppSettings.ASE_Animate.Value = AeroSnapEffect_Animate

        AppSettings.Shortcuts.Clear()
        AppSettings.ListView1.Items.Clear()

        AppSettings.Shortcuts.AddRange(ShortcutKeys)

        For Each Shortcut As Shortcut In AppSettings.Shortcuts
            AppSettings.AddShortcut2List(Shortcut)
        Next

        If Not Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run", False).GetValue("MouseShaker") Is Nothing Then
            AppSettings.LWin.Checked = True
        Else
            AppSettings.LWin.Checked = False
        End If

        If AppSettings.ShowDialog = Windows.Forms.DialogResult.OK Then
            With AppSettings
                HTray = .HTray.Checked
                ActiveAfter = .ActiveAfter.Checked
                MouseActivator = .MDown.SelectedIndex
                IncorrectPercentage = Int(Mid(.IncPercent.Text, 1, Len(.IncPercent.Text) - 1))
                RestartGesture = Convert.ToSingle(.RestartGesture.Value)
                PixelDist = Convert.ToInt32(.PixelRange.Value)

                AeroSnap = .AeroSnap.Checked

                AeroSnapEffect = .AeroSnapEffect.Checked
                AeroSnapEffect_Animate = CInt(.ASE_Animate.Value)

                SaveSettings()

                If .LWin.Checked = True Then
                    ' The -minimize flag makes Form1_Shown go straight to the tray when the
                    ' program starts this way.
                    My.Computer.Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run", True).SetValue("MouseShaker", Application.ExecutablePath & " -minimize")
                Else
                    Try
                        ' DeleteValue throws when the value is absent, and that is ignored.
                        My.Computer.Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run", True).DeleteValue("MouseShaker")
                    Catch ex As Exception

                    End Try
                End If
            End With
        End If

    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' True when some gesture already has exactly this name.
    ''' </summary>
    Public Function NameExists(ByVal name As String) As Boolean
        For Each G As Gesture In GestList
            If G.GName = name Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' Resets the edit dialog's preview image and selection before each showing, because the same
    ''' default form instance is shown again.
    ''' </summary>
    Private Sub EditGesture_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditGesture.Click

        EditGestures.Drawzone.Image = My.Resources.error1
        EditGestures.ListBox1.SelectedIndex = -1
        EditGestures.ShowDialog()
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        AboutBox1.Show()
    End Sub

#End Region

#Region "Moving to tray and location and other related methods and functions"

    ''' <summary>
    ''' Hides the tray icon while the form is visible.
    ''' </summary>
    Private Sub ShowFromTray()
        NotifyIcon1.Visible = False
        Me.Show()
        Me.WindowState = FormWindowState.Normal
    End Sub
    ''' <summary>
    ''' With HTray on the icon stays hidden, leaving the Alt+Shift+PageUp hotkey to bring the form
    ''' back.
    ''' </summary>
    Private Sub ShowToTray()
        Me.Hide()

        If HTray = False Then
            NotifyIcon1.Visible = True
        Else
            NotifyIcon1.Visible = False
        End If
    End Sub


#Region "Tray Menu Strip"

    Private Sub NotifyIcon1_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NotifyIcon1.MouseDoubleClick
        ShowFromTray()
    End Sub

    Private Sub ShowMouseShakerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowMouseShakerToolStripMenuItem.Click

        ShowFromTray()
    End Sub

    Private Sub AddGestureToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddGestureToolStripMenuItem.Click
        AddGest()
    End Sub
    Private Sub EditGesturesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditGesturesToolStripMenuItem.Click
        EditGestures.Drawzone.Image = My.Resources.error1
        EditGestures.ListBox1.SelectedIndex = -1
        EditGestures.ShowDialog()
    End Sub

    ''' <summary>
    ''' Minimizing the form sends it to the tray instead of leaving it minimized on the taskbar.
    ''' </summary>
    Private Sub Form1_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize

        If Me.WindowState = FormWindowState.Minimized Then
            ShowToTray()
        End If
    End Sub

    Private Sub ExitToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem1.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Shows the tray icon whatever HTray says.
    ''' </summary>
    Private Sub MinimizeToTrayToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MinimizeToTrayToolStripMenuItem.Click
        Me.Hide()
        NotifyIcon1.Visible = True
    End Sub
    Private Sub AddGestureToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddGestureToolStripMenuItem1.Click
        Add.PerformClick()
    End Sub

    Private Sub EditGesturesToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditGesturesToolStripMenuItem1.Click
        EditGesture.PerformClick()
    End Sub
    ''' <summary>
    ''' Opens howto.htm from the program's folder; if that fails, the user is offered the online
    ''' video instead.
    ''' </summary>
    Private Sub HowTo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HowTo.Click

        Try
            Process.Start(My.Application.Info.DirectoryPath & "\howto.htm")

        Catch ex As Exception
            If MsgBox("An error had occured while trying to load the howto video, would you like Mouse Shaker to open the video in youtube?", MsgBoxStyle.Information + MsgBoxStyle.OkCancel, "Error had occured") = MsgBoxResult.Ok Then
                Help.ShowHelp(Me, "http://www.youtube.com/watch?v=xxxxxxxxxxx")
            End If


        End Try

    End Sub
#End Region

    Private Sub HowToUseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HowToUseToolStripMenuItem.Click
        HowTo.PerformClick()

    End Sub

    Private Sub ShowWelcomeScreenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowWelcomeScreenToolStripMenuItem.Click
        Greeting.ShowDialog()
    End Sub
#End Region

#End Region

#End Region

End Class
