Option Explicit On

Imports System.IO
Imports PelneMex

''' <summary>
''' Every routine here works on the default instances Form1, VideoProperties and MiniPlayerControls,
''' which Visual Basic keeps per thread, so a call from a worker thread would reach a separate form
''' that is not on screen. Apart from BuildFileFormat, the functions declared As String never assign
''' a result, so callers always get Nothing.
''' </summary>
Module Core


    ''' <summary>
    ''' Builds a valid ffmpeg parameter string based on user input
    ''' </summary>
    ''' <param name="InputFile">The location of the file that is going to be converted</param>
    ''' <param name="OutputFile">The location of the resulting video that ffmpeg will produce</param>
    ''' <returns>A string containing the params to pass to ffmpeg</returns>
    Public Function BuildFileFormat(ByVal InputFile As String,ByVal OutputFile As String) As String
        ' Each setting is read from a radio group. If none is checked, a message is shown and
        ' the next group is read; once all are read, a missing setting makes the result Nothing,
        ' so no video is encoded without it. With 320x240, Medium, 30 fps, 4:3, 44.1 kHz and 128 in
        ' cbxBitRate, the result is ' -y -i "in.avi" -s 320x240 -b 350k -r 30 -aspect 4:3 -ar
        ' 44100 -ab 128k -ac 2 -f psp "out.mp4"', including the leading space.
        Dim FrameRate As Integer
        Dim AudioRate As Integer
        Dim AudioBitrate As Integer
        Dim VideoAspect As String
        Dim VideoRes As New Point
        Dim VideoBitrate As Integer
        Dim SettingMissing As Boolean = False

        ' The -y switch makes ffmpeg overwrite an existing output file without asking, and -ac 2
        ' always requests two audio channels. The quotes around both paths keep paths with spaces
        ' as single arguments.
        With Form1
            'Get the resolution of the video, as it is a PSP, we only support 2 resolutions
            If .rdbRes320.Checked = True Then
                VideoRes.X = 320
                VideoRes.Y = 240
            ElseIf .rdbRes480.Checked = True Then
                VideoRes.X = 400
                VideoRes.Y = 192
            Else
                MsgBox("Please select the video resolution", MsgBoxStyle.Exclamation, "Select video resolution")
                SettingMissing = True
            End If

            'Calculate the video bitrate
            If .rdbLow.Checked = True Then
                ' These values are kilobits per second; the k suffix is added when the string is
                ' built.
                VideoBitrate = 100
            ElseIf .rdbMedium.Checked = True Then
                VideoBitrate = 350
            ElseIf .rdbHigh.Checked = True Then
                VideoBitrate = 768
            ElseIf .rdbVeryHigh.Checked = True Then
                VideoBitrate = 1250
            Else
                MsgBox("Please select the video quality", MsgBoxStyle.Exclamation, "Select video quality")
                SettingMissing = True
            End If

            'Get the framerate of the video
            If .rdbFPS15.Checked = True Then
                FrameRate = 15
            ElseIf .rdb30FPS.Checked = True Then
                FrameRate = 30
            Else
                MsgBox("Please select the video framerate", MsgBoxStyle.Exclamation, "Select video framerate")
                SettingMissing = True
            End If

            'Get the aspect ratio of the video
            If .rdb43.Checked = True Then
                VideoAspect = "4:3"
            ElseIf .rdb169.Checked = True Then
                VideoAspect = "16:9"
            Else
                MsgBox("Please select the video aspect ratio", MsgBoxStyle.Exclamation, "Select video aspect ratio")
                SettingMissing = True
            End If

            'Get the audio rate
            If .rdb22Khz.Checked = True Then
                AudioRate = 22050
            ElseIf .rdb44khz.Checked = True Then
                AudioRate = 44100
            Else
                MsgBox("Please select an audio rate", MsgBoxStyle.Exclamation, "Select audio rate")
                SettingMissing = True
            End If

            ' CInt rounds numeric text, so "96.6" becomes 97. Empty or non-numeric text throws into
            ' the message.
            Try
                'Get the audio bit rate Normally one of the following:(64, 96, 128)
                AudioBitrate = CInt(.cbxBitRate.Text)
            Catch ex As Exception
                MsgBox("Please select a valid audio bitrate", MsgBoxStyle.Exclamation, "Select a valid audio bitrate")
                SettingMissing = True
            End Try

            If SettingMissing = True Then Exit Function

            'Put all the variables together and return the params as one string
            BuildFileFormat = " -y -i """ & InputFile & """ -s " & VideoRes.X & "x" & VideoRes.Y & " -b " & _
                VideoBitrate & "k -r " & _
                FrameRate & " -aspect " & _
                VideoAspect & " -ar " & _
                AudioRate & " -ab " & _
                AudioBitrate & "k" & _
                " -ac 2 -f psp """ & OutputFile & """"
        End With
    End Function

    ''' <summary>
    ''' Copies each video and then its .THM thumbnail, taken from the video's own folder, into
    ''' PSPVideoRoot without keeping subfolders. AllDialogs shows progress and overwrite prompts.
    ''' With ThrowException, cancelling a dialog throws OperationCanceledException, which ends the
    ''' loop and skips the refresh, and files copied so far stay in place. A video with no .THM
    ''' beside it is copied without one. The refresh afterwards reads
    ''' My.Settings.DefaultPSPVideoLocation, not PSPVideoRoot.
    ''' </summary>
    Public Function CopyToPSP(ByVal PSPVideoRoot As String,ByVal FileList As ArrayList) As String
        Dim I As Integer = 0
        For I = 0 To FileList.Count -1
            ' Copy files to the PSP
            FileIO.FileSystem.CopyFile(FileList.Item(I), PSPVideoRoot & "\" & _
                System.IO.Path.GetFileName(FileList.Item(I)), FileIO.UIOption.AllDialogs, _
                FileIO.UICancelOption.ThrowException)

            ' Copy thumbnails to the PSP
            Try
                FileIO.FileSystem.CopyFile(My.Computer.FileSystem.GetParentPath(FileList.Item(I)) & "\" & _
                    System.IO.Path.GetFileNameWithoutExtension(FileList.Item(I)) & ".THM", PSPVideoRoot & "\" & _
                    System.IO.Path.GetFileNameWithoutExtension(FileList.Item(I)) & ".THM", FileIO.UIOption.AllDialogs, _
                    FileIO.UICancelOption.ThrowException)
            Catch ex As FileNotFoundException
            End Try
        Next

        'Add the new files to the list
        loadPSPFiles(My.Settings.DefaultPSPVideoLocation)
    End Function

    ''' <summary>
    ''' Uses the same copy order as CopyToPSP, and each .THM is likewise taken from the video's own
    ''' folder, so a video in a subfolder of PSPLocation brings its thumbnail too. Nothing is
    ''' refreshed afterwards.
    ''' </summary>
    Public Function CopyTOPC(ByVal PCLocation As String,ByVal PSPLocation As String,ByVal FileList As ArrayList) As String
        Dim I As Integer = 0
        For I = 0 To FileList.Count -1
            ' Copy files to the PC
            FileIO.FileSystem.CopyFile(FileList.Item(I), PCLocation & "\" & _
                System.IO.Path.GetFileName(FileList.Item(I)), FileIO.UIOption.AllDialogs, _
                FileIO.UICancelOption.ThrowException)

            ' Copy thumbnails to the PC
            Try
                FileIO.FileSystem.CopyFile(My.Computer.FileSystem.GetParentPath(FileList.Item(I)) & "\" & _
                    System.IO.Path.GetFileNameWithoutExtension(FileList.Item(I)) & ".THM", PCLocation & "\" & _
                    System.IO.Path.GetFileNameWithoutExtension(FileList.Item(I)) & ".THM", FileIO.UIOption.AllDialogs, _
                    FileIO.UICancelOption.ThrowException)
            Catch ex As FileNotFoundException
            End Try
        Next
    End Function

    ''' <summary>
    ''' Creates a thumbnail of encoded video
    ''' </summary>
    ''' <param name="inputFile">The file that it thumbnailed</param>
    ''' <param name="outputfile">Output location</param>
    Public Function CreateVideoThumbnail(ByVal inputFile As String,ByVal outputfile As String) As String
        ' An existing output file is reused as it is. A thumbnail in the temp cache is therefore
        ' only regenerated after CleanupTempFiles removes the folder.
        If My.Computer.FileSystem.FileExists(outputfile) = False Then 'Check if the thumbnail already exists, then use that
            Dim ffmpeg As New Process()
            ' ffmpeg is expected in the EncoderEngine folder beside the executable; Process.Start
            ' throws if it is not there.
            ffmpeg.StartInfo.FileName = My.Application.Info.DirectoryPath & "\EncoderEngine\ffmpeg.exe"
            ' Without the shell the arguments reach ffmpeg as written.
            ffmpeg.StartInfo.UseShellExecute = False
            ' Seeks 3 seconds into the video and writes one frame, scaled to 100x50, through the
            ' image2 format.
            ffmpeg.StartInfo.Arguments = "-i """ & inputFile & """ -f image2 -ss 3 -vframes 1 -s 100x50 """ & outputfile & """"
            ffmpeg.Start()
            ' Blocks the calling thread until ffmpeg exits. While a list loads, this happens once
            ' for each missing thumbnail.
            ffmpeg.WaitForExit()
            ffmpeg.Close()
        End If
    End Function

    ''' <summary>
    '''     Finds and loads all .mp4 files in the PSP-VIDEO directory
    ''' </summary>
    Public Function loadPSPFiles(ByVal PSPVideoRoot As String) As String
        ' Clears lsvPSPFiles and refills it from every .mp4 under PSPVideoRoot, subfolders
        ' included, then shows the space on that drive. A failure for one file shows its message
        ' and the next file is tried; any other failure ends the load.
        Try
            'For some reason, we have to make sure all the items are removed before continuing
            Form1.lsvPSPFiles.Items.Clear()

            'Finds all .mp4 files in the PSP-VIDEO directory and loads them into the list
            Dim FileNameNoExt As String
            Dim FullyQualifiedLocation As String

            'Set the filter var to find all .mp4 files in folders and subfolders
            Dim NumFiles As Integer = My.Computer.FileSystem.GetFiles(PSPVideoRoot, FileIO.SearchOption.SearchAllSubDirectories, "*.mp4").Count

            With Form1
                Dim i As Integer = 0
                For i = 0 To NumFiles - 1
                    ' Each pass repeats the full recursive search and takes entry i of the new
                    ' result, so the loop depends on the set and order of .mp4 files staying the
                    ' same from the count above until the last pass.
                    FullyQualifiedLocation = My.Computer.FileSystem.GetFiles(PSPVideoRoot, FileIO.SearchOption.SearchAllSubDirectories, "*.mp4")(i) 'Get the full location

                    Try
                        'Get the individual filename without its extension
                        FileNameNoExt = System.IO.Path.GetFileNameWithoutExtension(FullyQualifiedLocation)

                        'Create the temp directory to store the thumbnails from the .mp4 files, created files are named
                        'in this format: %TEMP%\rPSPfThumbs\Video1.jpg
                        My.Computer.FileSystem.CreateDirectory(My.Computer.FileSystem.SpecialDirectories.Temp & "\rPSPfThumbs")

                        'Get the filesize of the file and parse it, then add the file to the listview
                        Dim lvwitm As ListViewItem
                        lvwitm = .lsvPSPFiles.Items.Add("")
                        Dim FileSizeBytes As Long = My.Computer.FileSystem.GetFileInfo(FullyQualifiedLocation).Length
                        Dim FileSize As String = Nothing
                        FileSize = Welmeria.Utilities.Func_ParseSizeFromBytes(FileSizeBytes, True)

                        'Look for an existing thumbnail, if no thumbnail exists extract a frame from the video
                        Try
                            ' The image keeps its stream on the jpg open while it lives, so cached
                            ' thumbnails stay locked while they are listed. The cache is keyed
                            ' only by the name without extension, so two videos with the same name
                            ' in different subfolders share one jpg. A missing jpg throws here and
                            ' is generated below.
                            .FileThumbnails.Images.Add(FileNameNoExt, Image.FromStream(File.OpenRead(My.Computer.FileSystem.SpecialDirectories.Temp & "\rPSPfThumbs\" & FileNameNoExt & ".jpg")))
                            lvwitm.ImageKey = FileNameNoExt
                        Catch ex As Exception
                            Dim thumbnailLocation As String = My.Computer.FileSystem.SpecialDirectories.Temp & "\rPSPfThumbs\" & FileNameNoExt & ".jpg"

                            CreateVideoThumbnail(FullyQualifiedLocation,thumbnailLocation)

                            ' If ffmpeg wrote no file, this throws, and the outer handler reports
                            ' the error for this video and moves on to the next one.
                            .FileThumbnails.Images.Add(FileNameNoExt, Image.FromStream(File.OpenRead(My.Computer.FileSystem.SpecialDirectories.Temp & "\rPSPfThumbs\" & FileNameNoExt & ".jpg")))
                            lvwitm.ImageKey = FileNameNoExt
                        End Try
                        lvwitm.SubItems.AddRange(New String() {FileNameNoExt, System.IO.Path.GetExtension(FullyQualifiedLocation), FileSize, FullyQualifiedLocation})

                    Catch ex As Exception
                        MsgBox(ex.Message)
                    End Try
                Next

                'Gives the information on how much space there is on the PSP
                Dim PSP_Root_Location As String = System.IO.Path.GetPathRoot(PSPVideoRoot)
                ' GetPathRoot reduces the folder to its drive, so "G:\PSP\VIDEO" becomes "G:\" and
                ' the figures cover the whole card. AvailableFreeSpace takes per-user disk quotas
                ' into account.
                Dim freeSpaceBytes As Long = My.Computer.FileSystem.GetDriveInfo(PSP_Root_Location).AvailableFreeSpace
                Dim freeSpaceParsed As String = Nothing
                freeSpaceParsed = Welmeria.Utilities.Func_ParseSizeFromBytes(freeSpaceBytes, True)
                Dim totalBytes As Long = My.Computer.FileSystem.GetDriveInfo(PSP_Root_Location).TotalSize
                Dim parsedTotal As String = Nothing
                parsedTotal = Welmeria.Utilities.Func_ParseSizeFromBytes(totalBytes, True)
                ' The bar shows My.Settings.DefaultPSPVideoLocation, which can differ from
                ' PSPVideoRoot.
                .txtPSPInformationBar.Text = String.Format("PSP Drive Location: " & My.Settings.DefaultPSPVideoLocation & " (Space Remaining: {0} of {1})", freeSpaceParsed, parsedTotal)

                'Draw the progress bar
                ' In millions of bytes, so a drive of any size fits the bar's Integer range.
                .pgbPSPFreeVisualID.Maximum = CInt(totalBytes / 1000000)
                .pgbPSPFreeVisualID.Value = CInt(freeSpaceBytes / 1000000)

                Exit Function
            End With

        Catch ex As Exception

            ' A missing video folder, such as when no console is connected, is passed over without
            ' a message. Any other failure, including one from the drive queries, shows the
            ' message.
            If (FileIO.FileSystem.DirectoryExists(PSPVideoRoot) = False) Then
            Else
                MsgBox("Error in loading the psp files, check you psp is connected to the computer and that you have selected the correct drive letter", MsgBoxStyle.OkOnly, "No PSP Found")
            End If
        End Try
    End Function

    ''' <summary>
    ''' The local counterpart of loadPSPFiles. Errors for a single file or its thumbnail are ignored
    ''' without a message.
    ''' </summary>
    Public Function loadEncodedPCFiles() As String
        Try
            'For some reason, we have to make sure all the items are removed before continuing
            Form1.lsvLocalFiles.Items.Clear()

            'Load the encoded video files
            'Finds all .mp4 files in the encoded videos directory and loads them into the list
            Dim FileNameNoExt As String
            Dim FullyQualifiedLocation As String

            'Set the filter var to find all .mp4 files in folders and subfolders
            Dim NumFiles As Integer = My.Computer.FileSystem.GetFiles(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Welmeria Home\Welmeria PSP Video Converter\Encoded Videos\", FileIO.SearchOption.SearchAllSubDirectories, "*.mp4").Count

            With Form1
                Dim i As Integer = 0
                For i = 0 To NumFiles - 1
                    ' The searched folder uses a literal name, while CreateHomeDir builds its
                    ' folder from ProductName. Encoded files are only listed while the two names
                    ' agree.
                    FullyQualifiedLocation = My.Computer.FileSystem.GetFiles(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Welmeria Home\Welmeria PSP Video Converter\Encoded Videos\", FileIO.SearchOption.SearchAllSubDirectories, "*.mp4")(i) 'Get the full location

                    Try
                        'Get the individual filename without its extension
                        FileNameNoExt = System.IO.Path.GetFileNameWithoutExtension(FullyQualifiedLocation)

                        'Create the temp directory to store the thumbnails from the .mp4 files, created files are named
                        'in this format: %TEMP%\rPSPfThumbs\Video1.jpg
                        My.Computer.FileSystem.CreateDirectory(My.Computer.FileSystem.SpecialDirectories.Temp & "\rPSPfThumbs")

                        'Get the filesize of the file and parse it, then add the file to the listview
                        Dim lvwitm As ListViewItem
                        lvwitm = .lsvLocalFiles.Items.Add("")
                        Dim FileSizeBytes As Long = My.Computer.FileSystem.GetFileInfo(FullyQualifiedLocation).Length
                        Dim FileSize As String = Nothing
                        FileSize = Welmeria.Utilities.Func_ParseSizeFromBytes(FileSizeBytes, True)

                        'Look for the video's thumbnail, if no thumbnail exists extract a frame from the video
                        Try
                            Try
                                ' The .THM is looked up under MyDocuments by name only. This is
                                ' not beside the found video and not under the searched folder.
                                ' When that load fails, a jpg is generated in the temp cache
                                ' instead.
                                .FileThumbnails.Images.Add(FileNameNoExt, Image.FromStream(File.OpenRead(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Welmeria PSP Video Converter\Encoded Videos\" & FileNameNoExt & ".THM")))
                            Catch ex As Exception
                                Dim thumbnailLocation As String = My.Computer.FileSystem.SpecialDirectories.Temp & "\rPSPfThumbs\" & FileNameNoExt & ".jpg"

                                CreateVideoThumbnail(FullyQualifiedLocation,thumbnailLocation)

                                .FileThumbnails.Images.Add(FileNameNoExt, Image.FromStream(File.OpenRead(thumbnailLocation)))
                            End Try
                            ' Reached only when one of the two loads succeeded. If both fail, the
                            ' row is listed without an image.
                            lvwitm.ImageKey = FileNameNoExt
                        Catch ex As Exception
                        End Try


                        ' The order name, extension, size, full path matches the list view columns
                        ' by index.
                        lvwitm.SubItems.AddRange(New String() {FileNameNoExt, System.IO.Path.GetExtension(FullyQualifiedLocation), FileSize, FullyQualifiedLocation})

                    Catch ex As Exception
                    End Try
                Next

                'Gives the information on how much space there is on the HDD
                Dim freeSpaceBytes As Long = My.Computer.FileSystem.GetDriveInfo(My.Computer.FileSystem.SpecialDirectories.MyDocuments).TotalFreeSpace
                Dim freeSpaceParsed As String = Welmeria.Utilities.Func_ParseSizeFromBytes(freeSpaceBytes, True)
                Dim totalBytes As Long = My.Computer.FileSystem.GetDriveInfo(My.Computer.FileSystem.SpecialDirectories.MyDocuments).TotalSize
                Dim parsedTotal As String = Welmeria.Utilities.Func_ParseSizeFromBytes(totalBytes, True)

                ' The local figures use TotalFreeSpace, which ignores per-user quotas, unlike the
                ' console figures. The same divide-by-1000000 and Maximum-first order apply.
                Form1.pgbLocalFreeVisualID.Maximum = CInt(totalBytes / 1000000)
                Form1.pgbLocalFreeVisualID.Value = CInt(freeSpaceBytes / 1000000)

                Form1.txtLocalInformationBar.Text = String.Format("Local Location: " & My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Welmeria Home\Welmeria PSP Video Converter\Encoded Videos\ (Space Remaining: {0} of {1})", freeSpaceParsed, parsedTotal)

                Exit Function
            End With
        Catch ex As Exception
            ' Any failure here, such as a missing Encoded Videos folder, shows the same message as
            ' the console list.
            MsgBox("Error in loading the psp files, check you psp is connected to the computer and that you have selected the correct drive letter",MsgBoxStyle.OkOnly,"No PSP Found")
            Exit Function
        End Try


    End Function

    Public Function CleanupTempFiles() As String
        Try
            ' DeleteAllContents removes every cached thumbnail. Any failure, including a jpg still
            ' held open by a loaded image, is swallowed, so this never throws.
            My.Computer.FileSystem.DeleteDirectory(My.Computer.FileSystem.SpecialDirectories.Temp & "\rPSPfThumbs", FileIO.DeleteDirectoryOption.DeleteAllContents)
            Exit Function
        Catch ex As Exception
            Exit Function
        End Try
    End Function

    Public Function LoadTheme() As String
        ' BuiltInTheme picks one of eight presets, 0 to 7. Any other value leaves the current
        ' images and preset colours unchanged, but the white text below is still applied.
        If My.Settings.UseCustomTheme = False Then

            Select Case My.Settings.BuiltInTheme
                Case 0
                    Form1.BackgroundImage = My.Resources.BG1Idea
                    Form1.pnlControlBar.BackgroundImage = Nothing
                    Form1.MenuStrip1.BackgroundImage = My.Resources.ToolBar2

                    Form1.btnConvert.BackgroundImage = My.Resources.ToolBar2
                    Form1.btnDone.BackgroundImage = My.Resources.ToolBar2
                    Form1.btnLater.BackgroundImage = My.Resources.ToolBar2
                    Form1.btnBrowse.BackgroundImage = My.Resources.ToolBar2

                    Form1.txtConsole.ForeColor = Color.Gainsboro
                    Form1.btnCancelConvert.ForeColor = Color.Gainsboro

                Case 1
                    Form1.BackgroundImage = My.Resources.BG2Idea
                    Form1.pnlControlBar.BackgroundImage = My.Resources.Control2
                    Form1.MenuStrip1.BackgroundImage = My.Resources.ToolBar2

                    Form1.btnConvert.BackgroundImage = My.Resources.ToolBar2
                    Form1.btnDone.BackgroundImage = My.Resources.ToolBar2
                    Form1.btnLater.BackgroundImage = My.Resources.ToolBar2
                    Form1.btnBrowse.BackgroundImage = My.Resources.ToolBar2

                    Form1.txtConsole.ForeColor = Color.LightGray
                    Form1.btnCancelConvert.ForeColor = Color.Gainsboro

                Case 2
                    Form1.BackgroundImage = My.Resources.BG3Idea
                    Form1.pnlControlBar.BackgroundImage = My.Resources.Control3
                    Form1.MenuStrip1.BackgroundImage = My.Resources.ToolBar1

                    Form1.btnConvert.BackgroundImage = My.Resources.ToolBar1
                    Form1.btnDone.BackgroundImage = My.Resources.ToolBar1
                    Form1.btnLater.BackgroundImage = My.Resources.ToolBar1
                    Form1.btnBrowse.BackgroundImage = My.Resources.ToolBar1

                    Form1.txtConsole.ForeColor = Color.YellowGreen
                    Form1.btnCancelConvert.ForeColor = Color.YellowGreen

                Case 3
                    Form1.BackgroundImage = My.Resources.BG3IdeaTrans
                    Form1.pnlControlBar.BackgroundImage = My.Resources.Control3Trans
                    Form1.MenuStrip1.BackgroundImage = My.Resources.ToolBar1

                    Form1.btnConvert.BackgroundImage = My.Resources.ToolBar1
                    Form1.btnDone.BackgroundImage = My.Resources.ToolBar1
                    Form1.btnLater.BackgroundImage = My.Resources.ToolBar1
                    Form1.btnBrowse.BackgroundImage = My.Resources.ToolBar1

                    Form1.txtConsole.ForeColor = Color.YellowGreen
                    Form1.btnCancelConvert.ForeColor = Color.YellowGreen

                Case 4
                    Form1.BackgroundImage = My.Resources.BG4Idea
                    Form1.pnlControlBar.BackgroundImage = My.Resources.Control4
                    Form1.MenuStrip1.BackgroundImage = My.Resources.ToolBar3

                    Form1.btnConvert.BackgroundImage = My.Resources.ToolBar3
                    Form1.btnDone.BackgroundImage = My.Resources.ToolBar3
                    Form1.btnLater.BackgroundImage = My.Resources.ToolBar3
                    Form1.btnBrowse.BackgroundImage = My.Resources.ToolBar3

                    Form1.txtConsole.ForeColor = Color.LightSkyBlue
                    Form1.btnCancelConvert.ForeColor = Color.LightSkyBlue

                Case 5
                    Form1.BackgroundImage = My.Resources.BG4IdeaTrans
                    Form1.pnlControlBar.BackgroundImage = My.Resources.Control4Trans
                    Form1.MenuStrip1.BackgroundImage = My.Resources.ToolBar3

                    Form1.btnConvert.BackgroundImage = My.Resources.ToolBar3
                    Form1.btnDone.BackgroundImage = My.Resources.ToolBar3
                    Form1.btnLater.BackgroundImage = My.Resources.ToolBar3
                    Form1.btnBrowse.BackgroundImage = My.Resources.ToolBar3

                    Form1.txtConsole.ForeColor = Color.LightSkyBlue
                    Form1.btnCancelConvert.ForeColor = Color.LightSkyBlue

                Case 6
                    Form1.BackgroundImage = My.Resources.BG5Idea
                    Form1.pnlControlBar.BackgroundImage = My.Resources.Control5
                    Form1.MenuStrip1.BackgroundImage = My.Resources.ToolBar4

                    Form1.btnConvert.BackgroundImage = My.Resources.ToolBar4
                    Form1.btnDone.BackgroundImage = My.Resources.ToolBar4
                    Form1.btnLater.BackgroundImage = My.Resources.ToolBar4
                    Form1.btnBrowse.BackgroundImage = My.Resources.ToolBar4

                    Form1.txtConsole.ForeColor = Color.Red
                    Form1.btnCancelConvert.ForeColor = Color.Red

                Case 7
                    Form1.BackgroundImage = My.Resources.BG5IdeaTrans
                    Form1.pnlControlBar.BackgroundImage = My.Resources.Control5Trans
                    Form1.MenuStrip1.BackgroundImage = My.Resources.ToolBar4

                    Form1.btnConvert.BackgroundImage = My.Resources.ToolBar4
                    Form1.btnDone.BackgroundImage = My.Resources.ToolBar4
                    Form1.btnLater.BackgroundImage = My.Resources.ToolBar4
                    Form1.btnBrowse.BackgroundImage = My.Resources.ToolBar4

                    Form1.txtConsole.ForeColor = Color.Red
                    Form1.btnCancelConvert.ForeColor = Color.Red

            End Select

            'As the default theme changes the text to white, make sure settings panel reflects that
            Form1.lblApplicationName.ForeColor = System.Drawing.Color.White
            Form1.rdb169.ForeColor = System.Drawing.Color.White
            Form1.rdb22Khz.ForeColor = System.Drawing.Color.White
            Form1.rdb30FPS.ForeColor = System.Drawing.Color.White
            Form1.rdb43.ForeColor = System.Drawing.Color.White
            Form1.rdb44khz.ForeColor = System.Drawing.Color.White
            Form1.rdbFPS15.ForeColor = System.Drawing.Color.White
            Form1.rdbHigh.ForeColor = System.Drawing.Color.White
            Form1.rdbLow.ForeColor = System.Drawing.Color.White
            Form1.rdbMedium.ForeColor = System.Drawing.Color.White
            Form1.rdbRes320.ForeColor = System.Drawing.Color.White
            Form1.rdbRes480.ForeColor = System.Drawing.Color.White
            Form1.rdbVeryHigh.ForeColor = System.Drawing.Color.White
            Form1.grpAspect.ForeColor = System.Drawing.Color.White
            Form1.grpAudio.ForeColor = System.Drawing.Color.White
            Form1.grpFrameRate.ForeColor = System.Drawing.Color.White
            Form1.grpQuality.ForeColor = System.Drawing.Color.White
            Form1.grpRes.ForeColor = System.Drawing.Color.White

            'Do the menustrip items
            Form1.MenuStrip1.ForeColor = System.Drawing.Color.White
            Form1.MenuAbout.ForeColor = System.Drawing.Color.White
            Form1.MenuAddFileToList.ForeColor = System.Drawing.Color.White
            Form1.MenuOptions.ForeColor = System.Drawing.Color.White
            Form1.MenuQuit.ForeColor = System.Drawing.Color.White
            Form1.Version.ForeColor = System.Drawing.Color.White

            'Do the console menu color
            Form1.cbxCopyToPSPOnDone.ForeColor = System.Drawing.Color.White

            'Do the button text
            Form1.btnConvert.ForeColor = System.Drawing.Color.White
            Form1.controlClose.ForeColor = System.Drawing.Color.White
            Form1.controlMinimise.ForeColor = System.Drawing.Color.White
            Form1.btnDone.ForeColor = System.Drawing.Color.White
            Form1.btnLater.ForeColor = System.Drawing.Color.White
            Form1.btnBrowse.ForeColor = System.Drawing.Color.White

        Else
            ' Otherwise load the custom theme
            LoadCustomAppTheme()
        End If
    End Function

    Public Function LoadCustomAppTheme() As String
        Try
            Form1.BackgroundImage = Image.FromFile(My.Settings.CustomThemeBGLocation)
        Catch ex As Exception
            Form1.BackgroundImage = My.Resources.BG2Idea
            MessageBox.Show("The specified custom background could not be found, a default has been loaded", "Error loading custom theme", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Try
            ' "-1" in a location setting means no image. A path that fails to load also ends with
            ' no image, without a message, unlike the background, which falls back to BG2Idea and
            ' shows a message.
            If My.Settings.CustomThemeControlLocation = "-1" Then
                Form1.pnlControlBar.BackgroundImage = Nothing
            Else
                Form1.pnlControlBar.BackgroundImage = Image.FromFile(My.Settings.CustomThemeControlLocation)
            End If
        Catch ex As Exception
            Form1.pnlControlBar.BackgroundImage = Nothing
        End Try

        Try
            If My.Settings.CustomThemeToolbarLocation = "-1" Then
                Form1.MenuStrip1.BackgroundImage = Nothing
            Else
                Form1.MenuStrip1.BackgroundImage = Image.FromFile(My.Settings.CustomThemeToolbarLocation)
            End If
        Catch ex As Exception
            Form1.MenuStrip1.BackgroundImage = Nothing
        End Try

        'Apply the custom text colour to the settings panel
        Form1.lblApplicationName.ForeColor = My.Settings.CustomThemeTextColour
        Form1.rdb169.ForeColor = My.Settings.CustomThemeTextColour
        Form1.rdb22Khz.ForeColor = My.Settings.CustomThemeTextColour
        Form1.rdb30FPS.ForeColor = My.Settings.CustomThemeTextColour
        Form1.rdb43.ForeColor = My.Settings.CustomThemeTextColour
        Form1.rdb44khz.ForeColor = My.Settings.CustomThemeTextColour
        Form1.rdbFPS15.ForeColor = My.Settings.CustomThemeTextColour
        Form1.rdbHigh.ForeColor = My.Settings.CustomThemeTextColour
        Form1.rdbLow.ForeColor = My.Settings.CustomThemeTextColour
        Form1.rdbMedium.ForeColor = My.Settings.CustomThemeTextColour
        Form1.rdbRes320.ForeColor = My.Settings.CustomThemeTextColour
        Form1.rdbRes480.ForeColor = My.Settings.CustomThemeTextColour
        Form1.rdbVeryHigh.ForeColor = My.Settings.CustomThemeTextColour
        Form1.grpAspect.ForeColor = My.Settings.CustomThemeTextColour
        Form1.grpAudio.ForeColor = My.Settings.CustomThemeTextColour
        Form1.grpFrameRate.ForeColor = My.Settings.CustomThemeTextColour
        Form1.grpQuality.ForeColor = My.Settings.CustomThemeTextColour
        Form1.grpRes.ForeColor = My.Settings.CustomThemeTextColour

        'Do the menustrip items
        Form1.MenuStrip1.ForeColor = My.Settings.CustomThemeTextColour
        Form1.MenuAbout.ForeColor = My.Settings.CustomThemeTextColour
        Form1.MenuAddFileToList.ForeColor = My.Settings.CustomThemeTextColour
        Form1.MenuOptions.ForeColor = My.Settings.CustomThemeTextColour
        Form1.MenuQuit.ForeColor = My.Settings.CustomThemeTextColour
        Form1.Version.ForeColor = My.Settings.CustomThemeTextColour

        'Do the console menu color
        Form1.cbxCopyToPSPOnDone.ForeColor = My.Settings.CustomThemeTextColour

        'Do the button text
        Form1.btnConvert.ForeColor = My.Settings.CustomThemeTextColour
        Form1.btnDone.ForeColor = My.Settings.CustomThemeTextColour
        Form1.btnLater.ForeColor = My.Settings.CustomThemeTextColour
        Form1.btnBrowse.ForeColor = My.Settings.CustomThemeTextColour

        ' Custom themes clear the button images in every case; no custom button image is loaded.
        Form1.btnConvert.BackgroundImage = Nothing
        Form1.btnDone.BackgroundImage = Nothing
        Form1.btnLater.BackgroundImage = Nothing
        Form1.btnBrowse.BackgroundImage = Nothing

        Form1.controlClose.ForeColor = My.Settings.CustomThemeTextColour
        Form1.controlMinimise.ForeColor = My.Settings.CustomThemeTextColour

        ' When the custom text colour is Color.Black, the console and the cancel button keep the
        ' colour they already had.
        If My.Settings.CustomThemeTextColour = Color.Black Then
        Else
            Form1.btnCancelConvert.ForeColor = My.Settings.CustomThemeTextColour
            Form1.txtConsole.ForeColor = My.Settings.CustomThemeTextColour
        End If


    End Function

    Public Function LoadMiniPlayerTheme() As String
        ' The mini player follows the same settings as the main form. Each failed image load here
        ' is ignored, and the previous image stays.
        If My.Settings.UseCustomTheme = True Then

            Try
                MiniPlayerControls.BackgroundImage = Image.FromFile(My.Settings.CustomThemeBGLocation)
            Catch ex As Exception
            End Try

            If My.Settings.CustomThemeControlLocation = "-1" Then
                MiniPlayerControls.pnlControlBar.BackgroundImage = Nothing
            Else
                Try
                    MiniPlayerControls.pnlControlBar.BackgroundImage = Image.FromFile(My.Settings.CustomThemeControlLocation)
                Catch ex As Exception
                End Try
            End If

            Try
                If My.Settings.CustomThemeToolbarLocation = "-1" Then
                    MiniPlayerControls.btnFF.BackgroundImage = Nothing
                    MiniPlayerControls.btnFullScreen.BackgroundImage = Nothing
                    MiniPlayerControls.btnPlayPause.BackgroundImage = Nothing
                    MiniPlayerControls.btnRW.BackgroundImage = Nothing
                Else
                    ' The same file is opened once per button, and each resulting image keeps that
                    ' file open while it lives.
                    MiniPlayerControls.btnFF.BackgroundImage = Image.FromFile(My.Settings.CustomThemeToolbarLocation)
                    MiniPlayerControls.btnFullScreen.BackgroundImage = Image.FromFile(My.Settings.CustomThemeToolbarLocation)
                    MiniPlayerControls.btnPlayPause.BackgroundImage = Image.FromFile(My.Settings.CustomThemeToolbarLocation)
                    MiniPlayerControls.btnRW.BackgroundImage = Image.FromFile(My.Settings.CustomThemeToolbarLocation)
                End If

            Catch ex As Exception
            End Try

            MiniPlayerControls.btnFF.ForeColor = My.Settings.CustomThemeTextColour
            MiniPlayerControls.btnFullScreen.ForeColor = My.Settings.CustomThemeTextColour
            MiniPlayerControls.btnPlayPause.ForeColor = My.Settings.CustomThemeTextColour
            MiniPlayerControls.btnRW.ForeColor = My.Settings.CustomThemeTextColour
            MiniPlayerControls.lblApplicationName.ForeColor = My.Settings.CustomThemeTextColour
            MiniPlayerControls.controlClose.ForeColor = My.Settings.CustomThemeTextColour
            MiniPlayerControls.TextBox1.ForeColor = System.Drawing.Color.WhiteSmoke


        Else
            'DEFAULT THEME
            MiniPlayerControls.controlClose.ForeColor = System.Drawing.Color.White
            ' There is no case for other values, so the previous images and TextBox1 colour stay.
            Select Case My.Settings.BuiltInTheme
                Case 0
                    MiniPlayerControls.BackgroundImage = My.Resources.BG1Idea
                    MiniPlayerControls.pnlControlBar.BackgroundImage = Nothing
                    MiniPlayerControls.btnFF.BackgroundImage = My.Resources.ToolBar2
                    MiniPlayerControls.btnFullScreen.BackgroundImage = My.Resources.ToolBar2
                    MiniPlayerControls.btnPlayPause.BackgroundImage = My.Resources.ToolBar2
                    MiniPlayerControls.btnRW.BackgroundImage = My.Resources.ToolBar2
                    MiniPlayerControls.TextBox1.ForeColor = Color.Gainsboro

                Case 1
                    MiniPlayerControls.BackgroundImage = My.Resources.BG2Idea
                    MiniPlayerControls.pnlControlBar.BackgroundImage = My.Resources.Control2
                    MiniPlayerControls.btnFF.BackgroundImage = My.Resources.ToolBar2
                    MiniPlayerControls.btnFullScreen.BackgroundImage = My.Resources.ToolBar2
                    MiniPlayerControls.btnPlayPause.BackgroundImage = My.Resources.ToolBar2
                    MiniPlayerControls.btnRW.BackgroundImage = My.Resources.ToolBar2
                    MiniPlayerControls.TextBox1.ForeColor = Color.Gainsboro

                Case 2
                    MiniPlayerControls.BackgroundImage = My.Resources.BG3Idea
                    MiniPlayerControls.pnlControlBar.BackgroundImage = My.Resources.Control3
                    MiniPlayerControls.btnFF.BackgroundImage = My.Resources.ToolBar1
                    MiniPlayerControls.btnFullScreen.BackgroundImage = My.Resources.ToolBar1
                    MiniPlayerControls.btnPlayPause.BackgroundImage = My.Resources.ToolBar1
                    MiniPlayerControls.btnRW.BackgroundImage = My.Resources.ToolBar1
                    MiniPlayerControls.TextBox1.ForeColor = Color.YellowGreen

                Case 3
                    MiniPlayerControls.BackgroundImage = My.Resources.BG3Idea
                    MiniPlayerControls.pnlControlBar.BackgroundImage = My.Resources.Control3
                    MiniPlayerControls.btnFF.BackgroundImage = My.Resources.ToolBar1
                    MiniPlayerControls.btnFullScreen.BackgroundImage = My.Resources.ToolBar1
                    MiniPlayerControls.btnPlayPause.BackgroundImage = My.Resources.ToolBar1
                    MiniPlayerControls.btnRW.BackgroundImage = My.Resources.ToolBar1
                    MiniPlayerControls.TextBox1.ForeColor = Color.YellowGreen

                Case 4
                    MiniPlayerControls.BackgroundImage = My.Resources.BG4Idea
                    MiniPlayerControls.pnlControlBar.BackgroundImage = My.Resources.Control4
                    MiniPlayerControls.btnFF.BackgroundImage = My.Resources.ToolBar3
                    MiniPlayerControls.btnFullScreen.BackgroundImage = My.Resources.ToolBar3
                    MiniPlayerControls.btnPlayPause.BackgroundImage = My.Resources.ToolBar3
                    MiniPlayerControls.btnRW.BackgroundImage = My.Resources.ToolBar3
                    MiniPlayerControls.TextBox1.ForeColor = Color.LightSkyBlue

                Case 5
                    MiniPlayerControls.BackgroundImage = My.Resources.BG4Idea
                    MiniPlayerControls.pnlControlBar.BackgroundImage = My.Resources.Control4
                    MiniPlayerControls.btnFF.BackgroundImage = My.Resources.ToolBar3
                    MiniPlayerControls.btnFullScreen.BackgroundImage = My.Resources.ToolBar3
                    MiniPlayerControls.btnPlayPause.BackgroundImage = My.Resources.ToolBar3
                    MiniPlayerControls.btnRW.BackgroundImage = My.Resources.ToolBar3
                    MiniPlayerControls.TextBox1.ForeColor = Color.LightSkyBlue

                Case 6
                    MiniPlayerControls.BackgroundImage = My.Resources.BG5Idea
                    MiniPlayerControls.pnlControlBar.BackgroundImage = My.Resources.Control5
                    MiniPlayerControls.btnFF.BackgroundImage = My.Resources.ToolBar4
                    MiniPlayerControls.btnFullScreen.BackgroundImage = My.Resources.ToolBar4
                    MiniPlayerControls.btnPlayPause.BackgroundImage = My.Resources.ToolBar4
                    MiniPlayerControls.btnRW.BackgroundImage = My.Resources.ToolBar4
                    MiniPlayerControls.TextBox1.ForeColor = Color.Red

                Case 7
                    MiniPlayerControls.BackgroundImage = My.Resources.BG5Idea
                    MiniPlayerControls.pnlControlBar.BackgroundImage = My.Resources.Control5
                    MiniPlayerControls.btnFF.BackgroundImage = My.Resources.ToolBar4
                    MiniPlayerControls.btnFullScreen.BackgroundImage = My.Resources.ToolBar4
                    MiniPlayerControls.btnPlayPause.BackgroundImage = My.Resources.ToolBar4
                    MiniPlayerControls.btnRW.BackgroundImage = My.Resources.ToolBar4
                    MiniPlayerControls.TextBox1.ForeColor = Color.Red
            End Select

            MiniPlayerControls.btnFF.ForeColor = Color.White
            MiniPlayerControls.btnFullScreen.ForeColor = Color.White
            MiniPlayerControls.btnPlayPause.ForeColor = Color.White
            MiniPlayerControls.btnRW.ForeColor = Color.White
            MiniPlayerControls.lblApplicationName.ForeColor = Color.White
            MiniPlayerControls.controlClose.ForeColor = Color.White
        End If
    End Function

    ''' <summary>
    ''' An empty Location throws ArgumentException in the FileInfo constructor. A missing file
    ''' throws FileNotFoundException at the Length read, before the dialog opens.
    ''' </summary>
    Public Function ShowFileProperties(ByVal Location As String,ByVal PreviewImage As Bitmap) As String
        Dim FileSizeBytes As Long = 0
        Dim fileName As String = System.IO.Path.GetFileNameWithoutExtension(Location)
        Dim fileBasic As New FileInfo(Location)

        With VideoProperties
            .txtName.Text = fileName
            .txtExt.Text = System.IO.Path.GetExtension(Location)
            .txtLocation.Text = Location


            FileSizeBytes = fileBasic.Length
            .txtSize.Text = Welmeria.Utilities.Func_ParseSizeFromBytes(FileSizeBytes, False) & "  ( " & FileSizeBytes & " Bytes )"
            ' The dates are turned into text using the current culture.
            .txtCreated.Text = fileBasic.CreationTime
            .txtModified.Text = fileBasic.LastWriteTime
            .txtAccessed.Text = fileBasic.LastAccessTime
            .Text = String.Format("{0} Properties", fileName)
            .PictureBox1.Image = PreviewImage

            If .txtName.Text = vbNullString Then Exit Function
            ' ShowDialog blocks until the properties window is closed.
            .ShowDialog()
        End With

    End Function

    Public Function CreateHomeDir() As String
        ' CreateDirectory does nothing if the folder already exists and creates any missing parent
        ' folders. The folder name comes from ProductName and must stay equal to the literal name
        ' searched by loadEncodedPCFiles.
        My.Computer.FileSystem.CreateDirectory(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Welmeria Home\" & My.Application.Info.ProductName & "\Encoded Videos")
    End Function

End Module
