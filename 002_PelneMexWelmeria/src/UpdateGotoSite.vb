Public Class UpdateGotoSite

    ''' <summary>
    ''' Puts the application's website on the form as a link, then shows the form until it is closed.
    ''' </summary>
    Public Function LoadURL(ByVal URL As String) As String
        lnkWebsite.Text = URL
        Me.ShowDialog()
        Return Nothing
    End Function

    Private Sub lnkWebsite_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkWebsite.LinkClicked
        Utilities.Func_OpenInIE(lnkWebsite.Text)
    End Sub
End Class
