''' <summary>
''' An About box whose window can be dragged by pressing and moving the mouse on the form, its
''' application-name label or its control bar. On load it fills its labels from the assembly
''' information and styles itself in one of two ways, chosen by My.Settings.UseCustomTheme. A
''' built-in theme uses bundled images and colours picked by a numeric setting. A custom theme uses
''' image files and a text colour from the settings. Clicking a link in the description box opens
''' that link in an external browser process.
''' </summary>
Public NotInheritable Class About

    ''' <summary>
    ''' True only between a mouse-down and the matching mouse-up, so moves without a held button
    ''' leave the form where it is.
    ''' </summary>
    Private moving As Boolean
    ''' <summary>
    ''' Cursor offset from the form's top-left corner, kept fixed while dragging: with Left 100 and
    ''' cursor X 130, X is 30, and moving the cursor to 200 sets Left to 170.
    ''' </summary>
    Private pointer As New Drawing.Point

#Region " Methods for moving form "

    Private Sub AppWin_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown, lblApplicationName.MouseDown, pnlControlBar.MouseDown
        ' Recorded in screen coordinates, the same space as Left and Top, because e.X and e.Y
        ' would be relative to whichever control raised the event.
        pointer.X = MousePosition.X - Me.Left
        pointer.Y = MousePosition.Y - Me.Top
        moving = True
    End Sub
    Private Sub AppWin_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove, lblApplicationName.MouseMove, pnlControlBar.MouseMove
        If moving Then
            Me.Top = MousePosition.Y - pointer.Y
            Me.Left = MousePosition.X - pointer.X
        End If
    End Sub
    Private Sub AppWin_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp, lblApplicationName.MouseUp, pnlControlBar.MouseUp
        ' Applies the final position once more and then ends the drag.
        If moving Then
            Me.Top = MousePosition.Y - pointer.Y
            Me.Left = MousePosition.X - pointer.X
            moving = False
        End If
    End Sub

#End Region

    Private Sub controlClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles controlClose.Click
        Me.Close()
    End Sub

    Private Sub About_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Set the title of the form.
        Dim applicationTitle As String
        ' An empty Title falls back to the assembly name with any extension removed.
        If My.Application.Info.Title <> "" Then
            applicationTitle = My.Application.Info.Title
        Else
            applicationTitle = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If
        Me.Text = String.Format("About {0}", applicationTitle)
        ' Initialize all of the text displayed on the About Box.

        Me.LabelProductName.Text = My.Application.Info.ProductName
        Me.LabelVersion.Text = String.Format("Version {0}", My.Application.Info.Version.ToString)
        Me.LabelCopyright.Text = My.Application.Info.Copyright
        Me.LabelCompanyName.Text = My.Application.Info.CompanyName
        If My.Settings.UseCustomTheme = True Then
            CustomThemeOptionsLoader()
        Else : BuiltinThemeOptionsLoader()
        End If

    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The clicked link text is passed as the argument to the browser executable; if the process
    ''' cannot start, the user sees an error box instead of an exception.
    ''' </summary>
    Private Sub rtbDescription_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkClickedEventArgs) Handles rtbDescription.LinkClicked
        Try
            Dim myprocess As New System.Diagnostics.Process()
            myprocess.StartInfo.FileName = "C:\Program Files\Internet Explorer\iexplore.exe"
            myprocess.StartInfo.Arguments = e.LinkText
            myprocess.Start()
        Catch ex As Exception
            MessageBox.Show("Failed to start Internet Explorer", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


    ''' <summary>
    ''' Always returns Nothing; the caller in About_Load ignores the result.
    ''' </summary>
    Public Function BuiltinThemeOptionsLoader() As String
        ' Settings 2 and 3, 4 and 5, and 6 and 7 give identical looks here. Any value outside 0 to
        ' 7 changes no images, and only the label colours below are applied.
        Select Case My.Settings.BuiltInTheme
            Case 0
                Me.BackgroundImage = My.Resources.BG1Idea
                ' Theme 0 clears any control bar image rather than leaving a previous one in
                ' place.
                pnlControlBar.BackgroundImage = Nothing
                LogoPictureBox.Image = My.Resources.SplashIconGrey
                rtbDescription.BackColor = System.Drawing.Color.DarkGray
            Case 1
                Me.BackgroundImage = My.Resources.BG2Idea
                pnlControlBar.BackgroundImage = My.Resources.Control2
                LogoPictureBox.Image = My.Resources.SplashIconGrey
                rtbDescription.BackColor = System.Drawing.Color.DarkGray
            Case 2
                Me.BackgroundImage = My.Resources.BG3Idea
                pnlControlBar.BackgroundImage = My.Resources.Control3
                LogoPictureBox.Image = My.Resources.SplashIconGreen
                rtbDescription.BackColor = System.Drawing.Color.YellowGreen
            Case 3
                Me.BackgroundImage = My.Resources.BG3Idea
                pnlControlBar.BackgroundImage = My.Resources.Control3
                LogoPictureBox.Image = My.Resources.SplashIconGreen
                rtbDescription.BackColor = System.Drawing.Color.YellowGreen
            Case 4
                Me.BackgroundImage = My.Resources.BG4Idea
                pnlControlBar.BackgroundImage = My.Resources.Control4
                LogoPictureBox.Image = My.Resources.SplashIconBlue
                rtbDescription.BackColor = System.Drawing.Color.LightSkyBlue
            Case 5
                Me.BackgroundImage = My.Resources.BG4Idea
                pnlControlBar.BackgroundImage = My.Resources.Control4
                LogoPictureBox.Image = My.Resources.SplashIconBlue
                rtbDescription.BackColor = System.Drawing.Color.LightSkyBlue
            Case 6
                Me.BackgroundImage = My.Resources.BG5Idea
                pnlControlBar.BackgroundImage = My.Resources.Control5
                LogoPictureBox.Image = My.Resources.SplashIconRed
                rtbDescription.BackColor = System.Drawing.Color.Red
            Case 7
                Me.BackgroundImage = My.Resources.BG5Idea
                pnlControlBar.BackgroundImage = My.Resources.Control5
                LogoPictureBox.Image = My.Resources.SplashIconRed
                rtbDescription.BackColor = System.Drawing.Color.Red
        End Select
        ' Built-in themes always use white label text, whatever background the switch chose.
        lblApplicationName.ForeColor = System.Drawing.Color.White
        LabelCompanyName.ForeColor = System.Drawing.Color.White
        LabelCopyright.ForeColor = System.Drawing.Color.White
        LabelProductName.ForeColor = System.Drawing.Color.White
        LabelVersion.ForeColor = System.Drawing.Color.White
        Return Nothing
    End Function

    ''' <summary>
    ''' Always returns Nothing, like BuiltinThemeOptionsLoader.
    ''' </summary>
    Public Function CustomThemeOptionsLoader() As String
        ' An image that Image.FromFile cannot open gives the default background, or no title bar
        ' image, as in Core.LoadCustomAppTheme.
        Try
            Me.BackgroundImage = Drawing.Image.FromFile(My.Settings.CustomThemeBGLocation)
        Catch ex As Exception
            Me.BackgroundImage = My.Resources.BG2Idea
        End Try
        ' "-1" in the setting means no control bar image, so no file is opened.
        If My.Settings.CustomThemeControlLocation = "-1" Then
            pnlControlBar.BackgroundImage = Nothing
        Else
            Try
                pnlControlBar.BackgroundImage = Drawing.Image.FromFile(My.Settings.CustomThemeControlLocation)
            Catch ex As Exception
                pnlControlBar.BackgroundImage = Nothing
            End Try
        End If
        ' Custom themes always use the grey logo, since no logo setting is read.
        LogoPictureBox.Image = My.Resources.SplashIconGrey
        lblApplicationName.ForeColor = My.Settings.CustomThemeTextColour
        LabelCompanyName.ForeColor = My.Settings.CustomThemeTextColour
        LabelCopyright.ForeColor = My.Settings.CustomThemeTextColour
        LabelProductName.ForeColor = My.Settings.CustomThemeTextColour
        LabelVersion.ForeColor = My.Settings.CustomThemeTextColour
        ' Unlike the built-in loader, this one also sets the description's text colour, and it
        ' keeps its background dark grey.
        rtbDescription.ForeColor = My.Settings.CustomThemeTextColour
        rtbDescription.BackColor = System.Drawing.Color.DarkGray
        Return Nothing
    End Function

End Class
