Imports LukeSw.Windows.Forms

Public Class UpdateCore
    REM Object Declarations
    Private Shared DownloadProgress As New UpdateDownloadProgress

    REM Object Declarations
    Private Shared ReleaseInformation As New UpdateReleaseInformation
    Private Shared GoToSite As New UpdateGotoSite

    REM ****************************************************************************
    REM Name: GetUpdateConfig
    REM Version: 1.0.0.3
    REM Purpose: Gets the .update file for the API's verison update check
    REM ****************************************************************************
    Public Shared Function Func_GetUpdateConfig(ByVal URLRoot As String, ByVal CurrentVersionInteger As Integer, ByVal SuppressDialogs As Boolean, ByVal ApplicationName As String, ByVal ApplicationWebsiteURL As String, Optional ByVal TimeOutValue As Integer = 10000, Optional ByVal URLPassword As String = Nothing, Optional ByVal URLUserName As String = Nothing) As String
        Dim UpdateFileURL As String = Nothing
        Dim UpdateFileName As String = Nothing
        ' The version number is appended without separators and the result is joined directly to
        ' URLRoot, so URLRoot must end with a slash. For example, version 12 under a root ending
        ' in "/updates/" gives the file name "Update_12.Update" and the URL
        ' ".../updates/Update_12.Update".
        UpdateFileName = "Update_" & CurrentVersionInteger & ".Update"
        UpdateFileURL = URLRoot & UpdateFileName
        Try
            ' CreateDirectory builds every missing folder in the path and does nothing if it
            ' already exists. Because of that, the download below always has a target folder,
            ' whether or not this is the first run.
            My.Computer.FileSystem.CreateDirectory(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Welmeria Home\" & ApplicationName & "\UpdateBin")
            ' No progress window: a caller that suppresses dialogs wants none, and Mono's fails.
            My.Computer.Network.DownloadFile(UpdateFileURL, My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Welmeria Home\" & ApplicationName & "\UpdateBin\" & UpdateFileName, URLUserName, URLPassword, False, TimeOutValue, True)
        Catch ex As Exception
            ' The True argument to DownloadFile above overwrites any earlier copy of the same
            ' version's update file. Any failure, whether an unreachable host, a timeout after
            ' TimeOutValue milliseconds or bad credentials, lands here.
            XceptionHandler.Show(XceptionHandler.XceptionCodes.xxFileDownloadFailure, ApplicationName, False, SuppressDialogs, ex)
            If SuppressDialogs = False Then
                ' When dialogs are allowed, the website URL is also handed to GoToSite.LoadURL
                ' after a failed download.
                GoToSite.LoadURL(ApplicationWebsiteURL)
            End If
            ' The caller compares the result against the literal "Fail", so these two return
            ' strings must stay exactly as written.
            Return "Fail"
        End Try
        Return "Success"
    End Function

    REM ****************************************************************************
    REM Name: CheckForUpdates
    REM Version: 1.0.1.51 ----- Rewrote the i/o handler to use the SevenZip Interface
    REM Purpose: This checks the update file to see if your program needs updated
    REM ****************************************************************************
    Public Shared Function Func_CheckForUpdates(ByVal SuppressDialogs As Boolean, ByVal RegistryLocation As String, Optional ByVal TimeOutValue As Integer = 10000, Optional ByVal URLPassword As String = Nothing, Optional ByVal URLUserName As String = Nothing) As String
        ' This dialog is only configured and shown when the installer is already on disk with the
        ' expected size.
        Dim UpdateDialog As New VDialog
        Dim UpdateFileDelimiter As String = "><"
        Dim ApplicationVersionString As String = Nothing
        Dim ApplicationVersionInteger As Integer = Nothing
        Dim ApplicationName As String = Nothing
        Dim ApplicationUninstallerLocation As String = Nothing
        Dim ApplicationProcessName As String = Nothing
        Dim ApplicationURL As String = Nothing
        Dim ApplicationWebsiteString As String = Nothing

        Dim ApplicationInstallerSize As Long = Nothing
        Dim ApplicationInstallerURL As String = Nothing

        Dim UpdateConfig As String
        Dim UpdateMode As String = Nothing
        Dim UpdateVersionInteger As Integer = Nothing

        Dim UpdateIsPatch As Boolean = Nothing
        Dim LocalInstallerLocation As String = Nothing
        Try
            ' Registry.GetValue returns Nothing when the key or value is absent. Assigning that to
            ' the Integer below gives 0, so a missing version requests "Update_0.Update".
            ApplicationVersionString = My.Computer.Registry.GetValue(RegistryLocation, "ApplicationVersionString", Nothing)
            ' This is an implicit Object-to-Integer conversion. A non-numeric registry value
            ' throws here and is reported by the Catch below.
            ApplicationVersionInteger = My.Computer.Registry.GetValue(RegistryLocation, "ApplicationVersionInteger", Nothing)
            ApplicationName = My.Computer.Registry.GetValue(RegistryLocation, "ApplicationName", Nothing)
            ApplicationUninstallerLocation = My.Computer.Registry.GetValue(RegistryLocation, "ApplicationUninstallerLocation", Nothing)
            ApplicationProcessName = My.Computer.Registry.GetValue(RegistryLocation, "ApplicationProcessName", Nothing)
            ApplicationURL = My.Computer.Registry.GetValue(RegistryLocation, "ApplicationURL", Nothing)
            ApplicationWebsiteString = My.Computer.Registry.GetValue(RegistryLocation, "ApplicationWebsite", Nothing)
        Catch ex As Exception
            XceptionHandler.Show(XceptionHandler.XceptionCodes.xxUpdateErrorGeneric, ApplicationName, True, SuppressDialogs, ex)
            Return "Failure " & ex.Message
        End Try
        ' The installed version number read from the registry chooses which update file is
        ' fetched. Each installed version therefore has its own update file on the server.
        UpdateConfig = Func_GetUpdateConfig(ApplicationURL, ApplicationVersionInteger, SuppressDialogs, ApplicationName, ApplicationWebsiteString, TimeOutValue, URLPassword, URLUserName)
        If UpdateConfig = "Fail" Then
            Return "Fail"
        End If
        Dim ReceivedUpdateFileLine As String()
        ' The extraction result is not checked. If the archive does not yield Update.dat in the
        ' Temp folder, the TextFieldParser below throws FileNotFoundException, and the Catch after
        ' it handles that. The archive is also expected to contain Update.strDat, the release
        ' notes loaded further down.
        SevenZipInterface.Func_ExtractArchive(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Welmeria Home\" & ApplicationName & "\UpdateBin\Update_" & ApplicationVersionInteger & ".Update", My.Computer.FileSystem.SpecialDirectories.Temp, True)
        Try
            Using ParseUpdateFile As New FileIO.TextFieldParser(My.Computer.FileSystem.SpecialDirectories.Temp & "\Update.dat")
                ' The whole two-character string "><" is the field separator.
                ParseUpdateFile.SetDelimiters(UpdateFileDelimiter)
                ' Every line overwrites the same variables, so only the last line of Update.dat
                ' takes effect. If the file is empty the loop never runs: UpdateMode stays Nothing
                ' and UpdateVersionInteger stays 0.
                Do While Not ParseUpdateFile.EndOfData
                    ReceivedUpdateFileLine = ParseUpdateFile.ReadFields()
                    ' Field 0 serves two purposes. The literal "True" means redirect to the
                    ' website; any other value is shown to the user as the new version label. For
                    ' example, the line "2.1><13><installer URL><524288><False" gives label 2.1,
                    ' version 13, an expected installer size of 524288 bytes, and a full install
                    ' rather than a patch.
                    UpdateMode = ReceivedUpdateFileLine(0)
                    ' Fields 1, 3 and 4 are converted implicitly. Non-numeric or non-Boolean text
                    ' throws InvalidCastException, and a line with fewer than five fields throws
                    ' IndexOutOfRangeException; the Catch below reports both.
                    UpdateVersionInteger = ReceivedUpdateFileLine(1)
                    ApplicationInstallerURL = ReceivedUpdateFileLine(2)
                    ApplicationInstallerSize = ReceivedUpdateFileLine(3)
                    UpdateIsPatch = ReceivedUpdateFileLine(4)
                Loop
            End Using
        Catch ex As Exception
            XceptionHandler.Show(XceptionHandler.XceptionCodes.xxUpdateErrorGeneric, ApplicationName, False, SuppressDialogs, ex)
            Return "Failure " & ex.Message
        End Try

        ' In redirect mode the installer fields are ignored. The user is sent to the website and
        ' every update artifact is removed.
        If UpdateMode = "True" Then
            GoToSite.LoadURL(ApplicationWebsiteString)
            REM Cleanup
            Try
                ' All three deletions share one Try, so if one fails the later files stay on disk.
                ' XceptionHandler is passed False in place of SuppressDialogs here.
                My.Computer.FileSystem.DeleteFile(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Welmeria Home\" & ApplicationName & "\UpdateBin\Update_" & ApplicationVersionInteger & ".Update",
                                              Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs,
                                              Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently,
                                              Microsoft.VisualBasic.FileIO.UICancelOption.DoNothing)
                My.Computer.FileSystem.DeleteFile(My.Computer.FileSystem.SpecialDirectories.Temp & "\Update.strDat",
                                                  Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs,
                                                  Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently,
                                                  Microsoft.VisualBasic.FileIO.UICancelOption.DoNothing)
                My.Computer.FileSystem.DeleteFile(My.Computer.FileSystem.SpecialDirectories.Temp & "\Update.dat",
                                                 Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs,
                                                 Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently,
                                                 Microsoft.VisualBasic.FileIO.UICancelOption.DoNothing)
            Catch ex As Exception
                XceptionHandler.Show(XceptionHandler.XceptionCodes.xxUnknown, ApplicationName, False, False, ex)
            End Try
            Return "Updater is Redirecting to Site"
        Else
            REM Cleanup
            FileIO.FileSystem.DeleteFile(My.Computer.FileSystem.SpecialDirectories.Temp & "\Update.dat", Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently) 'Remove the unneeded IO files

            ' Only exact equality counts as up to date. Any other server version, including a
            ' lower one, leads to the release-information dialog.
            If UpdateVersionInteger = ApplicationVersionInteger Then
                If SuppressDialogs = False Then
                    VDialog.Show(ApplicationName & " is up to date.", ApplicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return "Up to Date"
                Else
                    Return "Up to Date"
                End If
            Else
                ' Update.strDat holds the release notes as RTF from the extracted archive.
                ' LoadFile is outside any Try, so if that file is missing the exception leaves
                ' this method.
                Dim UpdateDescription As String = My.Computer.FileSystem.SpecialDirectories.Temp & "\Update.strDat"
                With ReleaseInformation
                    ' The version shown to the user is field 0 of Update.dat, not the integer in
                    ' field 1.
                    .Label2.Text = String.Format("{0} - Version {1} Update", ApplicationName, UpdateMode)
                    .RichTextBox1.LoadFile(UpdateDescription, RichTextBoxStreamType.RichText)
                End With
                Try
                    ' The file is deleted only after RichTextBox1 has loaded it, because the
                    ' control already holds the text.
                    FileIO.FileSystem.DeleteFile(UpdateDescription,
                                                      Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs,
                                                      Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently)
                Catch ex As Exception
                    XceptionHandler.Show(XceptionHandler.XceptionCodes.xxUnknown, ApplicationName, False, False, ex)
                End Try
                ' ReleaseInformation is one shared form reused across calls. Only a Yes result
                ' continues; any other result cancels the update.
                If ReleaseInformation.ShowDialog = Windows.Forms.DialogResult.Yes Then
                    ' The local file name is the last segment of the installer URL. The same path
                    ' is passed to ShowProgress as the download destination, so a later check can
                    ' find a file downloaded earlier.
                    LocalInstallerLocation = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Welmeria Home\" & ApplicationName & "\UpdateBin\" & My.Computer.FileSystem.GetName(ApplicationInstallerURL)
                    If My.Computer.FileSystem.FileExists(LocalInstallerLocation) = True Then
                        ' Comparing the length with field 3 treats a file of the wrong size as
                        ' incomplete. Such a file is downloaded again without asking the user.
                        If My.Computer.FileSystem.GetFileInfo(LocalInstallerLocation).Length = ApplicationInstallerSize Then
                            With UpdateDialog
                                .WindowTitle = ApplicationName & " Question"
                                .MainInstruction = "Update already exists"
                                .Buttons = {
                                    New VDialogButton(VDialogResult.OK, "Use local file", False),
                                    New VDialogButton(VDialogResult.TryAgain, "Download file again", False)
                                }
                                .MainIcon = VDialogIcon.Warning
                                .DefaultButton = VDialogDefaultButton.Button1
                                .Content = "The update file already exists locally, would you like to use it instead or download it again?"
                                .Sound = VDialogSound.Question
                            End With
                            ' Only the "Use local file" button returns OK. "Download file again",
                            ' or closing the dialog, falls through to a fresh download.
                            If UpdateDialog.Show() = VDialogResult.OK Then 'Since they already have it
                                VDialog.Show(ApplicationName & " will have to be closed to install the update", ApplicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                                ' The result of Func_InstallNewVersion is ignored, and this path
                                ' ends with "OK" whether or not the install started.
                                Func_InstallNewVersion(LocalInstallerLocation, ApplicationUninstallerLocation, ApplicationProcessName, UpdateIsPatch, SuppressDialogs, ApplicationName)
                            Else
                                ' This is the same hand-off as the two calls below, made when the
                                ' user asks for a fresh download.
                                UpdateDownloadProgress.ShowProgress(ApplicationName, ApplicationVersionString, UpdateMode, ApplicationInstallerURL, My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Welmeria Home\" & ApplicationName & "\UpdateBin\" & My.Computer.FileSystem.GetName(ApplicationInstallerURL), ApplicationUninstallerLocation, ApplicationProcessName, UpdateIsPatch, SuppressDialogs, ApplicationVersionInteger, ApplicationWebsiteString)
                            End If
                        Else
                            UpdateDownloadProgress.ShowProgress(ApplicationName, ApplicationVersionString, UpdateMode, ApplicationInstallerURL, My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Welmeria Home\" & ApplicationName & "\UpdateBin\" & My.Computer.FileSystem.GetName(ApplicationInstallerURL), ApplicationUninstallerLocation, ApplicationProcessName, UpdateIsPatch, SuppressDialogs, ApplicationVersionInteger, ApplicationWebsiteString)
                        End If
                    Else
                        UpdateDownloadProgress.ShowProgress(ApplicationName, ApplicationVersionString, UpdateMode, ApplicationInstallerURL, My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Welmeria Home\" & ApplicationName & "\UpdateBin\" & My.Computer.FileSystem.GetName(ApplicationInstallerURL), ApplicationUninstallerLocation, ApplicationProcessName, UpdateIsPatch, SuppressDialogs, ApplicationVersionInteger, ApplicationWebsiteString)
                    End If
                Else
                    Return "User Cancelled Update"
                End If
            End If
        End If
        ' This is reached after either a local install or a hand-off to UpdateDownloadProgress.
        Return "OK"
    End Function

    REM ****************************************************************************
    REM Name: InstallNewVersion
    REM Version: 1.0.0.11
    REM Purpose: Uninstalls the local version (if needed) then install the next version
    REM ****************************************************************************
    Public Shared Function Func_InstallNewVersion(ByVal InstallerLocation As String, ByVal UninstallerLocation As String, ByVal ProcessToKill As String, ByVal IsPatch As Boolean, ByVal SuppressDialogs As Boolean, ByVal ApplicationName As String) As String
        Dim Uninstall As New Process
        Dim Installer As New Process
        ' Patches install over the current version. Only full installers run the uninstaller
        ' first.
        If IsPatch = False Then
            Try
                ' In Visual Basic, comparing a String to Nothing is also true for an empty string.
                ' Both cases fall back to Uninstaller.exe in the application's own folder.
                If UninstallerLocation = Nothing Then
                    Uninstall.StartInfo.FileName = My.Application.Info.DirectoryPath & "\Uninstaller.exe"
                Else
                    Uninstall.StartInfo.FileName = UninstallerLocation
                End If

                Uninstall.Start()
                ' The method blocks here until the uninstaller exits, so the installer never
                ' starts while an uninstall is still running.
                Uninstall.WaitForExit()
            Catch ex As Exception
                XceptionHandler.Show(XceptionHandler.XceptionCodes.xxUninstallFailure, ApplicationName, True, SuppressDialogs, ex)
                ' This message is shown regardless of SuppressDialogs. Answering No stops before
                ' the installer runs; Yes goes on to install without a completed uninstall.
                If VDialog.Show("The Uninstaller could not be found would you like to continue anyway?" & vbCrLf & "Note: This is not recommended", "Unistaller is missing", MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                    Return "Failure " & ex.Message
                End If
            End Try
        End If

        Try
            Installer.StartInfo.FileName = InstallerLocation
            ' The installer is started without waiting. That lets the running application
            ' processes be ended below while the installer keeps going.
            Installer.Start()
            ' GetProcessesByName expects the name without ".exe". If ProcessToKill names this
            ' application, Kill can end the current process before the Return below runs.
            Dim FindProcessToKill As Process() = System.Diagnostics.Process.GetProcessesByName(ProcessToKill)
            Dim CurrentProcess As Process
            For Each CurrentProcess In FindProcessToKill
                CurrentProcess.Kill()
            Next
            ' Success returns Nothing, while failures return text beginning with "Failure ", so a
            ' caller has to test for Nothing rather than a success string.
            Return Nothing
        Catch ex As Exception
            XceptionHandler.Show(XceptionHandler.XceptionCodes.xxInstallFailure, ApplicationName, True, SuppressDialogs, ex)
            ' This path covers a missing or unstartable installer as well as a process that could
            ' not be killed. In either case the error is reported and the message returned.
            Return "Failure " & ex.Message
        End Try
    End Function

End Class
