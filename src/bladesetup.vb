' Runs a borderless wizard form that finds the game's first disc on any drive, checks the chosen
' target folder and language, and then copies and patches the game files. Continue starts two
' polling timers: Disc looks for a drive holding BASE\BLADE.exe and stores its root in lblSource,
' and FreierSpei keeps lblFreeSpace in step with the target drive. Start checks those labels and
' txtTarget, hides the options and launches the Installation BackgroundWorker, while the
' processing timer turns the growing size of the target folder into progress. The worker copies
' BASE and then CD1 to CD4, asking for each later disc, writes patch files from resources and
' reports progress once so the form shows its finished view. Every path through the worker ends by
' exiting the application, and only a cancelled disc prompt deletes what the run copied.
Imports System.IO
Imports Microsoft.VisualBasic.FileIO.FileSystem

Public Class bladesetup
    ''' <summary>
    ''' Holds the negated point where the form was grabbed, in client coordinates, so Me_MouseMove
    ''' can keep that point under the cursor.
    ''' </summary>
    Private mouseOffset As Point 'we will need this for moving the borderless form

    Public Sub New()
        InitializeComponent()
        AddHandler Me.MouseDown, AddressOf Me_MouseDown
    End Sub

    Private Sub Me_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)
        ' The grab point is stored as a negative offset, e.g. a click at (40, 10) stores (-40,
        ' -10).
        mouseOffset = New Point(-e.X, -e.Y)
    End Sub

    'this function controls the movement of the borderless window enabling you to move it around
    Private Sub Me_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Me.MouseMove
        Dim location As Point
        ' The form moves only while the left button is held, to the screen cursor position plus
        ' the stored offset: a cursor at (500, 300) with offset (-40, -10) puts the form at (460,
        ' 290), so the grabbed pixel stays under the cursor.
        If e.Button = MouseButtons.Left Then
            location = MousePosition
            location.Offset(mouseOffset.X, mouseOffset.Y)
            Me.Location = location
        End If
    End Sub

    Private Sub bladesetup_Exit(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.FormClosed
        ' Closing this form, whether from the cancel button or the exit image, also closes
        ' Welcome1.
        Welcome1.Close()

    End Sub

    Private Sub Installer_Draw(ByVal sender As Object, ByVal e As PaintEventArgs) Handles Me.Paint
        ' Artwork is drawn on every repaint at fixed pixel positions and sizes, so moving an image
        ' means changing its coordinates here; the two 687 by 35 bars sit at y 0 and y 325.
        e.Graphics.DrawImage(My.Resources.topbar, 0, 0, 687, 35)
        e.Graphics.DrawImage(My.Resources.topbar, 0, 325, 687, 35)
        e.Graphics.DrawImage(My.Resources.adept_installer, 10, 179, 128, 128)
        e.Graphics.DrawImage(My.Resources.BladeRunner_2012_Cover, 12, 45, 195, 270)
        e.Graphics.DrawImage(My.Resources.gnome_dev_cdrom_audio, 3, 3, 29, 29)

    End Sub

    Private Sub bladesetup_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        My.Computer.Audio.Play(My.Resources._00, AudioPlayMode.Background)

        ' Both flags must be set before the worker starts: ReportProgress(1) at the end of
        ' Installation_DoWork throws an InvalidOperationException if progress reporting is off,
        ' and CancelAsync in the cancel and exit handlers needs cancellation support.
        Installation.WorkerReportsProgress = True
        Installation.WorkerSupportsCancellation = True
    End Sub

    ''' <summary>
    ''' Creates Name.lnk in ShortcutFolder through the late-bound WScript.Shell COM object. The link
    ''' points at File and starts in WorkDirectory. It returns True whenever Save does not throw, so
    ''' failures arrive as exceptions in the caller's Try block.
    ''' </summary>
    Private Function MakeShortcut(ByVal File As String, ByVal ShortcutFolder As String, ByVal Name As String, WorkDirectory As String)
        Dim Result
        'Create the shortcut using the WshShell object:
        Dim WSO = CreateObject("WScript.Shell")
        'Define the properties of the shortcut
        Result = WSO.CreateShortcut(ShortcutFolder & "\" & Name & ".lnk")
        Result.TargetPath = File
        ' Window style 1 opens the target in a normal window.
        Result.WindowStyle = 1
        ' The suffix ",0" selects icon index zero inside the target executable.
        Result.IconLocation = File & ",0"
        Result.WorkingDirectory = WorkDirectory
        'Write the shortcut to File
        Result.Save()
        Return True
    End Function

    ''' <summary>
    ''' Only OK replaces txtTarget, which in turn fires the TextChanged sound; the closing sound
    ''' plays on both outcomes.
    ''' </summary>
    Private Sub targetdir_button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btBrowse.Click

        My.Computer.Audio.Play(My.Resources._01, AudioPlayMode.Background)

        If target.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtTarget.Text = target.SelectedPath
            My.Computer.Audio.Play(My.Resources._04, AudioPlayMode.Background)

        Else
            My.Computer.Audio.Play(My.Resources._04, AudioPlayMode.Background)

        End If
    End Sub

    Private Sub start_install_Hover(ByVal sender As Object, ByVal e As EventArgs)
        start_install.ForeColor = Color.Red
    End Sub

    Private Sub start_install_Leave(ByVal sender As Object, ByVal e As EventArgs)
        start_install.ForeColor = Color.Lime
    End Sub

    ''' <summary>
    ''' Checks the target folder, free-space label and language, confirms that the detected source
    ''' drive still holds the first disc, and then switches the form to its progress view and starts
    ''' the worker.
    ''' </summary>
    Private Sub start_install_Click_1(ByVal sender As Object, ByVal e As EventArgs) Handles start_install.Click

        My.Computer.Audio.Play(My.Resources._03, AudioPlayMode.Background)


        ' Rejects any path containing "Windows" and the bare root C:\; other drive roots such as
        ' D:\ pass this check.
        If txtTarget.Text.Contains("Windows") Or txtTarget.Text = "C:\" Then
            MsgBox("Invalid directory.")
            Exit Sub
        End If
        ' Reads the text FreierSpei_Tick last wrote rather than asking the drive again, so the
        ' check is only as fresh as the last tick; free space that rounds to 0 shows as "0 Gb" and
        ' stops here.
        If lblFreeSpace.Text = "Drive is not accessible." Or lblFreeSpace.Text.Contains("0 Gb") Then
            MsgBox("Drive is not accessible.")
            Exit Sub
        End If

        ' Comparisons bind tighter than Xor, so four Booleans are combined in order. German gives
        ' False Xor False Xor False Xor False, English gives True Xor True Xor False Xor False,
        ' and French and Spanish likewise give False, so all four pass. Any other text, including
        ' an empty box, gives True Xor False Xor False Xor False and is rejected, so
        ' Installation_DoWork writes exactly one BLADE.INI variant.
        If cmbLanguage.Text <> "German" Xor cmbLanguage.Text = "English" Xor cmbLanguage.Text = "French" Xor cmbLanguage.Text = "Spanish" Then
            MsgBox("Invalid language.")
            Exit Sub
        End If

        ' lblSource holds the drive root found by Path_Tick or cont_Click; if no drive matched it
        ' is empty, the lookup fails and the Else branch runs.
        If My.Computer.FileSystem.FileExists(lblSource.Text & "\BASE\BLADE.exe") Then

            MsgBox("Matching files were found. Setup is starting now ...")
            My.Computer.Audio.Play(My.Resources.blader, AudioPlayMode.Background)

            ' Maximum is scaled to processing_Tick, which sets the value to the target folder's
            ' total bytes divided by 100, so a full bar stands for 1,340,000,000 bytes.
            prgProgress.Maximum = 13400000
            lblProgress.Visible = True
            start_install.Visible = False
            txtTarget.Visible = False
            btBrowse.Visible = False
            lblTarget.Visible = False
            lblProgress.Visible = True
            cmbLanguage.Visible = False
            lblLanguage.Visible = False
            ' From here the processing timer polls the target size, while Disc and FreierSpei
            ' stop, so the source and free-space labels no longer change under the running worker.
            Timer1.Enabled = False
            processing.Enabled = True
            chkShortcut.Visible = False
            processing.Start()
            imgDisc.Visible = False
            lblSource.Visible = False
            lblFreeSpace.Visible = False
            FreierSpei.Stop()
            FreierSpei.Enabled = False
            Disc.Stop()
            Disc.Enabled = False
            imgBrowse.Visible = False
            chkPatchFiles.Visible = False
            lblProgress.Font = New Font(lblProgress.Font.FontFamily, lblProgress.Font.Size + 1)
            lblHeadline.Text = "Installing ..."
            lblText.Text = "Please wait while installing Blade Runner. Got problems with other classic games? Visit http://www.retro-classics.example"
            prgProgress.Visible = True
            Timer1.Start()
            lblProgress.Text = "Initializing ..."
            My.Computer.Audio.Play(My.Resources.blader, AudioPlayMode.BackgroundLoop)

            ' DoWork runs on a background thread and reads txtTarget, lblSource, chkShortcut and
            ' cmbLanguage directly, so their values at this moment drive the whole run; hiding
            ' those controls above keeps the user from editing them.
            Installation.RunWorkerAsync()

        Else
            MsgBox("Sorry, the files in your inserted disc don't match the Blade Runner game files. Make sure you inserted the correct disc and selected the right paths.")
            ' Hiding and clearing lblSource marks the disc as not found for WaitingDisc_Click; the
            ' next Disc tick sets it again if a drive still holds BASE\BLADE.exe.
            lblSource.Visible = False
            lblSource.Text = ""
            imgDisc.Image = My.Resources.design_disc_waiting
            My.Computer.Audio.Play(My.Resources._04, AudioPlayMode.Background)

        End If
    End Sub

    ''' <summary>
    ''' Signature that matches SetLabelText so the call can be marshalled through Invoke.
    ''' </summary>
    Delegate Sub SetLabelTextInvoker(ByVal label As Label, ByVal [Text] As String)

    ''' <summary>
    ''' Can be called from any thread: when the label belongs to another thread, the method
    ''' re-enters itself through Label.Invoke on the UI thread and returns. The text always goes to
    ''' lblProgress, whichever label is passed.
    ''' </summary>
    Public Sub SetLabelText(ByVal Label As Label, ByVal [Text] As String)
        If Label.InvokeRequired Then
            Label.Invoke(New SetLabelTextInvoker(AddressOf SetLabelText), New Object() {Label, [Text]})
            Exit Sub
        End If
        lblProgress.Text = [Text]
    End Sub

    Private Delegate Sub delincPB(ByVal inc As Integer)
    Private Delegate Sub delsetMaxPB(ByVal max As Integer)
    Private Delegate Sub delsetVPB(ByVal val As Integer)

    ''' <summary>
    ''' Signature setProgressBar uses to marshal ProgressbarValue onto the progress bar's thread.
    ''' </summary>
    Delegate Sub useDelegate(ByVal value As Integer)

    Public Sub ProgressbarValue(ByVal value As Integer)
        prgProgress.Value = value
    End Sub
    Public Sub setProgressBar(ByVal value As Integer)
        ' Unlike SetLabelText this always goes through Invoke, which waits until the UI thread has
        ' set the value.
        prgProgress.Invoke(New useDelegate(AddressOf ProgressbarValue), New Object() {value})
    End Sub

    ''' <summary>
    ''' Raised on the UI thread by the single ReportProgress(1) at the end of a successful
    ''' Installation_DoWork. The percentage is ignored, and the polling timer is stopped so it
    ''' cannot lower the bar after it is filled.
    ''' </summary>
    Private Sub installwizard_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles Installation.ProgressChanged
        Application.DoEvents()
        processing.Stop()
        processing.Enabled = False
        ' The bar is filled to Maximum whatever size the target folder has reached.
        prgProgress.Value = prgProgress.Maximum
        lblProgress.Text = "Finished!"
        btCancel.Visible = False
        lblHeadline.Text = "Finished"
        lblText.Text = "The installation has finished."
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Copies the disc folders into txtTarget in the order BASE, CD1, CD2, CD3, CD4, then clears
    ''' file attributes, applies the patch from embedded resources and starts the patch batch file.
    ''' copiedFiles gathers every destination path so that the code at abbrechen can delete them if
    ''' a disc prompt is cancelled; an exception instead shows its message and exits without that
    ''' cleanup.
    ''' </summary>
    Private Sub Installation_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles Installation.DoWork

        ' Taken before CreateDirectory, so the cancel path deletes the target folder only when
        ' this run created it.
        Dim targetExisted As Boolean = IO.Directory.Exists(txtTarget.Text)
        Dim copiedFiles As New List(Of String)

        Try

            IO.Directory.CreateDirectory(txtTarget.Text)

            ' Every top-level file in BASE is copied with FileMode.Create, overwriting a file of
            ' the same name already in the target; subfolders of BASE are not copied.
            For Each file In My.Computer.FileSystem.GetFiles(lblSource.Text & "\BASE\", FileIO.SearchOption.SearchTopLevelOnly)

                Dim File_Name As String = IO.Path.GetFileName(file)
                Dim fs As New FileStream(file, FileMode.Open, FileAccess.Read, FileShare.Read)
                Dim outfs As New FileStream(txtTarget.Text & "\" & File_Name, FileMode.Create)
                ' The path is recorded before any byte is copied, so a partly written file is
                ' still removed by the cancel cleanup.
                copiedFiles.Add(txtTarget.Text & "\" & File_Name)
                Dim DateiLaenge = fs.Length
                Dim n As Long = 0

                ' VB array bounds are inclusive, so this buffer holds 16,385 bytes, the most each
                ' Read can return.
                Dim buffer(16384) As Byte
                Dim i As Integer
                Do
                    ' Each pass writes what Read returned and adds it to n until n equals the
                    ' length taken at open; when every Read fills the buffer, a 40,000-byte file
                    ' takes passes of 16,385, 16,385 and 7,230 bytes.
                    i = fs.Read(buffer, 0, buffer.Length)
                    outfs.Write(buffer, 0, i)
                    n += i
                    Call SetLabelText(lblProgress, "Current file: " & File_Name)
                Loop Until (DateiLaenge = n)


                Dim source_date As New System.IO.FileInfo(file)
                Dim target_date As New System.IO.FileInfo(txtTarget.Text & "\" & File_Name)
                ' Both streams are closed before the timestamp is set, because closing flushes the
                ' last write and could otherwise replace the copied modification time with the
                ' current time.
                fs.Close()
                outfs.Close()
                target_date.LastWriteTime = source_date.LastWriteTime


            Next


            ' From CD1 onward a file is copied only when no file of that name is in the target
            ' yet, including files that were there before this run, so for duplicate names the
            ' copy from the earliest folder in the order BASE, CD1, CD2, CD3, CD4 is kept.
            For Each file In My.Computer.FileSystem.GetFiles(lblSource.Text & "\CD1\", FileIO.SearchOption.SearchTopLevelOnly)

                Dim File_Name As String = IO.Path.GetFileName(file)

                If Not My.Computer.FileSystem.FileExists(txtTarget.Text & "\" & File_Name) Then

                    Dim fs As New FileStream(file, FileMode.Open, FileAccess.Read, FileShare.Read)
                    Dim outfs As New FileStream(txtTarget.Text & "\" & File_Name, FileMode.Create)
                    copiedFiles.Add(txtTarget.Text & "\" & File_Name)
                    Dim DateiLaenge = fs.Length
                    Dim n As Long = 0
                    Dim buffer(16384) As Byte
                    Dim i As Integer

                    Do
                        i = fs.Read(buffer, 0, buffer.Length)
                        outfs.Write(buffer, 0, i)
                        n += i
                        Call SetLabelText(lblProgress, "Current file: " & File_Name)
                    Loop Until (DateiLaenge = n)


                    Dim source_date As New System.IO.FileInfo(file)
                    Dim target_date As New System.IO.FileInfo(txtTarget.Text & "\" & File_Name)
                    fs.Close()
                    outfs.Close()
                    target_date.LastWriteTime = source_date.LastWriteTime
                End If
            Next


            ' The desktop link points at BLADE.exe in the target folder and uses that folder as
            ' its start directory.
            If chkShortcut.Checked = True Then

                Call MakeShortcut(txtTarget.Text & "\BLADE.exe", Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory), "Blade Runner", txtTarget.Text)

            End If

            ' Check for Blade Runner Disc 2
            If My.Computer.FileSystem.FileExists(lblSource.Text & "\CD2\2.TLK") Then
            Else

                ' The prompt repeats until CD2\2.TLK exists: OK checks again and Cancel jumps to
                ' abbrechen. The disc is only looked for on the drive stored in lblSource, so a
                ' later disc in a different drive is not found.
                Dim messageresult As MsgBoxResult

                Do While (1 = 1)

                    Dim message As String = "Please insert Disc 2."
                    Dim buttons As MsgBoxStyle = MsgBoxStyle.OkCancel
                    Dim title As String = "Installation"
                    ' Display message box. 
                    messageresult = MsgBox(message, buttons, title)
                    If messageresult = MsgBoxResult.Ok Then

                    Else
                        ' Cancel leaves the Try block and jumps to abbrechen, which deletes the
                        ' files this run copied, and the target folder when this run created it.
                        GoTo abbrechen

                    End If
                    If My.Computer.FileSystem.FileExists(lblSource.Text & "\CD2\2.TLK") Then
                        Exit Do

                    End If
                Loop

            End If
            ' Once the marker file is present, CD2 is copied with the same rule as CD1, skipping
            ' names already in the target.
            For Each file In My.Computer.FileSystem.GetFiles(lblSource.Text & "\CD2\", FileIO.SearchOption.SearchTopLevelOnly)

                Dim File_Name As String = IO.Path.GetFileName(file)

                If Not My.Computer.FileSystem.FileExists(txtTarget.Text & "\" & File_Name) Then

                    Dim fs As New FileStream(file, FileMode.Open, FileAccess.Read, FileShare.Read)
                    Dim outfs As New FileStream(txtTarget.Text & "\" & File_Name, FileMode.Create)
                    copiedFiles.Add(txtTarget.Text & "\" & File_Name)
                    Dim DateiLaenge = fs.Length
                    Dim n As Long = 0
                    Dim buffer(16384) As Byte
                    Dim i As Integer

                    Do
                        i = fs.Read(buffer, 0, buffer.Length)
                        outfs.Write(buffer, 0, i)
                        n += i
                        Call SetLabelText(lblProgress, "Current file: " & File_Name)
                    Loop Until (DateiLaenge = n)


                    Dim source_date As New System.IO.FileInfo(file)
                    Dim target_date As New System.IO.FileInfo(txtTarget.Text & "\" & File_Name)
                    fs.Close()
                    outfs.Close()
                    target_date.LastWriteTime = source_date.LastWriteTime
                End If
            Next


            ' Check for Blade Runner Disc 3
            If My.Computer.FileSystem.FileExists(lblSource.Text & "\CD3\3.TLK") Then
            Else

                ' Same prompt as for disc 2, keyed on CD3\3.TLK.
                Dim messageresult As MsgBoxResult

                Do While (1 = 1)

                    Dim message As String = "Please insert Disc 3."
                    Dim buttons As MsgBoxStyle = MsgBoxStyle.OkCancel
                    Dim title As String = "Installation"
                    ' Display message box. 
                    messageresult = MsgBox(message, buttons, title)
                    If messageresult = MsgBoxResult.Ok Then

                    Else
                        GoTo abbrechen

                    End If
                    If My.Computer.FileSystem.FileExists(lblSource.Text & "\CD3\3.TLK") Then
                        Exit Do

                    End If
                Loop

            End If
            For Each file In My.Computer.FileSystem.GetFiles(lblSource.Text & "\CD3\", FileIO.SearchOption.SearchTopLevelOnly)

                Dim File_Name As String = IO.Path.GetFileName(file)

                If Not My.Computer.FileSystem.FileExists(txtTarget.Text & "\" & File_Name) Then

                    Dim fs As New FileStream(file, FileMode.Open, FileAccess.Read, FileShare.Read)
                    Dim outfs As New FileStream(txtTarget.Text & "\" & File_Name, FileMode.Create)
                    copiedFiles.Add(txtTarget.Text & "\" & File_Name)
                    Dim DateiLaenge = fs.Length
                    Dim n As Long = 0
                    Dim buffer(16384) As Byte
                    Dim i As Integer

                    Do
                        i = fs.Read(buffer, 0, buffer.Length)
                        outfs.Write(buffer, 0, i)
                        n += i
                        Call SetLabelText(lblProgress, "Current file: " & File_Name)
                    Loop Until (DateiLaenge = n)


                    Dim source_date As New System.IO.FileInfo(file)
                    Dim target_date As New System.IO.FileInfo(txtTarget.Text & "\" & File_Name)
                    fs.Close()
                    outfs.Close()
                    target_date.LastWriteTime = source_date.LastWriteTime
                End If
            Next


            ' Check for Blade Runner Disc 4
            If My.Computer.FileSystem.FileExists(lblSource.Text & "\CD4\OUTTAKE4.MIX") Then
            Else

                ' Disc 4 is recognised by CD4\OUTTAKE4.MIX rather than by a TLK file.
                Dim messageresult As MsgBoxResult

                Do While (1 = 1)

                    Dim message As String = "Please insert Disc 4."
                    Dim buttons As MsgBoxStyle = MsgBoxStyle.OkCancel
                    Dim title As String = "Installation"
                    ' Display message box. 
                    messageresult = MsgBox(message, buttons, title)
                    If messageresult = MsgBoxResult.Ok Then

                    Else
                        GoTo abbrechen

                    End If
                    If My.Computer.FileSystem.FileExists(lblSource.Text & "\CD4\OUTTAKE4.MIX") Then
                        Exit Do

                    End If
                Loop

            End If
            For Each file In My.Computer.FileSystem.GetFiles(lblSource.Text & "\CD4\", FileIO.SearchOption.SearchTopLevelOnly)

                Dim File_Name As String = IO.Path.GetFileName(file)

                If Not My.Computer.FileSystem.FileExists(txtTarget.Text & "\" & File_Name) Then

                    Dim fs As New FileStream(file, FileMode.Open, FileAccess.Read, FileShare.Read)
                    Dim outfs As New FileStream(txtTarget.Text & "\" & File_Name, FileMode.Create)
                    copiedFiles.Add(txtTarget.Text & "\" & File_Name)
                    Dim DateiLaenge = fs.Length
                    Dim n As Long = 0
                    Dim buffer(16384) As Byte
                    Dim i As Integer

                    Do
                        i = fs.Read(buffer, 0, buffer.Length)
                        outfs.Write(buffer, 0, i)
                        n += i
                        Call SetLabelText(lblProgress, "Current file: " & File_Name)
                    Loop Until (DateiLaenge = n)


                    Dim source_date As New System.IO.FileInfo(file)
                    Dim target_date As New System.IO.FileInfo(txtTarget.Text & "\" & File_Name)
                    fs.Close()
                    outfs.Close()
                    target_date.LastWriteTime = source_date.LastWriteTime
                End If
            Next

            ' The first text is replaced at once by the second.
            Call SetLabelText(lblProgress, "Standby ...")
            Call SetLabelText(lblProgress, "Setting file attributes ...")

            ' Files copied from a disc may carry the read-only attribute; setting every file under
            ' the target to Normal, including ones that were there before, lets the rename and the
            ' WriteAllBytes overwrites below succeed.
            For Each myFile In My.Computer.FileSystem.GetFiles(txtTarget.Text, FileIO.SearchOption.SearchAllSubDirectories, "*.*")

                System.IO.File.SetAttributes(myFile, IO.FileAttributes.Normal)

            Next


            ' Unlike BLADE.INI, BLADE.EXE must exist: if it is missing, SetAttributes throws and
            ' the Catch block ends the program.
            System.IO.File.SetAttributes(txtTarget.Text & "\BLADE.EXE", FileAttributes.Normal)
            If System.IO.File.Exists(txtTarget.Text & "\BLADE.INI") Then
                System.IO.File.SetAttributes(txtTarget.Text & "\BLADE.INI", FileAttributes.Normal)
            End If

            Call SetLabelText(lblProgress, "Patching ...")

            'The following code gives support for many different country/language version of Blade Runner.
            'It is no problem to install the non english version of the Blade Runner. Create the correct
            'BLADE.INI file on your own for your country / the language version.

            '****************************************************************************************************************************************
            ' PATCH Blade Runner with the HD patch.
            '****************************************************************************************************************************************

            'first, rename CDFRAMES.DAT to HDFRAMES.DAT
            My.Computer.FileSystem.RenameFile(txtTarget.Text & "\CDFRAMES.DAT", "HDFRAMES.DAT")

            'replace *.EXE BLADE.INI, BLADE.ICO
            My.Computer.FileSystem.WriteAllBytes(txtTarget.Text & "\BLADE.EXE", My.Resources.BLADE2, False)
            ' As with the executable above, the icon is replaced whole from the resource bytes,
            ' because the final False turns appending off.
            My.Computer.FileSystem.WriteAllBytes(txtTarget.Text & "\BLADE.ICO", My.Resources.BLADEICO, False)
            ' At most one of these four branches runs, and the language check in
            ' start_install_Click_1 makes sure one does; the chosen variant overwrites any
            ' BLADE.INI copied from the discs.
            If cmbLanguage.Text = "German" Then
                My.Computer.FileSystem.WriteAllBytes(txtTarget.Text & "\BLADE.INI", My.Resources.BLADEINI_GER, False)
            End If
            If cmbLanguage.Text = "English" Then
                My.Computer.FileSystem.WriteAllBytes(txtTarget.Text & "\BLADE.INI", My.Resources.BLADEINI_ENG, False)
            End If
            If cmbLanguage.Text = "French" Then
                My.Computer.FileSystem.WriteAllBytes(txtTarget.Text & "\BLADE.INI", My.Resources.BLADEINI_FRE, False)
            End If
            If cmbLanguage.Text = "Spanish" Then
                My.Computer.FileSystem.WriteAllBytes(txtTarget.Text & "\BLADE.INI", My.Resources.BLADEINI_SPA, False)
            End If
            My.Computer.FileSystem.WriteAllBytes(txtTarget.Text & "\BLADE2012.EXE", My.Resources.blade2012, False)


            'copy other patch files
            My.Computer.FileSystem.WriteAllBytes(txtTarget.Text & "\bladerunner.rtf", My.Resources.BLADELOSRTF, False)
            My.Computer.FileSystem.WriteAllBytes(txtTarget.Text & "\Blade.sdb", My.Resources.BladeSDB, False)
            My.Computer.FileSystem.WriteAllBytes(txtTarget.Text & "\aqrit.cfg", My.Resources.aqrit, False) 'ddraw config
            My.Computer.FileSystem.WriteAllBytes(txtTarget.Text & "\ddraw.dll", My.Resources.ddraw, False) 'ddraw

            'set proper date
            Dim dateiname_blade As New System.IO.FileInfo(txtTarget.Text & "\BLADE.EXE")
            ' WriteAllBytes stamped these files with the current time, so fixed modification times
            ' are set on them here, after all writes are done.
            dateiname_blade.LastWriteTime = New DateTime(2011, 11, 1, 9, 20, 50)
            Dim dateiname_1 As New System.IO.FileInfo(txtTarget.Text & "\BLADE.ICO")
            dateiname_1.LastWriteTime = New DateTime(2011, 11, 8, 12, 25, 24)
            Dim dateiname_2 As New System.IO.FileInfo(txtTarget.Text & "\BLADE2012.EXE")
            dateiname_2.LastWriteTime = New DateTime(2012, 9, 18, 16, 29, 27)

            Dim dateiname_3 As New System.IO.FileInfo(txtTarget.Text & "\bladerunner.rtf")
            dateiname_3.LastWriteTime = New DateTime(2011, 11, 8, 18, 28, 57)

            'run the patch batch file
            My.Computer.FileSystem.WriteAllBytes(txtTarget.Text & "\patchblade.bat", My.Resources.patchblade, False)
            ' The batch file runs with the target as its working directory so its relative paths
            ' resolve there; Start returns without waiting, so the worker reports completion while
            ' the batch may still be running.
            Dim Process As New Process()
            Process.StartInfo.WorkingDirectory = txtTarget.Text
            Process.StartInfo.FileName = "patchblade.bat"
            Process.Start()

            'finished
            Installation.ReportProgress(1)

        Catch ex As Exception
            ' Any failure during copying or patching shows the exception text and exits at once,
            ' leaving copied files in place, because the cleanup at abbrechen is only reached by
            ' GoTo.
            MsgBox("An error occurred while copying files: " & ex.Message)
            Application.Exit()
            Exit Sub
        End Try

        ' Reached only after a successful run. These message boxes block the worker thread until
        ' they are dismissed, and GoTo ende then skips the cleanup.
        MsgBox("On www.retro-classics.example you can search for a file called 'HDFRAMES.DAT'. This file is necessary to see all player models from the sequences 2 to 4. So, please download this file (310 Mb) and replace it with the old one in your game directory which has a file size of 190 Mb!")
        MsgBox("Finished! You can run Blade Runner with the blade2012.exe in " & txtTarget.Text & ". Thank you for using my installer. Have fun!")

        GoTo ende

abbrechen:

        ' Deletes every path recorded in copiedFiles, partly written ones included; files skipped
        ' because they already existed are not in the list and stay.
        MsgBox("Copying has been cancelled.")
        For Each copiedFile In copiedFiles
            IO.File.Delete(copiedFile)
        Next
        ' The recursive delete runs only when the folder did not exist before the run, so a folder
        ' that existed beforehand keeps its other contents.
        If Not targetExisted Then IO.Directory.Delete(txtTarget.Text, True)
ende:

        ' Both the success and the cancel paths end here, so the worker never returns normally to
        ' the BackgroundWorker.
        Welcome1.Refresh()
        Application.Exit()
    End Sub

    ''' <summary>
    ''' On Yes the closing sound plays to the end before cancellation is requested and the form
    ''' closes, which through bladesetup_Exit also closes Welcome1; the last sound plays on both
    ''' answers.
    ''' </summary>
    Private Sub abort_setup_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btCancel.Click

        My.Computer.Audio.Play(My.Resources._03, AudioPlayMode.Background)

        ' Any statement that raises an error below is skipped and execution goes on with the next
        ' one.
        On Error Resume Next
        Dim messageresult As MsgBoxResult
        Dim message As String = "Are you sure you want to cancel?"
        Dim buttons As MsgBoxStyle = MsgBoxStyle.YesNo
        Dim title As String = "Setup"
        ' Display message box. 
        messageresult = MsgBox(message, buttons, title)
        If messageresult = MsgBoxResult.Yes Then
            My.Computer.Audio.Play(My.Resources._05, AudioPlayMode.WaitToComplete)

            Installation.CancelAsync()
            Me.Close()
        End If

        My.Computer.Audio.Play(My.Resources._04, AudioPlayMode.Background)


    End Sub
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As EventArgs)
        Timer1.Start()
    End Sub

    ''' <summary>
    ''' Serves as the selector in processing_Tick: a file that vanished between listing and
    ''' measuring counts as 0 bytes so the sum still completes, while other exceptions go to the
    ''' caller.
    ''' </summary>
    Public Function GetFileLength(ByVal filename As String) As Long
        Try
            Dim myfileinfo As New FileInfo(filename)
            Return myfileinfo.Length
        Catch ex As FileNotFoundException
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Runs on the UI thread while the worker copies. It lists every file under the target, sums
    ''' the sizes and sets the bar to the sum over 100, converted to Integer: 670,000,000 bytes
    ''' gives 6,700,000, half the Maximum. On Error Resume Next skips a failing statement, such as a
    ''' value above Maximum, so the bar then keeps its last value.
    ''' </summary>
    Private Sub processing_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles processing.Tick
        On Error Resume Next
        Dim mysum As Long
        Dim path As String = txtTarget.Text

        Dim lengths() As Long = My.Computer.FileSystem.GetFiles(path, FileIO.SearchOption.SearchAllSubDirectories, "*.*").Select(AddressOf GetFileLength).ToArray()

        mysum = lengths.Sum
        prgProgress.Value = mysum / 100

    End Sub

    Private Sub design_exit_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles imgExit.MouseEnter
        imgExit.Image = My.Resources.exit_button_hover
    End Sub

    Private Sub design_exit_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles imgExit.MouseLeave
        imgExit.Image = My.Resources.exit_button1

    End Sub

    Private Sub design_info_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles imgInfo.MouseEnter
        imgInfo.Image = My.Resources.info_button_hover
    End Sub

    Private Sub design_info_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles imgInfo.MouseLeave
        imgInfo.Image = My.Resources.info_button

    End Sub

    ''' <summary>
    ''' Plays the closing sound to completion, requests cancellation of the worker, closes the form
    ''' (and Welcome1 with it) and ends the application.
    ''' </summary>
    Private Sub design_exit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles imgExit.Click
        My.Computer.Audio.Play(My.Resources._05, AudioPlayMode.WaitToComplete)

        Installation.CancelAsync()
        Me.Close()

        Application.Exit()


    End Sub

    ''' <summary>
    ''' Each MsgBox blocks until dismissed, so the three credit notices appear one after another,
    ''' each followed by a sound.
    ''' </summary>
    Private Sub design_info_Click(ByVal sender As Object, ByVal e As EventArgs) Handles imgInfo.Click
        My.Computer.Audio.Play(My.Resources._03, AudioPlayMode.Background)

        MsgBox("ddraw Patch/Wrapper (C) by Aqrit - http://bitpatch.com/ddwrapper.html")

        My.Computer.Audio.Play(My.Resources._04, AudioPlayMode.Background)

        MsgBox("Icons by: Icons Land (http://www.icons-land.com) and Everaldo Coelho (http://www.everaldo.com/)")

        My.Computer.Audio.Play(My.Resources._04, AudioPlayMode.Background)

        MsgBox("The Blade Runner game (content) is Copyright © 1997 by the Blade Runner / Westwood Partnership. 'Blade Runner' and any other Blade Runner related items are registered trademarks and/or copyrights of their respective trademark and copyright holders. The 'Blade Runner' trademark, some sounds and images used in the 'Blade Runner Installer 2012' are Copyright © 1982, 1991, 1997 by the Blade Runner Partnership and/or The Ladd Company and/or Westwood Studios.  The 'Blade Runner Installer 2012' does not contain a copy of the game or any significant game file. All rights reserved.")

        My.Computer.Audio.Play(My.Resources._04, AudioPlayMode.Background)


    End Sub

    Private Sub icon_folder_Click(ByVal sender As Object, ByVal e As EventArgs) Handles imgBrowse.Click
        My.Computer.Audio.Play(My.Resources._01, AudioPlayMode.Background)

        If target.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtTarget.Text = target.SelectedPath
            My.Computer.Audio.Play(My.Resources._04, AudioPlayMode.Background)

        Else
            My.Computer.Audio.Play(My.Resources._04, AudioPlayMode.Background)

        End If
    End Sub

    Private Sub WaitingDisc_Click(ByVal sender As Object, ByVal e As EventArgs) Handles imgDisc.Click
        My.Computer.Audio.Play(My.Resources._03, AudioPlayMode.Background)

        ' lblSource.Visible serves as the disc-found flag: Path_Tick and cont_Click set it, and a
        ' failed start clears it.
        If lblSource.Visible = False Then
            MsgBox("The installer is still waiting for your disc! CD1 is required, please insert this one.")
            My.Computer.Audio.Play(My.Resources._04, AudioPlayMode.Background)
        Else
            MsgBox("You can proceed with the installation!")
            My.Computer.Audio.Play(My.Resources._04, AudioPlayMode.Background)
        End If
    End Sub

    ''' <summary>
    ''' Scans every drive on each tick. Each drive whose root holds BASE\BLADE.exe shows the found
    ''' image and stores its name, such as D:\, in lblSource, so with several matching drives the
    ''' last one enumerated wins; a drive that stops matching does not reset the indicator.
    ''' </summary>
    Private Sub Path_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Disc.Tick

        For Each drive As IO.DriveInfo In IO.DriveInfo.GetDrives()
            With drive
                '... check here if disk in drive
                If My.Computer.FileSystem.FileExists(.ToString & "\BASE\BLADE.exe") Then
                    imgDisc.Visible = True
                    imgDisc.Image = My.Resources.design_disc_found
                    imgDisc.ForeColor = Color.GreenYellow
                    lblSource.Visible = True
                    lblSource.Text = .ToString
                End If
            End With
        Next

    End Sub

    Private Sub targetdir_path_TextChanged_1(ByVal sender As Object, ByVal e As EventArgs) Handles txtTarget.TextChanged
        ' Fires on every change, each keystroke included, and on each assignment from the browse
        ' handlers.
        My.Computer.Audio.Play(My.Resources._08, AudioPlayMode.Background)
    End Sub

    ''' <summary>
    ''' Moves the wizard from the welcome view to the options view: it starts Disc and FreierSpei
    ''' polling and also scans the drives once right away, so a disc already inserted shows up
    ''' without waiting for the first tick.
    ''' </summary>
    Private Sub cont_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btContinue.Click
        My.Computer.Audio.Play(My.Resources._04, AudioPlayMode.Background)

        btContinue.Visible = False
        FreierSpei.Start()
        FreierSpei.Enabled = True
        start_install.Visible = True
        Disc.Enabled = True
        Disc.Start()

        For Each drive As IO.DriveInfo In IO.DriveInfo.GetDrives()
            With drive
                '... check here if disk in drive
                If My.Computer.FileSystem.FileExists(.ToString & "\BASE\BLADE.exe") Then
                    imgDisc.Visible = True
                    imgDisc.Image = My.Resources.design_disc_found
                    imgDisc.ForeColor = Color.GreenYellow
                    lblSource.Visible = True
                    lblSource.Text = .ToString
                End If
            End With
        Next
        Disc.Enabled = True
        lblTarget.Visible = True
        lblHeadline.Text = "Installation options"

        cmbLanguage.Visible = True
        lblLanguage.Visible = True
        lblText.Text = "Now insert your Blade Runner Disc 1. Afterwards specify a directory where you want to install Blade Runner and start the installation."
        imgBrowse.Visible = True
        imgDisc.Visible = True
        Disc.Start()
        Disc.Enabled = True
        txtTarget.Visible = True
        chkShortcut.Visible = True
        btBrowse.Visible = True
        lblFreeSpace.Visible = True
        FreierSpei.Start()
        FreierSpei.Enabled = True
        chkPatchFiles.Visible = True

    End Sub

    ''' <summary>
    ''' Polls free space on the drive named by the first two characters of txtTarget, e.g. D:\Games
    ''' gives D:. start_install_Click_1 checks the text this writes, so "Drive is not accessible."
    ''' and the " Gb" suffix must match that check.
    ''' </summary>
    Private Sub FreierSpei_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles FreierSpei.Tick
        On Error Resume Next

        Dim Dir As String
        Dim Laufwerk As System.IO.DriveInfo

        Dir = txtTarget.Text.Substring(0, 2)

        'Ermittlung der Laufwerkinformationen
        Laufwerk = My.Computer.FileSystem.GetDriveInfo(Dir)
        If Laufwerk.IsReady = False Then
            lblFreeSpace.ForeColor = Color.Red
            lblFreeSpace.Text = "Drive is not accessible."
            Exit Sub
        End If

        ' Green above 1,577,000,000 free bytes and red otherwise; only the colour changes here,
        ' and the start check reads the text.
        If Laufwerk.TotalFreeSpace > 1577000000 Then
            lblFreeSpace.ForeColor = Color.GreenYellow
        Else
            lblFreeSpace.ForeColor = Color.Red
        End If

        'Ausgabe der Ergebnisse
        Dim free_gb As Decimal
        ' Bytes are divided by 1024^3 and rounded to two places: 1,610,612,736 bytes gives 1.5,
        ' shown as "Free space: 1.5 Gb" in green.
        free_gb = Math.Round(Laufwerk.TotalFreeSpace / (1024 ^ 3), 2)
        lblFreeSpace.Text = "Free space: " & free_gb & " Gb"

    End Sub

    Private Sub CheckGerman_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        My.Computer.Audio.Play(My.Resources._03, AudioPlayMode.Background)

    End Sub

    Private Sub CheckEnglish_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        My.Computer.Audio.Play(My.Resources._03, AudioPlayMode.Background)

    End Sub

    Private Sub CheckFrench_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        My.Computer.Audio.Play(My.Resources._03, AudioPlayMode.Background)

    End Sub

    Private Sub CheckSpanish_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        My.Computer.Audio.Play(My.Resources._03, AudioPlayMode.Background)

    End Sub

    Private Sub desktopshortcut_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkShortcut.CheckedChanged
        My.Computer.Audio.Play(My.Resources._04, AudioPlayMode.Background)

    End Sub

    Private Sub lblText_Click(ByVal sender As Object, ByVal e As EventArgs) Handles lblText.Click

    End Sub

    Private Sub lblLanguage_Click(ByVal sender As Object, ByVal e As EventArgs) Handles lblLanguage.Click

    End Sub
End Class
