Imports System.Net
Imports System.ComponentModel
Imports System.IO
Imports LukeSw.Windows.Forms

Public Class UpdateDownloadProgress
    Dim client As New System.Net.WebClient
    Private Shared DP As New UpdateDownloadProgress
    Private Shared GTO As New UpdateGotoSite
    Dim appname As String = Nothing
    Dim curVer As String = Nothing
    Dim NewVer As String = Nothing
    Dim FileDest As String = Nothing
    Dim uninst As String = Nothing
    Dim ispatch As Boolean = Nothing
    Dim supdialogs As Boolean = Nothing
    Dim procname As String = Nothing
    Dim curVerInt As Integer = Nothing
    Dim Timeout As Integer = Nothing
    Dim AppWeb As String = Nothing


    Function DownLoadFileInBackground(ByVal address As String) As String
        AddHandler DP.client.DownloadFileCompleted, AddressOf UpdateDownloadCompletedCallback
        AddHandler DP.client.DownloadProgressChanged, AddressOf UpdateDownloadProgressCallback
        Dim fileUri = New Uri(address)
        Dim fileName As String = My.Computer.FileSystem.GetName(address)
        DP.client.DownloadFileAsync(fileUri, My.Computer.FileSystem.SpecialDirectories.MyDocuments + "\Welmeria Home\" + DP.appname + "\UpdateBin\" + fileName)
        Return Nothing
    End Function

    Function UpdateDownloadProgressCallback(ByVal sender As Object, ByVal e As DownloadProgressChangedEventArgs) As String

        ' Progress restarts the timeout. A server that sends no length gives -1 as the total, and the
        ' bar then follows what has arrived.
        DP.Timeout = 0
        DP.ProgressBar1.Maximum = CInt(Math.Max(e.TotalBytesToReceive, e.BytesReceived) / 1000)
        DP.ProgressBar1.Value = CInt(e.BytesReceived / 1000)
        DP.lblTProg.Text = String.Format("Downloaded {0} of {1}", Utilities.Func_ParseSizeFromBytes(e.BytesReceived, True), Utilities.Func_ParseSizeFromBytes(e.TotalBytesToReceive, True))
        DP.lblHeader.Text = String.Format("Downloading Update - {0}% Complete", e.ProgressPercentage)
        DP.Text = String.Format("Update {0}% Downloaded", e.ProgressPercentage)
        Return Nothing
    End Function

    Function UpdateDownloadCompletedCallback(ByVal sender As Object, ByVal e As AsyncCompletedEventArgs) As String
        ' A full bar is a finished download unless it was cancelled or failed; without a length the
        ' bar is always full.
        If DP.ProgressBar1.Maximum = DP.ProgressBar1.Value AndAlso e.Cancelled = False AndAlso e.Error Is Nothing Then
            VDialog.Show(DP.appname + " will have to be closed to install the update", DP.appname, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Try
                My.Computer.FileSystem.DeleteFile(My.Computer.FileSystem.SpecialDirectories.MyDocuments + "\Welmeria Home\" + DP.appname + "\UpdateBin\Update_" & DP.curVerInt & ".Update", Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently, Microsoft.VisualBasic.FileIO.UICancelOption.DoNothing)
            Catch ex As FileNotFoundException
                XceptionHandler.Show(XceptionHandler.XceptionCodes.xxFileNotFound, DP.appname, True, True, ex)
            Catch ex As Exception
                XceptionHandler.Show(XceptionHandler.XceptionCodes.xxUnknown, DP.appname, True, True, ex)
            End Try
            UpdateCore.Func_InstallNewVersion(DP.FileDest, DP.uninst, DP.procname, DP.ispatch, DP.supdialogs, DP.appname)
            DP.Close()
        ElseIf e.Cancelled = False Then
            XceptionHandler.Show(XceptionHandler.XceptionCodes.xxFileDownloadFailure, DP.appname, True, True, New Exception)
            GTO.LoadURL(DP.AppWeb)
            DP.Close()
        Else
            GTO.LoadURL(DP.AppWeb)
            DP.Close()
        End If
        Return Nothing
    End Function

    Public Shared Function ShowProgress(ByVal ApplicationName As String, ByVal CurrentApplicationVersion As String, ByVal NewApplicationVersion As String, ByVal FileURL As String, ByVal FileDestination As String, ByVal ApplicationUninstallerLocation As String, ByVal applicationProcessName As String, ByVal UpdateIsPatch As Boolean, ByVal SuppressDialogs As Boolean, ByVal UpdateVersionCode As Integer, ByVal ApplicationWebsite As String) As String
        ' Closing the window after a download disposed it, so the next download gets a new one.
        If DP.IsDisposed Then DP = New UpdateDownloadProgress
        DP.lblAppName.Text = ApplicationName
        DP.lblCurVer.Text = CurrentApplicationVersion
        DP.lblNewVer.Text = NewApplicationVersion
        DP.txtDestination.Text = My.Computer.FileSystem.GetName(FileDestination) + " ( " + FileDestination + ")"
        DP.appname = ApplicationName
        DP.curVer = CurrentApplicationVersion
        DP.NewVer = NewApplicationVersion
        DP.FileDest = FileDestination
        DP.uninst = ApplicationUninstallerLocation
        DP.procname = applicationProcessName
        DP.ispatch = UpdateIsPatch
        DP.supdialogs = SuppressDialogs
        DP.curVerInt = UpdateVersionCode
        DP.AppWeb = ApplicationWebsite
        DP.Show()
        DP.DownLoadFileInBackground(FileURL)
        DP.tmrTimeout.Start()
        Return Nothing
    End Function

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        client.CancelAsync()
        DP.tmrTimeout.Stop()
        DP.Close()
    End Sub

    Private Sub tmrTimeout_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrTimeout.Tick
        If Timeout = 60 Then
            tmrTimeout.Stop()
            client.CancelAsync()
            GTO.Show()
            Close()
        Else
            Timeout += 1
        End If
    End Sub

    Private Sub UpdateDownloadProgress_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub
End Class
