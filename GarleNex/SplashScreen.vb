Imports System.Drawing
Imports System.Drawing.Drawing2D
Public NotInheritable Class SplashScreen

    Private Sub SplashScreen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        If My.Settings.UseCustomTheme = True Then
            Try
                ' Image.FromFile throws if the path is missing or the file is not a readable
                ' image, so the catch falls back to the bundled Control2 background.
                Me.BackgroundImage = Image.FromFile(My.Settings.CustomThemeBGLocation)
            Catch ex As Exception
                Me.BackgroundImage = My.Resources.Control2
            End Try
            Try
                ' A stored value of "-1" means no toolbar image. Any load failure is swallowed,
                ' which leaves Panel1 with whatever image it already had.
                If (My.Settings.CustomThemeToolbarLocation = "-1") Then
                    Panel1.BackgroundImage = Nothing
                Else
                    Panel1.BackgroundImage = Image.FromFile(My.Settings.CustomThemeToolbarLocation)
                End If
            Catch ex As Exception
            End Try
            Panel2.BackgroundImage = My.Resources.SplashIconGrey
            ApplicationTitle.ForeColor = My.Settings.CustomThemeTextColour
            Copyright.ForeColor = My.Settings.CustomThemeTextColour
            Version.ForeColor = My.Settings.CustomThemeTextColour
            Company.ForeColor = My.Settings.CustomThemeTextColour
        Else
            ' The indices come in pairs: 2/3, 4/5 and 6/7 each load the same images, while 0 and 1
            ' differ only in background. A value outside 0–7 matches no case, so the designer
            ' images stay, although the labels still turn white.
            Select Case My.Settings.BuiltInTheme
                Case 0
                    Me.BackgroundImage = My.Resources.BG1Idea
                    Panel1.BackgroundImage = My.Resources.ToolBar2
                    Panel2.BackgroundImage = My.Resources.SplashIconGrey
                Case 1
                    Me.BackgroundImage = My.Resources.BG2Idea
                    Panel1.BackgroundImage = My.Resources.ToolBar2
                    Panel2.BackgroundImage = My.Resources.SplashIconGrey
                Case 2
                    Me.BackgroundImage = My.Resources.BG3Idea
                    Panel1.BackgroundImage = My.Resources.ToolBar1
                    Panel2.BackgroundImage = My.Resources.SplashIconGreen
                Case 3
                    Me.BackgroundImage = My.Resources.BG3Idea
                    Panel1.BackgroundImage = My.Resources.ToolBar1
                    Panel2.BackgroundImage = My.Resources.SplashIconGreen
                Case 4
                    Me.BackgroundImage = My.Resources.BG4Idea
                    Panel1.BackgroundImage = My.Resources.ToolBar3
                    Panel2.BackgroundImage = My.Resources.SplashIconBlue
                Case 5
                    Me.BackgroundImage = My.Resources.BG4Idea
                    Panel1.BackgroundImage = My.Resources.ToolBar3
                    Panel2.BackgroundImage = My.Resources.SplashIconBlue
                Case 6
                    Me.BackgroundImage = My.Resources.BG5Idea
                    Panel1.BackgroundImage = My.Resources.ToolBar4
                    Panel2.BackgroundImage = My.Resources.SplashIconRed
                Case 7
                    Me.BackgroundImage = My.Resources.BG5Idea
                    Panel1.BackgroundImage = My.Resources.ToolBar4
                    Panel2.BackgroundImage = My.Resources.SplashIconRed
            End Select
            ApplicationTitle.ForeColor = Color.White
            Copyright.ForeColor = Color.White
            Version.ForeColor = Color.White
            Company.ForeColor = Color.White
        End If

        ' Initialize all of the text displayed on the splash screen.
        Version.Text = String.Format(Version.Text, My.Application.Info.Version.Major, My.Application.Info.Version.Minor, My.Application.Info.Version.Build, My.Application.Info.Version.Revision)
        Copyright.Text = My.Application.Info.Copyright
    End Sub


End Class
