' Stand-in for the LukeSw.Windows.Forms VDialog library (a task dialog for Windows Forms), which
' no package registry serves. It holds only the members that PelneMex.Welmeria calls.

Public Enum VDialogResult
    None
    OK
    TryAgain
End Enum

Public Enum VDialogIcon
    None
    [Error]
    Warning
End Enum

Public Enum VDialogDefaultButton
    First
    Button1 = First
End Enum

Public Enum VDialogSound
    None
    [Error]
    Question
End Enum

''' <summary>
''' One button of a VDialog. With no text of its own it shows the name of its result.
''' </summary>
Public Class VDialogButton
    Public ReadOnly Result As VDialogResult
    Public ReadOnly Text As String
    Public ReadOnly ShowElevationIcon As Boolean

    Public Sub New(ByVal Result As VDialogResult)
        Me.New(Result, Nothing, False)
    End Sub

    Public Sub New(ByVal Result As VDialogResult, ByVal Text As String, ByVal ShowElevationIcon As Boolean)
        Me.Result = Result
        Me.Text = Text
        Me.ShowElevationIcon = ShowElevationIcon
    End Sub
End Class

''' <summary>
''' A modal window with a title, a main instruction, its content, an icon and one button per
''' VDialogButton. Show returns the result of the button pressed, or None when the window is
''' closed without one.
''' </summary>
Public Class VDialog
    Public WindowTitle As String
    Public MainInstruction As String
    Public Content As String
    Public MainIcon As VDialogIcon
    Public Buttons As VDialogButton() = {New VDialogButton(VDialogResult.OK)}
    Public DefaultButton As VDialogDefaultButton
    Public Sound As VDialogSound

    Public Function Show() As VDialogResult
        Dim Pressed As VDialogResult = VDialogResult.None
        Using Window As New Form
            Window.Text = WindowTitle
            Window.FormBorderStyle = FormBorderStyle.FixedDialog
            Window.MaximizeBox = False
            Window.MinimizeBox = False
            Window.ShowInTaskbar = False
            Window.StartPosition = FormStartPosition.CenterScreen

            Dim TextLeft As Integer = 12
            If MainIcon <> VDialogIcon.None Then
                Dim IconBox As New PictureBox With {.Location = New Point(12, 12), .Size = New Size(32, 32)}
                IconBox.Image = If(MainIcon = VDialogIcon.Error, SystemIcons.Error, SystemIcons.Warning).ToBitmap()
                Window.Controls.Add(IconBox)
                TextLeft = 56
            End If
            Dim Instruction As New Label With {.Name = "MainInstruction", .Font = New Font(Window.Font.FontFamily, 11.0!, FontStyle.Bold),
                .ForeColor = Color.Navy, .Location = New Point(TextLeft, 12), .Text = MainInstruction}
            Instruction.Size = New Size(360, TextRenderer.MeasureText(MainInstruction & " ", Instruction.Font, New Size(360, 0), TextFormatFlags.WordBreak).Height + 4)
            Window.Controls.Add(Instruction)
            Dim Details As New Label With {.Name = "Content", .Location = New Point(TextLeft, Instruction.Bottom + 6), .Text = Content}
            Details.Size = New Size(360, TextRenderer.MeasureText(Content & " ", Details.Font, New Size(360, 0), TextFormatFlags.WordBreak).Height + 4)
            Window.Controls.Add(Details)

            Dim ButtonTop As Integer = Math.Max(56, Details.Bottom + 12)
            Dim ButtonRight As Integer = TextLeft + 360
            For Index As Integer = Buttons.Length - 1 To 0 Step -1
                Dim Choice As VDialogButton = Buttons(Index)
                Dim Pick As New Button With {.Text = If(Choice.Text, Choice.Result.ToString()), .AutoSize = True}
                Pick.Location = New Point(ButtonRight - Math.Max(Pick.PreferredSize.Width, 75), ButtonTop)
                ButtonRight = Pick.Left - 6
                AddHandler Pick.Click, Sub()
                                           Pressed = Choice.Result
                                           Window.Close()
                                       End Sub
                Window.Controls.Add(Pick)
                If Index = DefaultButton Then
                    Window.AcceptButton = Pick
                    Window.ActiveControl = Pick
                End If
            Next
            Window.ClientSize = New Size(TextLeft + 372, ButtonTop + 40)

            Select Case Sound
                Case VDialogSound.Error
                    Media.SystemSounds.Hand.Play()
                Case VDialogSound.Question
                    Media.SystemSounds.Question.Play()
            End Select
            Window.ShowDialog()
        End Using
        Return Pressed
    End Function

    Public Shared Function Show(ByVal Text As String, ByVal Caption As String, ByVal Buttons As MessageBoxButtons, ByVal Icon As MessageBoxIcon, Optional ByVal DefaultButton As MessageBoxDefaultButton = MessageBoxDefaultButton.Button1) As DialogResult
        Return MessageBox.Show(Text, Caption, Buttons, Icon, DefaultButton)
    End Function
End Class
