''' <summary>
''' Drives the wizard's pages, window dragging and centring, and the options page's browse, free
''' space, progress, cancel, exit and info controls. Each test starts the main form through
''' TestApplication and works it by clicks, text changes and reflected mouse handlers. Dialogs
''' answers the modal boxes that some clicks open, and WaitFor pumps messages until timer-updated
''' labels or progress reach the expected state. The tests run one at a time because they share the
''' cursor, the desktop and open forms.
''' </summary>
Public Class WizardTests

    <Fact>
    Public Sub StartOpensTheWelcomePageCentred()
        Using form = TestApplication.Start()
            Assert.Equal("Welcome", form.lblHeadline.Text)
            Assert.True(form.btContinue.Visible And form.btCancel.Visible)
            Assert.False(form.txtTarget.Visible)
            Assert.Equal(FormBorderStyle.None, form.FormBorderStyle)
            Dim screen = System.Windows.Forms.Screen.FromControl(form).WorkingArea
            ' The form should start half the spare width in from the working area's left edge; for
            ' an area 1920 wide and a form 600 wide that is 660. Integer division can differ by
            ' one, hence the range.
            Dim centred = screen.Left + (screen.Width - form.Width) \ 2
            Assert.InRange(form.Left, centred - 1, centred + 1)
        End Using
    End Sub

    <Fact>
    Public Sub DraggingMovesTheFormByTheCursorsTravel()
        Using form = TestApplication.Start()
            Dim start = form.Location
            ' The cursor goes to the form's location plus (100, 50) before the press and to plus
            ' (140, 80) before the move. The form must shift by exactly that travel, (40, 30), and
            ' Pump lets each cursor change apply first.
            Cursor.Position = start + New Size(100, 50)
            Pump()
            form.GetType().GetMethod("OnMouseDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(form, {New MouseEventArgs(MouseButtons.Left, 1, 100, 50, 0)})
            Cursor.Position = start + New Size(140, 80)
            Pump()
            form.GetType().GetMethod("OnMouseMove", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(form, {New MouseEventArgs(MouseButtons.Left, 0, 140, 80, 0)})
            Assert.Equal(start + New Size(40, 30), form.Location)
        End Using
    End Sub

    <Fact>
    Public Sub NextShowsTheOptionsPage()
        Using form = TestApplication.Start()
            form.btContinue.PerformClick()
            Assert.Equal("Installation options", form.lblHeadline.Text)
            Assert.False(form.btContinue.Visible)
            Assert.True(form.cmbLanguage.Visible And form.txtTarget.Visible And form.chkShortcut.Visible And form.chkPatchFiles.Visible And form.lblFreeSpace.Visible And form.imgDisc.Visible And form.start_install.Visible)
            Assert.True(form.Disc.Enabled And form.FreierSpei.Enabled)
        End Using
    End Sub
End Class

Public Class OptionsTests

    <Fact>
    Public Sub BrowseAnsweredOkPutsTheFolderInTheTargetBox()
        ' The folder dialog, preset to this path, is answered OK. The trailing slash is trimmed
        ' because the text box is expected to hold the path without it.
        Dim folder = Path.GetTempPath().TrimEnd("/"c)
        Using boxes As New Dialogs(DialogResult.OK), form = TestApplication.Start()
            form.btContinue.PerformClick()
            form.target.SelectedPath = folder
            form.btBrowse.PerformClick()
            Assert.Equal(folder, form.txtTarget.Text)
        End Using
    End Sub

    <Fact>
    Public Sub FreeSpaceShowsTheTargetDrivesGigabytesOrThatItIsNotAccessible()
        Using form = TestApplication.Start()
            form.btContinue.PerformClick()
            form.txtTarget.Text = "/tmp/Blade Runner"
            ' The label is updated asynchronously, so the test waits for it.
            WaitFor(Function() form.lblFreeSpace.Text.StartsWith("Free space: "))
            Dim drive As New DriveInfo("/t")
            ' The shown value must be within 0.1 of the drive's free bytes divided by 1024 cubed;
            ' for 21474836480 bytes that is 20 Gb. The colour is green-yellow above 1577000000
            ' bytes and red otherwise.
            Dim shown = CDec(form.lblFreeSpace.Text.Replace("Free space: ", "").Replace(" Gb", ""))
            Assert.InRange(shown, CDec(drive.TotalFreeSpace / 1024 ^ 3) - 0.1D, CDec(drive.TotalFreeSpace / 1024 ^ 3) + 0.1D)
            Assert.Equal(If(drive.TotalFreeSpace > 1577000000, Color.GreenYellow, Color.Red), form.lblFreeSpace.ForeColor)

            ' A drive-letter path is not accessible here, so the label reports that in red.
            form.txtTarget.Text = "D:\Blade Runner"
            WaitFor(Function() form.lblFreeSpace.Text = "Drive is not accessible.")
            Assert.Equal(Color.Red, form.lblFreeSpace.ForeColor)
        End Using
    End Sub

    <Fact>
    Public Sub ProgressShowsTheTargetFoldersBytesDividedBy100()
        Dim target = NewFolderName("blade-target-")
        Directory.CreateDirectory(Path.Combine(target, "sub"))
        ' New Byte(2999) has 3000 elements. With 2000 more bytes in the subfolder the total is
        ' 5000, and 5000 divided by 100 gives the expected progress of 50, which shows that
        ' subfolders are counted.
        File.WriteAllBytes(Path.Combine(target, "a"), New Byte(2999) {})
        File.WriteAllBytes(Path.Combine(target, "sub", "b"), New Byte(1999) {})
        Try
            Using form = TestApplication.Start()
                form.txtTarget.Text = target
                ' Starting the processing component directly, without an install, tests only the
                ' progress update.
                form.processing.Start()
                WaitFor(Function() form.prgProgress.Value = 50)
            End Using
        Finally
            Directory.Delete(target, True)
        End Try
    End Sub

    <Fact>
    Public Sub CancelAnsweredNoStaysAndYesCloses()
        ' Replies are used in order: No keeps the form open, and Yes hides it.
        Using boxes As New Dialogs(DialogResult.No, DialogResult.Yes), form = TestApplication.Start()
            form.btCancel.PerformClick()
            Assert.True(form.Visible)
            form.btCancel.PerformClick()
            Assert.False(form.Visible)
            Assert.Equal({"Are you sure you want to cancel?", "Are you sure you want to cancel?"}, boxes.Texts)
        End Using
    End Sub

    <Fact>
    Public Sub ExitImageClosesTheWindow()
        Using form = TestApplication.Start()
            Click(form.imgExit)
            Assert.False(form.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub InfoImageShowsTheThreeMessagesInOrder()
        Using boxes As New Dialogs(), form = TestApplication.Start()
            ' Each modal box is answered OK before the next one opens, so all three are recorded
            ' in order.
            Click(form.imgInfo)
            Assert.Equal(3, boxes.Texts.Count)
            Assert.StartsWith("ddraw Patch/Wrapper (C) by Aqrit", boxes.Texts(0))
            Assert.StartsWith("Icons by: Icons Land", boxes.Texts(1))
            Assert.StartsWith("The Blade Runner game (content) is Copyright", boxes.Texts(2))
        End Using
    End Sub
End Class
