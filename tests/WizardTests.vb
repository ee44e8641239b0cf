Public Class WizardTests

    <Fact>
    Public Sub StartOpensTheWelcomePageCentred()
        Dim form = TestApplication.Start()
        Try
            Assert.Equal("Welcome", form.lblHeadline.Text)
            Assert.True(form.btContinue.Visible And form.btCancel.Visible)
            Assert.False(form.txtTarget.Visible)
            Assert.Equal(FormBorderStyle.None, form.FormBorderStyle)
            Dim screen = System.Windows.Forms.Screen.FromControl(form).WorkingArea
            Dim centred = screen.Left + (screen.Width - form.Width) \ 2
            Assert.InRange(form.Left, centred - 1, centred + 1)
        Finally
            form.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub DraggingMovesTheFormByTheCursorsTravel()
        Dim form = TestApplication.Start()
        Try
            Dim start = form.Location
            Cursor.Position = start + New Size(100, 50)
            Pump()
            form.GetType().GetMethod("OnMouseDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(form, {New MouseEventArgs(MouseButtons.Left, 1, 100, 50, 0)})
            Cursor.Position = start + New Size(140, 80)
            Pump()
            form.GetType().GetMethod("OnMouseMove", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(form, {New MouseEventArgs(MouseButtons.Left, 0, 140, 80, 0)})
            Assert.Equal(start + New Size(40, 30), form.Location)
        Finally
            form.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub NextShowsTheOptionsPage()
        Dim form = TestApplication.Start()
        Try
            form.btContinue.PerformClick()
            Assert.Equal("Installation options", form.lblHeadline.Text)
            Assert.False(form.btContinue.Visible)
            Assert.True(form.cmbLanguage.Visible And form.txtTarget.Visible And form.chkShortcut.Visible And form.chkPatchFiles.Visible And form.lblFreeSpace.Visible And form.imgDisc.Visible And form.start_install.Visible)
            Assert.True(form.Disc.Enabled And form.FreierSpei.Enabled)
        Finally
            form.Dispose()
        End Try
    End Sub
End Class
