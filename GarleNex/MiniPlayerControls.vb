''' <summary>
''' A small window that starts ffplay on a file and controls it by bringing the player process to
''' the front and sending it keystrokes. PlayFile launches the process, keeps its id in procID, sets
''' the caption and shows the form; every button handler then activates that id before sending a
''' key. If activation or sending throws, the form closes. The form can be dragged by its body,
''' control bar or name label, and a timer scrolls the caption.
''' </summary>
Public Class MiniPlayerControls

    ''' <summary>
    ''' Set on MouseDown and cleared on MouseUp; MouseMove repositions the form only while it is
    ''' set.
    ''' </summary>
    Private moving As Boolean
    Private pointer As New Point

    Private Sub AppWin_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown, pnlControlBar.MouseDown, lblApplicationName.MouseDown
        ' Keeps the cursor's offset from the form's corner: cursor at 500,300 with the form at
        ' 450,280 gives 50,20, so the form keeps the same grip point while dragged.
        Me.pointer.X = MousePosition.X - Me.Left
        Me.pointer.Y = MousePosition.Y - Me.Top
        moving = True
    End Sub
    Private Sub AppWin_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove, pnlControlBar.MouseMove, lblApplicationName.MouseMove
        If moving Then
            Me.Top = MousePosition.Y - pointer.Y
            Me.Left = MousePosition.X - pointer.X
        End If
    End Sub

    Private Sub AppWin_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp, pnlControlBar.MouseUp, lblApplicationName.MouseUp
        If moving Then
            Me.Top = MousePosition.Y - pointer.Y
            Me.Left = MousePosition.X - pointer.X
            moving = False
        End If
    End Sub


    Private Sub tmrTicker_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrTicker.Tick
        Dim Current As String
        ' Moves the first character to the end each tick, so "abc" becomes "bca"; an empty
        ' TextBox1 would throw here.
        Current = TextBox1.Text.Chars(0)
        TextBox1.Text = TextBox1.Text.Substring(1) + Current
    End Sub

    Private Sub MiniPlayerControls_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' If Load runs during the Me.Show in PlayFile, the text already holds the Now Playing
        ' caption, so only long captions scroll.
        If TextBox1.Text.Length > 31 Then
            tmrTicker.Start()
        End If
        Core.LoadMiniPlayerTheme()
    End Sub

    Private Sub controlClose_Click(sender As System.Object, e As System.EventArgs) Handles controlClose.Click

        Try
            AppActivate(procID)
            My.Computer.Keyboard.SendKeys("q", True)
            Me.Close()
        Catch ex As Exception
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Set by PlayFile and read by every handler that sends keys to the player.
    ''' </summary>
    Private procID As Integer
    Function PlayFile(ByVal FileLocation As String) As String
        ' With Wait set to False, Shell returns at once with the new process id.
        procID = Shell(My.Application.Info.DirectoryPath + "\EncoderEngine\ffplay.exe -fast " + ControlChars.Quote + FileLocation + ControlChars.Quote, AppWinStyle.MinimizedFocus, False, -1)
        ' The two trailing spaces separate the end of the name from its start as the ticker
        ' rotates the text.
        TextBox1.Text = "Now Playing: " + System.IO.Path.GetFileName(FileLocation) + "  "
        Me.Show()

        ' Always returns Nothing.
        Return Nothing
    End Function


    Private Sub btnPlayPause_Click(sender As System.Object, e As System.EventArgs) Handles btnPlayPause.Click
        Try
            ' SendKeys goes to whichever window is active, so the player must be activated first.
            AppActivate(procID)
            My.Computer.Keyboard.SendKeys("p", True)
        Catch ex As Exception
            Me.Close()
        End Try
    End Sub

    Private Sub btnRW_Click(sender As System.Object, e As System.EventArgs) Handles btnRW.Click
        Try
            AppActivate(procID)
            My.Computer.Keyboard.SendKeys("{left}", True)
        Catch ex As Exception
            Me.Close()
        End Try
    End Sub

    Private Sub btnFF_Click(sender As System.Object, e As System.EventArgs) Handles btnFF.Click
        Try
            AppActivate(procID)
            My.Computer.Keyboard.SendKeys("{right}", True)
        Catch ex As Exception
            Me.Close()
        End Try
    End Sub

    Private Sub btnFullScreen_Click(sender As System.Object, e As System.EventArgs) Handles btnFullScreen.Click
        Try
            AppActivate(procID)
            ' Pauses during the message box, brings the player back to the front, then sends 'f'
            ' and resumes with 'p'.
            My.Computer.Keyboard.SendKeys("p", True)
            MessageBox.Show("To exit the fullscreen view press the 'f' key", "Remember", MessageBoxButtons.OK, MessageBoxIcon.Information)
            AppActivate(procID)
            My.Computer.Keyboard.SendKeys("f", True)
            My.Computer.Keyboard.SendKeys("p", True)
        Catch ex As Exception
            Me.Close()
        End Try
    End Sub
End Class
