''' <summary>
''' Answers the modal windows that the code under test opens. Each tick hands every newly shown
''' modal window to the handler, which reads it and presses one of its buttons; the default
''' handler presses the first button. Seen keeps the title and text of each window answered.
''' </summary>
Friend NotInheritable Class Dialogs
    Implements IDisposable

    Private WithEvents Ticker As New Timer With {.Interval = 150}
    Private ReadOnly Handler As Action(Of Form)
    Private ReadOnly Answered As New HashSet(Of Form)
    Public ReadOnly Seen As New List(Of String)

    Public Sub New(Optional ByVal Handler As Action(Of Form) = Nothing)
        Me.Handler = If(Handler, Sub(Window) Press(Window, Nothing))
        Ticker.Start()
    End Sub

    Private Sub Ticker_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Ticker.Tick
        For Each Window As Form In Application.OpenForms.Cast(Of Form)().ToArray()
            If Window.Modal AndAlso Window.Visible AndAlso Answered.Add(Window) Then
                ' A window shown again, such as a shared one, is answered again.
                RemoveHandler Window.VisibleChanged, AddressOf Hidden
                AddHandler Window.VisibleChanged, AddressOf Hidden
                Seen.Add(Window.Text & ": " & TextOf(Window))
                Handler(Window)
            End If
        Next
    End Sub

    Private Sub Hidden(ByVal sender As Object, ByVal e As EventArgs)
        If Not CType(sender, Form).Visible Then Answered.Remove(CType(sender, Form))
    End Sub

    ''' <summary>The texts of a window's controls, and the message of a message box.</summary>
    Public Shared Function TextOf(ByVal Window As Control) As String
        Dim Message = Window.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Dim Parts As New List(Of String)
        If Message IsNot Nothing Then Parts.Add(CStr(Message.GetValue(Window)))
        For Each Child As Control In Window.Controls
            If Child.Text <> "" Then Parts.Add(Child.Text)
            If Child.HasChildren Then Parts.Add(TextOf(Child))
        Next
        Return String.Join(" | ", Parts)
    End Function

    ''' <summary>Presses the button with that text, or the first button when Text is Nothing.</summary>
    Public Shared Sub Press(ByVal Window As Control, ByVal Text As String)
        Dim Target As Button = Find(Of Button)(Window, Function(Pick) Text Is Nothing OrElse Pick.Text.Replace("&", "") = Text)
        If Target Is Nothing Then
            CType(Window, Form).Close()
        Else
            Target.PerformClick()
        End If
    End Sub

    Public Shared Function Find(Of T As Control)(ByVal Parent As Control, ByVal Match As Func(Of T, Boolean)) As T
        For Each Child As Control In Parent.Controls
            If TypeOf Child Is T AndAlso Match(CType(Child, T)) Then Return CType(Child, T)
            Dim Inner As T = Find(Of T)(Child, Match)
            If Inner IsNot Nothing Then Return Inner
        Next
        Return Nothing
    End Function

    ''' <summary>Lets windows and timers run until the condition holds or the time is up.</summary>
    Public Shared Function WaitFor(ByVal Condition As Func(Of Boolean), Optional ByVal Seconds As Integer = 60) As Boolean
        Dim Until As Date = Date.Now.AddSeconds(Seconds)
        Do Until Condition()
            If Date.Now > Until Then Return False
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Return True
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Ticker.Stop()
        Ticker.Dispose()
    End Sub
End Class
