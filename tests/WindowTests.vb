' Drives the main menu's settings, about and browser commands by clicking them, then checks what
' the opened windows show or store. Like the update tests, it sits in the Windows collection and
' calls Ui.UseStandIns for each test instance. The browser test reads two private fields of
' MainMenu by reflection, so renaming either field breaks it.
Imports System.Reflection
Imports System.Threading
Imports DrariTra

<Collection("Windows")>
Public Class WindowTests

    Public Sub New()
        Ui.UseStandIns()
    End Sub

    <Fact>
    Public Sub LoginTellsAnEmptyFieldAndARefusedLoginAndStoresAnAcceptedOne()
        Dim oSettings As Global.DrariTra.My.MySettings = Global.DrariTra.My.MySettings.Default
        ' Clearing both settings first means the final values can only come from the accepted
        ' login.
        oSettings.NORVOVIOUserName = ""
        oSettings.NORVOVIOPassword = ""
        Dim sStoredAfterRefusal As String = Nothing
        Ui.RunOnUi(Sub()
                       Dim oMessages As List(Of String) = Ui.AnswerMessageBoxes()
                       Ui.WhenOpen(Of NORVOVIOLogin)(Sub(l)
                                                          l.txtUserName.Text = "agent1"
                                                          ' Clicking OK while the password is still empty
                                                          ' should produce the first expected message.
                                                          l.bOK.PerformClick()
                                                          l.txtPassword.Text = "wrong"
                                                          l.bOK.PerformClick()
                                                          ' This is captured between the refused click and the
                                                          ' accepted click, which shows that a refused login
                                                          ' stores nothing.
                                                          sStoredAfterRefusal = oSettings.NORVOVIOUserName & oSettings.NORVOVIOPassword
                                                          l.txtPassword.Text = "oak-and-elm"
                                                          l.bOK.PerformClick()
                                                      End Sub)
                       Using f As New MainMenu
                           f.cmSettings.PerformClick()
                       End Using
                       ' The two messages must appear in this order, matching the empty-field
                       ' click and then the wrong-password click.
                       Assert.Equal({"Please enter your user name and password.", "The user name or password was not accepted."}, oMessages)
                   End Sub)
        Assert.Equal("", sStoredAfterRefusal)
        Assert.Equal("agent1", oSettings.NORVOVIOUserName)
        Assert.Equal("oak-and-elm", oSettings.NORVOVIOPassword)
    End Sub

    <Fact>
    Public Sub AboutShowsTheProductNameAndVersion()
        Ui.RunOnUi(Sub()
                       Dim sShown As String = ""
                       Ui.WhenOpen(Of VersionInfo)(Sub(v)
                                                        sShown = v.lblProductName.Text & " " & v.lblVersion.Text
                                                        v.bOK.PerformClick()
                                                    End Sub)
                       Using f As New MainMenu
                           f.mmAbout.PerformClick()
                       End Using
                       ' The two label texts are joined with one space, so the expected string is
                       ' the product name, a space, then the version label's text.
                       Assert.Equal("HomeSearch Rank Checker Version 1.11.01.01", sShown)
                   End Sub)
    End Sub

    <Fact>
    Public Sub BrowserOpensHiddenShowsHidesAndClosesOnItsOwnThread()
        Ui.RunOnUi(Sub()
                       Using f As New MainMenu
                           ' Reading Handle makes the form create its window handle before any
                           ' browser command is clicked.
                           Dim h As IntPtr = f.Handle
                           Dim Browser As Func(Of Browser) = Function() Application.OpenForms.OfType(Of Browser).FirstOrDefault
                           ' The browser thread takes one command at a time: wait until it has taken each.
                           Dim Taken As Func(Of Boolean) = Function() CStr(GetType(MainMenu).GetField("sWBCommand", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)) = ""
                           f.cmOpen.PerformClick()
                           ' The browser should open hidden, so the test waits until the window
                           ' exists and is not visible.
                           Assert.True(Ui.PumpUntil(Function() Browser() IsNot Nothing AndAlso Not Browser().Visible))
                           ' InvokeRequired being True shows that the browser window belongs to a
                           ' thread other than this one.
                           Assert.True(Browser().InvokeRequired)
                           f.cmShow.PerformClick()
                           Assert.True(Ui.PumpUntil(Function() Taken() AndAlso Browser().Visible))
                           f.cmHide.PerformClick()
                           Assert.True(Ui.PumpUntil(Function() Taken() AndAlso Not Browser().Visible))
                           f.cmClose.PerformClick()
                           ' The thread is read after the close click and checked with IsAlive.
                           ' The test therefore passes only once the window is gone and its thread
                           ' has ended.
                           Dim tBrowser As Thread = CType(GetType(MainMenu).GetField("tBrowser", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), Thread)
                           Assert.True(Ui.PumpUntil(Function() Browser() Is Nothing AndAlso Not tBrowser.IsAlive))
                       End Using
                   End Sub)
    End Sub

End Class
