Imports System.Net
Imports System.ComponentModel
Imports System.IO
Imports LukeSw.Windows.Forms

Public Class UpdateDownloadProgress
    ''' <summary>
    ''' Each form instance owns a WebClient, but downloads always run on the shared instance's
    ''' client, so the handlers below are attached to that one.
    ''' </summary>
    Dim client As New System.Net.WebClient
    ''' <summary>
    ''' Single shared window that ShowProgress fills and shows; the callbacks read and update all
    ''' state through it rather than through Me.
    ''' </summary>
    Private Shared DownloadProgress As New UpdateDownloadProgress
    ''' <summary>
    ''' Shared fallback window that opens the application's website when a download fails, is
    ''' cancelled or times out.
    ''' </summary>
    Private Shared GoToSite As New UpdateGotoSite
    ''' <summary>
    ''' The fields from here down are set by ShowProgress before the download starts and are read
    ''' later by the completion callback.
    ''' </summary>
    Dim appname As String = Nothing
    Dim curVer As String = Nothing
    Dim NewVer As String = Nothing
    Dim FileDest As String = Nothing
    Dim uninst As String = Nothing
    Dim ispatch As Boolean = Nothing
    Dim supdialogs As Boolean = Nothing
    Dim procname As String = Nothing
    ''' <summary>
    ''' Version code used to name the stored update file to delete, e.g. 12 gives Update_12.Update.
    ''' </summary>
    Dim curVerInt As Integer = Nothing
    ''' <summary>
    ''' Counts timer ticks since the last progress event; the progress callback resets it.
    ''' </summary>
    Dim Timeout As Integer = Nothing
    Dim AppWeb As String = Nothing


    ''' <summary>
    ''' Saves the file under Documents\Welmeria Home\&lt;appname&gt;\UpdateBin, named after the last
    ''' segment of the address. The call returns at once and the result arrives through the
    ''' completion callback.
    ''' </summary>
    Function DownLoadFileInBackground(ByVal address As String) As String
        AddHandler DownloadProgress.client.DownloadFileCompleted, AddressOf UpdateDownloadCompletedCallback
        AddHandler DownloadProgress.client.DownloadProgressChanged, AddressOf UpdateDownloadProgressCallback
        ' A malformed address throws here, before any download starts.
        Dim fileUri = New Uri(address)
        Dim fileName As String = My.Computer.FileSystem.GetName(address)
        DownloadProgress.client.DownloadFileAsync(fileUri, My.Computer.FileSystem.SpecialDirectories.MyDocuments + "\Welmeria Home\" + DownloadProgress.appname + "\UpdateBin\" + fileName)
        Return Nothing
    End Function

    Function UpdateDownloadProgressCallback(ByVal sender As Object, ByVal e As DownloadProgressChangedEventArgs) As String

        ' Progress restarts the timeout. A server that sends no length gives -1 as the total, and the
        ' bar then follows what has arrived.
        DownloadProgress.Timeout = 0
        ' Dividing by 1000 keeps byte counts within Integer range. For example, 2,500,000 of
        ' 5,000,000 bytes gives Maximum 5000 and Value 2500.
        DownloadProgress.ProgressBar1.Maximum = CInt(Math.Max(e.TotalBytesToReceive, e.BytesReceived) / 1000)
        DownloadProgress.ProgressBar1.Value = CInt(e.BytesReceived / 1000)
        DownloadProgress.lblTProg.Text = String.Format("Downloaded {0} of {1}", Utilities.Func_ParseSizeFromBytes(e.BytesReceived, True), Utilities.Func_ParseSizeFromBytes(e.TotalBytesToReceive, True))
        ' The header and window title both show the client's own percentage, not a value computed
        ' from the bar.
        DownloadProgress.lblHeader.Text = String.Format("Downloading Update - {0}% Complete", e.ProgressPercentage)
        DownloadProgress.Text = String.Format("Update {0}% Downloaded", e.ProgressPercentage)
        Return Nothing
    End Function

    Function UpdateDownloadCompletedCallback(ByVal sender As Object, ByVal e As AsyncCompletedEventArgs) As String
        ' A full bar is a finished download unless it was cancelled or failed; without a length the
        ' bar is always full.
        If DownloadProgress.ProgressBar1.Maximum = DownloadProgress.ProgressBar1.Value AndAlso e.Cancelled = False AndAlso e.Error Is Nothing Then
            ' The user is told before the old update file is removed and the installer is started.
            VDialog.Show(DownloadProgress.appname + " will have to be closed to install the update", DownloadProgress.appname, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Try
                ' A missing file or other error is reported but does not stop the install that
                ' follows.
                My.Computer.FileSystem.DeleteFile(My.Computer.FileSystem.SpecialDirectories.MyDocuments + "\Welmeria Home\" + DownloadProgress.appname + "\UpdateBin\Update_" & DownloadProgress.curVerInt & ".Update", Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently, Microsoft.VisualBasic.FileIO.UICancelOption.DoNothing)
            Catch ex As FileNotFoundException
                XceptionHandler.Show(XceptionHandler.XceptionCodes.xxFileNotFound, DownloadProgress.appname, True, True, ex)
            Catch ex As Exception
                XceptionHandler.Show(XceptionHandler.XceptionCodes.xxUnknown, DownloadProgress.appname, True, True, ex)
            End Try
            ' Passes the settings stored by ShowProgress on to the installer.
            UpdateCore.Func_InstallNewVersion(DownloadProgress.FileDest, DownloadProgress.uninst, DownloadProgress.procname, DownloadProgress.ispatch, DownloadProgress.supdialogs, DownloadProgress.appname)
            DownloadProgress.Close()
        ElseIf e.Cancelled = False Then
            ' A download that failed without being cancelled is reported, and the website is
            ' offered instead.
            XceptionHandler.Show(XceptionHandler.XceptionCodes.xxFileDownloadFailure, DownloadProgress.appname, True, True, New Exception)
            GoToSite.LoadURL(DownloadProgress.AppWeb)
            DownloadProgress.Close()
        Else
            ' Both the cancel button and the timeout call CancelAsync, so they finish here.
            GoToSite.LoadURL(DownloadProgress.AppWeb)
            DownloadProgress.Close()
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Entry point. It resets the window if needed, copies the arguments into labels and fields,
    ''' shows the window, starts the download and then starts the timeout timer.
    ''' </summary>
    Public Shared Function ShowProgress(ByVal ApplicationName As String, ByVal CurrentApplicationVersion As String, ByVal NewApplicationVersion As String, ByVal FileURL As String, ByVal FileDestination As String, ByVal ApplicationUninstallerLocation As String, ByVal applicationProcessName As String, ByVal UpdateIsPatch As Boolean, ByVal SuppressDialogs As Boolean, ByVal UpdateVersionCode As Integer, ByVal ApplicationWebsite As String) As String
        ' Closing the window after a download disposed it, so the next download gets a new one.
        If DownloadProgress.IsDisposed Then DownloadProgress = New UpdateDownloadProgress
        DownloadProgress.lblAppName.Text = ApplicationName
        DownloadProgress.lblCurVer.Text = CurrentApplicationVersion
        DownloadProgress.lblNewVer.Text = NewApplicationVersion
        DownloadProgress.txtDestination.Text = My.Computer.FileSystem.GetName(FileDestination) + " ( " + FileDestination + ")"
        DownloadProgress.appname = ApplicationName
        DownloadProgress.curVer = CurrentApplicationVersion
        DownloadProgress.NewVer = NewApplicationVersion
        DownloadProgress.FileDest = FileDestination
        DownloadProgress.uninst = ApplicationUninstallerLocation
        DownloadProgress.procname = applicationProcessName
        DownloadProgress.ispatch = UpdateIsPatch
        DownloadProgress.supdialogs = SuppressDialogs
        DownloadProgress.curVerInt = UpdateVersionCode
        DownloadProgress.AppWeb = ApplicationWebsite
        DownloadProgress.Show()
        ' This must come after the field assignments, because the callbacks read appname and the
        ' other fields.
        DownloadProgress.DownLoadFileInBackground(FileURL)
        DownloadProgress.tmrTimeout.Start()
        Return Nothing
    End Function

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Cancelling causes the completion callback to run with Cancelled set.
        client.CancelAsync()
        DownloadProgress.tmrTimeout.Stop()
        DownloadProgress.Close()
    End Sub

    Private Sub tmrTimeout_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrTimeout.Tick
        ' After 60 ticks with no progress the download is abandoned and the website window is
        ' shown.
        If Timeout = 60 Then
            tmrTimeout.Stop()
            client.CancelAsync()
            GoToSite.Show()
            Close()
        Else
            Timeout += 1
        End If
    End Sub

    Private Sub UpdateDownloadProgress_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub
End Class
