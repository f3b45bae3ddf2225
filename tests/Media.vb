Imports System.IO
Imports GarleNex.My

''' <summary>
''' Videos for the tests, made with Debian's ffmpeg once per run, fresh folders to put them in, and
''' the main window as the program starts it.
''' </summary>
Friend Module Media
    Private Made As String

    Public Function NewFolder(ByVal Name As String) As String
        Dim Folder As String = Path.Combine(Path.GetTempPath(), "welmeria-" & Guid.NewGuid().ToString("N").Substring(0, 8), Name)
        Directory.CreateDirectory(Folder)
        Return Folder
    End Function

    ''' <summary>
    ''' clip.avi (6 seconds with sound), long.avi (the same, two minutes long), psp.mp4 (clip.avi for the
    ''' PSP) and broken.avi, which is no video.
    ''' </summary>
    Public Function Source(ByVal Name As String) As String
        If Made Is Nothing Then
            Dim Folder As String = NewFolder("media")
            FFmpeg("-f lavfi -i testsrc=duration=6:size=320x240:rate=25 -f lavfi -i sine=duration=6 -shortest """ & Folder & "/clip.avi""")
            FFmpeg("-f lavfi -i testsrc=duration=120:size=320x240:rate=25 -f lavfi -i sine=duration=120 -shortest """ & Folder & "/long.avi""")
            FFmpeg("-i """ & Folder & "/clip.avi"" -f psp """ & Folder & "/psp.mp4""")
            File.WriteAllText(Path.Combine(Folder, "broken.avi"), "not a video")
            Made = Folder
        End If
        Return Path.Combine(Made, Name)
    End Function

    ''' <summary>Copies a source file to Destination, making its folder.</summary>
    Public Function Place(ByVal Name As String, ByVal Destination As String) As String
        Directory.CreateDirectory(Path.GetDirectoryName(Destination))
        File.Copy(Source(Name), Destination)
        Return Destination
    End Function

    Public ReadOnly Property EncodedVideos As String
        Get
            Return Path.Combine(Microsoft.VisualBasic.FileIO.SpecialDirectories.MyDocuments, "Welmeria Home", "Welmeria PSP Video Converter", "Encoded Videos")
        End Get
    End Property

    ''' <summary>A new main window for this thread, shown with the PSP folder setting given.</summary>
    Public Function ShowMain(ByVal PspFolder As String) As GarleNex.Form1
        MySettings.Default.DefaultPSPVideoLocation = PspFolder
        MyProject.Forms.Form1 = Nothing
        MyProject.Forms.MiniPlayerControls = Nothing
        Dim Main As GarleNex.Form1 = MyProject.Forms.Form1
        Main.Show()
        Application.DoEvents()
        Return Main
    End Function

    Public Function Names(ByVal List As ListView) As String()
        Return List.Items.Cast(Of ListViewItem)().Where(Function(Row) Row.SubItems.Count > 1).Select(Function(Row) Row.SubItems(1).Text).OrderBy(Function(Name) Name).ToArray()
    End Function

    Public Sub Pick(ByVal List As ListView, ByVal Name As String)
        List.SelectedItems.Clear()
        Dim Row As ListViewItem = List.Items.Cast(Of ListViewItem)().First(Function(Item) Item.SubItems(1).Text = Name)
        Row.Selected = True
        Row.Focused = True
    End Sub

    ''' <summary>Runs xdotool on the test display and gives the first line it prints.</summary>
    Public Function XDoTool(ByVal Arguments As String) As String
        Using Tool As Process = Process.Start(New ProcessStartInfo("timeout", "30 xdotool " & Arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True})
            Dim Answer As String = Tool.StandardOutput.ReadToEnd()
            Tool.WaitForExit()
            Return Answer.Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).FirstOrDefault()
        End Using
    End Function

    Private Sub FFmpeg(ByVal Arguments As String)
        Using Run As Process = Process.Start(New ProcessStartInfo("ffmpeg", "-loglevel error -y " & Arguments) With {.UseShellExecute = False})
            Run.WaitForExit()
        End Using
    End Sub
End Module
