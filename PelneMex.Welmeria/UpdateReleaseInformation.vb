''' <summary>
''' Shows the title line of an update and its release notes. Closes with DialogResult.Yes to update
''' or DialogResult.No.
''' </summary>
Public Class UpdateReleaseInformation

End Class
