Imports System.IO

''' <summary>
''' Wraps the 7za.exe command-line tool in the application's folder. Each method builds an argument
''' string, runs the tool and waits for it, then returns "OK" or "Fail".
''' </summary>
Public Class SevenZipInterface
    ''' <summary>
    ''' Create Backup Archive File
    ''' </summary>
    ''' <param name="FileFolderList">List of Files to Archive</param>
    ''' <param name="ArchiveFileName">Name of Archive File to be Produced</param>
    ''' <param name="ArchiveDestination">Location of the Archive File</param>
    ''' <param name="ArchiveCompressionType">Compression Type of Archive. Sample: zip, 7zip, rar, tar</param>
    ''' <param name="ArchiveSplitSize">Split Size of the Archive File if to be Split. Sample: -v1g</param>
    ''' <returns>OK or Fail if Failed to Archive.</returns>
    Public Shared Function Func_CreateArchive(ByVal FileFolderList As ArrayList, ByVal ArchiveFileName As String, ByVal ArchiveDestination As String, ByVal ArchiveCompressionType As String, ByVal ArchiveSplitSize As String, ByVal ArchiveCompressionLevel As Integer) As String
        Dim DestinationArchivePath As String = Nothing
        ' A three-character destination is treated as a drive root such as "D:\", which already
        ' ends in a backslash. "D:\" with "Backup.zip" gives "D:\Backup.zip", while "D:\Backups"
        ' gives "D:\Backups\Backup.zip".
        If ArchiveDestination.Length = 3 Then
            DestinationArchivePath = ArchiveDestination & ArchiveFileName
        Else
            DestinationArchivePath = ArchiveDestination & "\" & ArchiveFileName
        End If

        Dim ItemsToArchive As String = Nothing
        Dim ArchiveProcess As New Process
        ' Each item is quoted so that a path with spaces stays one argument, and each is followed
        ' by a space. An empty list leaves Nothing, which & treats as an empty string.
        For Each Item In FileFolderList
            ItemsToArchive += ControlChars.Quote & CStr(Item) & ControlChars.Quote & " "
        Next
        Try
            ' "a" adds files, -t sets the archive type, -mx sets the compression level, and the
            ' split text (e.g. -v1g) goes in unchanged. Type "zip", level 5 and split "-v1g" give:
            ' a -v1g -tzip -mx5 "D:\Backup.zip" "C:\Data". The file name is used as given, with no
            ' extension added here.
            ArchiveProcess.StartInfo.Arguments = " a " & ArchiveSplitSize & " -t" & ArchiveCompressionType & " -mx" & ArchiveCompressionLevel & " " & ControlChars.Quote & DestinationArchivePath & ControlChars.Quote & " " & ItemsToArchive
        Catch Ex As Exception
            XceptionHandler.Show(XceptionHandler.XceptionCodes.xxInvalidArgumentException, My.Application.Info.ProductName, False, False, Ex)
            Return "Fail"
        End Try
        ' With UseShellExecute off, the executable at this path is started directly; if it cannot
        ' be started, for example because the file is absent, the core-missing code is reported.
        ArchiveProcess.StartInfo.FileName = My.Application.Info.DirectoryPath & "\7za.exe"
        ArchiveProcess.StartInfo.UseShellExecute = False
        Try
            ArchiveProcess.Start()
        Catch Ex As Exception
            XceptionHandler.Show(XceptionHandler.XceptionCodes.xxExtractionCoreMissing, My.Application.Info.ProductName, False, False, Ex)
            Return "Fail"
        End Try
        ' WaitForExit blocks the calling thread until 7za finishes, so the exit code is read only
        ' once the archive is fully written; any non-zero code is reported with the number in the
        ' message.
        ArchiveProcess.WaitForExit()
        If ArchiveProcess.ExitCode <> 0 Then
            XceptionHandler.Show(XceptionHandler.XceptionCodes.xxBackupFailure, My.Application.Info.ProductName, True, False, New Exception("7-Zip exit code " & ArchiveProcess.ExitCode))
            Return "Fail"
        End If
        Return "OK"
    End Function
    ''' <summary>
    ''' Function to Extract Archive
    ''' </summary>
    ''' <param name="ArchiveLocation">Full Location Path of Archive to be Extracted</param>
    ''' <param name="ExtractionPath">Path of Extraction</param>
    ''' <returns>OK or Fail</returns>
    Public Shared Function Func_ExtractArchive(ByVal ArchiveLocation As String, ByVal ExtractionPath As String, Optional ByVal BlindExtract As Boolean = False) As String
        Dim ExtractProcess As New Process
        Try
            ' "x" extracts with folder paths kept. The quoted output folder must follow -o
            ' directly, with no space between them.
            ExtractProcess.StartInfo.Arguments = " x " & ControlChars.Quote & ArchiveLocation & ControlChars.Quote & " -o" & ControlChars.Quote & ExtractionPath & ControlChars.Quote

            ' -y answers yes to every 7-Zip query, such as overwriting existing files, so the run
            ' does not stop for input. This assignment replaces the first argument string entirely
            ' instead of extending it.
            If BlindExtract = True Then
                ExtractProcess.StartInfo.Arguments = " x " & ControlChars.Quote & ArchiveLocation & ControlChars.Quote & " -y" & " -o" & ControlChars.Quote & ExtractionPath & ControlChars.Quote
            End If

        Catch Ex As Exception
            XceptionHandler.Show(XceptionHandler.XceptionCodes.xxInvalidArgumentException, My.Application.Info.ProductName, False, False, Ex)
            Return "Fail"
        End Try
        ExtractProcess.StartInfo.FileName = My.Application.Info.DirectoryPath & "\7za.exe"
        ExtractProcess.StartInfo.UseShellExecute = False
        Try
            ExtractProcess.Start()
        Catch Ex As Exception
            XceptionHandler.Show(XceptionHandler.XceptionCodes.xxExtractionCoreMissing, My.Application.Info.ProductName, False, False, Ex)
            Return "Fail"
        End Try
        ExtractProcess.WaitForExit()
        ' A non-zero exit from extraction is reported with the IO error code, not the backup
        ' failure code.
        If ExtractProcess.ExitCode <> 0 Then
            XceptionHandler.Show(XceptionHandler.XceptionCodes.xxIOException, My.Application.Info.ProductName, True, False, New Exception("7-Zip exit code " & ExtractProcess.ExitCode))
            Return "Fail"
        End If
        Return "OK"
    End Function
    ''' <summary>
    ''' Create Self-Extracting Backup Archive File
    ''' </summary>
    ''' <param name="FileFolderList">List of Files to Archive</param>
    ''' <param name="ArchiveFileName">Name of Archive File to be Produced</param>
    ''' <param name="ArchiveDestination">Location of the Archive File</param>
    ''' <returns>OK or Fail if Failed to Archive.</returns>
    Public Shared Function Func_CreateSFXArchive(ByVal FileFolderList As ArrayList, ByVal ArchiveFileName As String, ByVal ArchiveDestination As String, ByVal ArchiveCompressionLevel As Integer) As String
        Dim DestinationArchivePath As String = Nothing
        If ArchiveDestination.Length = 3 Then
            DestinationArchivePath = ArchiveDestination & ArchiveFileName
        Else
            DestinationArchivePath = ArchiveDestination & "\" & ArchiveFileName
        End If

        Dim ItemsToArchive As String = Nothing
        Dim ArchiveProcess As New Process
        For Each Item In FileFolderList
            ItemsToArchive += ControlChars.Quote & CStr(Item) & ControlChars.Quote & " "
        Next
        Try
            ' -sfx with the module name 7zRB.sfx makes 7za write a self-extracting executable, so
            ' the type is fixed to 7z and ".exe" is appended to the destination path; this method
            ' takes no split size.
            ArchiveProcess.StartInfo.Arguments = " a -sfx7zRB.sfx -t7z -mx" & ArchiveCompressionLevel & " " & ControlChars.Quote & DestinationArchivePath & ".exe" & ControlChars.Quote & " " & ItemsToArchive
        Catch Ex As Exception
            XceptionHandler.Show(XceptionHandler.XceptionCodes.xxInvalidArgumentException, My.Application.Info.ProductName, False, False, Ex)
            Return "Fail"
        End Try
        ArchiveProcess.StartInfo.FileName = My.Application.Info.DirectoryPath & "\7za.exe"
        ArchiveProcess.StartInfo.UseShellExecute = False
        Try
            ArchiveProcess.Start()
        Catch Ex As Exception
            ' A start failure here is reported with the backup-core code, unlike the other
            ' methods, which use the core-missing code.
            XceptionHandler.Show(XceptionHandler.XceptionCodes.xxBackupCoreFailure, My.Application.Info.ProductName, False, False, Ex)
            Return "Fail"
        End Try
        ArchiveProcess.WaitForExit()
        If ArchiveProcess.ExitCode <> 0 Then
            XceptionHandler.Show(XceptionHandler.XceptionCodes.xxBackupFailure, My.Application.Info.ProductName, True, False, New Exception("7-Zip exit code " & ArchiveProcess.ExitCode))
            Return "Fail"
        End If
        Return "OK"
    End Function
    ''' <summary>
    ''' Update or Archive Files
    ''' </summary>
    ''' <param name="FileFolderList">Folder to Archive or Files</param>
    ''' <param name="ArchiveLocation">Location of the Archive File</param>
    ''' <param name="ArchiveFileName">Name of the Archive File</param>
    ''' <param name="ArchiveCompressionLevel">Level of Compression. 3 compresses well and is fast enough.</param>
    ''' <returns>OK or Fail if Failed to Archive.</returns>
    Public Shared Function Func_UpdateArchive(ByVal FileFolderList As ArrayList, ByVal ArchiveFileName As String, ByVal ArchiveLocation As String, ByVal ArchiveCompressionLevel As Integer) As String
        Dim DestinationArchivePath As String = Nothing
        Dim DiffFileRename As String = Nothing
        ' DiffFileRename starts with a backslash except at a drive root, so ArchiveLocation &
        ' DiffFileRename is a full path in both cases. "E:\Backups" with "Docs" gives
        ' "E:\Backups\Docs_<year>_<day of year>-<HHmmss>_DIFF.7z", so runs in different seconds
        ' write separate diff archives.
        If ArchiveLocation.Length = 3 Then
            DestinationArchivePath = ArchiveLocation & ArchiveFileName & ".7z"
            DiffFileRename = ArchiveFileName & "_" & My.Computer.Clock.LocalTime.Year & "_" & My.Computer.Clock.LocalTime.DayOfYear & "-" & My.Computer.Clock.LocalTime.ToString("HHmmss") & "_DIFF"
        Else
            DestinationArchivePath = ArchiveLocation & "\" & ArchiveFileName & ".7z"
            DiffFileRename = "\" & ArchiveFileName & "_" & My.Computer.Clock.LocalTime.Year & "_" & My.Computer.Clock.LocalTime.DayOfYear & "-" & My.Computer.Clock.LocalTime.ToString("HHmmss") & "_DIFF"
        End If
        ' A differential pass runs only when the base .7z archive already exists; otherwise the
        ' Else branch builds a full archive.
        If FileIO.FileSystem.FileExists(ArchiveLocation & "\" & ArchiveFileName & ".7z") = True Then
            Dim ItemsToArchive As String = Nothing
            Dim ArchiveProcess As New Process
            For Each Item In FileFolderList
                ItemsToArchive += ControlChars.Quote & CStr(Item) & ControlChars.Quote & " "
            Next
            Try
                ' -u- leaves the base archive unchanged, while -up0q3x2z0! writes a separate diff
                ' archive holding only files that differ from the base. In that switch, q3 adds
                ' anti-items for files no longer on disk and z0 skips unchanged files.
                ArchiveProcess.StartInfo.Arguments = " a " & ControlChars.Quote & ArchiveLocation & "\" & ArchiveFileName & ".7z" & ControlChars.Quote & " -u- -mx" & ArchiveCompressionLevel & " -up0q3x2z0!" & ControlChars.Quote & ArchiveLocation & DiffFileRename & ".7z" & ControlChars.Quote & " " & ItemsToArchive
            Catch Ex As Exception
                XceptionHandler.Show(XceptionHandler.XceptionCodes.xxInvalidArgumentException, My.Application.Info.ProductName, False, False, Ex)
                Return "Fail"
            End Try
            ArchiveProcess.StartInfo.FileName = My.Application.Info.DirectoryPath & "\7za.exe"
            ArchiveProcess.StartInfo.UseShellExecute = False
            Try
                ArchiveProcess.Start()
            Catch Ex As Exception
                XceptionHandler.Show(XceptionHandler.XceptionCodes.xxExtractionCoreMissing, My.Application.Info.ProductName, False, False, Ex)
                Return "Fail"
            End Try
            ArchiveProcess.WaitForExit()
            If ArchiveProcess.ExitCode <> 0 Then
                XceptionHandler.Show(XceptionHandler.XceptionCodes.xxBackupFailure, My.Application.Info.ProductName, True, False, New Exception("7-Zip exit code " & ArchiveProcess.ExitCode))
                Return "Fail"
            End If
            ' A 7z file of exactly 32 bytes holds only the format's signature header and no
            ' entries, meaning nothing differed. That diff archive is therefore deleted
            ' permanently, not sent to the recycle bin, and a dialog appears only on error.
            If FileIO.FileSystem.GetFileInfo(ArchiveLocation & DiffFileRename & ".7z").Length = 32 Then
                FileIO.FileSystem.DeleteFile(ArchiveLocation & DiffFileRename & ".7z", FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently, FileIO.UICancelOption.DoNothing)
            End If
        Else
            ' Falls back to a full 7z archive with no split size, passing the name without ".7z",
            ' and returns Func_CreateArchive's result directly; the final "OK" below is reached
            ' only after a differential pass.
            Return Func_CreateArchive(FileFolderList, ArchiveFileName, ArchiveLocation, "7z", Nothing, ArchiveCompressionLevel)
        End If
        Return "OK"
    End Function
End Class
