<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Options
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Options))
        Me.pnlControlBar = New System.Windows.Forms.Panel
        Me.controlClose = New System.Windows.Forms.Button
        Me.lblApplicationName = New System.Windows.Forms.Label
        Me.grpPSPLoc = New System.Windows.Forms.GroupBox
        Me.btnBrowse = New System.Windows.Forms.Button
        Me.txtPSPVideoLocation = New System.Windows.Forms.TextBox
        Me.dlgGetPSPVideoDir = New System.Windows.Forms.FolderBrowserDialog
        Me.btnOK = New System.Windows.Forms.Button
        Me.rdbTheme0 = New System.Windows.Forms.RadioButton
        Me.rdbTheme1 = New System.Windows.Forms.RadioButton
        Me.rdbTheme3 = New System.Windows.Forms.RadioButton
        Me.rdbTheme2 = New System.Windows.Forms.RadioButton
        Me.grpThemes = New System.Windows.Forms.GroupBox
        Me.cbxEnableCustomTheme = New System.Windows.Forms.CheckBox
        Me.grpCustomTheme = New System.Windows.Forms.GroupBox
        Me.pnlColourPreview = New System.Windows.Forms.Panel
        Me.cbxNoToolbar = New System.Windows.Forms.CheckBox
        Me.cbxNoControl = New System.Windows.Forms.CheckBox
        Me.btnColorPicker = New System.Windows.Forms.Button
        Me.btnBrowseToobar = New System.Windows.Forms.Button
        Me.btnBrowseControlBar = New System.Windows.Forms.Button
        Me.btnBrowseBG = New System.Windows.Forms.Button
        Me.txtCustomToolbar = New System.Windows.Forms.TextBox
        Me.txtCustomControl = New System.Windows.Forms.TextBox
        Me.txtCustomBG = New System.Windows.Forms.TextBox
        Me.rdbTheme7 = New System.Windows.Forms.RadioButton
        Me.rdbTheme6 = New System.Windows.Forms.RadioButton
        Me.rdbTheme5 = New System.Windows.Forms.RadioButton
        Me.rdbTheme4 = New System.Windows.Forms.RadioButton
        Me.dlgFontColour = New System.Windows.Forms.ColorDialog
        Me.dlgCustomBG = New System.Windows.Forms.OpenFileDialog
        Me.dlgCustomControl = New System.Windows.Forms.OpenFileDialog
        Me.dlgCustomToolbar = New System.Windows.Forms.OpenFileDialog
        Me.cbxStartupUpdateCheck = New System.Windows.Forms.CheckBox
        Me.pnlControlBar.SuspendLayout()
        Me.grpPSPLoc.SuspendLayout()
        Me.grpThemes.SuspendLayout()
        Me.grpCustomTheme.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlControlBar
        '
        Me.pnlControlBar.BackColor = System.Drawing.Color.Transparent
        Me.pnlControlBar.BackgroundImage = CType(resources.GetObject("pnlControlBar.BackgroundImage"), System.Drawing.Image)
        Me.pnlControlBar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlControlBar.Controls.Add(Me.controlClose)
        Me.pnlControlBar.Controls.Add(Me.lblApplicationName)
        Me.pnlControlBar.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlControlBar.Location = New System.Drawing.Point(0, 0)
        Me.pnlControlBar.Name = "pnlControlBar"
        Me.pnlControlBar.Size = New System.Drawing.Size(431, 30)
        Me.pnlControlBar.TabIndex = 1
        '
        'controlClose
        '
        Me.controlClose.BackColor = System.Drawing.Color.Transparent
        Me.controlClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.controlClose.Dock = System.Windows.Forms.DockStyle.Right
        Me.controlClose.FlatAppearance.BorderSize = 0
        Me.controlClose.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.controlClose.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.controlClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.controlClose.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.controlClose.ForeColor = System.Drawing.Color.White
        Me.controlClose.Location = New System.Drawing.Point(406, 0)
        Me.controlClose.Margin = New System.Windows.Forms.Padding(0)
        Me.controlClose.Name = "controlClose"
        Me.controlClose.Size = New System.Drawing.Size(25, 30)
        Me.controlClose.TabIndex = 3
        Me.controlClose.Text = "x"
        Me.controlClose.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.controlClose.UseVisualStyleBackColor = False
        '
        'lblApplicationName
        '
        Me.lblApplicationName.AutoSize = True
        Me.lblApplicationName.BackColor = System.Drawing.Color.Transparent
        Me.lblApplicationName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblApplicationName.ForeColor = System.Drawing.Color.White
        Me.lblApplicationName.Location = New System.Drawing.Point(7, 8)
        Me.lblApplicationName.Name = "lblApplicationName"
        Me.lblApplicationName.Size = New System.Drawing.Size(229, 13)
        Me.lblApplicationName.TabIndex = 0
        Me.lblApplicationName.Text = "Welmeria PSP Video Converter - Options"
        '
        'grpPSPLoc
        '
        Me.grpPSPLoc.BackColor = System.Drawing.Color.Transparent
        Me.grpPSPLoc.Controls.Add(Me.btnBrowse)
        Me.grpPSPLoc.Controls.Add(Me.txtPSPVideoLocation)
        Me.grpPSPLoc.ForeColor = System.Drawing.Color.Black
        Me.grpPSPLoc.Location = New System.Drawing.Point(12, 44)
        Me.grpPSPLoc.Name = "grpPSPLoc"
        Me.grpPSPLoc.Size = New System.Drawing.Size(407, 51)
        Me.grpPSPLoc.TabIndex = 2
        Me.grpPSPLoc.TabStop = False
        Me.grpPSPLoc.Text = "Default PSP Drive"
        '
        'btnBrowse
        '
        Me.btnBrowse.ForeColor = System.Drawing.Color.Black
        Me.btnBrowse.Location = New System.Drawing.Point(337, 17)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(64, 23)
        Me.btnBrowse.TabIndex = 1
        Me.btnBrowse.Text = "Browse"
        Me.btnBrowse.UseVisualStyleBackColor = True
        '
        'txtPSPVideoLocation
        '
        Me.txtPSPVideoLocation.Location = New System.Drawing.Point(6, 19)
        Me.txtPSPVideoLocation.Name = "txtPSPVideoLocation"
        Me.txtPSPVideoLocation.ReadOnly = True
        Me.txtPSPVideoLocation.Size = New System.Drawing.Size(325, 20)
        Me.txtPSPVideoLocation.TabIndex = 0
        Me.txtPSPVideoLocation.Text = "Click 'Browse' to select the location of the video folder on your PSP"
        '
        'btnOK
        '
        Me.btnOK.BackColor = System.Drawing.Color.Transparent
        Me.btnOK.ForeColor = System.Drawing.Color.Black
        Me.btnOK.Location = New System.Drawing.Point(344, 386)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 4
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'rdbTheme0
        '
        Me.rdbTheme0.AutoSize = True
        Me.rdbTheme0.BackColor = System.Drawing.Color.Transparent
        Me.rdbTheme0.ForeColor = System.Drawing.Color.White
        Me.rdbTheme0.Image = CType(resources.GetObject("rdbTheme0.Image"), System.Drawing.Image)
        Me.rdbTheme0.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.rdbTheme0.Location = New System.Drawing.Point(16, 23)
        Me.rdbTheme0.Name = "rdbTheme0"
        Me.rdbTheme0.Size = New System.Drawing.Size(89, 56)
        Me.rdbTheme0.TabIndex = 5
        Me.rdbTheme0.Text = "Waves"
        Me.rdbTheme0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rdbTheme0.UseVisualStyleBackColor = False
        '
        'rdbTheme1
        '
        Me.rdbTheme1.AutoSize = True
        Me.rdbTheme1.BackColor = System.Drawing.Color.Transparent
        Me.rdbTheme1.ForeColor = System.Drawing.Color.White
        Me.rdbTheme1.Image = CType(resources.GetObject("rdbTheme1.Image"), System.Drawing.Image)
        Me.rdbTheme1.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.rdbTheme1.Location = New System.Drawing.Point(16, 85)
        Me.rdbTheme1.Name = "rdbTheme1"
        Me.rdbTheme1.Size = New System.Drawing.Size(89, 56)
        Me.rdbTheme1.TabIndex = 6
        Me.rdbTheme1.Text = "Grey-Dient"
        Me.rdbTheme1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rdbTheme1.UseVisualStyleBackColor = False
        '
        'rdbTheme3
        '
        Me.rdbTheme3.AutoSize = True
        Me.rdbTheme3.BackColor = System.Drawing.Color.Transparent
        Me.rdbTheme3.ForeColor = System.Drawing.Color.White
        Me.rdbTheme3.Image = CType(resources.GetObject("rdbTheme3.Image"), System.Drawing.Image)
        Me.rdbTheme3.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.rdbTheme3.Location = New System.Drawing.Point(111, 85)
        Me.rdbTheme3.Name = "rdbTheme3"
        Me.rdbTheme3.Size = New System.Drawing.Size(89, 56)
        Me.rdbTheme3.TabIndex = 7
        Me.rdbTheme3.Text = "Alien"
        Me.rdbTheme3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rdbTheme3.UseVisualStyleBackColor = False
        '
        'rdbTheme2
        '
        Me.rdbTheme2.AutoSize = True
        Me.rdbTheme2.BackColor = System.Drawing.Color.Transparent
        Me.rdbTheme2.ForeColor = System.Drawing.Color.White
        Me.rdbTheme2.Image = CType(resources.GetObject("rdbTheme2.Image"), System.Drawing.Image)
        Me.rdbTheme2.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.rdbTheme2.Location = New System.Drawing.Point(111, 23)
        Me.rdbTheme2.Name = "rdbTheme2"
        Me.rdbTheme2.Size = New System.Drawing.Size(89, 56)
        Me.rdbTheme2.TabIndex = 8
        Me.rdbTheme2.Text = "inGreenDient"
        Me.rdbTheme2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rdbTheme2.UseVisualStyleBackColor = False
        '
        'grpThemes
        '
        Me.grpThemes.BackColor = System.Drawing.Color.Transparent
        Me.grpThemes.Controls.Add(Me.cbxEnableCustomTheme)
        Me.grpThemes.Controls.Add(Me.grpCustomTheme)
        Me.grpThemes.Controls.Add(Me.rdbTheme7)
        Me.grpThemes.Controls.Add(Me.rdbTheme6)
        Me.grpThemes.Controls.Add(Me.rdbTheme5)
        Me.grpThemes.Controls.Add(Me.rdbTheme4)
        Me.grpThemes.Controls.Add(Me.rdbTheme3)
        Me.grpThemes.Controls.Add(Me.rdbTheme2)
        Me.grpThemes.Controls.Add(Me.rdbTheme0)
        Me.grpThemes.Controls.Add(Me.rdbTheme1)
        Me.grpThemes.ForeColor = System.Drawing.Color.Black
        Me.grpThemes.Location = New System.Drawing.Point(12, 101)
        Me.grpThemes.Name = "grpThemes"
        Me.grpThemes.Size = New System.Drawing.Size(407, 279)
        Me.grpThemes.TabIndex = 9
        Me.grpThemes.TabStop = False
        Me.grpThemes.Text = "Themes"
        '
        'cbxEnableCustomTheme
        '
        Me.cbxEnableCustomTheme.AutoSize = True
        Me.cbxEnableCustomTheme.Location = New System.Drawing.Point(282, 143)
        Me.cbxEnableCustomTheme.Name = "cbxEnableCustomTheme"
        Me.cbxEnableCustomTheme.Size = New System.Drawing.Size(119, 17)
        Me.cbxEnableCustomTheme.TabIndex = 10
        Me.cbxEnableCustomTheme.Text = "Use Custom Theme"
        Me.cbxEnableCustomTheme.UseVisualStyleBackColor = True
        '
        'grpCustomTheme
        '
        Me.grpCustomTheme.Controls.Add(Me.pnlColourPreview)
        Me.grpCustomTheme.Controls.Add(Me.cbxNoToolbar)
        Me.grpCustomTheme.Controls.Add(Me.cbxNoControl)
        Me.grpCustomTheme.Controls.Add(Me.btnColorPicker)
        Me.grpCustomTheme.Controls.Add(Me.btnBrowseToobar)
        Me.grpCustomTheme.Controls.Add(Me.btnBrowseControlBar)
        Me.grpCustomTheme.Controls.Add(Me.btnBrowseBG)
        Me.grpCustomTheme.Controls.Add(Me.txtCustomToolbar)
        Me.grpCustomTheme.Controls.Add(Me.txtCustomControl)
        Me.grpCustomTheme.Controls.Add(Me.txtCustomBG)
        Me.grpCustomTheme.ForeColor = System.Drawing.Color.Black
        Me.grpCustomTheme.Location = New System.Drawing.Point(6, 154)
        Me.grpCustomTheme.Name = "grpCustomTheme"
        Me.grpCustomTheme.Size = New System.Drawing.Size(395, 118)
        Me.grpCustomTheme.TabIndex = 13
        Me.grpCustomTheme.TabStop = False
        Me.grpCustomTheme.Text = "Create Custom Theme"
        '
        'pnlColourPreview
        '
        Me.pnlColourPreview.BackColor = System.Drawing.Color.White
        Me.pnlColourPreview.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlColourPreview.Location = New System.Drawing.Point(10, 89)
        Me.pnlColourPreview.Name = "pnlColourPreview"
        Me.pnlColourPreview.Size = New System.Drawing.Size(157, 23)
        Me.pnlColourPreview.TabIndex = 10
        '
        'cbxNoToolbar
        '
        Me.cbxNoToolbar.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbxNoToolbar.AutoSize = True
        Me.cbxNoToolbar.Location = New System.Drawing.Point(296, 63)
        Me.cbxNoToolbar.Name = "cbxNoToolbar"
        Me.cbxNoToolbar.Size = New System.Drawing.Size(43, 23)
        Me.cbxNoToolbar.TabIndex = 12
        Me.cbxNoToolbar.Text = "None"
        Me.cbxNoToolbar.UseVisualStyleBackColor = True
        '
        'cbxNoControl
        '
        Me.cbxNoControl.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbxNoControl.AutoSize = True
        Me.cbxNoControl.Location = New System.Drawing.Point(296, 37)
        Me.cbxNoControl.Name = "cbxNoControl"
        Me.cbxNoControl.Size = New System.Drawing.Size(43, 23)
        Me.cbxNoControl.TabIndex = 11
        Me.cbxNoControl.Text = "None"
        Me.cbxNoControl.UseVisualStyleBackColor = True
        '
        'btnColorPicker
        '
        Me.btnColorPicker.ForeColor = System.Drawing.Color.Black
        Me.btnColorPicker.Location = New System.Drawing.Point(173, 89)
        Me.btnColorPicker.Name = "btnColorPicker"
        Me.btnColorPicker.Size = New System.Drawing.Size(216, 23)
        Me.btnColorPicker.TabIndex = 8
        Me.btnColorPicker.Text = "Select Text Colour"
        Me.btnColorPicker.UseVisualStyleBackColor = True
        '
        'btnBrowseToobar
        '
        Me.btnBrowseToobar.ForeColor = System.Drawing.Color.Black
        Me.btnBrowseToobar.Location = New System.Drawing.Point(339, 63)
        Me.btnBrowseToobar.Name = "btnBrowseToobar"
        Me.btnBrowseToobar.Size = New System.Drawing.Size(50, 23)
        Me.btnBrowseToobar.TabIndex = 6
        Me.btnBrowseToobar.Text = "Browse"
        Me.btnBrowseToobar.UseVisualStyleBackColor = True
        '
        'btnBrowseControlBar
        '
        Me.btnBrowseControlBar.ForeColor = System.Drawing.Color.Black
        Me.btnBrowseControlBar.Location = New System.Drawing.Point(339, 37)
        Me.btnBrowseControlBar.Name = "btnBrowseControlBar"
        Me.btnBrowseControlBar.Size = New System.Drawing.Size(50, 23)
        Me.btnBrowseControlBar.TabIndex = 5
        Me.btnBrowseControlBar.Text = "Browse"
        Me.btnBrowseControlBar.UseVisualStyleBackColor = True
        '
        'btnBrowseBG
        '
        Me.btnBrowseBG.ForeColor = System.Drawing.Color.Black
        Me.btnBrowseBG.Location = New System.Drawing.Point(326, 13)
        Me.btnBrowseBG.Name = "btnBrowseBG"
        Me.btnBrowseBG.Size = New System.Drawing.Size(63, 23)
        Me.btnBrowseBG.TabIndex = 4
        Me.btnBrowseBG.Text = "Browse"
        Me.btnBrowseBG.UseVisualStyleBackColor = True
        '
        'txtCustomToolbar
        '
        Me.txtCustomToolbar.Location = New System.Drawing.Point(10, 65)
        Me.txtCustomToolbar.Name = "txtCustomToolbar"
        Me.txtCustomToolbar.ReadOnly = True
        Me.txtCustomToolbar.Size = New System.Drawing.Size(284, 20)
        Me.txtCustomToolbar.TabIndex = 3
        Me.txtCustomToolbar.Text = "Click Browse to select toolbar image"
        '
        'txtCustomControl
        '
        Me.txtCustomControl.Location = New System.Drawing.Point(10, 39)
        Me.txtCustomControl.Name = "txtCustomControl"
        Me.txtCustomControl.ReadOnly = True
        Me.txtCustomControl.Size = New System.Drawing.Size(284, 20)
        Me.txtCustomControl.TabIndex = 2
        Me.txtCustomControl.Text = "Click Browse to select Control image"
        '
        'txtCustomBG
        '
        Me.txtCustomBG.Location = New System.Drawing.Point(10, 13)
        Me.txtCustomBG.Name = "txtCustomBG"
        Me.txtCustomBG.ReadOnly = True
        Me.txtCustomBG.Size = New System.Drawing.Size(314, 20)
        Me.txtCustomBG.TabIndex = 1
        Me.txtCustomBG.Text = "Click Browse to select Background image"
        '
        'rdbTheme7
        '
        Me.rdbTheme7.AutoSize = True
        Me.rdbTheme7.BackColor = System.Drawing.Color.Transparent
        Me.rdbTheme7.ForeColor = System.Drawing.Color.White
        Me.rdbTheme7.Image = My.Resources.Resources.BG5IdeaTransThumb
        Me.rdbTheme7.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.rdbTheme7.Location = New System.Drawing.Point(301, 85)
        Me.rdbTheme7.Name = "rdbTheme7"
        Me.rdbTheme7.Size = New System.Drawing.Size(89, 56)
        Me.rdbTheme7.TabIndex = 11
        Me.rdbTheme7.Text = "Red'n'Round"
        Me.rdbTheme7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rdbTheme7.UseVisualStyleBackColor = False
        '
        'rdbTheme6
        '
        Me.rdbTheme6.AutoSize = True
        Me.rdbTheme6.BackColor = System.Drawing.Color.Transparent
        Me.rdbTheme6.ForeColor = System.Drawing.Color.White
        Me.rdbTheme6.Image = My.Resources.Resources.BG5IdeaThumb
        Me.rdbTheme6.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.rdbTheme6.Location = New System.Drawing.Point(301, 23)
        Me.rdbTheme6.Name = "rdbTheme6"
        Me.rdbTheme6.Size = New System.Drawing.Size(89, 56)
        Me.rdbTheme6.TabIndex = 12
        Me.rdbTheme6.Text = "Red Flare"
        Me.rdbTheme6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rdbTheme6.UseVisualStyleBackColor = False
        '
        'rdbTheme5
        '
        Me.rdbTheme5.AutoSize = True
        Me.rdbTheme5.BackColor = System.Drawing.Color.Transparent
        Me.rdbTheme5.ForeColor = System.Drawing.Color.White
        Me.rdbTheme5.Image = CType(resources.GetObject("rdbTheme5.Image"), System.Drawing.Image)
        Me.rdbTheme5.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.rdbTheme5.Location = New System.Drawing.Point(206, 85)
        Me.rdbTheme5.Name = "rdbTheme5"
        Me.rdbTheme5.Size = New System.Drawing.Size(89, 56)
        Me.rdbTheme5.TabIndex = 9
        Me.rdbTheme5.Text = "Well" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Rounded" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Blue"
        Me.rdbTheme5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rdbTheme5.UseVisualStyleBackColor = False
        '
        'rdbTheme4
        '
        Me.rdbTheme4.AutoSize = True
        Me.rdbTheme4.BackColor = System.Drawing.Color.Transparent
        Me.rdbTheme4.ForeColor = System.Drawing.Color.White
        Me.rdbTheme4.Image = CType(resources.GetObject("rdbTheme4.Image"), System.Drawing.Image)
        Me.rdbTheme4.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.rdbTheme4.Location = New System.Drawing.Point(206, 23)
        Me.rdbTheme4.Name = "rdbTheme4"
        Me.rdbTheme4.Size = New System.Drawing.Size(89, 56)
        Me.rdbTheme4.TabIndex = 10
        Me.rdbTheme4.Text = "Blue" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Gradient"
        Me.rdbTheme4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rdbTheme4.UseVisualStyleBackColor = False
        '
        'dlgFontColour
        '
        Me.dlgFontColour.AnyColor = True
        Me.dlgFontColour.FullOpen = True
        '
        'dlgCustomBG
        '
        Me.dlgCustomBG.DefaultExt = "*.png"
        Me.dlgCustomBG.Filter = "PNG Image (*.png)|*.png|JPEG Image (*.jpg)|*.jpg|Bitmap Image (*.bmp)|*.bmp|All Fi" & _
            "les (*.*)|*.*"
        Me.dlgCustomBG.Title = "Please Select an image for the background. For best results use an image with the d" & _
            "imensions of 800x600."
        '
        'dlgCustomControl
        '
        Me.dlgCustomControl.DefaultExt = "*.png"
        Me.dlgCustomControl.Filter = "PNG Image (*.png)|*.png|JPEG Image (*.jpg)|*.jpg|Bitmap Image (*.bmp)|*.bmp|All Fi" & _
            "les (*.*)|*.*"
        Me.dlgCustomControl.Title = "Please Select an image for the Control Bar. For best results use an image with th" & _
            "e dimensions of 800x30."
        '
        'dlgCustomToolbar
        '
        Me.dlgCustomToolbar.DefaultExt = "*.png"
        Me.dlgCustomToolbar.Filter = "PNG Image (*.png)|*.png|JPEG Image (*.jpg)|*.jpg|Bitmap Image (*.bmp)|*.bmp|All Fi" & _
            "les (*.*)|*.*"
        Me.dlgCustomToolbar.Title = "Please Select an image for the Tool Bar. For best results use an image with the d" & _
            "imensions of 800x30."
        '
        'cbxStartupUpdateCheck
        '
        Me.cbxStartupUpdateCheck.AutoSize = True
        Me.cbxStartupUpdateCheck.BackColor = System.Drawing.Color.Transparent
        Me.cbxStartupUpdateCheck.Location = New System.Drawing.Point(18, 390)
        Me.cbxStartupUpdateCheck.Name = "cbxStartupUpdateCheck"
        Me.cbxStartupUpdateCheck.Size = New System.Drawing.Size(170, 17)
        Me.cbxStartupUpdateCheck.TabIndex = 10
        Me.cbxStartupUpdateCheck.Text = "Check for Updates on Start-up"
        Me.cbxStartupUpdateCheck.UseVisualStyleBackColor = False
        Me.cbxStartupUpdateCheck.Visible = False
        '
        'Options
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Magenta
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(431, 417)
        Me.ControlBox = False
        Me.Controls.Add(Me.cbxStartupUpdateCheck)
        Me.Controls.Add(Me.grpThemes)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.grpPSPLoc)
        Me.Controls.Add(Me.pnlControlBar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Options"
        Me.Text = "Options"
        Me.TransparencyKey = System.Drawing.Color.Magenta
        Me.pnlControlBar.ResumeLayout(False)
        Me.pnlControlBar.PerformLayout()
        Me.grpPSPLoc.ResumeLayout(False)
        Me.grpPSPLoc.PerformLayout()
        Me.grpThemes.ResumeLayout(False)
        Me.grpThemes.PerformLayout()
        Me.grpCustomTheme.ResumeLayout(False)
        Me.grpCustomTheme.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlControlBar As System.Windows.Forms.Panel
    Friend WithEvents controlClose As System.Windows.Forms.Button
    Friend WithEvents lblApplicationName As System.Windows.Forms.Label
    Friend WithEvents grpPSPLoc As System.Windows.Forms.GroupBox
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents txtPSPVideoLocation As System.Windows.Forms.TextBox
    Friend WithEvents dlgGetPSPVideoDir As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents rdbTheme0 As System.Windows.Forms.RadioButton
    Friend WithEvents rdbTheme1 As System.Windows.Forms.RadioButton
    Friend WithEvents rdbTheme3 As System.Windows.Forms.RadioButton
    Friend WithEvents rdbTheme2 As System.Windows.Forms.RadioButton
    Friend WithEvents grpThemes As System.Windows.Forms.GroupBox
    Friend WithEvents rdbTheme5 As System.Windows.Forms.RadioButton
    Friend WithEvents rdbTheme4 As System.Windows.Forms.RadioButton
    Friend WithEvents rdbTheme7 As System.Windows.Forms.RadioButton
    Friend WithEvents rdbTheme6 As System.Windows.Forms.RadioButton
    Friend WithEvents grpCustomTheme As System.Windows.Forms.GroupBox
    Friend WithEvents txtCustomToolbar As System.Windows.Forms.TextBox
    Friend WithEvents txtCustomControl As System.Windows.Forms.TextBox
    Friend WithEvents txtCustomBG As System.Windows.Forms.TextBox
    Friend WithEvents btnBrowseToobar As System.Windows.Forms.Button
    Friend WithEvents btnBrowseControlBar As System.Windows.Forms.Button
    Friend WithEvents btnBrowseBG As System.Windows.Forms.Button
    Friend WithEvents btnColorPicker As System.Windows.Forms.Button
    Friend WithEvents dlgFontColour As System.Windows.Forms.ColorDialog
    Friend WithEvents dlgCustomBG As System.Windows.Forms.OpenFileDialog
    Friend WithEvents dlgCustomControl As System.Windows.Forms.OpenFileDialog
    Friend WithEvents dlgCustomToolbar As System.Windows.Forms.OpenFileDialog
    Friend WithEvents cbxNoToolbar As System.Windows.Forms.CheckBox
    Friend WithEvents cbxNoControl As System.Windows.Forms.CheckBox
    Friend WithEvents cbxEnableCustomTheme As System.Windows.Forms.CheckBox
    Friend WithEvents pnlColourPreview As System.Windows.Forms.Panel
    Friend WithEvents cbxStartupUpdateCheck As System.Windows.Forms.CheckBox
End Class
