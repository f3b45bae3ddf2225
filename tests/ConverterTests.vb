Imports System.IO
Imports GarleNex
Imports GarleNex.My

''' <summary>
''' xUnit makes a new instance for each test and calls Dispose after that test. Each test therefore
''' starts without the windows and unsaved setting changes of the one before.
''' </summary>
Public Class ConverterTests
    Implements IDisposable

    Shared Sub New()
        ' Started before this class makes its first window (see LibraryThread).
        Dim Started As LibraryThread = LibraryThread.Instance
    End Sub

    ''' <summary>
    ''' Closes every window the test left open, whichever runner thread made it (Visual Basic
    ''' keeps default instances per thread), before Mono's finalizer would touch them.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' The cross-thread check is switched off only while disposing, because a window made on
        ' another runner thread would otherwise throw when disposed from this one. ToArray copies
        ' the list first, since each Dispose removes its form from OpenForms while the loop runs.
        Control.CheckForIllegalCrossThreadCalls = False
        For Each Window As Form In Application.OpenForms.Cast(Of Form)().ToArray()
            Window.Dispose()
        Next
        Control.CheckForIllegalCrossThreadCalls = True
        ' Reload drops setting changes a test made but did not save, so the next test reads the
        ' saved values.
        MySettings.Default.Reload()
    End Sub

    <Fact>
    Public Sub BuildFileFormatJoinsTheChosenSettings()
        ' The default Form1 instance is set directly without being shown. Choosing 320, medium, 30
        ' FPS, 4:3, 44 kHz and bitrate "128" must give -s 320x240, -b 350k, -r 30, -aspect 4:3,
        ' -ar 44100 and -ab 128k, in that order in the argument string.
        With MyProject.Forms.Form1
            .rdbRes320.Checked = True
            .rdbMedium.Checked = True
            .rdb30FPS.Checked = True
            .rdb43.Checked = True
            .rdb44khz.Checked = True
            .cbxBitRate.Text = "128"
        End With
        Assert.Equal(" -y -i ""in.avi"" -s 320x240 -b 350k -r 30 -aspect 4:3 -ar 44100 -ab 128k -ac 2 -f psp ""out.mp4""",
                     Core.BuildFileFormat("in.avi", "out.mp4"))
    End Sub

    <Fact>
    Public Sub BuildFileFormatAsksForEachMissingSettingAndConvertThenStartsNothing()
        Dim Main As Form1 = ShowMain("")
        ' With every radio button cleared and a bitrate that is not a number, BuildFileFormat
        ' returns Nothing. It reports all six missing choices in this order rather than stopping
        ' at the first.
        For Each Choice As RadioButton In {Main.rdbRes320, Main.rdbRes480, Main.rdbLow, Main.rdbMedium, Main.rdbHigh, Main.rdbVeryHigh,
                                           Main.rdbFPS15, Main.rdb30FPS, Main.rdb43, Main.rdb169, Main.rdb22Khz, Main.rdb44khz}
            Choice.Checked = False
        Next
        Main.cbxBitRate.Text = "loud"
        Using Answers As New Dialogs()
            Assert.Null(Core.BuildFileFormat("a", "b"))
            ' Only the part of each recorded entry before its first colon is compared.
            Assert.Equal({"Select video resolution", "Select video quality", "Select video framerate", "Select video aspect ratio",
                          "Select audio rate", "Select a valid audio bitrate"}, Answers.Seen.Select(Function(Seen) Seen.Split(":"c)(0)))
        End Using
        ' Every choice is now set except the bitrate, which is still "loud". Convert should
        ' therefore report just that one message.
        Main.rdbRes320.Checked = True
        Main.rdbLow.Checked = True
        Main.rdbFPS15.Checked = True
        Main.rdb43.Checked = True
        Main.rdb22Khz.Checked = True
        Dim Input As String = Place("clip.avi", Path.Combine(NewFolder("in"), "unsettled.avi"))
        ' Items.Add("") leaves the first column empty, and AddRange fills subitems 1 to 4 with the
        ' name, extension, size and full path. The full path is the file that gets converted.
        Main.lsvLocalFiles.Items.Add("").SubItems.AddRange({"unsettled", ".avi", "307 KB", Input})
        Pick(Main.lsvLocalFiles, "unsettled")
        ' The title is kept so the test can show afterwards that the conversion never began,
        ' together with the hidden panel and the missing output file.
        Dim Title As String = Main.lblApplicationName.Text
        Using Answers As New Dialogs()
            Main.btnConvert.PerformClick()
            Assert.Equal({"Select a valid audio bitrate"}, Answers.Seen.Select(Function(Seen) Seen.Split(":"c)(0)))
        End Using
        Assert.False(Main.pnlConverting.Visible)
        Assert.Equal(Title, Main.lblApplicationName.Text)
        Assert.False(File.Exists(Path.Combine(EncodedVideos, "unsettled.mp4")))
    End Sub

    <Fact>
    Public Sub WelcomeBrowseTakesOnlyAVideoFolderAndLaterOrDoneHideThePanel()
        Dim Psp As String = NewFolder("VIDEO")
        Place("psp.mp4", Path.Combine(Psp, "welcome.mp4"))
        Dim Other As String = NewFolder("Movies")
        ' A first start: no settings saved yet.
        For Each Saved As String In Directory.GetFiles(Microsoft.VisualBasic.FileIO.SpecialDirectories.MyDocuments, "user.config", SearchOption.AllDirectories)
            File.Delete(Saved)
        Next
        MySettings.Default.Reload()
        Dim Main As Form1 = ShowMain("")
        Assert.True(Main.pnlWelcome.Visible)
        ' Every window shown inside this block gets its OK button pressed.
        Using Answers As New Dialogs(Sub(Window) Dialogs.Press(Window, "OK"))
            ' A folder not named VIDEO is refused. A message is shown, the setting stays empty and
            ' Done stays hidden.
            Main.dlgGetPSPVideoDir.SelectedPath = Other
            Main.btnBrowse.PerformClick()
            Assert.Contains("No Video Folder Found", Answers.Seen.Last())
            Assert.Equal("", MySettings.Default.DefaultPSPVideoLocation)
            Assert.False(Main.btnDone.Visible)

            Main.dlgGetPSPVideoDir.SelectedPath = Psp
            Main.btnBrowse.PerformClick()
            MySettings.Default.Reload()
            ' Reload rereads the saved file, which proves that the browse saved the folder and did
            ' not only set it in memory.
            Assert.Equal(Psp, MySettings.Default.DefaultPSPVideoLocation)
            ' The settings the save did not touch keep their values.
            Assert.Equal({"2", "White", "True"}, {MySettings.Default.BuiltInTheme, MySettings.Default.CustomThemeTextColour.Name, CStr(MySettings.Default.StartUpdateCheck)})
            ' The PSP list is filled from the chosen folder, so the one video placed there is
            ' listed by its name without extension.
            Assert.Equal({"welcome"}, Names(Main.lsvPSPFiles))
            Main.btnDone.PerformClick()
            Assert.False(Main.pnlWelcome.Visible)

            ' A fresh main window checks that Later hides the welcome panel just as Done does.
            Main = ShowMain("")
            Main.btnLater.PerformClick()
            Assert.False(Main.pnlWelcome.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub AddVideoListsEachVideoWithItsThumbnailAndReportsOneFFmpegCannotRead()
        Dim Folder As String = NewFolder("add")
        Place("clip.avi", Path.Combine(Folder, "addme.avi"))
        Place("broken.avi", Path.Combine(Folder, "notavideo.avi"))
        Dim Main As Form1 = ShowMain("")
        Main.dlgAddVideo.InitialDirectory = Folder
        ' Two quoted names in FileName select both files at once, the way a multi-select file
        ' dialog returns them.
        Main.dlgAddVideo.FileName = """notavideo.avi"" ""addme.avi"""
        ' Only the file dialog, whose title starts with "Please Select", gets Open pressed. Any
        ' other window gets Nothing as the button name.
        Using Answers As New Dialogs(Sub(Window) Dialogs.Press(Window, If(Window.Text.StartsWith("Please Select"), "Open", Nothing)))
            Main.MenuAddFileToList.PerformClick()
            Assert.Contains(Answers.Seen, Function(Seen) Seen.Contains("The selected item cannot be added"))
        End Using
        ' Single fails unless exactly one row exists. The unreadable file must be reported and
        ' left out of the list.
        Dim Row As ListViewItem = Main.lsvLocalFiles.Items.Cast(Of ListViewItem)().Single()
        ' A row holds an empty first column, the name without extension, the extension, the size
        ' as shown and the full path.
        Assert.Equal({"", "addme", ".avi", "307 KB", Path.Combine(Folder, "addme.avi")}, Row.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(Part) Part.Text))
        ' The thumbnail is stored under the file name without its extension.
        Assert.True(Main.FileThumbnails.Images.ContainsKey("addme"))
    End Sub

    <Fact>
    Public Sub ConvertFillsTheBarAsTheVideoGrowsWritesItAndItsThumbnailAndCloseCopiesBothToThePsp()
        Dim Psp As String = NewFolder("VIDEO")
        Dim Input As String = Place("long.avi", Path.Combine(NewFolder("in"), "converted.avi"))
        Dim Main As Form1 = ShowMain(Psp)
        Main.lsvLocalFiles.Items.Add("").SubItems.AddRange({"converted", ".avi", "307 KB", Input})
        Pick(Main.lsvLocalFiles, "converted")
        Main.rdbRes320.Checked = True
        Main.rdbLow.Checked = True
        Main.rdbFPS15.Checked = True
        Main.rdb43.Checked = True
        Main.rdb22Khz.Checked = True
        Main.cbxBitRate.Text = "64"
        Main.cbxCopyToPSPOnDone.Checked = True
        Main.btnConvert.PerformClick()
        ' Each reader thread ends with a line of its own.
        Dim Partly As Boolean
        ' The conversion runs in the background, and WaitFor repeats this check until it holds.
        ' Partly records whether the bar was ever seen strictly between empty and full.
        Assert.True(Dialogs.WaitFor(Function()
                                        Partly = Partly OrElse (Main.pgbActive.Value > 0 AndAlso Main.pgbActive.Value < Main.pgbActive.Maximum)
                                        Return Main.txtConsole.Text.Contains("Complete!") OrElse Main.txtConsole.Text.Contains("ffmpeg closed")
                                    End Function))
        Assert.True(Partly, "the bar was partly filled while converting")
        ' Once one of the two end lines has appeared, this waits briefly for the other. The result
        ' is not asserted because the checks below cover it.
        Dialogs.WaitFor(Function() Main.txtConsole.Text.Contains("Complete!") AndAlso Main.txtConsole.Text.Contains("ffmpeg closed"), 3)
        ' The console shows the input's length as ffmpeg reported it, so the two-minute clip must
        ' read 00:02:00.
        Assert.Contains("Duration: 00:02:00", Main.txtConsole.Text)
        Assert.Equal(Main.pgbActive.Maximum, Main.pgbActive.Value)
        Assert.True(File.Exists(Path.Combine(EncodedVideos, "converted.mp4")))
        Assert.True(File.Exists(Path.Combine(EncodedVideos, "converted.THM")))

        ' After the conversion has finished, this button closes the panel. Because
        ' cbxCopyToPSPOnDone was checked, it also copies the video and its .THM to the PSP folder.
        Main.btnCancelConvert.PerformClick()
        Assert.True(File.Exists(Path.Combine(Psp, "converted.mp4")))
        Assert.True(File.Exists(Path.Combine(Psp, "converted.THM")))
        Assert.Equal({"converted"}, Names(Main.lsvPSPFiles))
    End Sub

    <Fact>
    Public Sub PspListShowsEveryVideoUnderVideoWithThumbnailSizeAndSpaceAndRefreshKeepsOneRowEach()
        Dim Psp As String = NewFolder("VIDEO")
        Place("psp.mp4", Path.Combine(Psp, "top.mp4"))
        Place("psp.mp4", Path.Combine(Psp, "Sub", "nested.mp4"))
        Dim Main As Form1 = ShowMain(Psp)
        ' Refreshing twice must still leave one row per video. The video in the Sub folder is
        ' listed too, so the listing reaches into subfolders.
        Main.cmsPSPRefresh.PerformClick()
        Main.cmsPSPRefresh.PerformClick()
        Assert.Equal({"nested", "top"}, Names(Main.lsvPSPFiles))
        Dim Row As ListViewItem = Main.lsvPSPFiles.Items(0)
        Assert.True(Main.FileThumbnails.Images.ContainsKey(Row.ImageKey))
        Assert.Equal(".mp4", Row.SubItems(2).Text)
        Assert.EndsWith("KB", Row.SubItems(3).Text)
        ' The bar shows the PSP path, then the free space in parentheses. Only the fixed opening
        ' text is compared.
        Assert.StartsWith("PSP Drive Location: " & Psp & " (Space Remaining: ", Main.txtPSPInformationBar.Text)
        Assert.True(Main.pgbPSPFreeVisualID.Value > 0)
    End Sub

    <Fact>
    Public Sub PspDeleteAsksThenRemovesTheVideoAndItsThumbnail()
        Dim Psp As String = NewFolder("VIDEO")
        Place("psp.mp4", Path.Combine(Psp, "keep.mp4"))
        Place("psp.mp4", Path.Combine(Psp, "gone.mp4"))
        ' The .THM holds plain text, so deleting it alongside the video does not depend on it
        ' being a real image.
        File.WriteAllText(Path.Combine(Psp, "gone.THM"), "thumbnail")
        Dim Main As Form1 = ShowMain(Psp)
        Pick(Main.lsvPSPFiles, "gone")
        ' Answering No leaves the file in place. The second click below answers Yes and removes
        ' both the video and its .THM.
        Using Answers As New Dialogs(Sub(Window) Dialogs.Press(Window, "No"))
            Main.cmsPSPDelete.PerformClick()
        End Using
        Assert.True(File.Exists(Path.Combine(Psp, "gone.mp4")))
        Using Answers As New Dialogs(Sub(Window) Dialogs.Press(Window, "Yes"))
            Main.cmsPSPDelete.PerformClick()
        End Using
        Assert.False(File.Exists(Path.Combine(Psp, "gone.mp4")))
        Assert.False(File.Exists(Path.Combine(Psp, "gone.THM")))
        Assert.Equal({"keep"}, Names(Main.lsvPSPFiles))
    End Sub

    <Fact>
    Public Sub PreviouslyConvertedFilesListRefreshAndDeleteWithTheThumbnail()
        ' CreateHomeDir makes the Encoded Videos folder, which Place writes into.
        Core.CreateHomeDir()
        Place("psp.mp4", Path.Combine(EncodedVideos, "earlier.mp4"))
        File.WriteAllText(Path.Combine(EncodedVideos, "earlier.THM"), "thumbnail")
        Dim Main As Form1 = ShowMain(NewFolder("VIDEO"))
        ' Index 1 lists the previously converted videos. Setting index 0 at the end must empty the
        ' list again.
        Main.menuHomeState.SelectedIndex = 1
        Main.cmsLocalrefresh.PerformClick()
        ' Counting the name checks that the refresh did not add a second row for a video already
        ' listed.
        Assert.Equal(1, Names(Main.lsvLocalFiles).Count(Function(Name) Name = "earlier"))
        ' The expected path ends in a backslash, so the bar shows the folder with a trailing
        ' separator.
        Assert.StartsWith("Local Location: " & Microsoft.VisualBasic.FileIO.SpecialDirectories.MyDocuments & "\Welmeria Home\Welmeria PSP Video Converter\Encoded Videos\ (Space Remaining: ", Main.txtLocalInformationBar.Text)
        Pick(Main.lsvLocalFiles, "earlier")
        Using Answers As New Dialogs(Sub(Window) Dialogs.Press(Window, "Yes"))
            Main.cmsLocalDeleteFiles.PerformClick()
        End Using
        Assert.False(File.Exists(Path.Combine(EncodedVideos, "earlier.mp4")))
        Assert.False(File.Exists(Path.Combine(EncodedVideos, "earlier.THM")))
        Assert.DoesNotContain("earlier", Names(Main.lsvLocalFiles))
        Main.menuHomeState.SelectedIndex = 0
        Assert.Empty(Main.lsvLocalFiles.Items)
    End Sub

    <Fact>
    Public Sub CopyButtonsTakeEachVideoWithItsThumbnailBothWays()
        Core.CreateHomeDir()
        Dim Psp As String = NewFolder("VIDEO")
        Place("psp.mp4", Path.Combine(EncodedVideos, "topsp.mp4"))
        File.WriteAllText(Path.Combine(EncodedVideos, "topsp.THM"), "to the psp")
        Place("psp.mp4", Path.Combine(Psp, "topc.mp4"))
        File.WriteAllText(Path.Combine(Psp, "topc.THM"), "to the pc")
        Place("psp.mp4", Path.Combine(Psp, "Sub", "nested.mp4"))
        File.WriteAllText(Path.Combine(Psp, "Sub", "nested.THM"), "from a subfolder")
        Dim Main As Form1 = ShowMain(Psp)
        Main.menuHomeState.SelectedIndex = 1
        ' No handler is given, so any window that appeared would be recorded. The final check
        ' needs none to appear.
        Using Answers As New Dialogs()
            Pick(Main.lsvLocalFiles, "topsp")
            Main.btnCopyToPSP.PerformClick()
            Assert.Equal("to the psp", File.ReadAllText(Path.Combine(Psp, "topsp.THM")))
            Assert.Contains("topsp", Names(Main.lsvPSPFiles))

            Pick(Main.lsvPSPFiles, "topc")
            ' A second PSP row is selected on top of the picked one, so both copy together. The
            ' nested video and its .THM land directly in Encoded Videos without their subfolder.
            Main.lsvPSPFiles.Items.Cast(Of ListViewItem)().First(Function(Row) Row.SubItems(1).Text = "nested").Selected = True
            Main.btnCopyToPC.PerformClick()
            Assert.True(File.Exists(Path.Combine(EncodedVideos, "topc.mp4")))
            Assert.Equal("to the pc", File.ReadAllText(Path.Combine(EncodedVideos, "topc.THM")))
            Assert.Equal("from a subfolder", File.ReadAllText(Path.Combine(EncodedVideos, "nested.THM")))
            Assert.Contains("topc", Names(Main.lsvLocalFiles))
            Assert.Contains("nested", Names(Main.lsvLocalFiles))
            Assert.Empty(Answers.Seen)
        End Using
    End Sub

    <Fact>
    Public Sub CopyToPspTakesAVideoWithoutThumbnailAndGoesOnWithTheNext()
        Dim Psp As String = NewFolder("VIDEO")
        Dim Folder As String = NewFolder("pc")
        Dim Bare As String = Place("psp.mp4", Path.Combine(Folder, "nothumb.mp4"))
        Dim Framed As String = Place("psp.mp4", Path.Combine(Folder, "withthumb.mp4"))
        File.WriteAllText(Path.Combine(Folder, "withthumb.THM"), "thumbnail")
        Dim Main As Form1 = ShowMain(Psp)
        ' Files are passed by full path. The first has no .THM, and the copy must still take it
        ' and go on to the second, which does have one.
        Core.CopyToPSP(Psp, New ArrayList From {Bare, Framed})
        Assert.True(File.Exists(Path.Combine(Psp, "nothumb.mp4")))
        Assert.Equal("thumbnail", File.ReadAllText(Path.Combine(Psp, "withthumb.THM")))
        Assert.Equal({"nothumb", "withthumb"}, Names(Main.lsvPSPFiles))
    End Sub

    <Fact>
    Public Sub ThumbnailsFallBackToAFrameFromTheVideoAndAVideoWithoutOneIsReported()
        Dim Psp As String = NewFolder("VIDEO")
        Place("psp.mp4", Path.Combine(Psp, "framed.mp4"))
        Place("broken.avi", Path.Combine(Psp, "damaged.mp4"))
        ' Removing the cached jpg from the thumbnail folder in Temp forces the thumbnail to be
        ' made again from a frame of the video.
        File.Delete(Path.Combine(Microsoft.VisualBasic.FileIO.SpecialDirectories.Temp, "rPSPfThumbs", "framed.jpg"))
        Dim Main As Form1
        Using Answers As New Dialogs()
            Main = ShowMain(Psp)
            ' Exactly one message is expected: the report for the damaged file, which has an .mp4
            ' name but content ffmpeg cannot read.
            Assert.Single(Answers.Seen)
        End Using
        Assert.Contains("framed", Names(Main.lsvPSPFiles))
        Assert.DoesNotContain("damaged", Names(Main.lsvPSPFiles))
        Assert.True(File.Exists(Path.Combine(Microsoft.VisualBasic.FileIO.SpecialDirectories.Temp, "rPSPfThumbs", "framed.jpg")))
    End Sub

    <Fact>
    Public Sub PlayStartsFFplayAndTheMiniPlayerNamesTheFile()
        Dim Psp As String = NewFolder("VIDEO")
        Place("psp.mp4", Path.Combine(Psp, "playme.mp4"))
        Dim Main As Form1 = ShowMain(Psp)
        Pick(Main.lsvPSPFiles, "playme")
        ' Reading the name of a process that has already exited throws InvalidOperationException.
        ' Such a process counts as no match.
        Dim Players As Func(Of Process()) = Function() Process.GetProcesses().Where(Function(Running)
                                                                                          Try
                                                                                              Return Running.ProcessName.EndsWith("ffplay")
                                                                                          Catch Gone As InvalidOperationException
                                                                                              Return False
                                                                                          End Try
                                                                                      End Function).ToArray()
        ' The ids taken before the click let the test check for, and kill, only ffplay processes
        ' this click started. Finally kills them even when an assertion fails.
        Dim Before As Integer() = Players().Select(Function(Player) Player.Id).ToArray()
        Main.cmsPSPPlay.PerformClick()
        Try
            Assert.True(MyProject.Forms.MiniPlayerControls.Visible, "mini player shown")
            Assert.StartsWith("Now Playing: playme.mp4", MyProject.Forms.MiniPlayerControls.TextBox1.Text)
            Assert.True(Dialogs.WaitFor(Function() Players().Any(Function(Player) Not Before.Contains(Player.Id)), 10), "ffplay started")
        Finally
            For Each Player As Process In Players().Where(Function(Started) Not Before.Contains(Started.Id))
                Player.Kill()
            Next
        End Try
        MyProject.Forms.MiniPlayerControls.controlClose.PerformClick()
        Assert.False(MyProject.Forms.MiniPlayerControls.Visible)
    End Sub

    <Fact>
    Public Sub PropertiesShowNameExtensionLocationSizeDatesAndThumbnail()
        Dim Psp As String = NewFolder("VIDEO")
        Dim Video As String = Place("psp.mp4", Path.Combine(Psp, "described.mp4"))
        Dim Main As Form1 = ShowMain(Psp)
        Pick(Main.lsvPSPFiles, "described")
        Dim Shown As String() = Nothing
        Using Answers As New Dialogs(Sub(Window)
                                         With CType(Window, VideoProperties)
                                             ' The values are read while the dialog is open,
                                             ' before Close is pressed and the form goes away.
                                             Shown = {.Text, .txtName.Text, .txtExt.Text, .txtLocation.Text, .txtSize.Text, .txtCreated.Text, CStr(.PictureBox1.Image IsNot Nothing)}
                                         End With
                                         Dialogs.Press(Window, "Close")
                                     End Sub)
            Main.cmsPSPProperties.PerformClick()
        End Using
        Dim Length As Long = New FileInfo(Video).Length
        Assert.Equal({"described Properties", "described", ".mp4", Video}, Shown.Take(4))
        ' The size text ends with the exact byte count in this form, after whatever rounded size
        ' comes before it.
        Assert.EndsWith("( " & Length & " Bytes )", Shown(4))
        ' CreationTime.ToString uses the current culture, the same format the dialog is expected
        ' to show.
        Assert.Equal(New FileInfo(Video).CreationTime.ToString(), Shown(5))
        Assert.Equal("True", Shown(6))
    End Sub

    <Fact>
    Public Sub OptionsBrowseAndThemeReachEveryWindowOkSavesAndCloseDoesNot()
        Dim Main As Form1 = ShowMain(NewFolder("VIDEO"))
        MySettings.Default.UseCustomTheme = False
        MySettings.Default.BuiltInTheme = "2"
        MySettings.Default.Save()
        ' The menu shows Options as a dialog that waits. The handler closes it with its own close
        ' button, so only the Options window is recorded.
        Using Answers As New Dialogs(Sub(Window) CType(Window, Options).controlClose.PerformClick())
            Main.MenuOptions.PerformClick()
            Assert.Equal({"Options"}, Answers.Seen.Select(Function(Seen) Seen.Split(":"c)(0)))
        End Using
        Dim Chosen As String = NewFolder("Video")
        ' ShowOptions opens the window without waiting, so the test can work its controls
        ' directly.
        Dim Settings As Options = ShowOptions()
        Using Answers As New Dialogs(Sub(Window) Dialogs.Press(Window, "OK"))
            Settings.dlgGetPSPVideoDir.SelectedPath = Chosen
            Settings.btnBrowse.PerformClick()
        End Using
        ' Checking theme 4 recolours the open main window and the mini player at once, before OK.
        ' OK then saves "4" along with the browsed folder.
        Settings.rdbTheme4.Checked = True
        Assert.Equal(Color.LightSkyBlue, Main.txtConsole.ForeColor)
        Assert.Equal(Color.LightSkyBlue, MyProject.Forms.MiniPlayerControls.TextBox1.ForeColor)
        Settings.btnOK.PerformClick()
        MySettings.Default.Reload()
        Assert.Equal("4", MySettings.Default.BuiltInTheme)
        Assert.Equal(Chosen, MySettings.Default.DefaultPSPVideoLocation)

        Settings = ShowOptions()
        ' Theme 6 turns the console red straight away, but closing without OK does not save it.
        ' After Reload the saved theme is still "4".
        Settings.rdbTheme6.Checked = True
        Assert.Equal(Color.Red, Main.txtConsole.ForeColor)
        Settings.controlClose.PerformClick()
        MySettings.Default.Reload()
        Assert.Equal("4", MySettings.Default.BuiltInTheme)
    End Sub

    <Fact>
    Public Sub CustomThemeTakesImagesAndTextColourAndTheNoneBoxesDropTheBars()
        Dim Folder As String = NewFolder("theme")
        Dim Background As String = Path.Combine(Folder, "background.png")
        Dim Chosen As String = Path.Combine(Folder, "chosen.png")
        Using Picture As New Bitmap(7, 5)
            Picture.Save(Background, Imaging.ImageFormat.Png)
        End Using
        Using Picture As New Bitmap(9, 4)
            Picture.Save(Chosen, Imaging.ImageFormat.Png)
        End Using
        Dim Main As Form1 = ShowMain(NewFolder("VIDEO"))
        ' These values are set only in memory. Checking the custom theme box loads them, which is
        ' why the background becomes the 7 by 5 picture.
        MySettings.Default.UseCustomTheme = False
        MySettings.Default.CustomThemeBGLocation = Background
        MySettings.Default.CustomThemeControlLocation = Background
        MySettings.Default.CustomThemeToolbarLocation = Background
        MySettings.Default.CustomThemeTextColour = Color.Orange
        Dim Settings As Options = ShowOptions()
        Settings.cbxEnableCustomTheme.Checked = True
        Assert.Equal(New Size(7, 5), Main.BackgroundImage.Size)
        Assert.NotNull(Main.pnlControlBar.BackgroundImage)
        ' The colour dialog, titled "Color", gets OK, and the file dialog gets Open. Browsing
        ' swaps the background for the 9 by 4 picture at once.
        Using Answers As New Dialogs(Sub(Window) Dialogs.Press(Window, If(Window.Text = "Color", "OK", "Open")))
            Settings.dlgCustomBG.InitialDirectory = Folder
            Settings.dlgCustomBG.FileName = "chosen.png"
            Settings.btnBrowseBG.PerformClick()
            Assert.Equal(New Size(9, 4), Main.BackgroundImage.Size)
            Settings.btnColorPicker.PerformClick()
        End Using
        ' The none box clears the bar image at once. Unchecking it brings back the stored path,
        ' which the check had not overwritten.
        Settings.cbxNoControl.Checked = True
        Assert.Null(Main.pnlControlBar.BackgroundImage)
        Settings.cbxNoControl.Checked = False
        Assert.Equal(Background, MySettings.Default.CustomThemeControlLocation)
        Assert.NotNull(Main.pnlControlBar.BackgroundImage)
        Settings.cbxNoControl.Checked = True
        Settings.cbxNoToolbar.Checked = True
        ' OK saves each none box as "-1", the value that About's custom theme loader reads as
        ' having no title bar image.
        Settings.btnOK.PerformClick()
        Assert.Equal(Color.Orange, Main.rdb169.ForeColor)
        Assert.Equal(Color.Orange, Main.btnConvert.ForeColor)
        Assert.Null(Main.pnlControlBar.BackgroundImage)
        Assert.Null(Main.MenuStrip1.BackgroundImage)
        Assert.Null(MyProject.Forms.MiniPlayerControls.btnFF.BackgroundImage)
        MySettings.Default.Reload()
        Assert.True(MySettings.Default.UseCustomTheme)
        Assert.Equal({"-1", "-1", Chosen}, {MySettings.Default.CustomThemeControlLocation, MySettings.Default.CustomThemeToolbarLocation, MySettings.Default.CustomThemeBGLocation})
        ' The built-in theme is saved back so that later tests do not start with the custom theme.
        MySettings.Default.UseCustomTheme = False
        MySettings.Default.Save()
    End Sub

    <Fact>
    Public Sub CustomThemeWhoseImagesAreGoneStillOpensOptionsAndAboutWithTheDefaultBackground()
        Dim Folder As String = NewFolder("theme")
        Dim Gone As String = Path.Combine(Folder, "moved.png")
        Dim Background As String = Path.Combine(Folder, "background.png")
        Using Picture As New Bitmap(7, 5)
            Picture.Save(Background, Imaging.ImageFormat.Png)
        End Using
        MySettings.Default.UseCustomTheme = True
        ' The background and control bar both point to a file that does not exist, while the
        ' toolbar is set to none.
        MySettings.Default.CustomThemeBGLocation = Gone
        MySettings.Default.CustomThemeControlLocation = Gone
        MySettings.Default.CustomThemeToolbarLocation = "-1"
        Dim AboutBackground As Image = Nothing
        Try
            Using Answers As New Dialogs(Sub(Window)
                                             If TypeOf Window Is About Then
                                                 AboutBackground = Window.BackgroundImage
                                                 CType(Window, About).controlClose.PerformClick()
                                             Else
                                                 ' Every window other than About gets Nothing as the
                                                 ' button name.
                                                 Dialogs.Press(Window, Nothing)
                                             End If
                                         End Sub)
                Dim Main As Form1 = ShowMain(NewFolder("VIDEO"))
                ' The first window shown while the main window loads is the report that the custom
                ' theme could not be loaded.
                Assert.Contains("Error loading custom theme", Answers.Seen.First())
                Dim Settings As Options = ShowOptions()
                Assert.True(Settings.Visible)
                Settings.controlClose.PerformClick()
                Main.MenuAbout.PerformClick()
                Assert.Contains(Answers.Seen, Function(Seen) Seen.StartsWith("About "))
                ' About falls back to its default background when the custom one fails to load, so
                ' an image is still set.
                Assert.NotNull(AboutBackground)

                ' Only the control bar image gone: the custom theme loads without it.
                MySettings.Default.CustomThemeBGLocation = Background
                Settings = ShowOptions()
                ' With the background readable and the control bar file still missing, Options
                ' shows the 7 by 5 background and no bar image. It also keeps the built-in theme
                ' choices disabled while the custom theme is on.
                Assert.Equal(New Size(7, 5), Settings.BackgroundImage.Size)
                Assert.Null(Settings.pnlControlBar.BackgroundImage)
                Assert.False(Settings.rdbTheme0.Enabled)
                Settings.controlClose.PerformClick()
            End Using
        Finally
            ' The Options window saved the custom theme as it loaded.
            MySettings.Default.UseCustomTheme = False
            MySettings.Default.Save()
        End Try
    End Sub

    ''' <summary>The Options window, shown without waiting so the test can work it.</summary>
    Private Shared Function ShowOptions() As Options
        ' Setting a default instance to Nothing makes the next use of it create a new form, so
        ' each call starts from a fresh Options window.
        MyProject.Forms.Options = Nothing
        MyProject.Forms.Options.Show()
        ' DoEvents runs pending window messages before the test starts working the form.
        Application.DoEvents()
        Return MyProject.Forms.Options
    End Function

    <Fact>
    Public Sub EachBuiltInThemeColoursTheConsoleAndAnUnknownOneKeepsIt()
        Dim Main As Form1 = ShowMain("")
        MySettings.Default.UseCustomTheme = False
        ' Each entry is indexed by theme number. Themes 2 and 3, 4 and 5, and 6 and 7 share a
        ' colour, matching the pairs in About's built-in loader.
        Dim Colours As Color() = {Color.Gainsboro, Color.LightGray, Color.YellowGreen, Color.YellowGreen, Color.LightSkyBlue, Color.LightSkyBlue, Color.Red, Color.Red}
        For Theme As Integer = 0 To 7
            MySettings.Default.BuiltInTheme = CStr(Theme)
            Core.LoadTheme()
            Assert.Equal(Colours(Theme), Main.txtConsole.ForeColor)
        Next
        ' Theme 9 is outside 0 to 7, so the console keeps the red left by theme 7. The label is
        ' still set to white, since that step follows the theme choice.
        MySettings.Default.BuiltInTheme = "9"
        Main.lblApplicationName.ForeColor = Color.Black
        Core.LoadTheme()
        Assert.Equal(Color.Red, Main.txtConsole.ForeColor)
        Assert.Equal(Color.White, Main.lblApplicationName.ForeColor)
    End Sub

    <Fact>
    Public Sub DraggingTheTitleBarMovesTheWindow()
        Dim Main As Form1 = ShowMain(NewFolder("VIDEO"))
        Dim Start As Point = Main.Location
        ' The pointer goes to 500 right and 15 down from the window's corner, inside the title
        ' bar. The button is held while moving 40 by 20 and then released, and the window must
        ' move by exactly 40 by 20.
        For Each Motion As String In {"mousemove " & (Start.X + 500) & " " & (Start.Y + 15), "mousedown 1", "mousemove_relative 40 20", "mouseup 1"}
            XDoTool(Motion)
            ' The condition never holds, so each step waits out the full limit and the window has
            ' time to handle the event.
            Dialogs.WaitFor(Function() False, 1)
        Next
        Assert.Equal(New Point(Start.X + 40, Start.Y + 20), Main.Location)
    End Sub

    <Fact>
    Public Sub AboutShowsTheProductVersionCopyrightCompanyDescriptionAndPicture()
        Dim Main As Form1 = ShowMain(NewFolder("VIDEO"))
        Dim Shown As String = Nothing
        Dim Picture As Image = Nothing
        Using Answers As New Dialogs(Sub(Window)
                                         Shown = Dialogs.TextOf(Window)
                                         Picture = CType(Window, About).PictureBox1.Image
                                         CType(Window, About).controlClose.PerformClick()
                                     End Sub)
            Main.MenuAbout.PerformClick()
        End Using
        Assert.Contains("Welmeria PSP Video Converter | Version 1.1.0.0 | Copyright © Example Soft | Example Soft", Shown)
        Assert.Contains("converts your videos with ffmpeg into the format a PSP plays", Shown)
        Assert.NotNull(Picture)
    End Sub

End Class
