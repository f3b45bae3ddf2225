''' <summary>
''' Options window that shows the stored settings, writes each change back into My.Settings as soon
''' as a control changes, and applies the result to this window and, through Core and Form1, to the
''' rest of the program. Themes come in two modes: numbered built-in themes picked with radio
''' buttons, or a custom theme built from image files and a text colour. cbxEnableCustomTheme
''' switches between the modes, and BuiltinThemeOptionsLoader and CustomThemeOptionsLoader set the
''' window up for each one. Three mouse handlers share the moving and pointer fields so the window
''' can be dragged by its body, control bar or title label. Settings are written to disk by
''' My.Settings.Save, which is called on OK and whenever the custom theme box changes.
''' </summary>
Public Class Options

    ''' <summary>
    ''' True only between a mouse-down and the next mouse-up on the drag surfaces, so mouse moves
    ''' without a held button do not move the window.
    ''' </summary>
    Private moving As Boolean
    ''' <summary>
    ''' Offset of the cursor from the window's top-left corner, captured on mouse-down and kept the
    ''' same for the whole drag.
    ''' </summary>
    Private pointer As New Point

    Private Sub Options_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'load the startup options

        cbxStartupUpdateCheck.Checked = My.Settings.StartUpdateCheck
        ' With no stored path, the text box keeps whatever text it already had.
        If My.Settings.DefaultPSPVideoLocation.Length > 0 Then
            txtPSPVideoLocation.Text = My.Settings.DefaultPSPVideoLocation
        End If

        If My.Settings.UseCustomTheme = True Then
            ' Setting Checked to True here raises cbxEnableCustomTheme_CheckedChanged, which saves
            ' the settings and loads the custom theme once already, so the call below runs the
            ' loader a second time.
            cbxEnableCustomTheme.Checked = My.Settings.UseCustomTheme
            ' A background that is gone leaves the window as it is, as in the checkbox's handler.
            Try
                CustomThemeOptionsLoader()
            Catch ex As Exception
            End Try

        Else
            ' Checking the stored theme's radio button inside this call raises
            ' rdbTheme_CheckedChanged, which writes the same number back and reloads the app and
            ' mini player themes.
            BuiltinThemeOptionsLoader()
        End If


        ' Only the first character of the OS version string is compared, so any version whose
        ' string starts with "5" takes this branch.
        If (My.Computer.Info.OSVersion(0) = "5") Then
            rdbTheme3.Visible = False
            rdbTheme5.Visible = False
            rdbTheme7.Visible = False
            ' The third character is the digit after the first dot, so a string of the form
            ' "5.0..." also turns the OK text white.
            If (My.Computer.Info.OSVersion(2) = "0") Then
                btnOK.ForeColor = Color.White
            End If

        Else
            If (My.Computer.Info.OSVersion(0) = "4") Then
                rdbTheme3.Visible = False
                rdbTheme5.Visible = False
                rdbTheme7.Visible = False
                MsgBox("ASD")
            End If
        End If
    End Sub

    ''' <summary>
    ''' MousePosition is in screen coordinates. Example: cursor at (500, 300) with the window's Left
    ''' at 400 and Top at 250 stores an offset of (100, 50).
    ''' </summary>
    Private Sub AppWin_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown, pnlControlBar.MouseDown, lblApplicationName.MouseDown

        ' Save the left/top of form in itself
        pointer.X = MousePosition.X - Me.Left
        pointer.Y = MousePosition.Y - Me.Top

        ' Move form with mouse
        moving = True
    End Sub

    Private Sub AppWin_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove, pnlControlBar.MouseMove, lblApplicationName.MouseMove
        If moving Then
            ' Continuing the example, a cursor at (520, 310) gives Top 260 and Left 420, so the
            ' window follows the cursor by the same 20 and 10.
            Me.Top = MousePosition.Y - pointer.Y
            Me.Left = MousePosition.X - pointer.X
        End If

    End Sub

    Private Sub AppWin_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp, pnlControlBar.MouseUp, lblApplicationName.MouseUp
        ' The last position is applied once more before the flag clears, so the window ends
        ' exactly under the release point.
        If moving Then

            Me.Top = MousePosition.Y - pointer.Y
            Me.Left = MousePosition.X - pointer.X

            ' Allow mouse to be moved when the form is released
            moving = False

        End If
    End Sub

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click

        ' Cancelling the dialog changes nothing.
        If dlgGetPSPVideoDir.ShowDialog = Windows.Forms.DialogResult.OK Then

            ' A folder named Video is accepted in any casing; any other name goes to the warning
            ' below.
            If My.Computer.FileSystem.GetName(dlgGetPSPVideoDir.SelectedPath) = "Video" Then


                txtPSPVideoLocation.Text = dlgGetPSPVideoDir.SelectedPath
                My.Settings.DefaultPSPVideoLocation = dlgGetPSPVideoDir.SelectedPath

                Try
                    ' Load errors are ignored. The text box and setting are already updated, so
                    ' the path is kept even if its files could not be read.
                    Core.loadPSPFiles(My.Settings.DefaultPSPVideoLocation)
                Catch ex As Exception

                End Try

            ElseIf My.Computer.FileSystem.GetName(dlgGetPSPVideoDir.SelectedPath).ToUpper() = "VIDEO" Then

                txtPSPVideoLocation.Text = dlgGetPSPVideoDir.SelectedPath
                My.Settings.DefaultPSPVideoLocation = dlgGetPSPVideoDir.SelectedPath

                Try
                    Core.loadPSPFiles(My.Settings.DefaultPSPVideoLocation)
                Catch ex As Exception

                End Try
            Else
                MessageBox.Show("The Selected Path does not end with Video Folder", "No Video Folder Found", _
                    MessageBoxButtons.OK, MessageBoxIcon.Warning)

            End If


        End If

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        ' Writes every value the handlers have put into My.Settings. The close button does not
        ' call Save.
        My.Settings.Save()
        Me.Close()
    End Sub

    Private Sub ControlClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles controlClose.Click

        Me.Close()
    End Sub

    ''' <summary>
    ''' One handler serves all eight buttons. The chain tests each button's Checked state instead of
    ''' the sender, so the first checked button in the chain decides the theme whichever button
    ''' raised the event.
    ''' </summary>
    Private Sub rdbTheme_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles rdbTheme7.CheckedChanged, rdbTheme4.CheckedChanged, rdbTheme2.CheckedChanged, rdbTheme1.CheckedChanged, _
     rdbTheme5.CheckedChanged, rdbTheme6.CheckedChanged, rdbTheme0.CheckedChanged, rdbTheme3.CheckedChanged
        If rdbTheme0.Checked Then
            My.Settings.BuiltInTheme = 0
            Me.BackgroundImage = My.Resources.BG1Idea
            pnlControlBar.BackgroundImage = Nothing
            ' In every branch the setting is written before Core.LoadTheme is called.
            Core.LoadTheme()
        ElseIf rdbTheme1.Checked Then
            My.Settings.BuiltInTheme = 1
            Me.BackgroundImage = My.Resources.BG2Idea
            pnlControlBar.BackgroundImage = My.Resources.Control2
            Core.LoadTheme()
        ElseIf rdbTheme2.Checked Then
            My.Settings.BuiltInTheme = 2
            Me.BackgroundImage = My.Resources.BG3Idea
            pnlControlBar.BackgroundImage = My.Resources.Control3
            Core.LoadTheme()
        ElseIf rdbTheme3.Checked Then
            My.Settings.BuiltInTheme = 3
            ' Themes 2 and 3 share images here, as do 4 and 5, and 6 and 7. Within each pair only
            ' the stored number differs.
            Me.BackgroundImage = My.Resources.BG3Idea
            pnlControlBar.BackgroundImage = My.Resources.Control3
            Core.LoadTheme()
        ElseIf rdbTheme4.Checked Then
            My.Settings.BuiltInTheme = 4
            Me.BackgroundImage = My.Resources.BG4Idea
            pnlControlBar.BackgroundImage = My.Resources.Control4
            Core.LoadTheme()
        ElseIf rdbTheme5.Checked Then
            My.Settings.BuiltInTheme = 5
            Me.BackgroundImage = My.Resources.BG4Idea
            pnlControlBar.BackgroundImage = My.Resources.Control4
            Core.LoadTheme()
        ElseIf rdbTheme6.Checked Then
            My.Settings.BuiltInTheme = 6
            Me.BackgroundImage = My.Resources.BG5Idea
            pnlControlBar.BackgroundImage = My.Resources.Control5
            Core.LoadTheme()
        ElseIf rdbTheme7.Checked Then
            My.Settings.BuiltInTheme = 7
            Me.BackgroundImage = My.Resources.BG5Idea
            pnlControlBar.BackgroundImage = My.Resources.Control5
            Core.LoadTheme()

        Else
            ' With no button checked, theme 3 is stored and its images are shown.
            My.Settings.BuiltInTheme = 3
            Me.BackgroundImage = My.Resources.BG3Idea
            pnlControlBar.BackgroundImage = My.Resources.Control3
            Core.LoadTheme()
        End If

        ' The mini player is refreshed after every branch, whichever theme was chosen.
        Core.LoadMiniPlayerTheme()
    End Sub

    Private Sub btnColorPicker_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnColorPicker.Click
        ' Seeds the dialog with the saved colour. If that assignment fails, the dialog keeps the
        ' colour it already held.
        Try
            dlgFontColour.Color = My.Settings.CustomThemeTextColour
        Catch ex As Exception

        End Try


        If dlgFontColour.ShowDialog = Windows.Forms.DialogResult.OK Then

            ' Sets the form's own text colour. CustomThemeOptionsLoader below then sets each named
            ' control explicitly.
            ForeColor = dlgFontColour.Color
            My.Settings.CustomThemeTextColour = dlgFontColour.Color
            CustomThemeOptionsLoader()
            Core.LoadCustomAppTheme()
        Else
            ' On cancel the dialog still holds the colour it had before it opened, so the setting
            ' is rewritten with that colour, not a new one.
            My.Settings.CustomThemeTextColour = dlgFontColour.Color
        End If
    End Sub

    Private Sub btnBrowseBG_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowseBG.Click
        Try
            ' If the stored path cannot be turned into a parent folder, the dialog keeps its
            ' previous start folder.
            dlgCustomBG.InitialDirectory = My.Computer.FileSystem.GetParentPath(My.Settings.CustomThemeBGLocation)
        Catch ex As Exception

        End Try
        If dlgCustomBG.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' With the custom theme off, only the path is stored. CustomThemeOptionsLoader applies
            ' it later, when the custom theme is turned on.
            If My.Settings.UseCustomTheme = True Then
                Me.BackgroundImage = Image.FromFile(dlgCustomBG.FileName)
                ' Each window gets its own Image loaded from the file, not a shared object.
                Form1.BackgroundImage = Image.FromFile(dlgCustomBG.FileName)
                txtCustomBG.Text = dlgCustomBG.FileName
                My.Settings.CustomThemeBGLocation = dlgCustomBG.FileName
                Core.LoadMiniPlayerTheme()

            Else
                My.Settings.CustomThemeBGLocation = dlgCustomBG.FileName
            End If

        End If
    End Sub

    Private Sub btnBrowseControlBar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBrowseControlBar.Click
        Try
            dlgCustomControl.InitialDirectory = My.Computer.FileSystem.GetParentPath(My.Settings.CustomThemeControlLocation)
        Catch ex As Exception

        End Try
        If dlgCustomControl.ShowDialog = Windows.Forms.DialogResult.OK Then

            If My.Settings.UseCustomTheme = True Then
                pnlControlBar.BackgroundImage = Image.FromFile(dlgCustomControl.FileName)
                Form1.pnlControlBar.BackgroundImage = Image.FromFile(dlgCustomControl.FileName)
                txtCustomControl.Text = dlgCustomControl.FileName
                My.Settings.CustomThemeControlLocation = dlgCustomControl.FileName
                Core.LoadMiniPlayerTheme()

            Else
                My.Settings.CustomThemeControlLocation = dlgCustomControl.FileName
            End If

        End If
    End Sub

    Private Sub btnBrowseToobar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowseToobar.Click
        Try
            dlgCustomToolbar.InitialDirectory = My.Computer.FileSystem.GetParentPath(My.Settings.CustomThemeToolbarLocation)
        Catch ex As Exception

        End Try
        If dlgCustomToolbar.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Unlike the background and control bar handlers, this one applies the toolbar image
            ' to Form1 whether or not the custom theme is on.
            Form1.MenuStrip1.BackgroundImage = Image.FromFile(dlgCustomToolbar.FileName)
            txtCustomToolbar.Text = dlgCustomToolbar.FileName
            My.Settings.CustomThemeToolbarLocation = dlgCustomToolbar.FileName
            Core.LoadCustomAppTheme()
            Core.LoadMiniPlayerTheme()

        End If
    End Sub

    Private Sub cbxNoControl_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxNoControl.CheckedChanged
        ' With the custom theme off, these boxes change nothing. The "-1" marker is only stored
        ' while the theme is in use.
        If My.Settings.UseCustomTheme Then
            If cbxNoControl.Checked Then

                pnlControlBar.BackgroundImage = Nothing
                My.Settings.CustomThemeControlLocation = "-1"

                Core.LoadCustomAppTheme()

            Else
                ' The path that stood before the box was checked is still in its text box.
                My.Settings.CustomThemeControlLocation = txtCustomControl.Text
                Core.LoadCustomAppTheme()
            End If
        End If
    End Sub

    Private Sub cbxNoToolbar_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxNoToolbar.CheckedChanged
        If My.Settings.UseCustomTheme Then

            If cbxNoToolbar.Checked Then

                ' Core.LoadCustomAppTheme runs after the marker is stored, so it sees the new
                ' setting.
                My.Settings.CustomThemeToolbarLocation = "-1"

                Core.LoadCustomAppTheme()
                Core.LoadMiniPlayerTheme()
            Else

                My.Settings.CustomThemeToolbarLocation = txtCustomToolbar.Text

                Core.LoadCustomAppTheme()
                Core.LoadMiniPlayerTheme()
            End If
        End If
    End Sub

    Private Sub cbxEnableCustomTheme_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxEnableCustomTheme.CheckedChanged
        ' The choice is saved to disk before it is applied, so it is kept even if applying it
        ' fails below.
        My.Settings.UseCustomTheme = cbxEnableCustomTheme.Checked
        My.Settings.Save()
        If cbxEnableCustomTheme.Checked = True Then
            ' If the background file cannot be opened, CustomThemeOptionsLoader throws and the
            ' Core calls after it are skipped, leaving the other windows on their previous theme.
            Try
                CustomThemeOptionsLoader()
                Core.LoadCustomAppTheme()
                Core.LoadMiniPlayerTheme()
            Catch ex As Exception

            End Try
        Else
            ' The app theme is reloaded first. BuiltinThemeOptionsLoader then checks a radio
            ' button, which raises rdbTheme_CheckedChanged and reloads the theme again from the
            ' same stored number.
            Core.LoadTheme()
            BuiltinThemeOptionsLoader()
            Core.LoadMiniPlayerTheme()

        End If


    End Sub


    ''' <summary>
    ''' Applies the stored built-in theme to this window, disables the custom group and enables
    ''' every theme button. Checking a radio button here also raises rdbTheme_CheckedChanged, which
    ''' writes the setting back and reloads the app theme. For a value outside 0 to 7 the images
    ''' stay as they are and no button is checked, but the text colours are still reset. Always
    ''' returns Nothing.
    ''' </summary>
    Public Function BuiltinThemeOptionsLoader() As String
        ' The custom image and colour controls are greyed out while a built-in theme is active.
        grpCustomTheme.Enabled = False


        ' Values 0 to 7 match rdbTheme0 to rdbTheme7 one to one, the same mapping
        ' rdbTheme_CheckedChanged writes.
        Select Case My.Settings.BuiltInTheme
            Case 0
                Me.BackgroundImage = My.Resources.BG1Idea
                pnlControlBar.BackgroundImage = Nothing
                rdbTheme0.Checked = True
            Case 1
                Me.BackgroundImage = My.Resources.BG2Idea
                pnlControlBar.BackgroundImage = My.Resources.Control2
                rdbTheme1.Checked = True
            Case 2
                Me.BackgroundImage = My.Resources.BG3Idea
                pnlControlBar.BackgroundImage = My.Resources.Control3
                rdbTheme2.Checked = True
            Case 3
                Me.BackgroundImage = My.Resources.BG3Idea
                pnlControlBar.BackgroundImage = My.Resources.Control3
                rdbTheme3.Checked = True
            Case 4
                Me.BackgroundImage = My.Resources.BG4Idea
                pnlControlBar.BackgroundImage = My.Resources.Control4
                rdbTheme4.Checked = True
            Case 5
                Me.BackgroundImage = My.Resources.BG4Idea
                pnlControlBar.BackgroundImage = My.Resources.Control4
                rdbTheme5.Checked = True
            Case 6
                Me.BackgroundImage = My.Resources.BG5Idea
                pnlControlBar.BackgroundImage = My.Resources.Control5
                rdbTheme6.Checked = True
            Case 7
                Me.BackgroundImage = My.Resources.BG5Idea
                pnlControlBar.BackgroundImage = My.Resources.Control5
                rdbTheme7.Checked = True
        End Select
        ' Built-in themes always use white labels and group titles over black text in the input
        ' boxes, whatever the theme number.
        lblApplicationName.ForeColor = Color.White
        grpPSPLoc.ForeColor = Color.White
        grpCustomTheme.ForeColor = Color.White
        grpThemes.ForeColor = Color.White
        txtPSPVideoLocation.ForeColor = Color.Black
        txtCustomControl.ForeColor = Color.Black
        txtCustomToolbar.ForeColor = Color.Black
        txtCustomBG.ForeColor = Color.Black
        cbxEnableCustomTheme.ForeColor = Color.White
        cbxNoControl.ForeColor = Color.Black
        cbxNoToolbar.ForeColor = Color.Black
        cbxStartupUpdateCheck.ForeColor = Color.White
        controlClose.ForeColor = Color.White

        ' The buttons are re-enabled because CustomThemeOptionsLoader disables them.
        rdbTheme0.Enabled = True
        rdbTheme1.Enabled = True
        rdbTheme2.Enabled = True
        rdbTheme3.Enabled = True
        rdbTheme4.Enabled = True
        rdbTheme5.Enabled = True
        rdbTheme6.Enabled = True
        rdbTheme7.Enabled = True

        Return Nothing
    End Function

    ''' <summary>
    ''' Applies the stored custom theme to this window, enables the custom group and disables every
    ''' built-in theme button. CustomThemeBGLocation must name an image file Image.FromFile can
    ''' open, or this throws; a control bar image it cannot open gives none, as in
    ''' Core.LoadCustomAppTheme. Always returns Nothing.
    ''' </summary>
    Public Function CustomThemeOptionsLoader() As String

        ' The group is enabled before the image loads, so it stays enabled even if the load below
        ' throws.
        grpCustomTheme.Enabled = True

        pnlColourPreview.BackColor = My.Settings.CustomThemeTextColour
        ' A background that cannot be opened throws here, so the toolbar, control bar, colours and
        ' radio buttons below keep their previous state.
        Me.BackgroundImage = Image.FromFile(My.Settings.CustomThemeBGLocation)
        txtCustomBG.Text = My.Settings.CustomThemeBGLocation

        ' The "-1" text marks "no image". The None buttons store it, and the later branches compare
        ' against it.
        If My.Settings.CustomThemeToolbarLocation = "-1" Then
            ' Checking the box raises cbxNoToolbar_CheckedChanged. With the custom theme on, that
            ' stores "-1" again and reloads the app and mini player themes.
            cbxNoToolbar.Checked = True

        Else
            txtCustomToolbar.Text = My.Settings.CustomThemeToolbarLocation

        End If

        If My.Settings.CustomThemeControlLocation = "-1" Then
            ' This likewise raises cbxNoControl_CheckedChanged, which stores "-1" again and
            ' reloads the custom app theme.
            cbxNoControl.Checked = True
            pnlControlBar.BackgroundImage = Nothing
        Else

            txtCustomControl.Text = My.Settings.CustomThemeControlLocation
            Try
                ' A control bar image that cannot be opened leaves the bar blank, but its path
                ' stays in the text box and the setting.
                pnlControlBar.BackgroundImage = Image.FromFile(My.Settings.CustomThemeControlLocation)
            Catch ex As Exception
                pnlControlBar.BackgroundImage = Nothing
            End Try

        End If

        pnlColourPreview.BackColor = My.Settings.CustomThemeTextColour
        ' Labels and group titles take the custom colour. The check boxes inside the custom group
        ' and the text boxes stay black so they remain readable on their backgrounds.
        lblApplicationName.ForeColor = My.Settings.CustomThemeTextColour
        cbxEnableCustomTheme.ForeColor = My.Settings.CustomThemeTextColour
        grpPSPLoc.ForeColor = My.Settings.CustomThemeTextColour
        grpThemes.ForeColor = My.Settings.CustomThemeTextColour
        grpCustomTheme.ForeColor = My.Settings.CustomThemeTextColour
        cbxStartupUpdateCheck.ForeColor = My.Settings.CustomThemeTextColour
        cbxNoControl.ForeColor = Color.Black
        cbxNoToolbar.ForeColor = Color.Black
        txtPSPVideoLocation.ForeColor = Color.Black
        txtCustomControl.ForeColor = Color.Black
        txtCustomToolbar.ForeColor = Color.Black
        txtCustomBG.ForeColor = Color.Black

        controlClose.ForeColor = My.Settings.CustomThemeTextColour

        ' While the custom theme is on, built-in themes cannot be picked.
        ' BuiltinThemeOptionsLoader turns them back on.
        rdbTheme0.Enabled = False
        rdbTheme1.Enabled = False
        rdbTheme2.Enabled = False
        rdbTheme3.Enabled = False
        rdbTheme4.Enabled = False
        rdbTheme5.Enabled = False
        rdbTheme6.Enabled = False
        rdbTheme7.Enabled = False

        Return Nothing
    End Function

    Private Sub cbxStartupUpdateCheck_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles cbxStartupUpdateCheck.CheckedChanged
        ' Stored in memory at once. It reaches disk only when My.Settings.Save is next called.
        My.Settings.StartUpdateCheck = cbxStartupUpdateCheck.Checked
    End Sub


End Class
