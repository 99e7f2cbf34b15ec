Imports System.IO
Imports System.Reflection
Imports FenveDex

''' <summary>The program's forms and dialogs, with the resources they read.</summary>
Public Class FormTests
    Inherits ProgramTest

    ''' <summary>
    ''' Public and NonPublic are both passed so the scan finds the resource properties whatever
    ''' their access level, and Static because they are Shared.
    ''' </summary>
    <Fact>
    Public Sub EveryResourceTheDesignerNamesIsThere()
        ' Only Bitmap-typed properties are read, each with a Nothing target. The names of any that
        ' come back as Nothing are kept.
        Dim Missing = GetType(FenveDex.My.Resources.Resources).GetProperties(BindingFlags.Static Or BindingFlags.NonPublic Or BindingFlags.Public) _
            .Where(Function(P) P.PropertyType Is GetType(Bitmap) AndAlso P.GetValue(Nothing) Is Nothing).Select(Function(P) P.Name)
        ' An empty sequence means every bitmap loaded. On failure the message lists the names that
        ' did not.
        Assert.Empty(Missing)
    End Sub

    ''' <summary>
    ''' Showing each dialog runs its constructor and Load handler, which is where images get read;
    ''' for example, TestDiag_Load sets StatImg.Image to XImg.
    ''' </summary>
    <Fact>
    Public Sub EveryFormThatReadsResourcesOpens()
        ' Form1 is only constructed, not shown. A non-null Icon is its whole check.
        Assert.NotNull(New Form1().Icon)
        For Each Dialog As Form In {New Greeting, New AddGesture, New EditGestures, New AppSettings, New GestureProperties, New TestDiag, New CWin}
            ' Using disposes each dialog after its check, so none stays open into the next one or
            ' the next test.
            Using Dialog
                Dialog.Show()
                ' Pump gives ten rounds of DoEvents, so the show completes before Visible is read.
                Pump()
                ' Dialog.Name is the failure message, naming the dialog that did not open.
                Assert.True(Dialog.Visible, Dialog.Name)
            End Using
        Next
    End Sub

    <Fact>
    Public Sub HelpAboutShowsTheProgramsTitleVersionAndDescriptionUntilOk()
        Dim Main As Form1 = MainWindow()
        Main.AboutToolStripMenuItem.PerformClick()
        ' Single both finds the About box among the open forms and fails if the click opened none
        ' or more than one.
        Dim About As AboutBox1 = Application.OpenForms.OfType(Of AboutBox1).Single()
        Pump()
        Assert.Equal("FenveDex", About.LabelProductName.Text)
        Assert.Contains("1.0.0", About.LabelVersion.Text)
        Assert.StartsWith("Turns mouse strokes into tasks", About.TextBoxDescription.Text)

        About.OK_Button.PerformClick()
        ' OK must dispose the About box, not merely hide it.
        Assert.True(About.IsDisposed)
    End Sub

    <Fact>
    Public Sub TheProgressBarFillsItsCellsLeftToRightAsTheValueRises()
        Using Dialog As New ProgressBar
            Dialog.Show()
            Dim Bar As MyProgressBar = Dialog.MyProg
            Dim CellWidth As Integer = FenveDex.My.Resources.ProgNotFilled.Width
            ' Cells are laid at whole multiples of the cell width with Y 0, as many as fit in
            ' full. For example, a 296 px panel with 8 px cells gives 37 cells at X 0, 8, … 288.
            Assert.Equal(Enumerable.Range(0, Dialog.Progress.Width \ CellWidth).Select(Function(i) New Point(i * CellWidth, 0)), Bar.ProgItems.Select(Function(Cell) Cell.loc))
            ' The top-left pixel of ProgFilled marks a filled cell. This only tells the states
            ' apart if ProgNotFilled's top-left pixel differs.
            Dim Filled As Color = FenveDex.My.Resources.ProgFilled.GetPixel(0, 0)
            ' This is a lambda, so each call re-reads the cells' current bitmaps after the last
            ' Value change.
            Dim FilledCells = Function() Bar.ProgItems.Select(Function(Cell) Cell.bmp.GetPixel(0, 0) = Filled).ToArray()

            ' Edit Gestures' OK with every gesture removed leaves Maximum at 0.
            Bar.Value = 0
            ' With Maximum still 0, the setter takes 0 as the fill, so no cell is filled.
            Assert.All(FilledCells(), AddressOf Assert.False)
            Bar.Maximum = 10
            ' 5 of 10 makes the setter's fill 50 percent.
            Bar.Value = 5
            ' Half the panel's width in cells, rounded: 296 px give 18.5 cells of 8 px, so 18.
            Dim Half As Integer = CInt(Dialog.Progress.Width / 2 / CellWidth)
            ' Expected is one Boolean per cell, True only for the first Half cells, matching the
            ' setter's filling of items 0 to T-1.
            Assert.Equal(Enumerable.Range(0, Bar.ProgItems.Count).Select(Function(i) i < Half), FilledCells())
            Dim Repainted As Boolean
            ' The handler is attached after the earlier changes, so Repainted reflects only the
            ' next assignment.
            AddHandler Dialog.Progress.Invalidated, Sub() Repainted = True
            ' A value equal to Maximum is kept, since only a value above it wraps to 0. The fill
            ' is 100, and T is the panel width over the cell width: 296 / 8 gives 37, every cell.
            Bar.Value = 10
            Assert.All(FilledCells(), AddressOf Assert.True)
            ' The setter ends with Invalidate on the panel, which raises Invalidated.
            Assert.True(Repainted)
        End Using
    End Sub

    <Fact>
    Public Sub AddGestureRecordsTheStrokeDrawnAndSavesItsPictureUnderANewName()
        Dim Main As Form1 = MainWindow()
        ' A list file that does not exist yet gives the six starting gestures with pictures
        ' gest0.jpg to gest5.jpg. That is why the new picture is expected as gest6.jpg.
        CallPrivate(Main, "LoadGesturess", Path.Combine(Home, "none.gest"))
        Dim OpenAfterCancel As Boolean, FirstTaskShown As Integer = -1
        ' These steps run from the timer's tick while AddGest is under way, so they are registered
        ' before that call.
        WhenShown(Function(F) TypeOf F Is AddGesture,
                  Sub(F)
                      Dim Dialog = DirectCast(F, AddGesture)
                      ' A straight stroke right, then down, then left.
                      DrawOn(Dialog.PictureBox1, New Point(50, 100), New Point(90, 100), New Point(130, 100), New Point(170, 100), New Point(210, 100), New Point(210, 140), New Point(210, 180), New Point(170, 180), New Point(130, 180))
                      Dialog.GestureName.Text = "Right down left"
                      ' No task was chosen, so OK asks for one first; Cancel there keeps the drawing.
                      WhenShown(Function(P) TypeOf P Is GestureProperties, Sub(P) P.Close())
                      Dialog.OK_Button.PerformClick()
                      ' This records whether AddGesture is still shown after the first prompt was
                      ' closed without OK.
                      OpenAfterCancel = Dialog.Visible
                      ' The first watcher disposed its own timer when it matched, so this second
                      ' prompt goes only to this handler.
                      WhenShown(Function(P) TypeOf P Is GestureProperties,
                                Sub(P)
                                    Dim Properties = DirectCast(P, GestureProperties)
                                    ' This is the selection the prompt opens with, expected to be
                                    ' the first task.
                                    FirstTaskShown = Properties.ListBox1.SelectedIndex
                                    ' Index 10 is the task that should be stored, checked as
                                    ' Added.Task.
                                    Properties.ListBox1.SelectedIndex = 10
                                    Properties.OK_Button.PerformClick()
                                End Sub)
                      Dialog.OK_Button.PerformClick()
                  End Sub)

        CallPrivate(Main, "AddGest")

        Dim Added As Form1.Gesture = Main.GestList.Last()
        ' Each leg moves in 40 px steps one way, so repeated letters fold into one and the stroke
        ' reads RDL.
        Assert.Equal("RDL", Added.Directions)
        Assert.True(OpenAfterCancel)
        Assert.Equal(0, FirstTaskShown)
        Assert.Equal(10, Added.Task)
        Assert.Equal("gest6.jpg", Added.PictureLoc)
        ' Seven distinct picture names and seven files: the six starting pictures plus gest6.jpg,
        ' with none overwritten.
        Assert.Equal(7, Main.GestList.Select(Function(G) G.PictureLoc).Distinct().Count())
        Assert.Equal(7, Directory.GetFiles(Form1.GesturesDirectory, "gest*.jpg").Length)
    End Sub

    <Fact>
    Public Sub GesturePropertiesKeepTheEditedGesturesOwnParameterWhenThePromptIsCancelled()
        ' This is the default instance from My.Forms, which the program's own code also reaches.
        Dim Dialog As AddGesture = FenveDex.My.MyProject.Forms.AddGesture
        ' What the last prompt gave, for another gesture.
        FenveDex.My.MyProject.Forms.GestureProperties.Par = "hello"
        Dialog.Task = 5
        Dialog.TaskPar = "http://a.example/"
        ' The URL prompt, if it appears, is closed without input. The asserts then show the
        ' earlier URL survives.
        WhenShown(Function(F) F.Text = "Type in website URL", Sub(F) F.Close())
        ' Only the kind is changed: drawn while dragging a window.
        WhenShown(Function(F) TypeOf F Is GestureProperties,
                  Sub(F)
                      ' Checking WinDrag is what turns Activator off, asserted below.
                      DirectCast(F, GestureProperties).WinDrag.Checked = True
                      DirectCast(F, GestureProperties).OK_Button.PerformClick()
                  End Sub)
        Dialog.Show()

        Dialog.ToolStripButton2.PerformClick()

        ' The dialog is closed before its fields are read, so the values checked are those left
        ' after closing.
        Dialog.Close()
        Assert.False(Dialog.Activator)
        Assert.Equal(5, Dialog.Task)
        Assert.Equal("http://a.example/", Dialog.TaskPar)
    End Sub

End Class
