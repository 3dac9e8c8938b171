''' <summary>
''' Login window that fills its boxes from the saved settings and checks the typed pair with
''' DownloadUpdate.ValidateUserNamePassword. Only an accepted pair is saved, and only then does the
''' window close with OK.
''' </summary>
Public Class NORVOVIOLogin

    Private Sub NORVOVIOLogin_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtUserName.Text = My.Settings.NORVOVIOUserName
        txtPassword.Text = My.Settings.NORVOVIOPassword
    End Sub

    Private Sub bOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bOK.Click
        ' An empty box stops here, before any service call.
        If txtUserName.Text = "" OrElse txtPassword.Text = "" Then
            MessageBox.Show("Please enter your user name and password.", My.Settings.ProductLabel, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Dim dlu As New DownloadUpdate
        If dlu.ValidateUserNamePassword(txtUserName.Text, txtPassword.Text) Then
            My.Settings.NORVOVIOUserName = txtUserName.Text
            My.Settings.NORVOVIOPassword = txtPassword.Text
            My.Settings.Save()
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Else
            MessageBox.Show("The user name or password was not accepted.", My.Settings.ProductLabel, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Closing without setting DialogResult gives a ShowDialog caller Cancel, and the saved login
    ''' stays unchanged.
    ''' </summary>
    Private Sub bCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bCancel.Click
        Me.Close()
    End Sub

End Class
