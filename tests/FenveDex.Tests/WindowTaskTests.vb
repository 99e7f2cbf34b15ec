Imports FenveDex

''' <summary>The tasks that arrange other programs' windows: snapping, minimize all, compare.</summary>
Public Class WindowTaskTests
    Inherits ProgramTest

    <Fact>
    Public Sub DraggingAWindowToTheLeftEdgeSnapsItToTheLeftHalf()
        Dim Main As Form1 = MainWindow()
        Using Other As Form = OtherWindow("Snap me", New Rectangle(400, 300, 300, 200))
            Functions.SetForegroundWindow(Other.Handle)
            Mouse(Functions.MouseHook.WM_LBUTTONDOWN, 450, 310)
            ' The window follows the pointer, as when its title bar is dragged.
            For X As Integer = 410 To 10 Step -50
                ' The window's left edge stays 50 pixels left of the pointer, the same offset as
                ' the press at 450 against the left edge at 400. For X = 410, 360 … 10 the window
                ' moves to 360, 310 … -40.
                Functions.SetWindowPos(Other.Handle, Functions.HWND_TOP, X - 50, 300, 0, 0, Functions.SWP_NOSIZE)
                Mouse(Functions.MouseHook.WM_MOUSEMOVE, X, 310)
            Next
            Mouse(Functions.MouseHook.WM_LBUTTONUP, 5, 310)
            ' Besides the button-up fed to the hook, a real left-button release goes through the
            ' system input.
            Functions.mousehotkey.mouse_event(Functions.MouseEventFlag.LeftUp, 0, 0, 0, 0)

            Dim Area As Rectangle = Screen.PrimaryScreen.WorkingArea
            ' The working area's width is halved with integer division. For example, a 1920 by
            ' 1040 area at 0,0 expects 0, 0, 960, 1040.
            Assert.Equal(New Rectangle(Area.Left, Area.Top, Area.Width \ 2, Area.Height), WindowRect(Other))
        End Using
    End Sub

    <Fact>
    Public Sub MinimizeAllMinimizesTheOtherWindowsAndTheNextCallRestoresThem()
        Dim Main As Form1 = MainWindow()
        Using First As Form = OtherWindow("First", New Rectangle(50, 50, 200, 150)),
              Second As Form = OtherWindow("Second", New Rectangle(300, 50, 200, 150)),
              Current As Form = OtherWindow("Current", New Rectangle(550, 50, 200, 150))
            ' Current is made the foreground window, and the assertions below expect it to be the
            ' only window left at state 1.
            Functions.SetForegroundWindow(Current.Handle)
            ' This is taken before any task runs, so the restore can be checked against the
            ' original bounds.
            Dim Before As Rectangle = WindowRect(First)

            ' The first call must turn First and Second to state 2 and leave Current at 1.
            CallPrivate(Main, "PerformTasks", 10, Nothing)
            Assert.Equal({2, 2, 1}, {Functions.GetWindowState(First.Handle), Functions.GetWindowState(Second.Handle), Functions.GetWindowState(Current.Handle)})

            ' The same task a second time must bring every window back to state 1.
            CallPrivate(Main, "PerformTasks", 10, Nothing)
            Assert.Equal({1, 1, 1}, {Functions.GetWindowState(First.Handle), Functions.GetWindowState(Second.Handle), Functions.GetWindowState(Current.Handle)})
            Assert.Equal(Before, WindowRect(First))
        End Using
    End Sub

    <Fact>
    Public Sub MinimizeAllEndsWhenTheCurrentWindowClosesMeanwhile()
        Dim Main As Form1 = MainWindow()
        ' The window and the task run on a thread of their own, so that a task that never ends
        ' fails the test instead of stopping the run.
        Dim Worker As New Threading.Thread(Sub()
                                               ' The window belongs to the worker thread, so its
                                               ' queued Close only runs when that thread handles
                                               ' messages during the task.
                                               Dim Current As Form = OtherWindow("Closing", New Rectangle(550, 50, 200, 150))
                                               Functions.SetForegroundWindow(Current.Handle)
                                               ' It closes while the task lets the windows react.
                                               Current.BeginInvoke(New MethodInvoker(AddressOf Current.Close))
                                               CallPrivate(Main, "PerformTasks", 10, Nothing)
                                           End Sub) With {.IsBackground = True}
        ' WinForms windows need a single-threaded apartment thread.
        Worker.SetApartmentState(Threading.ApartmentState.STA)

        Worker.Start()

        ' The task must finish within 10 seconds. Because the thread is a background thread, a
        ' task that never ends does not keep the process alive.
        Assert.True(Worker.Join(10000))
    End Sub

    <Fact>
    Public Sub TheSnapPreviewFadesInOnTheScreen()
        Dim Main As Form1 = MainWindow()
        Main.AeroSnapEffect_Animate = 300
        Dim Shown As New List(Of Double)
        Using Other As Form = OtherWindow("Preview", New Rectangle(400, 300, 300, 200)),
              Watch As New Timer With {.Interval = 20}
            ' Each step of the fade that is on the screen.
            AddHandler Watch.Tick, Sub()
                                       Dim Glass As GlassForm = Application.OpenForms.OfType(Of GlassForm).FirstOrDefault()
                                       ' Only opacities of a visible preview are recorded, so
                                       ' values from before it is shown or after it is hidden are
                                       ' left out.
                                       If Glass IsNot Nothing AndAlso Functions.IsWindowVisible(Glass.Handle) Then Shown.Add(Glass.Opacity)
                                   End Sub
            Watch.Start()

            CallPrivate(Main, "ShowAeroGlassForm", New Size(640, 800), New Point(0, 0), Other.Handle, FormWindowState.Normal)
            ' Pumping twice lets the 20 ms timer tick while the fade runs.
            Pump()
            Pump()
            CallPrivate(Main, "CloseAeroGlassForm")
        End Using

        ' At least one sample must fall strictly between 0 and 0.5, which shows the opacity rose
        ' in steps.
        Assert.Contains(Shown, Function(Opacity) Opacity > 0 AndAlso Opacity < 0.5)
        ' Both values are rounded to 2 decimal places, so a last sample of 0.498 passes.
        Assert.Equal(0.5, Shown.Last(), 2)
    End Sub

    <Fact>
    Public Sub CompareWindowsPutsTheSelectedWindowsSideBySide()
        Dim Main As Form1 = MainWindow()
        Using Left As Form = OtherWindow("Compare left", New Rectangle(100, 400, 200, 150)),
              Right As Form = OtherWindow("Compare right", New Rectangle(400, 400, 200, 150))
            CallPrivate(Main, "PerformTasks", 1, Nothing)
            Dim Dialog As CompareWin = Application.OpenForms.OfType(Of CompareWin).Single()
            Pump()
            ' The items are sorted first, so the order in which the dialog lists the windows does
            ' not matter.
            Assert.Equal({"Compare left", "Compare right"}, Dialog.ListBox1.Items.Cast(Of String).OrderBy(Function(T) T).ToArray())
            Dialog.ListBox1.SetSelected(0, True)
            Dialog.ListBox1.SetSelected(1, True)
            Dialog.OK_Button.PerformClick()
            Pump()

            Dim Area As Rectangle = Screen.PrimaryScreen.WorkingArea
            ' Sorting by X makes the check independent of which window was placed left.
            Dim Placed As Rectangle() = {WindowRect(Left), WindowRect(Right)}.OrderBy(Function(R) R.X).ToArray()
            Assert.Equal(New Rectangle(0, 0, Area.Width \ 2, Area.Height), Placed(0))
            ' For a 1920-wide area the right window expects 960, 0, 960 and the full height.
            Assert.Equal(New Rectangle(Area.Width \ 2, 0, Area.Width \ 2, Area.Height), Placed(1))
        End Using
    End Sub

    <Fact>
    Public Sub CompareWindowsWithTooFewWindowsOnlySaysSo()
        Dim Main As Form1 = MainWindow()
        Dim Said As String = Nothing, Failure As Exception = Nothing
        ' This records an exception raised while the UI thread handles messages, instead of
        ' letting it surface elsewhere.
        Dim Record As Threading.ThreadExceptionEventHandler = Sub(s, e) Failure = e.Exception
        AddHandler Application.ThreadException, Record
        ' The watcher is registered before the task runs, so the message box is caught, its text
        ' kept and the box closed.
        WhenShown(AddressOf IsMessageBox,
                  Sub(F)
                      Said = F.Text
                      F.Close()
                  End Sub)
        Try
            CallPrivate(Main, "PerformTasks", 1, Nothing)
            Pump()
        Finally
            ' The handler is removed even if the call throws, so later tests do not record into
            ' this one.
            RemoveHandler Application.ThreadException, Record
        End Try

        Assert.Null(Failure)
        Assert.Equal("No enough windows", Said)
        ' Any comparison dialog that was opened must already be disposed. The check also passes if
        ' none was opened.
        Assert.All(Application.OpenForms.OfType(Of CompareWin), Sub(F) Assert.True(F.IsDisposed))
    End Sub

End Class
