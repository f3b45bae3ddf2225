Imports System.IO
Imports System.Text.RegularExpressions
Imports Microsoft.Win32
Imports PelneMex.Welmeria

''' <summary>
''' Each test hands its body to Library.Run and checks the library's results, its modal windows
''' (answered and recorded by Dialogs), its log files and the files it writes. xUnit makes a new
''' instance for every test and disposes it afterwards, so CloseWindows runs once after each test.
''' </summary>
Public Class LibraryTests
    Implements IDisposable

    ''' <summary>
    ''' Every test instance takes the same shared LibraryThread.Instance, so state held by the
    ''' library outlives a single test, including windows made by earlier tests.
    ''' </summary>
    Private ReadOnly Library As LibraryThread = LibraryThread.Instance

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Closes what a test left open. Otherwise a still-visible modal window would be answered
        ' and recorded by the next test's Dialogs, because a new Dialogs has an empty Answered
        ' set.
        Library.CloseWindows()
    End Sub

    Private Shared Function LogText() As String
        ' Logs are looked for recursively under a ".config" folder in My Documents. If that folder
        ' is missing, the result is "", so any Assert.Matches against it fails.
        Dim Config As String = Path.Combine(Microsoft.VisualBasic.FileIO.SpecialDirectories.MyDocuments, ".config")
        If Not Directory.Exists(Config) Then Return ""
        ' All log files are joined with no separator, in the order GetFiles returns them. Logs are
        ' never cleared, so a pattern can match an entry from an earlier test or run. The update
        ' test therefore compares match counts taken before and after.
        Return String.Concat(Directory.GetFiles(Config, "*.log", SearchOption.AllDirectories).Select(Function(Log) File.ReadAllText(Log)))
    End Function

    Private Shared Sub SevenZip(ByVal Arguments As String)
        ' Runs 7za directly, not through the shell, so 7za must be on the search path. The exit
        ' code is never checked; callers judge success by the files that result.
        Using Run As Process = Process.Start(New ProcessStartInfo("7za", Arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True})
            ' Output is read to the end before waiting. A child that fills an unread output pipe
            ' would block, and WaitForExit would then never return.
            Run.StandardOutput.ReadToEnd()
            Run.WaitForExit()
        End Using
    End Sub

    <Fact>
    Public Sub ErrorWindowShowsTitleDescriptionAndMessageAndTheLogKeepsTheEntry()
        Library.Run(Sub()
            Using Answers As New Dialogs()
                ' The four calls differ only in the two flags and the exception. The expected Seen
                ' list shows what the flags do. With the first flag True, the exception message
                ' stays out of the window ("hidden detail" never appears). With the second flag
                ' True, no window is shown, yet the log still gets the entry.
                XceptionHandler.Show(XceptionHandler.XceptionCodes.xxFileNotFound, "Sample", False, False, New Exception("disk gone"))
                XceptionHandler.Show(XceptionHandler.XceptionCodes.xxPathTooLong, "Sample", True, False, New Exception("hidden detail"))
                XceptionHandler.Show(XceptionHandler.XceptionCodes.xxRegistryWriteError, "Sample", False, True, New Exception("quiet"))
                ' A caller with nothing more to say passes no exception.
                XceptionHandler.Show(XceptionHandler.XceptionCodes.xxFieldsNotComplete, "Sample", True, False, Nothing)
                ' Each entry is the window title, ": ", then the TextOf parts joined by " | ". A
                ' message box contributes its message first, then its OK button. In the first
                ' entry, the exception message follows the description after two line breaks.
                Assert.Equal({"Sample Error: File Missing | The specified file could not be found" & vbNewLine & vbNewLine & "disk gone | OK",
                              "Sample Error: Filepath too long | The selected file / folder path is to long. Try renaming or moving the file to the root of the drive | OK",
                              "Sample Error: All required information has not been entered | Please go back and check that all fields that are highlighted are completed to begin the backup | OK"},
                             Answers.Seen)
            End Using
            Dim Log As String = LogText()
            ' An expected log line has a severity word, a tab, digits, a tab, then the exception
            ' message, a space, the title, " - " and the description. A missing file is logged as
            ' a Warning, and the failed registry write as an Error.
            Assert.Matches("Warning\t\d+\tdisk gone File Missing - The specified file could not be found", Log)
            Assert.Matches("Error\t\d+\tquiet Failed to write settings to registry - This may be caused by insufficient privilages", Log)
            ' This call passes Nothing as the exception, so ".*" accepts whatever the log puts
            ' where a message would go.
            Assert.Matches("Warning\t\d+\t.* All required information has not been entered - Please go back", Log)
                    End Sub)
    End Sub

    <Fact>
    Public Sub ErrorCodesGiveTitleDescriptionAndSeverityAndAnUnknownCodeTheUnknownError()
        Library.Run(Sub()
            ' The generator yields the title, the description and the severity as an Integer.
            ' ToArray lets the result be compared element by element with the expected Object
            ' array; boxed Integers compare equal by value.
            Assert.Equal(New Object() {"IO Error", "The File / Folder could not be interpreted", CInt(TraceEventType.Error)},
                         XceptionHandler.ErrorCodeGenerator(XceptionHandler.XceptionCodes.xxIOException).ToArray())
            ' The value 99 is cast to the enum so that it falls outside the listed codes. The test
            ' expects the generic Unknown Error entry, at Critical severity.
            Assert.Equal(New Object() {"Unknown Error", "An unknown error has occured", CInt(TraceEventType.Critical)},
                         XceptionHandler.ErrorCodeGenerator(CType(99, XceptionHandler.XceptionCodes)).ToArray())
            ' For this code, only the title is checked, and only for containing the running OS's
            ' full name.
            Assert.Contains(My.Computer.Info.OSFullName, CStr(XceptionHandler.ErrorCodeGenerator(XceptionHandler.XceptionCodes.xxUnsupportedOS)(0)))
                    End Sub)
    End Sub

    <Fact>
    Public Sub CopyEngineCopiesAFileAndAFolderIntoTheDestination()
        Library.Run(Sub()
            Dim Source As String = NewFolder("source")
            File.WriteAllText(Path.Combine(Source, "note.txt"), "note")
            Directory.CreateDirectory(Path.Combine(Source, "Album", "Inner"))
            File.WriteAllText(Path.Combine(Source, "Album", "Inner", "song.txt"), "song")
            ' A trailing separator is added because the assertions below join file names straight
            ' onto Destination.
            Dim Destination As String = NewFolder("destination") & "\"
            Using Answers As New Dialogs()
                Assert.Equal("OK", CopyEngine.Func_CopyEngineInterface(Path.Combine(Source, "note.txt"), Destination, False))
                ' Copying a folder is expected to recreate the folder itself under Destination,
                ' nested folders included: Album\Inner\song.txt.
                Assert.Equal("OK", CopyEngine.Func_CopyEngineInterface(Path.Combine(Source, "Album"), Destination, False))
                ' A successful copy shows no modal window at all.
                Assert.Empty(Answers.Seen)
            End Using
            Assert.Equal("note", File.ReadAllText(Destination & "note.txt"))
            Assert.Equal("song", File.ReadAllText(Destination & "Album\Inner\song.txt"))
                    End Sub)
    End Sub

    <Fact>
    Public Sub CopyEngineReportsMissingSourcesAndTooLongDestinationsAndFails()
        Library.Run(Sub()
            Dim Source As String = NewFolder("source")
            File.WriteAllText(Path.Combine(Source, "note.txt"), "note")
            Dim Destination As String = NewFolder("destination") & "\"
            Using Answers As New Dialogs()
                Assert.Equal("Fail", CopyEngine.Func_CopyEngineInterface(Path.Combine(Source, "absent.txt"), Destination, False))
                ' Appending 250 "d" characters pushes the destination path beyond the length the
                ' copy accepts. The expected failure window is "Filepath too long".
                Assert.Equal("Fail", CopyEngine.Func_CopyEngineInterface(Path.Combine(Source, "note.txt"), Destination & New String("d"c, 250) & "\", False))
                Assert.Equal("Fail", CopyEngine.Func_CopyFile(Path.Combine(Source, "absent.txt"), "absent.txt", Destination, False))
                Assert.Equal("Fail", CopyEngine.Func_CopyFolder(Path.Combine(Source, "Absent"), "Absent\", Destination, False))
                ' The Select keeps the text between the first ":" and the first "|". For example,
                ' "Sample Error: File Missing | The specified…" yields "File Missing". The order
                ' of the expected titles follows the order of the four calls.
                Assert.Equal({"IO Error", "Filepath too long", "File Missing", "Folder Missing"},
                             Answers.Seen.Select(Function(Seen) Seen.Split("|"c)(0).Split(":"c)(1).Trim()))
            End Using
                    End Sub)
    End Sub

    <Fact>
    Public Sub SevenZipCreatesSplitsExtractsSelfExtractsAndUpdatesWithADifferenceArchive()
        Library.Run(Sub()
            Dim Source As String = NewFolder("items")
            File.WriteAllText(Path.Combine(Source, "a.txt"), "first")
            ' The 4000 bytes follow (Index * 7919) Mod 251, so every value lies in 0..250 and fits
            ' a byte. They come out in a scattered order: Index 0 gives 0, 1 gives 138, 2 gives
            ' 25.
            File.WriteAllBytes(Path.Combine(Source, "noise.bin"), Enumerable.Range(0, 4000).Select(Function(Index) CByte((Index * 7919) Mod 251)).ToArray())
            Dim Items As New ArrayList From {Path.Combine(Source, "a.txt"), Path.Combine(Source, "noise.bin")}
            Dim Store As String = NewFolder("store")
            Using Answers As New Dialogs()
                Assert.Equal("OK", SevenZipInterface.Func_CreateArchive(Items, "test.zip", Store, "zip", Nothing, 5))
                ' "-v1k" is the 7-Zip switch for 1 KB volumes, named parts.7z.001, parts.7z.002
                ' and so on. The next line checks that a second volume exists.
                Assert.Equal("OK", SevenZipInterface.Func_CreateArchive(Items, "parts.7z", Store, "7z", "-v1k", 0))
                Assert.True(File.Exists(Path.Combine(Store, "parts.7z.002")))

                Dim Output As String = NewFolder("out")
                Assert.Equal("OK", SevenZipInterface.Func_ExtractArchive(Store & "\test.zip", Output))
                ' A split archive is extracted from its first volume, with True as the extra
                ' argument. Both archives unpack into the same Output folder.
                Assert.Equal("OK", SevenZipInterface.Func_ExtractArchive(Store & "\parts.7z.001", Output, True))
                Assert.Equal("first", File.ReadAllText(Path.Combine(Output, "a.txt")))
                ' Only the length of the binary file is compared, 4000 bytes, not its contents.
                Assert.Equal(4000, New FileInfo(Path.Combine(Output, "noise.bin")).Length)

                ' The self-extracting archive gets its name from "setup", and ".exe" is added.
                Assert.Equal("OK", SevenZipInterface.Func_CreateSFXArchive(New ArrayList From {Path.Combine(Source, "a.txt")}, "setup", Store, 5))
                Dim SelfExtracting As String = Path.Combine(Store, "setup.exe")
                ' The archive is run as a program on the host, so it is marked executable first.
                Process.Start("chmod", "+x """ & SelfExtracting & """").WaitForExit()
                Dim Unpacked As String = NewFolder("sfx")
                ' These are 7-Zip's self-extractor switches: -y answers yes to every prompt, and
                ' -o, with no space before the path, sets the output folder.
                Using Run As Process = Process.Start(New ProcessStartInfo(SelfExtracting, "-y -o""" & Unpacked & """") With {.UseShellExecute = False, .RedirectStandardOutput = True})
                    Run.StandardOutput.ReadToEnd()
                    Run.WaitForExit()
                End Using
                Assert.Equal("first", File.ReadAllText(Path.Combine(Unpacked, "a.txt")))

                ' The first update of "set" creates set.7z in Store.
                Assert.Equal("OK", SevenZipInterface.Func_UpdateArchive(Items, "set", Store, 3))
                Assert.True(File.Exists(Path.Combine(Store, "set.7z")))
                ' The sleep of just over a second puts the next update, and later the rewrite of
                ' a.txt, in a later second than the run before.
                Threading.Thread.Sleep(1100)
                Assert.Equal("OK", SevenZipInterface.Func_UpdateArchive(Items, "set", Store, 3))
                ' Nothing changed since set.7z was made, so no difference archive is expected.
                Assert.Empty(Directory.GetFiles(Store, "set_*_DIFF.7z"))
                File.WriteAllText(Path.Combine(Source, "a.txt"), "second")
                Threading.Thread.Sleep(1100)
                Assert.Equal("OK", SevenZipInterface.Func_UpdateArchive(Items, "set", Store, 3))
                ' After a.txt changes, exactly one set_*_DIFF.7z must exist; Single throws if
                ' there are none or more than one.
                Dim Difference As String = Directory.GetFiles(Store, "set_*_DIFF.7z").Single()
                Dim Changed As String = NewFolder("diff")
                SevenZip("x -y -o""" & Changed & """ """ & Difference & """")
                ' The difference archive must hold only the changed a.txt. The unchanged noise.bin
                ' is left out.
                Assert.Equal({"a.txt"}, Directory.GetFiles(Changed).Select(Function(Name) Path.GetFileName(Name)))
                Assert.Empty(Answers.Seen)
            End Using
                    End Sub)
    End Sub

    <Fact>
    Public Sub SevenZipRunsThatFailReportTheFailure()
        Library.Run(Sub()
            Dim Source As String = NewFolder("items")
            File.WriteAllText(Path.Combine(Source, "a.txt"), "first")
            Dim Store As String = NewFolder("store")
            File.WriteAllText(Path.Combine(Store, "damaged.7z"), "not an archive")
            Using Answers As New Dialogs()
                ' One listed item, gone.txt, does not exist. The test expects the whole archive
                ' run to fail, with a "Backup Failure" window.
                Assert.Equal("Fail", SevenZipInterface.Func_CreateArchive(New ArrayList From {Path.Combine(Source, "a.txt"), Path.Combine(Source, "gone.txt")}, "part.7z", Store, "7z", Nothing, 5))
                ' The archive is a text file with a .7z name, so extracting it is expected to fail
                ' with "IO Error".
                Assert.Equal("Fail", SevenZipInterface.Func_ExtractArchive(Store & "\damaged.7z", NewFolder("out")))
                ' The name "damaged" refers to damaged.7z, as "set" did to set.7z. Updating an
                ' unreadable archive is expected to fail with "Backup Failure".
                Assert.Equal("Fail", SevenZipInterface.Func_UpdateArchive(New ArrayList From {Path.Combine(Source, "a.txt")}, "damaged", Store, 3))
                Assert.Equal({"Backup Failure", "IO Error", "Backup Failure"}, Answers.Seen.Select(Function(Seen) Seen.Split("|"c)(0).Split(":"c)(1).Trim()))
            End Using
                    End Sub)
    End Sub

    <Fact>
    Public Sub GeneratedKeysValidateForTheirIdOnlyAndEncryptionGivesThemBack()
        Library.Run(Sub()
            Dim Key As String = Nothing
            ' Key_Generate can return Nothing, so it is retried until it returns a key. This loop
            ' has no limit.
            Do While Key Is Nothing
                Key = KeyManagement.Key_Generate("1234")
            Loop
            ' The key starts with the id "1234" followed by "1", then four groups of letters and
            ' digits separated by hyphens, 29 characters in all.
            Assert.Matches("^12341-[A-Z]{4}\d-[A-Z]{2}\d[A-Z]{2}-[A-Z]{3}\d[A-Z]-\d[A-Z]{3}\d$", Key)
            Using Answers As New Dialogs()
                ' A matching id gives "Genuine", and any failure gives Nothing. Dialogs answers
                ' any window that validation shows, but those windows are not asserted.
                Assert.Equal("Genuine", KeyManagement.Key_Validate(Key, "1234"))
                Assert.Null(KeyManagement.Key_Validate(Key, "4321"))
                ' The first 24 characters run through the last hyphen. Index 24 is the digit that
                ' opens the last group; here it is replaced by "0" and the rest is kept.
                Assert.Null(KeyManagement.Key_Validate(Key.Substring(0, 24) & "0" & Key.Substring(25), "1234"))
            End Using
            ' Encryption with a passphrase must change the key, and decryption with the same
            ' passphrase must give back the original key.
            Dim Hidden As String = KeyManagement.Key_Crypt(Key, "scrambler")
            Assert.NotEqual(Key, Hidden)
            Assert.Equal(Key, KeyManagement.Key_Decrypt(Hidden, "scrambler"))
                    End Sub)
    End Sub

    <Fact>
    Public Sub SizesStepByAThousandUpToTheirLimitAndNameTheUnit()
        Library.Run(Sub()
            ' Exactly 1000 stays in the smaller unit. Only values above 1000 move up a unit, as
            ' 1001 giving "1 KB" shows.
            Assert.Equal("1000 B", Utilities.Func_ParseSizeFromBytes(1000, True))
            Assert.Equal("1000 Bytes", Utilities.Func_ParseSizeFromBytes(1000, False))
            Assert.Equal("1 KB", Utilities.Func_ParseSizeFromBytes(1001, True))
            ' A count of 1 takes the singular unit name ("KiloByte") and larger counts the plural.
            ' 1400 shows as 1 and 2500 as 2.
            Assert.Equal("1 KiloByte", Utilities.Func_ParseSizeFromBytes(1400, False))
            Assert.Equal("2 KiloBytes", Utilities.Func_ParseSizeFromBytes(2500, False))
            ' 1,000,000 bytes is 1000 KB, not above 1000, so it stays in KB.
            Assert.Equal("1000 KB", Utilities.Func_ParseSizeFromBytes(1000000, True))
            Assert.Equal("1 MegaByte", Utilities.Func_ParseSizeFromBytes(1000001, False))
            Assert.Equal("5 GB", Utilities.Func_ParseSizeFromBytes(5000000000, True))
            Assert.Equal("2 TeraBytes", Utilities.Func_ParseSizeFromBytes(2000000000000, False))
            Assert.Equal("3 PB", Utilities.Func_ParseSizeFromBytes(3000000000000000, True))
            ' 2×10^18 bytes is 2000 PB. That is above 1000 of the largest unit, so the plain byte
            ' count is returned with no unit.
            Assert.Equal("2000000000000000000", Utilities.Func_ParseSizeFromBytes(2000000000000000000, True))
                    End Sub)
    End Sub

    <Fact>
    Public Sub FileUtilitiesListSizeAndCompare()
        Library.Run(Sub()
            Dim Folder As String = NewFolder("tree")
            File.WriteAllText(Path.Combine(Folder, "a.txt"), "12345")
            Directory.CreateDirectory(Path.Combine(Folder, "Sub"))
            File.WriteAllText(Path.Combine(Folder, "Sub", "b.txt"), "1234567")
            ' The list holds the files of every level and the folders, as full paths. Both sides
            ' are sorted, so the order of the list is not compared.
            Assert.Equal({Path.Combine(Folder, "Sub", "b.txt"), Path.Combine(Folder, "a.txt"), Path.Combine(Folder, "Sub")}.OrderBy(Function(Name) Name),
                         Utilities.Func_GetFileDirList(Folder).Cast(Of String)().OrderBy(Function(Name) Name))
            ' With two files and one folder, index 2 must be the folder. This shows the folders
            ' are placed after the files.
            Assert.Equal("Sub", Path.GetFileName(CStr(Utilities.Func_GetFileDirList(Folder)(2))))
            ' Recursively, the size is 5 + 7 = 12 bytes. With False, only the top-level a.txt
            ' counts, giving 5.
            Assert.Equal(12L, Utilities.Func_GetFolderSize(Folder))
            Assert.Equal(5L, Utilities.Func_GetFolderSize(Folder, False))
            Using Answers As New Dialogs()
                ' Each item is counted on its own, so a.txt counts twice: 12 for the folder plus 5
                ' for the file gives 17.
                Assert.Equal(12L + 5L, Utilities.Func_EstimateUncompressedBackupSize(New ArrayList From {Folder, Path.Combine(Folder, "a.txt")}, False))
                ' The estimate stops at the first missing item. a.txt gives 5, "gone" raises one
                ' IO Error window, and the folder after it is never added, so the total is 5, not
                ' 17.
                Assert.Equal(5L, Utilities.Func_EstimateUncompressedBackupSize(New ArrayList From {Path.Combine(Folder, "a.txt"), Path.Combine(Folder, "gone"), Folder}, False))
                Assert.Equal({"IO Error"}, Answers.Seen.Select(Function(Seen) Seen.Split("|"c)(0).Split(":"c)(1).Trim()))
            End Using
            ' New drives are the entries of the second list that are missing from the first, in
            ' their order: E:\ and F:\.
            Assert.Equal(New Object() {"E:\", "F:\"}, Utilities.Func_Drive_DetermineNewDrives(New ArrayList From {"C:\", "D:\"}, New ArrayList From {"C:\", "E:\", "F:\"}).ToArray())
            ' The two flags choose the shape. (True, True) gives 5 to 8 digits. (False, True) adds
            ' three underscore parts. (False, False) also adds a dash and one to three digits.
            Assert.Matches("^\d{5,8}$", Utilities.Func_FileSafeDateString(True, True))
            Assert.Matches("^\d{5,8}_\d{1,2}_\d{1,2}_\d{1,2}$", Utilities.Func_FileSafeDateString(False, True))
            Assert.Matches("^\d{5,8}_\d{1,2}_\d{1,2}_\d{1,2}-\d{1,3}$", Utilities.Func_FileSafeDateString(False, False))
            ' The string starts with the month and then the day, without padding. On March 7, for
            ' example, it starts with "37".
            Assert.StartsWith(CStr(Date.Now.Month) & CStr(Date.Now.Day), Utilities.Func_FileSafeDateString(True, False))
                    End Sub)
    End Sub

    <Fact>
    Public Sub ExplorerAndBrowserThatCannotStartAreReported()
        Library.Run(Sub()
            Using Answers As New Dialogs()
                ' Both calls return Nothing when the program cannot start. The two windows are
                ' expected in call order.
                Assert.Null(Utilities.Func_OpenInExplorer(NewFolder("open")))
                Assert.Null(Utilities.Func_OpenInIE("http://127.0.0.1/"))
                Assert.Equal({"Unknown Error", "Link Failed to load"}, Answers.Seen.Select(Function(Seen) Seen.Split("|"c)(0).Split(":"c)(1).Trim()))
            End Using
                    End Sub)
    End Sub

    ''' <summary>
    ''' The update check's outcomes, in one test since the update windows are shared by every call
    ''' and belong to the thread that first made them.
    ''' </summary>
    <Fact>
    Public Sub UpdateCheckRedirectsReportsUpToDateOffersTheNewVersionAndReportsAFailedDownload()
        Library.Run(Sub()
            Using Web As New WebFolder()
                File.WriteAllText(Path.Combine(Web.Folder, "Setup.exe"), "installer")
                ' The handler passed to Dialogs records each window itself before pressing. Press
                ' and Local are captured by the lambda, so changing them later changes how later
                ' windows are answered.
                Dim Seen As New List(Of String)
                Dim Press As String = Nothing
                Dim Local As String = "Use local file"
                Using Answers As New Dialogs(Sub(Window)
                                                 Seen.Add(Window.Text & ": " & Dialogs.TextOf(Window))
                                                 ' A window titled "Update Available" gets the button
                                                 ' named by Press. A title ending in " Question" gets
                                                 ' Local. Any other window gets its first button.
                                                 Dialogs.Press(Window, If(Window.Text = "Update Available", Press, If(Window.Text.EndsWith(" Question"), Local, Nothing)))
                                             End Sub)
                    ' This Update.dat line is expected to lead the check to send the user to the
                    ' site. The window titled "Update" must name the site address, and no
                    ' Update.dat may be left in the temp folder.
                    Assert.Equal("Updater is Redirecting to Site", UpdateCore.Func_CheckForUpdates(False, Publish(Web, "Redirected", "True><10><x><0><False")))
                    Assert.Contains(Seen, Function(Text) Text.StartsWith("Update: ") AndAlso Text.Contains(Web.Url & "site"))
                    Assert.False(File.Exists(Path.Combine(Path.GetTempPath(), "Update.dat")))

                    ' The line's version matches the ApplicationVersionInteger of 10 that Publish
                    ' writes, so the result is "Up to Date" with a window saying so.
                    Assert.Equal("Up to Date", UpdateCore.Func_CheckForUpdates(False, Publish(Web, "Current", "10><10><x><0><False")))
                    Assert.Contains("Current: Current is up to date.", Seen.Last())
                    Dim Before As Integer = Seen.Count
                    ' With True as the first argument, the same outcome shows no window, so the
                    ' count of recorded windows stays the same.
                    Assert.Equal("Up to Date", UpdateCore.Func_CheckForUpdates(True, Publish(Web, "Quiet", "10><10><x><0><False")))
                    Assert.Equal(Before, Seen.Count)

                    ' This offer uses 11 in place of 10 and points the download at Setup.exe in
                    ' the served folder. The 9 matches the 9 bytes of "installer".
                    Dim Offer As String = "11><11><" & Web.Url & "Setup.exe><9><True"
                    Press = "Not Now"
                    Assert.Equal("User Cancelled Update", UpdateCore.Func_CheckForUpdates(False, Publish(Web, "Declined", Offer)))
                    ' The offer window shows the release notes from the RTF in Update.strDat as
                    ' plain text, with the bold markup gone.
                    Assert.Contains("Declined - Version 11 Update", Seen.Last())
                    Assert.Contains("Version 11 brings faster conversion.", Seen.Last())

                    Press = "Update"
                    Seen.Clear()
                    ' The "File Missing" entries are counted before the download. The count after
                    ' it must be the same, so the download must log no such entry.
                    Dim Missing As Integer = Regex.Matches(LogText(), "File Missing").Count
                    Assert.Equal("OK", UpdateCore.Func_CheckForUpdates(False, Publish(Web, "Accepted", Offer)))
                    ' WaitFor keeps pumping window events for up to 30 seconds, until no download
                    ' window is visible.
                    Assert.True(Dialogs.WaitFor(Function() Not Application.OpenForms.OfType(Of UpdateDownloadProgress)().Any(Function(Window) Window.Visible), 30), "the download ended")
                    Assert.Contains(Seen, Function(Text) Text.Contains("Accepted will have to be closed to install the update"))
                    ' The download is placed in an UpdateBin folder under My Documents, named
                    ' after the application.
                    Dim UpdateBin As String = Path.Combine(Microsoft.VisualBasic.FileIO.SpecialDirectories.MyDocuments, "Welmeria Home", "Accepted", "UpdateBin")
                    Assert.Equal("installer", File.ReadAllText(Path.Combine(UpdateBin, "Setup.exe")))
                    ' The completed download cleans up the update file.
                    Assert.False(File.Exists(Path.Combine(UpdateBin, "Update_10.Update")))
                    Assert.Equal(Missing, Regex.Matches(LogText(), "File Missing").Count)

                    ' The installer already downloaded, at the size the update file gives.
                    Seen.Clear()
                    ' This is the same offer again, with Setup.exe already in UpdateBin at 9
                    ' bytes. The "Update already exists" question appears, and Local, "Use local
                    ' file", skips the download.
                    Assert.Equal("OK", UpdateCore.Func_CheckForUpdates(False, Publish(Web, "Accepted", Offer)))
                    Assert.Contains(Seen, Function(Text) Text.StartsWith("Accepted Question: ") AndAlso Text.Contains("Update already exists"))
                    Assert.Contains(Seen, Function(Text) Text.Contains("Accepted will have to be closed to install the update"))

                    ' Downloaded again: a second download in the same session.
                    Seen.Clear()
                    ' Pressing "Download file again" starts a second download. The test waits for
                    ' that download's closing message to show that it ended.
                    Local = "Download file again"
                    Assert.Equal("OK", UpdateCore.Func_CheckForUpdates(False, Publish(Web, "Accepted", Offer)))
                    Assert.True(Dialogs.WaitFor(Function() Seen.Any(Function(Text) Text.Contains("Accepted will have to be closed to install the update")), 30), "the second download ended")

                    Seen.Clear()
                    Dim Unserved As String = Publish(Web, "Missing", "10><10><x><0><False")
                    ' The update address is rewritten after Publish so that it points at
                    ' "nothing/", where no file is served. The check must then return "Fail", show
                    ' the download error and still show the "Update" window.
                    Registry.SetValue(Unserved, "ApplicationURL", Web.Url & "nothing/")
                    Assert.Equal("Fail", UpdateCore.Func_CheckForUpdates(False, Unserved))
                    Assert.Contains(Seen, Function(Text) Text.StartsWith("Missing Error: Update Error | The update file could not be downloaded"))
                    Assert.Contains(Seen, Function(Text) Text.StartsWith("Update: "))
                End Using
            End Using
                    End Sub)
    End Sub

    ''' <summary>
    ''' The download window in the library's example, as its own process, with an installer that never
    ''' finishes: after the window's 60 seconds the website window shows, and its OK ends the example.
    ''' </summary>
    <Fact>
    Public Sub DownloadThatTimesOutLeavesOneWebsiteWindowWhoseOkEndsTheHost()
        ' A kilobyte, then the server waits until the client gives up.
        Dim Url As String = ServeWithoutLength(Sub(Stream)
                                                   ' The server sends 1 KB of zero bytes, then blocks
                                                   ' reading one byte. That read ends only when the
                                                   ' client closes the connection.
                                                   Stream.Write(New Byte(1023) {}, 0, 1024)
                                                   Stream.Read(New Byte(0) {}, 0, 1)
                                               End Sub)
        Dim UpdateBin As String = Path.Combine(Microsoft.VisualBasic.FileIO.SpecialDirectories.MyDocuments, "Welmeria Home", "Slow", "UpdateBin")
        Directory.CreateDirectory(UpdateBin)
        ' The example program is started under mono with its command-line arguments. Its standard
        ' output is read to check what it finally prints.
        Dim Start As New ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "WelmeriaExample.exe") & """ showprogress Slow 1.0 1.1 " & Url & "Setup.exe """ &
                                          Path.Combine(UpdateBin, "Setup.exe") & """ none none False False 10 " & Url & "site") With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Using Example As Process = Process.Start(Start)
            Dim Output = Example.StandardOutput.ReadToEndAsync()
            ' This is the start of an xdotool search limited to the example's visible windows
            ' whose name matches a pattern. The test treats Nothing from XDoTool as no match.
            Dim Windows As String = "search --onlyvisible --pid " & Example.Id & " --name "
            Try
                ' This waits up to 120 seconds for a window whose title is exactly the site
                ' address; the pattern is anchored with ^ and $.
                Assert.True(Dialogs.WaitFor(Function() XDoTool(Windows & """^" & Url & "site$""") IsNot Nothing, 120), "the website window")
                ' By then, neither a download-progress window nor an update-utility window may be
                ' visible. A window titled exactly "Update" must be visible.
                Assert.Null(XDoTool(Windows & """^(Update .*Downloaded|Welmeria Update Utility)$"""))
                Assert.NotNull(XDoTool(Windows & """^Update$"""))
                ' Clicked until the example ends: the window is made again when it becomes a dialog.
                Assert.True(Dialogs.WaitFor(Function()
                                                ' Each try finds the OK button's window, clicks at
                                                ' 10,10 inside it, and then waits one second for the
                                                ' example to exit. The tries repeat for up to 20
                                                ' seconds.
                                                XDoTool("mousemove --window " & XDoTool(Windows & """^OK$""") & " 10 10 click 1")
                                                Return Example.WaitForExit(1000)
                                            End Function, 20), "the example ended")
            Finally
                ' The example is killed if it is still running, so a hung example does not outlive
                ' the test.
                If Not Example.HasExited Then Example.Kill()
            End Try
            ' The example is expected to print "(Nothing)" as its only output.
            Assert.Equal("(Nothing)", Output.Result.Trim())
        End Using
    End Sub

    ''' <summary>
    ''' An installer from a server that sends no length and a kilobyte a second: the download outlasts
    ''' the window's 60 seconds while it still arrives, and completes.
    ''' </summary>
    <Fact>
    Public Sub DownloadWithoutALengthThatKeepsArrivingPastTheTimeoutCompletes()
        Dim Url As String = ServeWithoutLength(Sub(Stream)
                                                   For Second As Integer = 1 To 65
                                                       ' Sixty-five writes of 1 KB, one per second, take
                                                       ' about 65 seconds. That is longer than the window's
                                                       ' 60, while data keeps arriving.
                                                       Stream.Write(New Byte(1023) {}, 0, 1024)
                                                       Threading.Thread.Sleep(1000)
                                                   Next
                                               End Sub)
        Library.Run(Sub()
            Dim UpdateBin As String = Path.Combine(Microsoft.VisualBasic.FileIO.SpecialDirectories.MyDocuments, "Welmeria Home", "Trickle", "UpdateBin")
            Directory.CreateDirectory(UpdateBin)
            Using Answers As New Dialogs()
                UpdateDownloadProgress.ShowProgress("Trickle", "1.0", "1.1", Url & "Setup.exe", Path.Combine(UpdateBin, "Setup.exe"), Nothing, "no-such-welmeria-process", True, False, 10, Url & "site")
                ' Within 20 seconds, the download window must be visible and show "Downloaded " in
                ' its text.
                Assert.True(Dialogs.WaitFor(Function() Application.OpenForms.OfType(Of UpdateDownloadProgress)().Any(Function(Window) Window.Visible AndAlso Dialogs.TextOf(Window).Contains("Downloaded ")), 20), "the window shows the progress")
                ' The first modal window answered marks the end of the download. The test waits up
                ' to 120 seconds for it.
                Assert.True(Dialogs.WaitFor(Function() Answers.Seen.Any(), 120), "the download ended")
                Assert.StartsWith("Trickle: Trickle will have to be closed to install the update", Answers.Seen.First())
                Assert.True(Dialogs.WaitFor(Function() Not Application.OpenForms.OfType(Of UpdateDownloadProgress)().Any(Function(Window) Window.Visible), 30), "the window closed")
            End Using
            ' The whole body must have arrived: 65 × 1024 = 66,560 bytes.
            Assert.Equal(65 * 1024, New FileInfo(Path.Combine(UpdateBin, "Setup.exe")).Length)
                    End Sub)
    End Sub

    ''' <summary>
    ''' Answers the first request to the address it gives with a header that names no length, then
    ''' with what Body writes, on a thread of its own.
    ''' </summary>
    Private Shared Function ServeWithoutLength(ByVal Body As Action(Of Net.Sockets.NetworkStream)) As String
        ' Port 0 lets the system choose a free port. The address returned at the end reads the
        ' chosen port back.
        Dim Listener As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        Listener.Start()
        Dim Server As New Threading.Thread(Sub()
                                               Try
                                                   Using Client As Net.Sockets.TcpClient = Listener.AcceptTcpClient(), Stream As Net.Sockets.NetworkStream = Client.GetStream()
                                                       ' One read of up to 4096 bytes takes in the request,
                                                       ' which is not parsed.
                                                       Stream.Read(New Byte(4095) {}, 0, 4096)
                                                       ' An HTTP/1.0 header with no Content-Length means
                                                       ' the body ends when the connection closes.
                                                       Dim Header As Byte() = Text.Encoding.ASCII.GetBytes("HTTP/1.0 200 OK" & vbCrLf & vbCrLf)
                                                       Stream.Write(Header, 0, Header.Length)
                                                       Body(Stream)
                                                   End Using
                                               Catch Closed As IOException
                                               End Try
                                               ' The listener stops after the first client, so any
                                               ' later request to this address is refused.
                                               Listener.Stop()
                                           End Sub) With {.IsBackground = True}
        Server.Start()
        Return "http://127.0.0.1:" & CType(Listener.LocalEndpoint, Net.IPEndPoint).Port & "/"
    End Function

    ''' <summary>
    ''' Writes the values an installer would for Application, and serves its update file: a 7-Zip
    ''' archive of Update.dat (the line given) and Update.strDat (the release notes).
    ''' </summary>
    Private Shared Function Publish(ByVal Web As WebFolder, ByVal Application As String, ByVal Line As String) As String
        ' Each application name gets its own key under HKEY_CURRENT_USER. The key path is returned
        ' and passed to Func_CheckForUpdates.
        Dim Key As String = "HKEY_CURRENT_USER\Software\WelmeriaTests\" & Application
        Registry.SetValue(Key, "ApplicationVersionString", "1.0")
        ' The installed version 10 is what the version in each served Update.dat line is compared
        ' against.
        Registry.SetValue(Key, "ApplicationVersionInteger", 10)
        Registry.SetValue(Key, "ApplicationName", Application)
        Registry.SetValue(Key, "ApplicationProcessName", "no-such-welmeria-process")
        Registry.SetValue(Key, "ApplicationURL", Web.Url)
        Registry.SetValue(Key, "ApplicationWebsite", Web.Url & "site")
        Dim Build As String = NewFolder("update")
        File.WriteAllText(Path.Combine(Build, "Update.dat"), Line)
        File.WriteAllText(Path.Combine(Build, "Update.strDat"), "{\rtf1\ansi Version 11 brings {\b faster} conversion.\par}")
        Dim Archive As String = Path.Combine(Web.Folder, "Update_10.Update")
        ' The old archive is deleted first because 7za's "a" command adds to an existing archive.
        ' File.Delete does not throw when the file is absent.
        File.Delete(Archive)
        ' Both files are packed into a 7z archive, which is served from Web.Folder as
        ' Update_10.Update.
        SevenZip("a -t7z """ & Archive & """ """ & Path.Combine(Build, "Update.dat") & """ """ & Path.Combine(Build, "Update.strDat") & """")
        Return Key
    End Function

End Class
