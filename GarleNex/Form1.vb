' Main window of a video converter: it lists local videos and runs the external ffmpeg encoder on
' the focused row, with its standard output and error redirected. Two background reader threads
' copy each line into txtConsole through Invoke. A UI timer estimates progress from the Duration
' line in that console text and the growing size of the output file. The progress panel's cancel
' button kills the encoder and, if the option is ticked, copies every path gathered in
' ConvertedFileName to the device folder in DefaultPSPVideoLocation. It then clears that list. The
' remaining handlers fill, play, copy and delete rows of the two lists (local or converted files,
' and device files), whose SubItems(4) holds the full path and SubItems(1) the base name.
Imports System.Diagnostics
Imports System.Threading
Imports System.IO
Imports System.Globalization
Imports System.Runtime.InteropServices
Imports System.Text
Imports PelneMex.Welmeria
''' <summary>
''' Handlers run on the UI thread, except StreamOutput, StreamError and AddText, which run on the
''' reader threads and send their control updates through Invoke.
''' </summary>
Public Class Form1

#Region "This section contains the video encoding code"
    ''' <summary>
    ''' Holds the encoder of the latest conversion and stays Nothing until the first one starts,
    ''' which is why the cancel and close handlers wrap its use in Try. Each new conversion replaces
    ''' the reference without touching the earlier instance.
    ''' </summary>
    Private m_Process As Process
    ''' <summary>
    ''' One reader per redirected stream; reading stdout and stderr at the same time keeps either
    ''' pipe from filling up and stalling the encoder while the other is read.
    ''' </summary>
    Private m_OutputThread As Thread
    Private m_ErrorThread As Thread

    ''' <summary>
    ''' Indexes lsvLocalFiles.SelectedItems when btnConvert_Click builds the output name; while it
    ''' keeps its default of 0 that is the first selected row.
    ''' </summary>
    Dim i As Integer
    ''' <summary>
    ''' Output .mp4 paths, one per conversion that got past the argument check.
    ''' btnCancelConvert_Click passes the whole list to Core.CopyToPSP and then clears it, so runs
    ''' started before one close are copied together.
    ''' </summary>
    Dim ConvertedFileName As ArrayList = New ArrayList
    Dim CopyDone As Boolean = False

    ''' <summary>
    ''' Writes one line to the encoder's standard input. Flush sends it through the pipe at once
    ''' instead of leaving it in the writer's buffer. This needs a started m_Process with
    ''' RedirectStandardInput, as btnConvert_Click sets up.
    ''' </summary>
    Private Sub StreamInput(ByVal Text As String)

        m_Process.StandardInput.WriteLine(Text)
        m_Process.StandardInput.Flush()

    End Sub

    ''' <summary>
    ''' The line's characters are turned back into bytes with the system default ANSI encoding, and
    ''' those bytes are decoded again with the OEM code page of the installed UI culture, so text
    ''' the console wrote in the OEM code page is shown with that page's characters.
    ''' </summary>
    Private Function ConvertFromOem(ByVal Text As String) As String

        Return System.Text.Encoding.GetEncoding(CultureInfo.InstalledUICulture.TextInfo.OEMCodePage).GetString(System.Text.Encoding.[Default].GetBytes(Text))

    End Function
    ''' <summary>
    ''' Reader thread body for the encoder's standard output: each non-empty line is re-decoded by
    ''' ConvertFromOem and appended to the console, and empty lines are skipped.
    ''' </summary>
    Private Sub StreamOutput()

        Dim Text As String

        Text = m_Process.StandardOutput.ReadLine()

        Try
            ' Length is never negative, so the loop ends only when ReadLine returns Nothing at end
            ' of stream. Reading Length on Nothing then throws, and the Catch below is where the
            ' output is treated as finished.
            While Text.Length >= 0
                If Text.Length > 0 Then
                    AddText(ConvertFromOem(Text))

                End If
                Text = m_Process.StandardOutput.ReadLine()

            End While
        Catch
            ' The wording depends on the copy option because the copy itself happens only when the
            ' user closes the panel, in btnCancelConvert_Click.
            If cbxCopyToPSPOnDone.Checked = True Then
                AddText("Complete! Click Close to Copy the file to the PSP")
            Else
                AddText("Complete!")
            End If


            ' The bar and the timer are set on the form's thread; a form already gone is passed
            ' over.
            Try
                Invoke(New MethodInvoker(Sub() pgbActive.Value = pgbActive.Maximum))
                ' Stopping the timer here means no later tick recomputes the bar that was just
                ' filled.
                Invoke(New MethodInvoker(AddressOf TmrCurrentProgress.Stop))
            Catch ex As Exception
            End Try
        End Try
    End Sub

    ''' <summary>
    ''' Same loop as StreamOutput but for standard error, without OEM re-decoding. ffmpeg writes its
    ''' banner, the input's Duration line and its progress to this stream, and that is the text
    ''' TmrCurrentProgress_Tick later searches.
    ''' </summary>
    Private Sub StreamError()

        Dim Text As String

        Text = m_Process.StandardError.ReadLine()


        Try
            While Text.Length >= 0

                If Text.Length > 0 Then
                    AddText(Text)
                End If

                Text = m_Process.StandardError.ReadLine()

            End While
        Catch

            ' Both readers reach their Catch once the process closes its pipes, so the console
            ' normally ends with this line and the Complete! line, in whichever order the two
            ' threads finish.
            If cbxCopyToPSPOnDone.Checked = True Then
                AddText("ffmpeg closed... Click Close to Copy the file to the PSP")
            Else
                AddText("ffmpeg closed...")
            End If


            Try
                Invoke(New MethodInvoker(Sub() pgbActive.Value = pgbActive.Maximum))
                Invoke(New MethodInvoker(AddressOf TmrCurrentProgress.Stop))
            Catch ex As Exception
            End Try
        End Try

    End Sub

    ''' <summary>
    ''' Runs on the reader threads. The line is handed to the UI thread as Invoke's argument, and
    ''' Invoke waits until AddTextToTextBox has run. Exceptions from Invoke, such as once the form's
    ''' handle is gone, are dropped.
    ''' </summary>
    Private Sub AddText(ByVal Text As String)

        Try
            Invoke(New Action(Of String)(AddressOf AddTextToTextBox), Text)

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Runs on the UI thread by way of AddText. vbCr plus vbLf puts each line on its own row, and
    ''' moving SelectionStart to the end keeps the caret after the newest line.
    ''' </summary>
    Private Sub AddTextToTextBox(ByVal Text As String)

        txtConsole.AppendText(Text + vbCr + vbLf)
        txtConsole.SelectionStart = txtConsole.Text.Length

    End Sub

#End Region

#Region "Code for moving window"
    Dim moving As Boolean
    ''' <summary>
    ''' Offset of the mouse from the form's top-left corner, captured on MouseDown and kept for the
    ''' whole drag.
    ''' </summary>
    Dim pointer As New Point(0, 0)

    Private Sub AppWin_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown, pnlControlBar.MouseDown, lblApplicationName.MouseDown
        ' Example: with the mouse at (500, 300) and the form at Left 400 and Top 250, the offset
        ' is (100, 50). Moving the mouse to (600, 320) then places the form at Left 500 and Top
        ' 270.
        pointer.X = MousePosition.X - Me.Left
        pointer.Y = MousePosition.Y - Me.Top
        moving = True
    End Sub
    ''' <summary>
    ''' The form follows the mouse only while the moving flag is set, so hovering without a pressed
    ''' button does nothing.
    ''' </summary>
    Private Sub AppWin_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove, pnlControlBar.MouseMove, lblApplicationName.MouseMove
        If moving = True Then
            Me.Top = MousePosition.Y - pointer.Y
            Me.Left = MousePosition.X - pointer.X
        End If
    End Sub
    Private Sub AppWin_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseUp, pnlControlBar.MouseUp, lblApplicationName.MouseUp
        ' Applies the final position once more and ends the drag.
        If moving = True Then
            Me.Top = MousePosition.Y - pointer.Y
            Me.Left = MousePosition.X - pointer.X
            moving = False
        End If
    End Sub
#End Region

#Region "Base form code"

    Private Sub controlMinimise_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles controlMinimise.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub

    ''' <summary>
    ''' Kills a still-running encoder and releases the Process object before End stops the
    ''' application.
    ''' </summary>
    Private Sub controlClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles controlClose.Click
        Try
            If m_Process.HasExited = False Then
                m_Process.Kill()
            End If
            m_Process.Close()
        Catch ex As Exception
            'Nothing to catch. The application hasn't run yet.
        End Try
        End
    End Sub
    ''' <summary>
    ''' Forces splitterBase to repaint at the new size.
    ''' </summary>
    Private Sub Form1_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        splitterBase.Invalidate()
    End Sub
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'If no PSPVideoLocation has been set then load the welcome form
        If My.Settings.DefaultPSPVideoLocation = Nothing Then
            pnlWelcome.Visible = True
        End If
        'sets up the default them
        Call Core.LoadTheme()

        'Sets the version number for the program based on revision / build / assembly numbers
        Version.Text = String.Format(Version.Text, My.Application.Info.Version.Major, My.Application.Info.Version.Minor, My.Application.Info.Version.Build, My.Application.Info.Version.Revision)
        'loads PSP files list
        Core.loadPSPFiles(My.Settings.DefaultPSPVideoLocation)
        ' When this changes the index, menuHomeState_SelectedIndexChanged runs and sets the local
        ' list up for the first mode in the combo.
        menuHomeState.SelectedIndex = 0

    End Sub
    ''' <summary>
    ''' For each chosen file, a JPEG thumbnail is rendered into a temporary rPSPfThumbs folder and
    ''' loaded into FileThumbnails under the file's name without extension. A row is then added
    ''' whose columns carry that name, the extension, the size text and the full path.
    ''' </summary>
    Private Sub menuAddFileToList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuAddFileToList.Click
        If dlgAddVideo.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim filesSelected() As String = dlgAddVideo.FileNames

            For Each filename As String In filesSelected
                Dim lsvi As System.Windows.Forms.ListViewItem
                Dim FileSize As Long
                Dim str_Size As String = Nothing

                Try
                    Dim NewFileName As String = Path.GetFileNameWithoutExtension(filename)
                    ' CreateDirectory raises no error when the folder already exists, so it runs
                    ' again for every file.
                    My.Computer.FileSystem.CreateDirectory(My.Computer.FileSystem.SpecialDirectories.Temp & "\rPSPfThumbs")
                    Core.CreateVideoThumbnail(filename, My.Computer.FileSystem.SpecialDirectories.Temp & "\rPSPfThumbs\" & Path.GetFileNameWithoutExtension(filename) & ".jpg")
                    FileThumbnails.Images.Add(NewFileName, Image.FromStream(File.OpenRead(My.Computer.FileSystem.SpecialDirectories.Temp & "\rPSPfThumbs\" & NewFileName & ".jpg")))

                    ' The item text is empty and the visible columns come from SubItems, so
                    ' SubItems(0) is this empty text and the appended values sit at indices 1 to
                    ' 4.
                    lsvi = lsvLocalFiles.Items.Add("")
                    FileSize = My.Computer.FileSystem.GetFileInfo(filename).Length
                    str_Size = Utilities.Func_ParseSizeFromBytes(FileSize, True)

                    lsvi.SubItems.AddRange(New String() {NewFileName, Path.GetExtension(filename), str_Size, filename})
                    ' ImageKey ties the row to the thumbnail added above under the same name; the
                    ' properties handlers look the image up by this key.
                    lsvi.ImageKey = NewFileName
                Catch ex As Exception
                    ' A failure on one file shows this message, and the loop goes on with the next
                    ' file.
                    MsgBox("The selected item cannot be added. Try again. If problem continues the video may contain an incompatible codec.", MsgBoxStyle.Exclamation, "Error")
                End Try

            Next
        End If
    End Sub

    Private Sub MenuOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuOptions.Click
        Options.ShowDialog()
    End Sub

    Private Sub MenuQuit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuQuit.Click
        End
    End Sub

    Private Sub menuHomeState_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuHomeState.SelectedIndexChanged
        ' The mode is chosen by the combo's displayed text, so these Case strings must match its
        ' items exactly; any other text leaves the controls unchanged.
        Select Case menuHomeState.Text
            Case "Convert Files"
                txtLocalInformationBar.Text = "Files to Convert"
                MenuAddFileToList.Visible = True
                btnConvert.Visible = True
                cbxCopyToPSPOnDone.Visible = True
                btnCopyToPSP.Visible = False

                ' Convert mode starts with an empty list, and files enter it only through
                ' MenuAddFileToList.
                lsvLocalFiles.Items.Clear()
                cmsLocalrefresh.Visible = False
                cmsLocalDeleteFiles.Visible = False
                cmsLocalSplitRefreshDelete.Visible = False

                'make it so that they can't delete the files being converted
                lsvLocalFiles.MultiSelect = False

            Case "Previously Converted Files"
                MenuAddFileToList.Visible = False
                btnConvert.Visible = False
                cbxCopyToPSPOnDone.Visible = False
                btnCopyToPSP.Visible = True

                Core.loadEncodedPCFiles()
                ' The refresh and delete entries are shown only in this mode, where the list holds
                ' already converted files.
                cmsLocalrefresh.Visible = True
                cmsLocalDeleteFiles.Visible = True
                cmsLocalSplitRefreshDelete.Visible = True

                'allow them to select more than one file to be removed.
                lsvLocalFiles.MultiSelect = True
            Case Else


        End Select
    End Sub
    ''' <summary>
    ''' Plays the focused row's full path. While the player is visible, a second file is refused
    ''' with a message.
    ''' </summary>
    Private Sub lsvLocalFiles_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lsvLocalFiles.DoubleClick, cmsPlayVideo.Click
        'Make sure that the media player is not showing
        If MiniPlayerControls.Visible = False Then
            'make sure you have selected something
            If lsvLocalFiles.SelectedItems.Count > 0 Then
                'play the selected video
                MiniPlayerControls.PlayFile(lsvLocalFiles.FocusedItem.SubItems(4).Text)
            End If
        Else
            System.Windows.Forms.MessageBox.Show("Close the current video and try again", "A Video is already playing", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If


    End Sub

    ''' <summary>
    ''' Starts one encoder run for the focused row in this order: thumbnail, then arguments from
    ''' Core.BuildFileFormat, then the process and its two reader threads, then the progress timer.
    ''' </summary>
    Private Sub btnConvert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConvert.Click
        Try
            'ensures the directory structure is created
            Call Core.CreateHomeDir()


            CopyDone = False
            'sets the current process name
            lblApplicationName.Text &= " - " & "Converting '" & My.Computer.FileSystem.GetName(lsvLocalFiles.FocusedItem.SubItems(4).Text) & "'"

            'sets up the thread to output the results and set the location that ffmpeg is located
            m_Process = New Process()

            ' The input path comes from FocusedItem and the output name from SelectedItems(i);
            ' both name the same row when the single selected row is also the focused one. The
            ' .THM gets the same base name as the .mp4, which is how the delete handlers find it
            ' again.
            Core.CreateVideoThumbnail(lsvLocalFiles.FocusedItem.SubItems(4).Text, My.Computer.FileSystem.SpecialDirectories.MyDocuments & _
                                      "\Welmeria Home\" & My.Application.Info.ProductName & "\Encoded Videos\" & lsvLocalFiles.SelectedItems(i).SubItems(1).Text & ".THM")

            ' The encoder is expected at EncoderEngine\ffmpeg.exe under the application folder. If
            ' it is not there, Start throws and the Catch below reports it.
            m_Process.StartInfo.FileName = My.Application.Info.DirectoryPath & "\EncoderEngine\ffmpeg.exe"

            'calls out to the core function to build that actual command line code
            m_Process.StartInfo.Arguments = Core.BuildFileFormat(lsvLocalFiles.FocusedItem.SubItems(4).Text, My.Computer.FileSystem.SpecialDirectories.MyDocuments & _
                                             "\Welmeria Home\" & My.Application.Info.ProductName & "\Encoded Videos\" & lsvLocalFiles.SelectedItems(i).SubItems(1).Text & ".mp4")
            ' A setting was missing and has been asked for: nothing is converted.
            If m_Process.StartInfo.Arguments = "" Then
                lblApplicationName.Text = "Welmeria PSP Video Converter V1.1"
                Exit Sub
            End If
            ' The path is recorded only after the argument check, so a run that never started is
            ' not copied later.
            ConvertedFileName.Add(My.Computer.FileSystem.SpecialDirectories.MyDocuments & _
                                             "\Welmeria Home\" & My.Application.Info.ProductName & "\Encoded Videos\" & lsvLocalFiles.SelectedItems(i).SubItems(1).Text & ".mp4")

            With m_Process.StartInfo

                ' Stream redirection requires UseShellExecute to be False, and CreateNoWindow
                ' keeps the encoder's console window hidden.
                .UseShellExecute = False
                .CreateNoWindow = True
                .RedirectStandardOutput = True
                .RedirectStandardError = True
                .RedirectStandardInput = True


            End With
            'shows the progress pannel so that the person knows that there is a 
            'conversion going down.
            pnlConverting.Show()
            ' Start must come before the reader threads, because StandardOutput and StandardError
            ' can only be read once the process is running.
            m_Process.Start()

            m_OutputThread = New Thread(AddressOf StreamOutput)
            ' Background threads do not keep the application alive if the window closes while the
            ' encoder is still writing.
            m_OutputThread.IsBackground = True
            m_OutputThread.Start()
            m_ErrorThread = New Thread(AddressOf StreamError)
            m_ErrorThread.IsBackground = True
            m_ErrorThread.Start()

            ' This timer raises its ticks on the UI thread, so no tick runs before this handler
            ' has reset the bar below.
            TmrCurrentProgress.Start()
            pgbActive.Value = 0
            ' Each conversion estimates its own maximum from the first tick.
            pgbActive.Maximum = 100


        Catch ex As Exception
            ' No video is selected, or the encoder could not be started.
            pnlConverting.Visible = False
            lblApplicationName.Text = "Welmeria PSP Video Converter V1.1"
            MsgBox("The video could not be converted. Select a video in the list and check that the encoder is installed.", MsgBoxStyle.Exclamation, "Error")
        End Try

    End Sub

    ''' <summary>
    ''' Progress is estimated from two numbers: the input's length, parsed from ffmpeg's Duration
    ''' line in the console and scaled by the total bitrate, and the output file's current size in
    ''' thousands of bytes.
    ''' </summary>
    Private Sub TmrCurrentProgress_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TmrCurrentProgress.Tick
        Dim VideoBitrate As Integer
        Dim VideoLength As Long
        Dim vLengthOutput As String 'the only way I can think to get a consistent progress is to read the output text box
        Dim VideoName As String
        Dim OutputFile As String
        Try
            'set the defaults
            VideoLength = 0


            'determin the target resolution and bitrate of the video
            If rdbLow.Checked Then
                VideoBitrate = 100
            ElseIf rdbMedium.Checked Then
                VideoBitrate = 350
            ElseIf rdbHigh.Checked Then
                VideoBitrate = 768
            ElseIf rdbVeryHigh.Checked Then
                VideoBitrate = 1250
            Else
                ' With no quality selected, this box appears on every tick and the video bitrate
                ' stays 0, so only cbxBitRate scales the length.
                MsgBox("Please select the video quality", MsgBoxStyle.Exclamation, "Select video quality")
            End If


            'creates a string that contains the location of the encoded video
            VideoName = lsvLocalFiles.FocusedItem.SubItems(1).Text
            OutputFile = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Welmeria Home\" & My.Application.Info.ProductName & "\Encoded Videos\" & VideoName & ".mp4"


            ' The text is taken 10 characters after the start of "Duration:" (its 9 letters plus a
            ' space) and is 8 characters long, which is the HH:MM:SS part. For "Duration:
            ' 00:01:30.00" that gives "00:01:30".
            vLengthOutput = txtConsole.Text.Substring(SearchText("Duration:", 0, 1000, False, False) + 10, 8)
            ' Seconds plus minutes times 60 plus hours times 3600: 30 + 1 × 60 + 0 = 90.
            VideoLength = CLng(CDbl(vLengthOutput.Substring(6, 2)) + CDbl(vLengthOutput.Substring(3, 2)) * 60 + CDbl(vLengthOutput.Substring(0, 2)) * 60 * 60)
            ' Scaled by the quality button's bitrate plus cbxBitRate's value. Medium (350) with
            ' 128 gives 90 × 478 = 43020.
            VideoLength = CLng(VideoLength * (VideoBitrate + CDbl(cbxBitRate.Text)))

            ' Maximum is replaced whenever the product exceeds it. Because the new Maximum is the
            ' product divided by 7.75 or 3.75, it is recomputed on every tick until the +10000
            ' growth below lifts it above the product.
            If VideoLength <= pgbActive.Maximum Then 'make sure the playing time hasnt increased!
            Else
                Select Case rdbFPS15.Checked
                    Case False
                        ' 43020 / 7.75 ≈ 5550.97, which the Integer Maximum stores as 5551.
                        pgbActive.Maximum = VideoLength / 7.75 'this value was based on testing
                    Case True
                        pgbActive.Maximum = VideoLength / 3.75 'this value was based on testing
                    Case Else
                        pgbActive.Maximum = VideoLength
                End Select
            End If

            Try
                ' The output size is used in thousands of bytes: a 3,000,000-byte file gives a
                ' value of 3000.
                pgbActive.Value = My.Computer.FileSystem.GetFileInfo(OutputFile).Length / 1000
            Catch ex As Exception
                ' Setting Value above Maximum throws ArgumentOutOfRangeException. The bar then
                ' gains 10000 and the assignment is tried again.
                pgbActive.Maximum = pgbActive.Maximum + 10000
                pgbActive.Value = My.Computer.FileSystem.GetFileInfo(OutputFile).Length / 1000
            End Try
        Catch ex As Exception
            ' Any other failure in parsing or sizing, for instance before the console holds enough
            ' text, fills the bar.
            pgbActive.Value = pgbActive.Maximum
        End Try

    End Sub

    ''' <summary>
    ''' Returns the index of textToFind in txtConsole.Text, or -1. An endPosition below 1 searches
    ''' from startPosition to the end. Otherwise endPosition is passed to IndexOf as a character
    ''' count, not an end index, so startPosition plus endPosition must not exceed the text length
    ''' or IndexOf throws.
    ''' </summary>
    Public Function SearchText(ByVal textToFind As String, Optional ByVal startPosition As Integer = 0, Optional ByVal endPosition As Integer = 0, Optional ByVal highlightText As Boolean = True, Optional ByVal matchCase As Boolean = False) As Integer

        Dim FoundAt As Integer
        Dim s1, s2 As String

        If endPosition < 1 Then
            If Not matchCase Then
                textToFind = textToFind.ToLower()
                s1 = txtConsole.Text.ToLower()
                FoundAt = s1.IndexOf(textToFind, startPosition, s1.Length - startPosition)
            Else
                FoundAt = txtConsole.Text.IndexOf(textToFind, startPosition, txtConsole.Text.Length - startPosition)
            End If

        Else
            If Not matchCase Then
                textToFind = textToFind.ToLower()
                s2 = txtConsole.Text.ToLower()
                FoundAt = s2.IndexOf(textToFind, startPosition, endPosition)
            Else
                FoundAt = txtConsole.Text.IndexOf(textToFind, startPosition, endPosition)
            End If
        End If

        If FoundAt > -1 Then
            ' Highlighting focuses the box and selects the match. The tick handler passes False,
            ' so the timer never moves the focus or the selection.
            If highlightText = True Then
                txtConsole.Focus()
                txtConsole.SelectionStart = FoundAt
                txtConsole.SelectionLength = textToFind.Length
            End If
        End If

        Return FoundAt
    End Function

    ''' <summary>
    ''' Also acts as the progress panel's Close button: it hides the panel, resets the console and
    ''' title, kills a running encoder, copies ConvertedFileName when the option is ticked, reloads
    ''' the lists and empties ConvertedFileName.
    ''' </summary>
    Private Sub btnCancelConvert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelConvert.Click

        pnlConverting.Visible = False
        ' Resetting the console means the next run's Duration search sees only that run's output.
        txtConsole.Text = "Beginning Conversion... Please Wait..." & vbCr & vbLf
        lblApplicationName.Text = "Welmeria PSP Video Converter V1.1"
        Try
            If m_Process.HasExited = False Then
                m_Process.Kill()
            End If
            m_Process.Close()
        Catch ex As Exception
            'Nothing to catch. The application hasn't run yet.
        End Try


        Try
            If cbxCopyToPSPOnDone.Checked = True Then
                ' The copy runs only after the encoder has been stopped, and it covers every path
                ' gathered since the last close.
                Core.CopyToPSP(My.Settings.DefaultPSPVideoLocation, ConvertedFileName)
            End If
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show("Copy Failed", "Error")
        End Try
        If menuHomeState.Text = "Previously Converted Files" Then
            Core.loadEncodedPCFiles()
        End If

        ' The list is cleared whether the copy ran, failed or was skipped, so paths never carry
        ' over into a later close.
        ConvertedFileName.Clear()

        Core.loadPSPFiles(My.Settings.DefaultPSPVideoLocation)


    End Sub

    ''' <summary>
    ''' Same as the local double-click, but plays the focused row of the device list.
    ''' </summary>
    Private Sub lsvPSPFiles_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lsvPSPFiles.DoubleClick, cmsPSPPlay.Click
        'Make sure that the media player is not showing
        If MiniPlayerControls.Visible = False Then
            'make sure you have selected something
            If lsvPSPFiles.SelectedItems.Count > 0 Then
                'play the selected video
                MiniPlayerControls.PlayFile(lsvPSPFiles.FocusedItem.SubItems(4).Text)
            End If
        Else
            System.Windows.Forms.MessageBox.Show("Close the current video and try again", "A Video is already playing", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    Private Sub cmsLocalProperties_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmsLocalProperties.Click
        'make sure you have selected something
        If lsvLocalFiles.SelectedItems.Count > 0 Then
            ' The thumbnail is looked up in FileThumbnails by the row's ImageKey; a key with no
            ' image yields Nothing.
            Core.ShowFileProperties(lsvLocalFiles.FocusedItem.SubItems(4).Text, FileThumbnails.Images(lsvLocalFiles.FocusedItem.ImageKey))
        End If

    End Sub

    ''' <summary>
    ''' Copies every selected converted file (the full paths in SubItems(4)) in one Core.CopyToPSP
    ''' call. Without a saved device folder, nothing is copied.
    ''' </summary>
    Private Sub btnCopyToPSP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopyToPSP.Click
        If My.Settings.DefaultPSPVideoLocation = Nothing Then
            System.Windows.Forms.MessageBox.Show("Copy Failed. Please select the location of the VIDEO folder on your PSP. This can be done through the options dialog", "Error")

        Else
            Dim CopyArray As ArrayList = New ArrayList
            For i As Integer = 0 To lsvLocalFiles.SelectedItems.Count - 1
                CopyArray.Add(lsvLocalFiles.SelectedItems(i).SubItems(4).Text)

            Next
            Try
                Core.CopyToPSP(My.Settings.DefaultPSPVideoLocation, CopyArray)
            Catch ex As Exception
                System.Windows.Forms.MessageBox.Show("Copy Failed", "Error")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Works in the other direction: the selected device files go to the Encoded Videos folder, and
    ''' the converted list is reloaded only if it is currently shown.
    ''' </summary>
    Private Sub btnCopyToPC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopyToPC.Click
        If My.Settings.DefaultPSPVideoLocation = Nothing Then
            System.Windows.Forms.MessageBox.Show("Copy Failed. Please select the location of the VIDEO folder on your PSP. This can be done through the options dialog", "Error")
        Else
            Dim CopyArray As ArrayList = New ArrayList
            For i As Integer = 0 To lsvPSPFiles.SelectedItems.Count - 1
                CopyArray.Add(lsvPSPFiles.SelectedItems(i).SubItems(4).Text)

            Next

            Try
                Core.CopyTOPC(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Welmeria Home\" & My.Application.Info.ProductName & "\Encoded Videos\", My.Settings.DefaultPSPVideoLocation, CopyArray)
            Catch ex As Exception
                System.Windows.Forms.MessageBox.Show("Copy Failed", "Error")
            End Try
            If menuHomeState.Text = "Previously Converted Files" Then
                Core.loadEncodedPCFiles()
            End If
        End If
    End Sub


    Private Sub cmsLocalDeleteFiles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmsLocalDeleteFiles.Click
        Dim response = MessageBox.Show("Are you sure you want to delete the selected files" & vbCr & "Once these files are deleted you will not be able to access them again", "Continue?", MessageBoxButtons.YesNo, MessageBoxIcon.Stop, MessageBoxDefaultButton.Button2)
        If response = System.Windows.Forms.DialogResult.Yes Then
            Try
                Try
                    For i As Integer = 0 To lsvLocalFiles.SelectedItems.Count - 1
                        ' Deleting files does not change lsvLocalFiles, so SelectedItems keeps its
                        ' indices for the whole loop, and the list is rebuilt in Finally.
                        FileIO.FileSystem.DeleteFile(lsvLocalFiles.SelectedItems(i).SubItems(4).Text, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently)
                        Try
                            ' A missing or locked .THM is ignored, while a failure on the video
                            ' itself leaves the loop and skips the rest of the selection.
                            FileIO.FileSystem.DeleteFile(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Welmeria Home\" & My.Application.Info.ProductName & "\Encoded Videos\" & lsvLocalFiles.SelectedItems(i).SubItems(1).Text & ".THM", FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently)
                        Catch ex As Exception

                        End Try
                    Next
                Catch ex As Exception
                    MessageBox.Show("Delete Failed", "Error")
                End Try
            Finally
                Core.loadEncodedPCFiles()

            End Try
        End If

    End Sub

    Private Sub cmsLocalrefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmsLocalrefresh.Click
        Core.loadEncodedPCFiles()
    End Sub

    Private Sub MenuAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuAbout.Click
        About.ShowDialog()
    End Sub

    Private Sub cmsPSPProperties_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmsPSPProperties.Click
        'make sure you have selected something
        If lsvPSPFiles.SelectedItems.Count > 0 Then
            Core.ShowFileProperties(lsvPSPFiles.FocusedItem.SubItems(4).Text, FileThumbnails.Images(lsvPSPFiles.FocusedItem.ImageKey))
        End If
    End Sub

    Private Sub cmsPSPFiles_Opening(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmsPSPFiles.Opening
        ' The delete entry is offered only while at least one device file is selected.
        If lsvPSPFiles.SelectedItems.Count > 0 Then
            cmsPSPDelete.Visible = True

        Else
            cmsPSPDelete.Visible = False
        End If
    End Sub

    Private Sub cmsPSPDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmsPSPDelete.Click
        Dim response = MessageBox.Show("Are you sure you want to delete the selected files" & vbCr & "Once these files are deleted you will not be able to access them again", "Continue?", MessageBoxButtons.YesNo, MessageBoxIcon.Stop, MessageBoxDefaultButton.Button2)
        If response = System.Windows.Forms.DialogResult.Yes Then
            Try
                Try
                    For i As Integer = 0 To lsvPSPFiles.SelectedItems.Count - 1
                        FileIO.FileSystem.DeleteFile(lsvPSPFiles.SelectedItems(i).SubItems(4).Text, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently)
                        Try
                            ' On the device, the .THM sits next to its video in the same folder
                            ' and is named from SubItems(1).
                            FileIO.FileSystem.DeleteFile(My.Computer.FileSystem.GetParentPath(lsvPSPFiles.SelectedItems(i).SubItems(4).Text) & "\" & lsvPSPFiles.SelectedItems(i).SubItems(1).Text & ".THM", FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently)
                        Catch ex As Exception

                        End Try

                    Next
                Catch ex As Exception
                    MessageBox.Show("Delete Failed", "Error")
                End Try
            Finally
                Core.loadPSPFiles(My.Settings.DefaultPSPVideoLocation)

            End Try
        End If
    End Sub

    Private Sub cmsPSPRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmsPSPRefresh.Click
        Core.loadPSPFiles(My.Settings.DefaultPSPVideoLocation)
    End Sub

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click

        If dlgGetPSPVideoDir.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' A folder named Video is accepted in any casing.
            If My.Computer.FileSystem.GetName(dlgGetPSPVideoDir.SelectedPath) = "Video" Then
                'if the folder ends with Video go ahead
                txtPSPVideoLocation.Text = dlgGetPSPVideoDir.SelectedPath
                'places the location for later use
                My.Settings.DefaultPSPVideoLocation = dlgGetPSPVideoDir.SelectedPath
                'attempts to load the files from the location that the user has stipulated originally
                Try
                    ' A failed load from the chosen folder is ignored; the path stays saved.
                    Core.loadPSPFiles(My.Settings.DefaultPSPVideoLocation)
                Catch ex As Exception
                End Try
                ' btnDone appears only once an accepted folder has been stored, so the welcome
                ' panel can be closed through it.
                btnDone.Visible = True
            ElseIf My.Computer.FileSystem.GetName(dlgGetPSPVideoDir.SelectedPath).ToUpper() = "VIDEO" Then
                'if the folder ends with VIDEO go ahead
                txtPSPVideoLocation.Text = dlgGetPSPVideoDir.SelectedPath
                'places the location for later use
                My.Settings.DefaultPSPVideoLocation = dlgGetPSPVideoDir.SelectedPath
                'attempts to load the files from the location that the user has stipulated originally
                Try
                    Core.loadPSPFiles(My.Settings.DefaultPSPVideoLocation)
                Catch ex As Exception
                End Try
                btnDone.Visible = True
            Else
                'if the folder does not end with VIDEO then we need to alert
                MessageBox.Show("The Selected Path does not end with Video Folder", "No Video Folder Found", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If

            ' Save runs in all three branches and persists the new folder when one was accepted.
            My.Settings.Save()
        End If
    End Sub

    Private Sub btnLater_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLater.Click
        ' Cancel keeps the welcome panel open. With the setting still empty, Form1_Load shows the
        ' panel again at the next start.
        If MessageBox.Show("You will be notified again on next start-up. If you go to the options menu and select a PSP Video Folder location then this will not appear again", "hmmm OK", MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = DialogResult.OK Then
            pnlWelcome.Visible = False
        End If
    End Sub

    Private Sub btnDone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDone.Click
        pnlWelcome.Visible = False
    End Sub

#End Region


End Class
