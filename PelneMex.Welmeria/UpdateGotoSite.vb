Public Class UpdateGotoSite

    ''' <summary>
    ''' Puts the application's website on the form as a link, then shows the form until it is closed.
    ''' A form already shown without waiting (the download window's timeout shows it) is hidden and its
    ''' window let go first, so that it can be shown as a dialog that its OK button closes; Mono would
    ''' otherwise disable it with the other open forms.
    ''' </summary>
    Public Function LoadURL(ByVal URL As String) As String
        lnkWebsite.Text = URL
        If Me.Visible Then
            Me.Hide()
            Me.DestroyHandle()
        End If
        Me.ShowDialog()
        Return Nothing
    End Function

    Private Sub lnkWebsite_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkWebsite.LinkClicked
        Utilities.Func_OpenInIE(lnkWebsite.Text)
    End Sub
End Class
