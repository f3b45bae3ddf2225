''' <summary>
''' Copies a file or a folder into a destination folder through the platform's copy dialogs, and
''' reports the outcome as "OK" or "Fail". Func_CopyEngineInterface checks whether the source is an
''' existing file or folder, rejects a target path of 260 characters or more, and hands off to
''' Func_CopyFile or Func_CopyFolder. Each of the three methods catches the common System.IO
''' exceptions itself, shows them through XceptionHandler.Show and returns "Fail" instead of
''' throwing. The destination and the name are joined by plain concatenation, so the destination
''' must already end with a path separator.
''' </summary>
Public Class CopyEngine

    ''' <summary>
    ''' The length check adds the destination length to the bare name. A 250-character destination
    ''' and a 10-character file name give 260, which reaches the limit, so PathTooLongException is
    ''' raised before any copy starts and is handled by the matching Catch below.
    ''' </summary>
    Public Shared Function Func_CopyEngineInterface(ByVal Location As String, ByVal Destination As String, ByVal Overwrite As Boolean) As String
        Try
            If My.Computer.FileSystem.FileExists(Location) = True Then
                Dim FileName As String = System.IO.Path.GetFileName(Location)
                If Destination.Length + FileName.Length >= 260 Then
                    Throw New System.IO.PathTooLongException
                End If
                Return Func_CopyFile(Location, FileName, Destination, Overwrite)
            ElseIf My.Computer.FileSystem.DirectoryExists(Location) = True Then
                ' GetName gives the last segment of the source path. The trailing backslash makes
                ' the copy land in a subfolder of the same name, so C:\Data with destination
                ' D:\Backup\ becomes D:\Backup\Data\.
                Dim FolderName As String = My.Computer.FileSystem.GetName(Location) & "\"
                If Destination.Length + FolderName.Length >= 260 Then
                    Throw New System.IO.PathTooLongException
                End If
                Return Func_CopyFolder(Location, FolderName, Destination, Overwrite)
            Else
                ' A path that is neither an existing file nor an existing folder ends up in the
                ' last handler as xxIOException.
                Throw New System.IO.IOException
            End If
        Catch ex As System.IO.DirectoryNotFoundException
            ' True hides the exception message in the dialog and False keeps the dialog shown;
            ' every handler in this class passes the same pair.
            XceptionHandler.Show(XceptionHandler.XceptionCodes.xxDirectoryNotFound, My.Application.Info.ProductName, True, False, ex)
            Return "Fail"
        Catch ex As System.IO.FileNotFoundException
            XceptionHandler.Show(XceptionHandler.XceptionCodes.xxFileNotFound, My.Application.Info.ProductName, True, False, ex)
            Return "Fail"
        Catch ex As System.IO.DriveNotFoundException
            XceptionHandler.Show(XceptionHandler.XceptionCodes.xxDriveNotFound, My.Application.Info.ProductName, True, False, ex)
            Return "Fail"
        Catch ex As System.IO.PathTooLongException
            XceptionHandler.Show(XceptionHandler.XceptionCodes.xxPathTooLong, My.Application.Info.ProductName, True, False, ex)
            Return "Fail"
        Catch ex As System.IO.IOException
            ' This handler must stay after the four above, because all of them derive from
            ' IOException and the first matching Catch wins.
            XceptionHandler.Show(XceptionHandler.XceptionCodes.xxIOException, My.Application.Info.ProductName, True, False, ex)
            Return "Fail"
        End Try
        Return "OK"
    End Function

    ''' <summary>
    ''' FileName is appended directly to FileDestination to form the target path. Exceptions other
    ''' than the four caught here pass to the caller.
    ''' </summary>
    Public Shared Function Func_CopyFile(ByVal FileLocation As String, ByVal FileName As String, ByVal FileDestination As String, ByVal Overwrite As Boolean) As String
        Try
            If My.Computer.FileSystem.FileExists(FileLocation) = True Then
                ' AllDialogs lets the shell show progress and error dialogs. DoNothing means a
                ' copy the user cancels raises no exception, so the method still returns "OK".
                FileIO.FileSystem.CopyFile(FileLocation, FileDestination & FileName, Microsoft.VisualBasic.FileIO.UIOption.AllDialogs, Microsoft.VisualBasic.FileIO.UICancelOption.DoNothing)
            Else
                ' The existence check is repeated here so that a direct call with a missing source
                ' is reported as a missing file rather than reaching CopyFile.
                Throw New System.IO.FileNotFoundException
            End If
        Catch ex As System.IO.DirectoryNotFoundException
            XceptionHandler.Show(XceptionHandler.XceptionCodes.xxDirectoryNotFound, My.Application.Info.ProductName, True, False, ex)
            Return "Fail"
        Catch ex As System.IO.FileNotFoundException
            XceptionHandler.Show(XceptionHandler.XceptionCodes.xxFileNotFound, My.Application.Info.ProductName, True, False, ex)
            Return "Fail"
        Catch ex As System.IO.DriveNotFoundException
            XceptionHandler.Show(XceptionHandler.XceptionCodes.xxDriveNotFound, My.Application.Info.ProductName, True, False, ex)
            Return "Fail"
        Catch ex As System.IO.PathTooLongException
            XceptionHandler.Show(XceptionHandler.XceptionCodes.xxPathTooLong, My.Application.Info.ProductName, True, False, ex)
            Return "Fail"
        End Try
        Return "OK"
    End Function

    ''' <summary>
    ''' FolderName must already end with a separator, as Func_CopyEngineInterface supplies it,
    ''' because it is appended directly to FolderDestination to name the new folder.
    ''' </summary>
    Public Shared Function Func_CopyFolder(ByVal FolderLocation As String, ByVal FolderName As String, ByVal FolderDestination As String, ByVal Overwrite As Boolean) As String
        Try
            If My.Computer.FileSystem.DirectoryExists(FolderLocation) = True Then
                My.Computer.FileSystem.CopyDirectory(FolderLocation, FolderDestination & FolderName, Microsoft.VisualBasic.FileIO.UIOption.AllDialogs, Microsoft.VisualBasic.FileIO.UICancelOption.DoNothing)
            Else
                ' A missing source folder is reported through the first handler as
                ' xxDirectoryNotFound.
                Throw New System.IO.DirectoryNotFoundException
            End If
        Catch ex As System.IO.DirectoryNotFoundException
            XceptionHandler.Show(XceptionHandler.XceptionCodes.xxDirectoryNotFound, My.Application.Info.ProductName, True, False, ex)
            Return "Fail"
        Catch ex As System.IO.FileNotFoundException
            XceptionHandler.Show(XceptionHandler.XceptionCodes.xxFileNotFound, My.Application.Info.ProductName, True, False, ex)
            Return "Fail"
        Catch ex As System.IO.DriveNotFoundException
            XceptionHandler.Show(XceptionHandler.XceptionCodes.xxDriveNotFound, My.Application.Info.ProductName, True, False, ex)
            Return "Fail"
        Catch ex As System.IO.PathTooLongException
            XceptionHandler.Show(XceptionHandler.XceptionCodes.xxPathTooLong, My.Application.Info.ProductName, True, False, ex)
            Return "Fail"
        End Try
        ' Reached after a completed copy, or after one the user cancelled in the dialog.
        Return "OK"
    End Function

End Class
