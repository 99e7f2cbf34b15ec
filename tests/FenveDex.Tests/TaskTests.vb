Imports FenveDex
Imports Microsoft.Win32

''' <summary>Tasks run from shortcut keys and PerformTasks, with what they hand to other programs.</summary>
Public Class TaskTests
    Inherits ProgramTest

    <Fact>
    Public Sub AShortcutKeyAddedInSettingsRunsItsTaskWhenPressed()
        Dim Main As Form1 = MainWindow()
        ' CreateSubKey makes sure the Run key exists in the test home's registry before the
        ' settings dialog opens.
        Registry.CurrentUser.CreateSubKey("Software\Microsoft\Windows\CurrentVersion\Run")
        WhenShown(Function(F) TypeOf F Is AppSettings,
                  Sub(F)
                      Dim Settings = DirectCast(F, AppSettings)
                      Dim Key As New Form1.Shortcut With {.SName = "Site", .VKeyName = "F8", .VKeyCode = Keys.F8, .ModF = New List(Of Integer) From {2}, .Task = 5, .TaskPar = "http://example.org/"}
                      Settings.Shortcuts.Add(Key)
                      ' The shortcut is added both to the dialog's list and to its display.
                      Settings.AddShortcut2List(Key)
                      Settings.Ok_Button.PerformClick()
                  End Sub)

        Main.SettingsToolStripMenuItem.PerformClick()

        ' Single checks that OK registered exactly one shortcut with the main window.
        Dim Registered As Form1.Shortcut = Main.ShortcutKeys.Single()
        ' The first registered shortcut gets id 1.
        Assert.Equal(1, Registered.id)
        ' A WM_HOTKEY message whose WParam is the id drives the task as a real key press would.
        CallPrivate(Main, "WndProc", Message.Create(Main.Handle, Functions.WM_HOTKEY, New IntPtr(Registered.id), IntPtr.Zero))
        ' Task 5 hands the URL to the browser, which writes it as one line to Opened.
        Assert.Equal({"http://example.org/"}, OpenedLines(1))
        ' Unregistering leaves no hot key held for later tests.
        CallPrivate(Main, "UnRegisterAll")
    End Sub

    <Fact>
    Public Sub StartWithWindowsWritesTheRunValueThatStartsMinimized()
        Dim Main As Form1 = MainWindow()
        Dim Run As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\Microsoft\Windows\CurrentVersion\Run")
        WhenShown(Function(F) TypeOf F Is AppSettings,
                  Sub(F)
                      DirectCast(F, AppSettings).LWin.Checked = True
                      DirectCast(F, AppSettings).Ok_Button.PerformClick()
                  End Sub)

        Main.SettingsToolStripMenuItem.PerformClick()

        ' OK is expected to have written exactly one value under Run.
        Dim Value As String = Run.GetValue(Run.GetValueNames().Single())
        Assert.Equal(Application.ExecutablePath & " -minimize", Value)
        ' The value is deleted so later tests start with an empty Run key.
        Run.DeleteValue(Run.GetValueNames().Single())
    End Sub

    <Fact>
    Public Sub OpenAFolderHandsTheFolderToExplorer()
        Dim Main As Form1 = MainWindow()
        ' Task 11 with a folder path hands that path to explorer.exe, found first on the PATH.
        CallPrivate(Main, "PerformTasks", 11, Home)
        Assert.Equal({Home}, OpenedLines(1))
    End Sub

    <Fact>
    Public Sub OpenFavoritesShowsTheFavoritesDialogUntilOk()
        Dim Main As Form1 = MainWindow()
        Dim Dialog As Favorites = Nothing
        WhenShown(Function(F) TypeOf F Is Favorites,
                  Sub(F)
                      Dialog = DirectCast(F, Favorites)
                      Dialog.OK_Button.PerformClick()
                  End Sub)

        ' Task 14 takes no parameter, so Nothing is passed.
        CallPrivate(Main, "PerformTasks", 14, Nothing)

        Assert.NotNull(Dialog)
        Assert.Equal(DialogResult.OK, Dialog.DialogResult)
        ' After OK the dialog is hidden, with its DialogResult left at OK.
        Assert.False(Dialog.Visible)
    End Sub

End Class
