Imports System.IO
Imports System.Reflection
Imports System.Runtime.Serialization
Imports FenveDex

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Base of the tests that run the program's own classes. test.runsettings gives the test run a
''' home of its own (HOME, XDG_CONFIG_HOME), emptied before the first of these tests, so the
''' program's settings (the Mono registry under HOME) and gesture folder are the tests' own.
''' </summary>
Public MustInherit Class ProgramTest

    Public Shared ReadOnly Home As String = Environment.GetEnvironmentVariable("HOME")
    ''' <summary>What the test browser and Explorer (see HostPrograms) were asked to open, a line each.</summary>
    Public Shared ReadOnly Opened As String = Path.Combine(Home, "opened.txt")

    Private Hook As Functions.MouseHook

    Shared Sub New()
        Assert.Equal("/tmp/fenvedex-tests", Home)
        If Directory.Exists(Home) Then Directory.Delete(Home, True)
        Directory.CreateDirectory(Form1.GesturesDirectory)
        HostPrograms()
    End Sub

    ''' <summary>
    ''' A browser (MONO_HELP_VIEWER) and an explorer.exe on the PATH that write what they are asked
    ''' to open to the file Opened.
    ''' </summary>
    Private Shared Sub HostPrograms()
        Dim Bin As String = Path.Combine(Home, "bin")
        Directory.CreateDirectory(Bin)
        For Each Name As String In {"browser", "explorer.exe"}
            Dim Script As String = Path.Combine(Bin, Name)
            File.WriteAllText(Script, "#!/bin/sh" & vbLf & "echo ""$*"" >> '" & Opened & "'" & vbLf)
            Process.Start("chmod", "+x """ & Script & """").WaitForExit()
        Next
        Environment.SetEnvironmentVariable("MONO_HELP_VIEWER", Path.Combine(Bin, "browser"))
        Environment.SetEnvironmentVariable("PATH", Bin & ":" & Environment.GetEnvironmentVariable("PATH"))
    End Sub

    ''' <summary>
    ''' A new main window as Form1_Load leaves it, with the default settings read from the
    ''' registry, fully opaque, and no gestures, shortcuts or gesture pictures. The global hook is
    ''' not installed: the tests hand the mouse messages to Hook themselves (see Mouse).
    ''' </summary>
    Protected Function MainWindow() As Form1
        FenveDex.My.MyProject.Forms.Form1 = Nothing
        Dim Main As Form1 = FenveDex.My.MyProject.Forms.Form1
        CallPrivate(Main, "SetDefaultSettings")
        CallPrivate(Main, "LoadSettings")
        GetType(Form1).GetField("Opac", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(Main, CByte(255))
        For Each Picture As String In Directory.GetFiles(Form1.GesturesDirectory)
            File.Delete(Picture)
        Next
        Hook = CType(FormatterServices.GetUninitializedObject(GetType(Functions.MouseHook)), Functions.MouseHook)
        GetType(Form1).GetProperty("MHook", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(Main, Hook)
        If File.Exists(Opened) Then File.Delete(Opened)
        Return Main
    End Function

    ''' <summary>Puts the pointer at X, Y and hands the low-level mouse message to the hook.</summary>
    Protected Sub Mouse(ByVal Message As Integer, ByVal X As Integer, ByVal Y As Integer)
        Cursor.Position = New Point(X, Y)
        Hook.MouseProc(Functions.MouseHook.HC_ACTION, Message, New Functions.MouseHook.MSLLHOOKSTRUCT With {.pt = New Point(X, Y)})
    End Sub

    ''' <summary>Draws a stroke holding the middle button, the default activator.</summary>
    Protected Sub MiddleStroke(ByVal ParamArray Points As Point())
        Mouse(Functions.MouseHook.WM_MBUTTONDOWN, Points(0).X, Points(0).Y)
        For Each P As Point In Points.Skip(1)
            Mouse(Functions.MouseHook.WM_MOUSEMOVE, P.X, P.Y)
        Next
        Mouse(Functions.MouseHook.WM_MBUTTONUP, Points.Last.X, Points.Last.Y)
    End Sub

    ''' <summary>Draws a stroke with the left button on a drawing pad, through its mouse handlers.</summary>
    Protected Shared Sub DrawOn(ByVal Pad As PictureBox, ByVal ParamArray Points As Point())
        Dim Raise = Sub(Name As String, P As Point) GetType(Control).GetMethod(Name, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Pad, {New MouseEventArgs(MouseButtons.Left, 1, P.X, P.Y, 0)})
        Raise("OnMouseDown", Points(0))
        For Each P As Point In Points.Skip(1)
            Raise("OnMouseMove", P)
        Next
        Raise("OnMouseUp", Points.Last)
    End Sub

    ''' <summary>The lines the test browser and Explorer wrote, once they have written Count.</summary>
    Protected Shared Function OpenedLines(ByVal Count As Integer) As String()
        Dim Lines As String() = {}
        For i As Integer = 1 To 50
            If File.Exists(Opened) Then Lines = File.ReadAllLines(Opened)
            If Lines.Length >= Count Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Return Lines
    End Function

    ''' <summary>
    ''' Once a form that Match accepts is shown, hands it to Act from this thread's message loop.
    ''' Disposing the timer it returns stops the wait.
    ''' </summary>
    Protected Shared Function WhenShown(ByVal Match As Func(Of Form, Boolean), ByVal Act As Action(Of Form)) As Timer
        Dim Timer As New Timer With {.Interval = 100}
        AddHandler Timer.Tick, Sub()
                                   Dim Shown As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(F) F.Visible AndAlso Match(F))
                                   If Shown Is Nothing Then Return
                                   Timer.Dispose()
                                   Act(Shown)
                               End Sub
        Timer.Start()
        Return Timer
    End Function

    Protected Shared Function IsMessageBox(ByVal F As Form) As Boolean
        Return F.GetType().Name = "MessageBoxForm"
    End Function

    ''' <summary>A plain window of another program for the window tasks to act on.</summary>
    Protected Shared Function OtherWindow(ByVal Title As String, ByVal Bounds As Rectangle) As Form
        Dim Other As New Form With {.Text = Title, .StartPosition = FormStartPosition.Manual, .Bounds = Bounds}
        Other.Show()
        Pump()
        Return Other
    End Function

    Protected Shared Sub Pump()
        For i As Integer = 1 To 10
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Next
    End Sub

    Protected Shared Function WindowRect(ByVal Window As Form) As Rectangle
        Dim R As Functions.RECT
        Functions.GetWindowRect(Window.Handle, R)
        Return Rectangle.FromLTRB(R.Left, R.Top, R.Right, R.Bottom)
    End Function

    ''' <summary>Calls a member the program keeps private, as its own callers do.</summary>
    Protected Shared Function CallPrivate(ByVal Target As Object, ByVal Name As String, ByVal ParamArray Args As Object()) As Object
        Dim Method As MethodInfo = Target.GetType().GetMethod(Name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public)
        Try
            Return Method.Invoke(Target, Args)
        Catch ex As TargetInvocationException
            Throw ex.InnerException
        End Try
    End Function

    Protected Shared Function GetPrivate(ByVal Target As Object, ByVal Name As String) As Object
        Return Target.GetType().GetField(Name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(Target)
    End Function

End Class
