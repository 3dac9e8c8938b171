''' <summary>
''' An about window showing the product name and the application's four-part version; OK closes it.
''' </summary>
Public Class VersionInfo

    Private Sub VersionInfo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblProductName.Text = My.Settings.ProductName
        lblVersion.Text = "Version " & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor.ToString("00") & "." & _
                          My.Application.Info.Version.Build.ToString("00") & "." & My.Application.Info.Version.Revision.ToString("00")
    End Sub

    Private Sub bOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bOK.Click
        Me.Close()
    End Sub

End Class
