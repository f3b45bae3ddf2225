Public Class VideoProperties

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub VideoProperties_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Callers must fill txtName before Load; VB treats an empty string as Nothing, so the
        ' dialog closes.
        If txtName.Text = Nothing Then
            MsgBox("This is not designed to work on its own", MsgBoxStyle.Exclamation, "Welmeria File Properties Dialog")
            Me.Close()
        End If
    End Sub
End Class
