Imports Res = Blade_Runner_Installer.My.Resources.Resources

Public Class InstallTests

    ''' <summary>
    ''' Shows the options page with a language, a new target folder and the source found on the disc.
    ''' </summary>
    Private Shared Function Options(ByVal target As String) As bladesetup
        ' Continue leaves the welcome page so the options are visible; the target is only a fresh
        ' path, so callers can later tell from Directory.Exists whether the install created it.
        Dim form = TestApplication.Start()
        form.btContinue.PerformClick()
        form.cmbLanguage.Text = "English"
        form.txtTarget.Text = target
        Return form
    End Function

    <Fact>
    Public Sub NextFindsTheDiscAtItsMountPoint()
        ' The disc is mounted before the form starts, so the search that Continue triggers finds
        ' it and shows its mount point in lblSource.
        Using disc As New SampleDisc(), boxes As New Dialogs(), form = TestApplication.Start()
            form.btContinue.PerformClick()
            Assert.True(form.lblSource.Visible)
            Assert.Equal(disc.Root, form.lblSource.Text)
            ' The box that OnClick opens is modal, so Click returns only after the Dialogs timer,
            ' ticking inside that box's loop, has pressed OK.
            Click(form.imgDisc)
            Assert.Equal({"You can proceed with the installation!"}, boxes.Texts)
        End Using
    End Sub

    <Fact>
    Public Sub InvalidChoicesAreRefusedBeforeAnyCopy()
        Dim target = NewFolderName("blade-target-")
        Using boxes As New Dialogs(), form = Options(target)
            ' Each of these targets is expected to be refused with "Invalid directory.", which
            ' gives the first two expected texts.
            For Each choice In {"/tmp/Windows", "C:\"}
                form.txtTarget.Text = choice
                form.start_install.PerformClick()
            Next
            form.txtTarget.Text = target
            ' Setting only the label's text makes the click refuse with that same text, and
            ' restoring a "Free space:" text lets the next click get as far as the language check.
            form.lblFreeSpace.Text = "Drive is not accessible."
            form.start_install.PerformClick()
            form.lblFreeSpace.Text = "Free space: 12.5 Gb"
            form.cmbLanguage.Text = ""
            form.start_install.PerformClick()
            Assert.Equal({"Invalid directory.", "Invalid directory.", "Drive is not accessible.", "Invalid language."}, boxes.Texts)
            Assert.True(form.start_install.Visible)
            ' Both must be false: the worker never started and the target folder was never
            ' created.
            Assert.False(form.Installation.IsBusy Or Directory.Exists(target))
        End Using
    End Sub

    <Fact>
    Public Sub InstallCopiesTheDiscsPatchesAndStartsTheBatchFile()
        Dim target = NewFolderName("blade-target-")
        Dim bin = NewFolderName("blade-bin-")
        Dim started = Path.Combine(bin, "started")
        Directory.CreateDirectory(bin)
        ' The script, found through PATH when the installer starts patchblade.bat, writes its
        ' working directory and the patchblade.bat it sees there into the started file, which the
        ' last assertion checks.
        File.WriteAllText(Path.Combine(bin, "patchblade.bat"), "#!/bin/sh" & vbLf & "{ pwd; cat patchblade.bat; } > '" & started & "'" & vbLf)
        ' The script must be executable to run by name from PATH.
        Run("chmod", "+x", Path.Combine(bin, "patchblade.bat"))
        Dim desktop = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
        Directory.CreateDirectory(desktop)
        ' Removing an earlier shortcut makes the later shortcut assertion depend on this run
        ' alone.
        File.Delete(Path.Combine(desktop, "Blade Runner.lnk"))
        Dim oldPath = Environment.GetEnvironmentVariable("PATH")
        ' Putting bin first, joined with ':', makes this script the one found; the Finally block
        ' restores PATH because every test shares the process environment.
        Environment.SetEnvironmentVariable("PATH", bin & ":" & oldPath)
        Try
            Using disc As New SampleDisc(), boxes As New Dialogs(), form = Options(target)
                form.chkShortcut.Checked = True
                form.start_install.PerformClick()
                ' Three boxes are expected (start, the hint and Finished). Waiting first for them
                ' and then for the worker to stop ensures that copying is done before any file is
                ' compared.
                WaitFor(Function() boxes.Texts.Count = 3)
                WaitFor(Function() Not form.Installation.IsBusy)

                Assert.Equal("Matching files were found. Setup is starting now ...", boxes.Texts(0))
                Assert.StartsWith("On www.retro-classics.example you can search for a file called 'HDFRAMES.DAT'.", boxes.Texts(1))
                Assert.Equal("Finished! You can run Blade Runner with the blade2012.exe in " & target & ". Thank you for using my installer. Have fun!", boxes.Texts(2))
                Assert.Equal("Finished!", form.lblProgress.Text)

                For Each name In {"BASE/STARTUP.MIX", "CD1/CDFRAMES.DAT", "CD2/2.TLK", "CD3/3.TLK", "CD4/OUTTAKE4.MIX"}
                    ' Every sample file should land directly in the target under its own name,
                    ' with CDFRAMES.DAT renamed to HDFRAMES.DAT, and with the same content and
                    ' last-write time.
                    Dim copy = Path.Combine(target, Path.GetFileName(name).Replace("CDFRAMES", "HDFRAMES"))
                    Assert.Equal(File.ReadAllText(Path.Combine(disc.Root, name)), File.ReadAllText(copy))
                    Assert.Equal(File.GetLastWriteTime(Path.Combine(disc.Root, name)), File.GetLastWriteTime(copy))
                Next
                Assert.False(File.Exists(Path.Combine(target, "CDFRAMES.DAT")))
                ' The English INI matches the chosen language, and BLADE.EXE is replaced by the
                ' BLADE2 resource.
                Assert.Equal(Res.BLADEINI_ENG, File.ReadAllBytes(Path.Combine(target, "BLADE.INI")))
                Assert.Equal(Res.BLADE2, File.ReadAllBytes(Path.Combine(target, "BLADE.EXE")))
                ' Files written from resources are expected to carry these fixed last-write times,
                ' not the time of the install.
                Assert.Equal(New DateTime(2011, 11, 1, 9, 20, 50), File.GetLastWriteTime(Path.Combine(target, "BLADE.EXE")))
                Assert.Equal(New DateTime(2011, 11, 8, 12, 25, 24), File.GetLastWriteTime(Path.Combine(target, "BLADE.ICO")))
                Assert.Equal(New DateTime(2012, 9, 18, 16, 29, 27), File.GetLastWriteTime(Path.Combine(target, "BLADE2012.EXE")))
                Assert.Equal(New DateTime(2011, 11, 8, 18, 28, 57), File.GetLastWriteTime(Path.Combine(target, "bladerunner.rtf")))
                For Each name In {"Blade.sdb", "aqrit.cfg", "ddraw.dll"}
                    Assert.True(File.Exists(Path.Combine(target, name)), name)
                Next
                ' The shortcut is saved as lines of Name=value, so its target is checked as a
                ' TargetPath line.
                Assert.Contains("TargetPath=" & target & "\BLADE.exe", File.ReadAllLines(Path.Combine(desktop, "Blade Runner.lnk")))
                ' The batch file runs in its own process, so its output can appear after the
                ' install ends; this wait is capped at 10 seconds.
                WaitFor(Function() File.Exists(started), 10)
                Assert.Equal(target & vbLf & Text.Encoding.UTF8.GetString(Res.patchblade), File.ReadAllText(started))
            End Using
        Finally
            Environment.SetEnvironmentVariable("PATH", oldPath)
            Directory.Delete(bin, True)
            If Directory.Exists(target) Then Directory.Delete(target, True)
        End Try
    End Sub

    <Fact>
    Public Sub CancelAtTheDisc2PromptDeletesOnlyWhatTheInstallMade()
        Dim target = NewFolderName("blade-target-")
        Dim existing = NewFolderName("blade-existing-")
        Directory.CreateDirectory(existing)
        File.WriteAllText(Path.Combine(existing, "notes.txt"), "not the installer's")
        Try
            Using disc As New SampleDisc(1)
                For Each folder In {target, existing}
                    ' Replies are used in order: OK for the start message, then Cancel for the
                    ' Disc 2 prompt. SampleDisc(1) holds only BASE and CD1, so that prompt always
                    ' comes, and Skip(1) drops the start message.
                    Using boxes As New Dialogs(DialogResult.OK, DialogResult.Cancel), form = Options(folder)
                        form.start_install.PerformClick()
                        WaitFor(Function() boxes.Texts.Count = 3)
                        WaitFor(Function() Not form.Installation.IsBusy)
                        Assert.Equal({"Please insert Disc 2.", "Copying has been cancelled."}, boxes.Texts.Skip(1))
                    End Using
                Next
            End Using
            ' The new folder is removed entirely, while the folder that existed before keeps only
            ' its own file.
            Assert.False(Directory.Exists(target))
            Assert.Equal({Path.Combine(existing, "notes.txt")}, Directory.GetFiles(existing))
        Finally
            Directory.Delete(existing, True)
        End Try
    End Sub

    <Fact>
    Public Sub AnErrorShowsItsMessageAndEndsTheInstallWithoutFinishing()
        ' One target already holds an HDFRAMES.DAT, the name the install gives the renamed frames
        ' file. The other lies below a plain file, so it cannot be created. Each must end in the
        ' error box.
        Dim installedBefore = NewFolderName("blade-target-")
        Dim notAFolder = NewFolderName("blade-file-")
        Directory.CreateDirectory(installedBefore)
        File.WriteAllText(Path.Combine(installedBefore, "HDFRAMES.DAT"), "")
        File.WriteAllText(notAFolder, "")
        Try
            Using disc As New SampleDisc()
                For Each target In {installedBefore, Path.Combine(notAFolder, "game")}
                    Using boxes As New Dialogs(), form = Options(target)
                        form.start_install.PerformClick()
                        WaitFor(Function() Not form.Installation.IsBusy)
                        ' Only the start message and the error appear, with no Finished box after
                        ' them.
                        Assert.Equal(2, boxes.Texts.Count)
                        Assert.StartsWith("An error occurred while copying files: ", boxes.Texts(1))
                    End Using
                Next
            End Using
        Finally
            Directory.Delete(installedBefore, True)
            File.Delete(notAFolder)
        End Try
    End Sub

    <Fact>
    Public Sub SourceWithoutBladeExeIsRefusedAndTheInstallerWaitsAgain()
        Dim target = NewFolderName("blade-target-")
        Using boxes As New Dialogs(), form = Options(target)
            ' No disc is mounted. The source is pointed at the temp folder, so Start refuses it
            ' with the mismatch message and clears lblSource, and the disc image then reports that
            ' the installer is still waiting for CD1.
            form.lblSource.Text = Path.GetTempPath()
            form.lblSource.Visible = True
            form.start_install.PerformClick()
            Click(form.imgDisc)
            Assert.Equal({"Sorry, the files in your inserted disc don't match the Blade Runner game files. Make sure you inserted the correct disc and selected the right paths.",
                          "The installer is still waiting for your disc! CD1 is required, please insert this one."}, boxes.Texts)
            Assert.Equal("", form.lblSource.Text)
            Assert.False(Directory.Exists(target))
        End Using
    End Sub
End Class
