<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class bladesetup
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(bladesetup))
        Me.sourcedir = New System.Windows.Forms.FolderBrowserDialog()
        Me.btBrowse = New System.Windows.Forms.Button()
        Me.lblTarget = New System.Windows.Forms.Label()
        Me.target = New System.Windows.Forms.FolderBrowserDialog()
        Me.lblProgress = New System.Windows.Forms.Label()
        Me.Installation = New System.ComponentModel.BackgroundWorker()
        Me.prgProgress = New System.Windows.Forms.ProgressBar()
        Me.start_install = New System.Windows.Forms.Button()
        Me.btCancel = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Disc = New System.Windows.Forms.Timer(Me.components)
        Me.processing = New System.Windows.Forms.Timer(Me.components)
        Me.imgInfo = New System.Windows.Forms.PictureBox()
        Me.imgExit = New System.Windows.Forms.PictureBox()
        Me.design_name = New System.Windows.Forms.Label()
        Me.lblText = New System.Windows.Forms.Label()
        Me.lblHeadline = New System.Windows.Forms.Label()
        Me.imgDisc = New System.Windows.Forms.PictureBox()
        Me.lblSource = New System.Windows.Forms.Label()
        Me.imgBrowse = New System.Windows.Forms.PictureBox()
        Me.txtTarget = New System.Windows.Forms.TextBox()
        Me.btContinue = New System.Windows.Forms.Button()
        Me.FreierSpei = New System.Windows.Forms.Timer(Me.components)
        Me.lblFreeSpace = New System.Windows.Forms.Label()
        Me.chkShortcut = New System.Windows.Forms.CheckBox()
        Me.chkPatchFiles = New System.Windows.Forms.CheckBox()
        Me.lblLanguage = New System.Windows.Forms.Label()
        Me.cmbLanguage = New System.Windows.Forms.ComboBox()
        CType(Me.imgInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgExit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgDisc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgBrowse, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btBrowse
        '
        Me.btBrowse.BackColor = System.Drawing.Color.White
        Me.btBrowse.BackgroundImage = CType(resources.GetObject("btBrowse.BackgroundImage"), System.Drawing.Image)
        Me.btBrowse.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btBrowse.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btBrowse.ForeColor = System.Drawing.Color.White
        Me.btBrowse.Location = New System.Drawing.Point(228, 284)
        Me.btBrowse.Name = "btBrowse"
        Me.btBrowse.Size = New System.Drawing.Size(91, 32)
        Me.btBrowse.TabIndex = 7
        Me.btBrowse.Text = "Browse ..."
        Me.btBrowse.UseVisualStyleBackColor = False
        Me.btBrowse.Visible = False
        '
        'lblTarget
        '
        Me.lblTarget.AutoSize = True
        Me.lblTarget.BackColor = System.Drawing.Color.Transparent
        Me.lblTarget.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTarget.ForeColor = System.Drawing.Color.White
        Me.lblTarget.Location = New System.Drawing.Point(248, 232)
        Me.lblTarget.Name = "lblTarget"
        Me.lblTarget.Size = New System.Drawing.Size(119, 16)
        Me.lblTarget.TabIndex = 6
        Me.lblTarget.Text = "Target directory"
        Me.lblTarget.Visible = False
        '
        'lblProgress
        '
        Me.lblProgress.AutoSize = True
        Me.lblProgress.BackColor = System.Drawing.Color.Transparent
        Me.lblProgress.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgress.ForeColor = System.Drawing.Color.White
        Me.lblProgress.Location = New System.Drawing.Point(9, 332)
        Me.lblProgress.Name = "lblProgress"
        Me.lblProgress.Size = New System.Drawing.Size(231, 15)
        Me.lblProgress.TabIndex = 10
        Me.lblProgress.Text = "(C) 2013 by Sample Author | www.retro-classics.example"
        '
        'prgProgress
        '
        Me.prgProgress.Location = New System.Drawing.Point(227, 327)
        Me.prgProgress.MarqueeAnimationSpeed = 5
        Me.prgProgress.Name = "prgProgress"
        Me.prgProgress.Size = New System.Drawing.Size(450, 24)
        Me.prgProgress.TabIndex = 13
        Me.prgProgress.Value = 100
        Me.prgProgress.Visible = False
        '
        'start_install
        '
        Me.start_install.BackgroundImage = CType(resources.GetObject("start_install.BackgroundImage"), System.Drawing.Image)
        Me.start_install.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.start_install.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.start_install.ForeColor = System.Drawing.Color.White
        Me.start_install.Location = New System.Drawing.Point(505, 284)
        Me.start_install.Name = "start_install"
        Me.start_install.Size = New System.Drawing.Size(91, 32)
        Me.start_install.TabIndex = 15
        Me.start_install.Text = "Install"
        Me.start_install.UseVisualStyleBackColor = True
        Me.start_install.Visible = False
        '
        'btCancel
        '
        Me.btCancel.BackgroundImage = CType(resources.GetObject("btCancel.BackgroundImage"), System.Drawing.Image)
        Me.btCancel.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btCancel.ForeColor = System.Drawing.Color.White
        Me.btCancel.Location = New System.Drawing.Point(602, 284)
        Me.btCancel.Name = "btCancel"
        Me.btCancel.Size = New System.Drawing.Size(75, 32)
        Me.btCancel.TabIndex = 16
        Me.btCancel.Text = "Cancel"
        Me.btCancel.UseVisualStyleBackColor = True
        '
        'Timer1
        '
        Me.Timer1.Interval = 10000
        '
        'Disc
        '
        Me.Disc.Interval = 1000
        '
        'processing
        '
        Me.processing.Interval = 10
        '
        'imgInfo
        '
        Me.imgInfo.BackColor = System.Drawing.Color.Transparent
        Me.imgInfo.Image = My.Resources.Resources.info_button
        Me.imgInfo.Location = New System.Drawing.Point(618, 0)
        Me.imgInfo.Name = "imgInfo"
        Me.imgInfo.Size = New System.Drawing.Size(32, 32)
        Me.imgInfo.TabIndex = 41
        Me.imgInfo.TabStop = False
        '
        'imgExit
        '
        Me.imgExit.BackColor = System.Drawing.Color.Transparent
        Me.imgExit.Image = My.Resources.Resources.exit_button1
        Me.imgExit.Location = New System.Drawing.Point(650, 1)
        Me.imgExit.Name = "imgExit"
        Me.imgExit.Size = New System.Drawing.Size(32, 32)
        Me.imgExit.TabIndex = 39
        Me.imgExit.TabStop = False
        '
        'design_name
        '
        Me.design_name.AutoSize = True
        Me.design_name.BackColor = System.Drawing.Color.Transparent
        Me.design_name.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.design_name.ForeColor = System.Drawing.Color.White
        Me.design_name.Location = New System.Drawing.Point(38, 9)
        Me.design_name.Name = "design_name"
        Me.design_name.Size = New System.Drawing.Size(159, 15)
        Me.design_name.TabIndex = 38
        Me.design_name.Text = "Blade Runner # Installer 2.5"
        '
        'lblText
        '
        Me.lblText.AutoEllipsis = True
        Me.lblText.BackColor = System.Drawing.Color.Transparent
        Me.lblText.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblText.ForeColor = System.Drawing.Color.Gainsboro
        Me.lblText.Location = New System.Drawing.Point(228, 76)
        Me.lblText.Name = "lblText"
        Me.lblText.Size = New System.Drawing.Size(449, 152)
        Me.lblText.TabIndex = 44
        Me.lblText.Text = resources.GetString("lblText.Text")
        '
        'lblHeadline
        '
        Me.lblHeadline.AutoSize = True
        Me.lblHeadline.BackColor = System.Drawing.Color.Transparent
        Me.lblHeadline.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeadline.ForeColor = System.Drawing.Color.White
        Me.lblHeadline.Location = New System.Drawing.Point(226, 43)
        Me.lblHeadline.Name = "lblHeadline"
        Me.lblHeadline.Size = New System.Drawing.Size(101, 25)
        Me.lblHeadline.TabIndex = 42
        Me.lblHeadline.Text = "Welcome"
        '
        'imgDisc
        '
        Me.imgDisc.BackColor = System.Drawing.Color.Transparent
        Me.imgDisc.Image = My.Resources.Resources.design_disc_waiting
        Me.imgDisc.Location = New System.Drawing.Point(605, 247)
        Me.imgDisc.Name = "imgDisc"
        Me.imgDisc.Size = New System.Drawing.Size(32, 32)
        Me.imgDisc.TabIndex = 48
        Me.imgDisc.TabStop = False
        Me.imgDisc.Visible = False
        '
        'lblSource
        '
        Me.lblSource.AutoSize = True
        Me.lblSource.BackColor = System.Drawing.Color.Transparent
        Me.lblSource.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSource.ForeColor = System.Drawing.Color.GreenYellow
        Me.lblSource.Location = New System.Drawing.Point(636, 248)
        Me.lblSource.Name = "lblSource"
        Me.lblSource.Size = New System.Drawing.Size(43, 29)
        Me.lblSource.TabIndex = 47
        Me.lblSource.Text = "C:\"
        Me.lblSource.Visible = False
        '
        'imgBrowse
        '
        Me.imgBrowse.BackColor = System.Drawing.Color.Transparent
        Me.imgBrowse.Image = My.Resources.Resources.ordner
        Me.imgBrowse.Location = New System.Drawing.Point(229, 232)
        Me.imgBrowse.Name = "imgBrowse"
        Me.imgBrowse.Size = New System.Drawing.Size(16, 16)
        Me.imgBrowse.TabIndex = 49
        Me.imgBrowse.TabStop = False
        Me.imgBrowse.Visible = False
        '
        'txtTarget
        '
        Me.txtTarget.BackColor = System.Drawing.Color.DimGray
        Me.txtTarget.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTarget.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTarget.ForeColor = System.Drawing.Color.White
        Me.txtTarget.Location = New System.Drawing.Point(229, 254)
        Me.txtTarget.Name = "txtTarget"
        Me.txtTarget.Size = New System.Drawing.Size(367, 26)
        Me.txtTarget.TabIndex = 50
        Me.txtTarget.Text = "D:\Blade Runner"
        Me.txtTarget.Visible = False
        '
        'btContinue
        '
        Me.btContinue.BackgroundImage = CType(resources.GetObject("btContinue.BackgroundImage"), System.Drawing.Image)
        Me.btContinue.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btContinue.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btContinue.ForeColor = System.Drawing.Color.White
        Me.btContinue.Location = New System.Drawing.Point(505, 284)
        Me.btContinue.Name = "btContinue"
        Me.btContinue.Size = New System.Drawing.Size(91, 32)
        Me.btContinue.TabIndex = 51
        Me.btContinue.Text = "Next"
        Me.btContinue.UseVisualStyleBackColor = True
        '
        'FreierSpei
        '
        Me.FreierSpei.Interval = 1000
        '
        'lblFreeSpace
        '
        Me.lblFreeSpace.AutoSize = True
        Me.lblFreeSpace.BackColor = System.Drawing.Color.Transparent
        Me.lblFreeSpace.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFreeSpace.ForeColor = System.Drawing.Color.White
        Me.lblFreeSpace.Location = New System.Drawing.Point(467, 235)
        Me.lblFreeSpace.Name = "lblFreeSpace"
        Me.lblFreeSpace.Size = New System.Drawing.Size(82, 15)
        Me.lblFreeSpace.TabIndex = 52
        Me.lblFreeSpace.Text = "Please wait ..."
        Me.lblFreeSpace.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblFreeSpace.Visible = False
        '
        'chkShortcut
        '
        Me.chkShortcut.AutoSize = True
        Me.chkShortcut.BackColor = System.Drawing.Color.Transparent
        Me.chkShortcut.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkShortcut.ForeColor = System.Drawing.Color.White
        Me.chkShortcut.Location = New System.Drawing.Point(233, 158)
        Me.chkShortcut.Name = "chkShortcut"
        Me.chkShortcut.Size = New System.Drawing.Size(164, 19)
        Me.chkShortcut.TabIndex = 53
        Me.chkShortcut.Text = "Create a desktop shortcut"
        Me.chkShortcut.UseVisualStyleBackColor = False
        Me.chkShortcut.Visible = False
        '
        'chkPatchFiles
        '
        Me.chkPatchFiles.AutoSize = True
        Me.chkPatchFiles.BackColor = System.Drawing.Color.Transparent
        Me.chkPatchFiles.Checked = True
        Me.chkPatchFiles.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPatchFiles.Enabled = False
        Me.chkPatchFiles.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPatchFiles.ForeColor = System.Drawing.Color.White
        Me.chkPatchFiles.Location = New System.Drawing.Point(403, 158)
        Me.chkPatchFiles.Name = "chkPatchFiles"
        Me.chkPatchFiles.Size = New System.Drawing.Size(127, 19)
        Me.chkPatchFiles.TabIndex = 54
        Me.chkPatchFiles.Text = "Apply patched files"
        Me.chkPatchFiles.UseVisualStyleBackColor = False
        Me.chkPatchFiles.Visible = False
        '
        'lblLanguage
        '
        Me.lblLanguage.AutoSize = True
        Me.lblLanguage.BackColor = System.Drawing.Color.Transparent
        Me.lblLanguage.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLanguage.ForeColor = System.Drawing.Color.White
        Me.lblLanguage.Location = New System.Drawing.Point(231, 198)
        Me.lblLanguage.Name = "lblLanguage"
        Me.lblLanguage.Size = New System.Drawing.Size(66, 15)
        Me.lblLanguage.TabIndex = 59
        Me.lblLanguage.Text = "Language:"
        Me.lblLanguage.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblLanguage.Visible = False
        '
        'cmbLanguage
        '
        Me.cmbLanguage.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbLanguage.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbLanguage.ForeColor = System.Drawing.Color.Gray
        Me.cmbLanguage.FormattingEnabled = True
        Me.cmbLanguage.Items.AddRange(New Object() {"German", "English", "French", "Spanish"})
        Me.cmbLanguage.Location = New System.Drawing.Point(303, 195)
        Me.cmbLanguage.Name = "cmbLanguage"
        Me.cmbLanguage.Size = New System.Drawing.Size(121, 24)
        Me.cmbLanguage.TabIndex = 60
        Me.cmbLanguage.Visible = False
        '
        'bladesetup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImage = My.Resources.Resources.background1
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(683, 357)
        Me.Controls.Add(Me.cmbLanguage)
        Me.Controls.Add(Me.lblLanguage)
        Me.Controls.Add(Me.chkPatchFiles)
        Me.Controls.Add(Me.chkShortcut)
        Me.Controls.Add(Me.lblFreeSpace)
        Me.Controls.Add(Me.btContinue)
        Me.Controls.Add(Me.btCancel)
        Me.Controls.Add(Me.prgProgress)
        Me.Controls.Add(Me.txtTarget)
        Me.Controls.Add(Me.imgBrowse)
        Me.Controls.Add(Me.imgDisc)
        Me.Controls.Add(Me.lblSource)
        Me.Controls.Add(Me.lblProgress)
        Me.Controls.Add(Me.lblText)
        Me.Controls.Add(Me.lblHeadline)
        Me.Controls.Add(Me.imgInfo)
        Me.Controls.Add(Me.imgExit)
        Me.Controls.Add(Me.design_name)
        Me.Controls.Add(Me.start_install)
        Me.Controls.Add(Me.btBrowse)
        Me.Controls.Add(Me.lblTarget)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "bladesetup"
        Me.Opacity = 0.96R
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Blade Runner Installer 2012 by Dalverio / Sample Author"
        CType(Me.imgInfo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgExit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgDisc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgBrowse, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents sourcedir As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents btBrowse As System.Windows.Forms.Button
    Friend WithEvents lblTarget As System.Windows.Forms.Label
    Friend WithEvents target As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents lblProgress As System.Windows.Forms.Label
    Friend WithEvents Installation As System.ComponentModel.BackgroundWorker
    Friend WithEvents prgProgress As System.Windows.Forms.ProgressBar
    Friend WithEvents start_install As System.Windows.Forms.Button
    Friend WithEvents btCancel As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Disc As System.Windows.Forms.Timer
    Friend WithEvents processing As System.Windows.Forms.Timer
    Friend WithEvents imgInfo As System.Windows.Forms.PictureBox
    Friend WithEvents imgExit As System.Windows.Forms.PictureBox
    Friend WithEvents design_name As System.Windows.Forms.Label
    Friend WithEvents lblText As System.Windows.Forms.Label
    Friend WithEvents lblHeadline As System.Windows.Forms.Label
    Friend WithEvents imgDisc As System.Windows.Forms.PictureBox
    Friend WithEvents lblSource As System.Windows.Forms.Label
    Friend WithEvents imgBrowse As System.Windows.Forms.PictureBox
    Friend WithEvents txtTarget As System.Windows.Forms.TextBox
    Friend WithEvents btContinue As System.Windows.Forms.Button
    Friend WithEvents FreierSpei As System.Windows.Forms.Timer
    Friend WithEvents lblFreeSpace As System.Windows.Forms.Label
    Friend WithEvents chkShortcut As System.Windows.Forms.CheckBox
    Friend WithEvents chkPatchFiles As System.Windows.Forms.CheckBox
    Friend WithEvents lblLanguage As System.Windows.Forms.Label
    Friend WithEvents cmbLanguage As System.Windows.Forms.ComboBox

End Class
