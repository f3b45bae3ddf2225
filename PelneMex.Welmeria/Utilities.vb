' Shared helpers for launching Explorer or Internet Explorer, formatting byte counts, listing and
' sizing files and folders, comparing two lists of drives and building timestamp strings.
' Func_EstimateUncompressedBackupSize adds file lengths itself and hands directories to
' Func_GetFolderSize, which recurses into subfolders. Where a method catches an error, it passes
' an XceptionCodes value, the product name and the exception to the imported Show routine and
' returns instead of rethrowing. The methods are Shared, keep no state between calls and need no
' call order.
Imports System.Windows.Forms.DialogResult
Imports Microsoft.Win32.Registry
Imports System.IO
Imports System.Security.Permissions
Imports System.Security.Cryptography
Imports System.Runtime.Serialization.Formatters.Binary
Imports PelneMex.Welmeria.XceptionHandler
Public Class Utilities

    ''' <summary>
    ''' Starts explorer.exe with the location as its argument. The declared Process result is always
    ''' Nothing, so callers get no handle to the started process.
    ''' </summary>
    Public Shared Function Func_OpenInExplorer(ByVal location As String) As Process

        Dim Runner As New Process

        Runner.StartInfo.Arguments = location

        ' Exact match on the full OS name string: only this one value selects the WINNT folder,
        ' and every other name uses the Windows folder.
        If My.Computer.Info.OSFullName = "Microsoft Windows 2000 Professional" Then
            Runner.StartInfo.FileName = "C:\WINNT\explorer.exe"
        Else
            Runner.StartInfo.FileName = "C:\Windows\explorer.exe"
        End If

        Try
            Runner.Start()
        Catch Xcept As Exception
            ' A failed start is reported through Show and not rethrown, so the caller still
            ' receives Nothing.
            Show(XceptionCodes.xxUnknown, My.Application.Info.ProductName, False, False, Xcept)
        End Try

        Return Nothing

    End Function
    ''' <summary>
    ''' Starts Internet Explorer from a fixed install path with the URL as its argument. Start
    ''' failures are reported as xxBrowserFailedToStart, and Nothing is returned in every case.
    ''' </summary>
    Public Shared Function Func_OpenInIE(ByVal URLtoOpen As String) As Process

        Try

            Dim LoadIEAndGetSource As New Diagnostics.Process

            LoadIEAndGetSource.StartInfo.FileName = "C:\Program Files\Internet Explorer\iexplore.exe"

            LoadIEAndGetSource.StartInfo.Arguments = URLtoOpen
            LoadIEAndGetSource.Start()

        Catch Xception As Exception

            Show(XceptionCodes.xxBrowserFailedToStart, My.Application.Info.ProductName, False, False, Xception)

        End Try

        Return Nothing

    End Function

    ''' <summary>
    ''' Uses decimal units (powers of 1000), and each Case is an inclusive upper bound. Negative
    ''' input falls into the first case and is shown as bytes. Input above 10^18 matches no case, so
    ''' BytesType stays Nothing and the bare number is returned.
    ''' </summary>
    Public Shared Function Func_ParseSizeFromBytes(ByVal SizeInBytes As Int64, ByVal AbbreviateTrailType As Boolean) As String
        Dim BytesType As String = Nothing
        Select Case SizeInBytes
            Case Is <= 1000
                If AbbreviateTrailType = True Then
                    BytesType = " B"
                Else
                    BytesType = " Bytes"
                End If
            Case Is <= 1000000
                ' CLng rounds to the nearest whole number, with halves going to the even
                ' neighbour: 1500 gives 1.5, then 2, "2 KB"; 2500 gives 2. 999600 gives 999.6,
                ' then 1000, "1000 KB", because the case was chosen before rounding.
                SizeInBytes = CLng(SizeInBytes / 1000)
                If AbbreviateTrailType = True Then
                    BytesType = " KB"
                Else
                    ' The singular label depends on the rounded value, so 1400 bytes gives "1
                    ' KiloByte".
                    If SizeInBytes = 1 Then
                        BytesType = " KiloByte"
                    Else
                        BytesType = " KiloBytes"
                    End If
                End If
            Case Is <= 1000000000
                SizeInBytes = CLng(SizeInBytes / 1000000)
                If AbbreviateTrailType = True Then
                    BytesType = " MB"
                Else
                    If SizeInBytes = 1 Then
                        BytesType = " MegaByte"
                    Else
                        BytesType = " MegaBytes"
                    End If
                End If
            Case Is <= 1000000000000
                SizeInBytes = CLng(SizeInBytes / 1000000000)
                If AbbreviateTrailType = True Then
                    BytesType = " GB"
                Else
                    If SizeInBytes = 1 Then
                        BytesType = " GigaByte"
                    Else
                        BytesType = " GigaBytes"
                    End If
                End If
            Case Is <= 1000000000000000
                SizeInBytes = CLng(SizeInBytes / 1000000000000)
                If AbbreviateTrailType = True Then
                    BytesType = " TB"
                Else
                    If SizeInBytes = 1 Then
                        BytesType = " TeraByte"
                    Else
                        BytesType = " TeraBytes"
                    End If
                End If
            Case Is <= 1000000000000000000
                SizeInBytes = CLng(SizeInBytes / 1000000000000000)
                If AbbreviateTrailType = True Then
                    BytesType = " PB"
                Else
                    If SizeInBytes = 1 Then
                        BytesType = " PetaByte"
                    Else
                        BytesType = " PetaBytes"
                    End If
                End If
        End Select
        ' When no case matched, the Nothing suffix concatenates as an empty string.
        Return CStr(SizeInBytes) & BytesType
    End Function

    ''' <summary>
    ''' Returns full paths for the whole tree: all files first, then all directories. File system
    ''' exceptions are not caught here and reach the caller.
    ''' </summary>
    Public Shared Function Func_GetFileDirList(ByVal LocationToGetList As String) As ArrayList

        'This is roughly 400ms (200 ticks) of a run time for a 30-ish item list, when
        'the location has only files.  It is roughly 10,000 ticks (2 seconds) when
        'getting a list of over 9000 items with files and dirs.

        Dim ListedLocations As New ArrayList

        Dim FileIndex, FolderIndex As Integer

        ' The loop bound is computed once, but each pass calls GetFiles again and takes the entry
        ' at FileIndex, so the result assumes the tree and its listing order stay the same during
        ' the loop.
        For FileIndex = 0 To My.Computer.FileSystem.GetFiles(LocationToGetList, FileIO.SearchOption.SearchAllSubDirectories, New String() {"*.*"}).Count - 1
            ListedLocations.Add(My.Computer.FileSystem.GetFiles(LocationToGetList, FileIO.SearchOption.SearchAllSubDirectories, New String() {"*.*"})(FileIndex))
        Next

        For FolderIndex = 0 To My.Computer.FileSystem.GetDirectories(LocationToGetList, FileIO.SearchOption.SearchAllSubDirectories, New String() {"*.*"}).Count - 1
            ListedLocations.Add(My.Computer.FileSystem.GetDirectories(LocationToGetList, FileIO.SearchOption.SearchAllSubDirectories, New String() {"*.*"})(FolderIndex))
        Next

        Return ListedLocations

    End Function
    ''' <summary>
    ''' Sums the sizes of a list of paths. A caught error stops the loop, skips the remaining
    ''' entries and returns the total so far. Exceptions outside the IOException family are not
    ''' caught.
    ''' </summary>
    Public Shared Function Func_EstimateUncompressedBackupSize(ByVal LocationArray As ArrayList, ByVal SuppressDialogs As Boolean) As Long

        Dim LocationSizesTotal As Long = 0 '0bytes

        Dim lcv As Integer

        Try

            For lcv = 0 To LocationArray.Count - 1

                If My.Computer.FileSystem.FileExists(CStr(LocationArray(lcv))) = True Then

                    LocationSizesTotal += My.Computer.FileSystem.GetFileInfo(CStr(LocationArray(lcv))).Length

                ElseIf My.Computer.FileSystem.DirectoryExists(CStr(LocationArray(lcv))) = True Then

                    ' Func_GetFolderSize handles its own errors, so a failure inside a folder
                    ' usually gives a smaller total here instead of reaching these handlers.
                    LocationSizesTotal += Func_GetFolderSize(CStr(LocationArray(lcv)), True)

                Else
                    ' A path that is neither an existing file nor an existing directory reaches
                    ' the last IOException handler and is reported as xxIOException.
                    Throw New IOException

                End If

            Next

        Catch Xception As DirectoryNotFoundException

            ' The more specific IOException subclasses are caught before IOException itself, so
            ' each one gets its own code.
            Show(XceptionCodes.xxDirectoryNotFound, My.Application.Info.ProductName, True, SuppressDialogs, Xception)
            Return LocationSizesTotal

        Catch Xception As FileNotFoundException

            Show(XceptionCodes.xxFileNotFound, My.Application.Info.ProductName, True, SuppressDialogs, Xception)
            Return LocationSizesTotal

        Catch Xception As DriveNotFoundException

            Show(XceptionCodes.xxDriveNotFound, My.Application.Info.ProductName, True, SuppressDialogs, Xception)
            Return LocationSizesTotal

        Catch Xception As PathTooLongException

            Show(XceptionCodes.xxPathTooLong, My.Application.Info.ProductName, True, SuppressDialogs, Xception)
            Return LocationSizesTotal

        Catch Xception As IOException

            Show(XceptionCodes.xxIOException, My.Application.Info.ProductName, True, SuppressDialogs, Xception)
            Return LocationSizesTotal

        End Try

        Return LocationSizesTotal

    End Function
    ''' <summary>
    ''' Adds the lengths of the files directly in DirPath, then, if asked, the recursive size of
    ''' each subfolder. On an error it reports xxUnknown and returns the partial sum.
    ''' </summary>
    Public Shared Function Func_GetFolderSize(ByVal DirPath As String, _
                                              Optional ByVal IncludeSubFolders As Boolean = True) As Long

        Dim SizeTotal As Long
        Dim DirectoryToTestBasics As New DirectoryInfo(DirPath)
        Try

            Dim EachFileObjectInDir As FileInfo

            For Each EachFileObjectInDir In DirectoryToTestBasics.GetFiles

                SizeTotal += EachFileObjectInDir.Length

            Next

            If IncludeSubFolders = True Then

                Dim EachFileObjectInSubDir As DirectoryInfo

                For Each EachFileObjectInSubDir In DirectoryToTestBasics.GetDirectories

                    ' The recursive call leaves out the optional argument, so levels below the top
                    ' always include subfolders. Each level has its own Try, so a failure deep
                    ' down loses only the rest of that subtree while the parent keeps counting.
                    SizeTotal += Func_GetFolderSize(EachFileObjectInSubDir.FullName)

                Next

            End If

        Catch Xception As Exception

            Show(XceptionCodes.xxUnknown, My.Application.Info.ProductName, True, True, Xception)
            Return SizeTotal

        End Try

        Return SizeTotal

    End Function

    ''' <summary>
    ''' Returns the items in NewArray that OldArray does not contain, compared with Equals. For
    ''' example, old {C:\, D:\} and new {C:\, D:\, E:\} give {E:\}. Items only in OldArray are
    ''' ignored, and a repeated new item is added once for each repeat.
    ''' </summary>
    Public Shared Function Func_Drive_DetermineNewDrives(ByVal OldArray As ArrayList, _
                        ByVal NewArray As ArrayList) As ArrayList

        Dim NewDrivesDetected As New ArrayList

        Dim lcv As Object

        For Each lcv In NewArray

            If OldArray.Contains(lcv) = False Then

                NewDrivesDetected.Add(lcv)

            End If

        Next

        Return NewDrivesDetected

    End Function

    ''' <summary>
    ''' Numbers are not zero-padded and have no separators, so different days can give the same
    ''' text: day 1 of month 12 and day 11 of month 2 both begin with 112.
    ''' </summary>
    Public Shared Function Func_FileSafeDateString(ByVal JustDate As Boolean, _
                       ByVal DayBeforeMonth As Boolean) As String

        Dim NewFileSafeDateString As String = Nothing

        If JustDate = True Then

            If DayBeforeMonth Then

                NewFileSafeDateString = CStr(System.DateTime.Now.Day & _
                    System.DateTime.Now.Month & System.DateTime.Now.Year)

            Else

                NewFileSafeDateString = CStr(System.DateTime.Now.Month & _
                   System.DateTime.Now.Day & System.DateTime.Now.Year)

            End If

        Else
            If DayBeforeMonth Then

                ' Each part reads the clock separately, so a call right at a boundary, such as
                ' midnight, can mix values from two instants.
                NewFileSafeDateString = _
                    CStr(System.DateTime.Now.Day) & CStr(System.DateTime.Now.Month) & _
                    CStr(System.DateTime.Now.Year) & "_" & _
                    CStr(System.DateTime.Now.Hour) & "_" & _
                    CStr(System.DateTime.Now.Minute) & "_" & _
                    CStr(System.DateTime.Now.Second)

            Else

                ' Only the month-first full form adds milliseconds, after a hyphen, read from
                ' My.Computer.Clock.LocalTime and not DateTime.Now.
                NewFileSafeDateString = _
                    CStr(System.DateTime.Now.Month) & CStr(System.DateTime.Now.Day) & _
                      CStr(System.DateTime.Now.Year) & "_" & _
                      CStr(System.DateTime.Now.Hour) & "_" & _
                      CStr(System.DateTime.Now.Minute) & "_" & _
                      CStr(System.DateTime.Now.Second) & "-" & _
                      CStr(My.Computer.Clock.LocalTime.Millisecond)
            End If

        End If
        Return NewFileSafeDateString

    End Function

End Class
