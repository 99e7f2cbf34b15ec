Imports System.IO
Imports FenveDex

''' <summary>The gesture and shortcut list file, and the pictures beside it.</summary>
Public Class PersistenceTests
    Inherits ProgramTest

    <Fact>
    Public Sub AFirstStartWritesSixGesturesEachWithItsOwnPicture()
        Dim Main As Form1 = MainWindow()
        ' Home is emptied before the first test, so this file does not exist before the load.
        Dim ListFile As String = Path.Combine(Home, "first.gest")

        ' Loading a list file that is not there seeds the starting gestures and writes the file,
        ' checked below.
        CallPrivate(Main, "LoadGesturess", ListFile)

        Dim Pictures As String() = Main.GestList.Select(Function(G) G.PictureLoc).ToArray()
        ' Picture names are numbered in order from gest0.jpg with no gaps.
        Assert.Equal({"gest0.jpg", "gest1.jpg", "gest2.jpg", "gest3.jpg", "gest4.jpg", "gest5.jpg"}, Pictures)
        Assert.All(Pictures, Sub(P) Assert.True(File.Exists(Path.Combine(Form1.GesturesDirectory, P))))
        Assert.True(File.Exists(ListFile))
        ' A removed gesture's name is the first one free again.
        File.Delete(Path.Combine(Form1.GesturesDirectory, "gest1.jpg"))
        ' SetName returns the lowest number with no file under the gestures directory.
        Assert.Equal("gest1.jpg", Functions.SetName())
    End Sub

    <Fact>
    Public Sub SavedGesturesAndShortcutsLoadBackAsTheyWere()
        Dim Main As Form1 = MainWindow()
        Main.GestList.Add(New Form1.Gesture With {.GName = "Site", .Directions = "RDL", .Task = 5, .TaskPar = "http://example.org/", .Activator = True, .PictureLoc = "gest3.jpg"})
        Main.GestList.Add(New Form1.Gesture With {.GName = "Shake", .Directions = "LRLR", .Task = 10, .Activator = False})
        Main.ShortcutKeys.Add(New Form1.Shortcut With {.SName = "Folder", .VKeyName = "F9", .VKeyCode = Keys.F9, .ModF = New List(Of Integer) From {2, 4}, .Task = 11, .TaskPar = "/tmp"})
        Dim ListFile As String = Path.Combine(Home, "saved.gest")
        CallPrivate(Main, "SaveGestures", ListFile)
        ' The gestures are copied out before the lists are cleared, so they can be compared after
        ' reloading.
        Dim Saved = Main.GestList.ToArray()
        Main.GestList.Clear()
        Main.ShortcutKeys.Clear()

        CallPrivate(Main, "LoadGesturess", ListFile)

        ' The first gesture, with every field set, must come back equal in full.
        Assert.Equal(Saved(0), Main.GestList(0))
        ' A gesture saved with no TaskPar or PictureLoc loads back with "" and the text "Null".
        Assert.Equal(New Form1.Gesture With {.GName = "Shake", .Directions = "LRLR", .Task = 10, .TaskPar = "", .Activator = False, .PictureLoc = "Null"}, Main.GestList(1))
        Dim Key As Form1.Shortcut = Main.ShortcutKeys.Single()
        Assert.Equal({"Folder", "F9", "11", "/tmp"}, {Key.SName, Key.VKeyName, CStr(Key.Task), Key.TaskPar})
        Assert.Equal(Keys.F9, CType(Key.VKeyCode, Keys))
        ' The modifier codes come back in their saved order.
        Assert.Equal({2, 4}, Key.ModF)
    End Sub

    <Fact>
    Public Sub ADamagedListFileKeepsTheGesturesReadBeforeTheDamageWhenSavedAgain()
        Dim Main As Form1 = MainWindow()
        Dim ListFile As String = Path.Combine(Home, "damaged.gest")
        ' The first gesture line has five tab-separated fields. The second has only three, and
        ' that short line is the damage.
        File.WriteAllLines(ListFile, {"#Gestures List Region", "Kept" & vbTab & "1" & vbTab & "RDL" & vbTab & "gest0.jpg" & vbTab & "18|", "Short" & vbTab & "1" & vbTab & "LDR", "#Region End"})
        Dim Said As String = Nothing
        ' The message box is recognized by its form type name and closed, so loading does not wait
        ' on it.
        WhenShown(AddressOf IsMessageBox, Sub(F)
                                              Said = F.Text
                                              F.Close()
                                          End Sub)
        CallPrivate(Main, "LoadGesturess", ListFile)
        ' The damage is reported in a box titled "Error!" rather than thrown.
        Assert.Equal("Error!", Said)

        ' Using disposes the watcher timer after the save, whether or not a box appeared.
        Using WhenShown(AddressOf IsMessageBox, Sub(F) F.Close())
            CallPrivate(Main, "SaveGestures", ListFile)
        End Using
        Main.GestList.Clear()
        CallPrivate(Main, "LoadGesturess", ListFile)

        ' Only the gesture read before the damaged line survives the save and the reload.
        Assert.Equal({"Kept"}, Main.GestList.Select(Function(G) G.GName))
    End Sub

End Class
