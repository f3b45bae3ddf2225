' Turns an error code into a title, a description and a severity, shows them in a dialog and
' writes them to the application log. ErrorCodeGenerator does the lookup and returns a three-item
' ArrayList: the title string, the description string, and the TraceEventType as an Integer. Show
' builds a VDialog from the first two items and can add the exception message to it. It then logs
' the exception at the severity in the third item and closes the log writer after each entry.
' Callers such as CopyEngine pass the code that matches the exception they caught.
Imports LukeSw.Windows.Forms

Public Class XceptionHandler

#Region "Error Codes"
    ''' <summary>
    ''' The values count up from zero in declaration order. ErrorCodeGenerator has a case for each
    ''' one, and any other integer cast to this type falls to its Case Else.
    ''' </summary>
    Public Enum XceptionCodes
        xxUnknown
        xxIOException
        xxFileNotFound
        xxDriveNotFound
        xxPathTooLong
        xxDirectoryNotFound
        xxInvalidArgumentException
        xxFieldsNotComplete
        xxInvalidCharacter
        xxExtractionCoreMissing
        xxBackupFailure
        xxBackupCoreFailure
        xxUpdateErrorGeneric
        xxFileDownloadFailure
        xxUninstallFailure
        xxInstallFailure
        xxAppConfigMissingOrDamaged
        xxHelpFileMissing
        xxBrowserFailedToStart
        xxUnsupportedOS
        xxRegistryWriteError
    End Enum

    ''' <summary>
    ''' Every branch adds exactly three items in the same order, and Show reads them by index 0, 1
    ''' and 2, so a new code needs all three items or Show's indexing fails. The severity is stored
    ''' as an Integer and Show casts it back. For example, xxPathTooLong yields "Filepath too long",
    ''' the renaming hint and Warning.
    ''' </summary>
    Public Shared Function ErrorCodeGenerator(ByVal WelmeriaError As XceptionCodes) As ArrayList
        Dim PageOutput As New ArrayList
        Select Case WelmeriaError
            Case XceptionCodes.xxIOException
                PageOutput.Add("IO Error")
                PageOutput.Add("The File / Folder could not be interpreted")
                PageOutput.Add(CInt(TraceEventType.Error))
            Case XceptionCodes.xxFileNotFound
                PageOutput.Add("File Missing")
                PageOutput.Add("The specified file could not be found")
                PageOutput.Add(CInt(TraceEventType.Warning))
            Case XceptionCodes.xxDriveNotFound
                PageOutput.Add("Drive missing or unavailable")
                PageOutput.Add("The specfied drive could not be accessed. Please check you have permission to access this drive")
                PageOutput.Add(CInt(TraceEventType.Warning))
            Case XceptionCodes.xxPathTooLong
                PageOutput.Add("Filepath too long")
                PageOutput.Add("The selected file / folder path is to long. Try renaming or moving the file to the root of the drive")
                PageOutput.Add(CInt(TraceEventType.Warning))
            Case XceptionCodes.xxDirectoryNotFound
                PageOutput.Add("Folder Missing")
                PageOutput.Add("The specified folder could not be found")
                PageOutput.Add(CInt(TraceEventType.Warning))
            Case XceptionCodes.xxInvalidArgumentException
                PageOutput.Add("Argument Exception")
                PageOutput.Add("An argument exception has occured. Backup has been cancelled")
                PageOutput.Add(CInt(TraceEventType.Error))
            Case XceptionCodes.xxFieldsNotComplete
                PageOutput.Add("All required information has not been entered")
                PageOutput.Add("Please go back and check that all fields that are highlighted are completed to begin the backup")
                PageOutput.Add(CInt(TraceEventType.Warning))
            Case XceptionCodes.xxInvalidCharacter
                PageOutput.Add("Invalid file path character detected")
                ' Inside a VB string literal, a doubled quote stands for one quote character.
                PageOutput.Add("An invalid character has been detected in the backup name. Remember that / \ : * ? "" < > | are not allowed.""")
                PageOutput.Add(CInt(TraceEventType.Warning))
            Case XceptionCodes.xxExtractionCoreMissing
                PageOutput.Add("Extraction core is missing")
                PageOutput.Add("The recovery utilty is missing a vital file. Please re-install Welmeria Backup 2008 to try to fix the error.")
                PageOutput.Add(CInt(TraceEventType.Critical))
            Case XceptionCodes.xxBackupFailure
                PageOutput.Add("Backup Failure")
                PageOutput.Add("The backup failed to complete succesfully")
                PageOutput.Add(CInt(TraceEventType.Error))
            Case XceptionCodes.xxBackupCoreFailure
                PageOutput.Add("A backup error has occured")
                PageOutput.Add("A part of the backup process has failed to initialise." & vbNewLine & "If this happens often try reinstalling Welmeria Backup 2008.")
                PageOutput.Add(CInt(TraceEventType.Critical))
            Case XceptionCodes.xxUpdateErrorGeneric
                PageOutput.Add("Update Error")
                PageOutput.Add("The updater has encountered an error")
                PageOutput.Add(CInt(TraceEventType.Warning))
            Case XceptionCodes.xxFileDownloadFailure
                PageOutput.Add("Update Error")
                PageOutput.Add("The update file could not be downloaded")
                PageOutput.Add(CInt(TraceEventType.Warning))
            Case XceptionCodes.xxUninstallFailure
                PageOutput.Add("Uninstall Error")
                PageOutput.Add("Uninstaller failed to start. May be due to missing file")
                PageOutput.Add(CInt(TraceEventType.Warning))
            Case XceptionCodes.xxInstallFailure
                PageOutput.Add("Install Error")
                PageOutput.Add("The installer failed to start. Please check you have administrator privileges")
                PageOutput.Add(CInt(TraceEventType.Warning))
            Case XceptionCodes.xxAppConfigMissingOrDamaged
                PageOutput.Add("Application Configuration Error")
                PageOutput.Add("The application configuration is damaged or missing please re-install Welmeria Backup 2008 to fix this problem")
                PageOutput.Add(CInt(TraceEventType.Critical))
            Case XceptionCodes.xxHelpFileMissing
                PageOutput.Add("Help file missing")
                PageOutput.Add("The help file was not found. Please try reinstalling the application to fix the problem.")
                PageOutput.Add(CInt(TraceEventType.Error))
            ' xxUnknown has its own case with the same text and severity as Case Else.
            Case XceptionCodes.xxUnknown
                PageOutput.Add("Unknown Error")
                PageOutput.Add("An unknown error has occured")
                PageOutput.Add(CInt(TraceEventType.Critical))
            Case XceptionCodes.xxBrowserFailedToStart
                PageOutput.Add("Link Failed to load")
                PageOutput.Add("Internet Explorer failed to start")
                PageOutput.Add(CInt(TraceEventType.Error))
            Case XceptionCodes.xxUnsupportedOS
                ' The OS name is read when the message is built, so both the title and the text
                ' name the system the program is running on.
                PageOutput.Add("'" & My.Computer.Info.OSFullName & "' is not supported")
                PageOutput.Add("Due to a incompatibility with " & My.Computer.Info.OSFullName & ", " & My.Application.Info.ProductName & " cannot be run." & vbNewLine & "Sorry for the inconvienience.")
                PageOutput.Add(CInt(TraceEventType.Critical))
            Case XceptionCodes.xxRegistryWriteError
                PageOutput.Add("Failed to write settings to registry")
                PageOutput.Add("This may be caused by insufficient privilages")
                PageOutput.Add(CInt(TraceEventType.Error))
            ' Reached only by an integer outside the declared codes that has been cast to
            ' XceptionCodes.
            Case Else
                PageOutput.Add("Unknown Error")
                PageOutput.Add("An unknown error has occured")
                PageOutput.Add(CInt(TraceEventType.Critical))
        End Select
        Return PageOutput
    End Function

#End Region

    ''' <summary>
    ''' SuppressErrorDialog skips only the dialog, and the entry is still logged.
    ''' HideDetailedErrorMessages affects only the dialog text, because the log always receives the
    ''' full exception. The single Return gives Nothing, so the String result carries no information
    ''' for the caller.
    ''' </summary>
    Public Overloads Shared Function Show(ByVal WelmeriaError As XceptionCodes, ByVal AppName As String, ByVal HideDetailedErrorMessages As Boolean, ByVal SuppressErrorDialog As Boolean, ByVal ExceptionInformation As Exception) As String
        Dim ErrorDialog As New VDialog
        Dim ErrorOutput As ArrayList = ErrorCodeGenerator(WelmeriaError)
        ' A caller with no exception object gets a plain one, as some callers pass themselves, so
        ' the dialog and the log have one.
        If ExceptionInformation Is Nothing Then ExceptionInformation = New Exception
        If SuppressErrorDialog = False Then
            With ErrorDialog
                ' For an AppName of MyApp, the window title reads "MyApp Error".
                .WindowTitle = AppName & " Error"
                .MainInstruction = CStr(ErrorOutput(0))
                ' A single OK button, which is also the default button, so the dialog can only
                ' acknowledge the error.
                .Buttons = New VDialogButton() {New VDialogButton(VDialogResult.OK)}
                .MainIcon = VDialogIcon.Error
                .DefaultButton = VDialogDefaultButton.First
                ' The exception message is shown only when details are not hidden.
                If HideDetailedErrorMessages = True Then
                    .Content = CStr(ErrorOutput(1))
                Else
                    ' Two line breaks put a blank line between the description and the exception's
                    ' own message, for example "The specified folder could not be found", a blank
                    ' line, then the message of the DirectoryNotFoundException.
                    .Content = CStr(ErrorOutput(1)) & vbNewLine & vbNewLine & ExceptionInformation.Message
                End If
                .Sound = VDialogSound.Error
                .Show()
            End With
        End If
        ' The severity was stored as a boxed Integer. The log text is "title - description", for
        ' example "File Missing - The specified file could not be found".
        My.Application.Log.WriteException(ExceptionInformation, CType(ErrorOutput(2), TraceEventType), CStr(ErrorOutput(0)) & " - " & CStr(ErrorOutput(1)))
        ' Mono neither flushes the log file when the program ends nor lets a second log writer (one
        ' per thread) open it, so the entry is written out and the file let go; the next entry
        ' opens it again.
        My.Application.Log.DefaultFileLogWriter.Close()
        Return Nothing
    End Function


End Class
