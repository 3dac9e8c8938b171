' Starts the program both as a separate process and in-process on the shared window thread. It
' checks that /show opens the main window and that a normal start hides to the tray and runs a
' rank check. It also checks that closing only hides while Exit disposes, and that a failed
' connection check shows one message and disposes the form.
Imports System.Diagnostics
Imports System.Reflection
Imports DrariTra

<Collection("Windows")>
Public Class StartTests

    Public Sub New()
        Ui.UseStandIns()
    End Sub

    <Fact>
    Public Sub ShowOpensTheMainMenuWindow()
        ' Runs the built program under mono and polls xwininfo for a window with that title for up
        ' to 30 seconds. Wait does not pump, since the window belongs to the other process.
        Using oProgram As Process = Process.Start(New ProcessStartInfo("mono", "DrariTra.exe /show") With {.UseShellExecute = False})
            Try
                Assert.True(Ui.Wait(Function() Ui.X11("xwininfo", "-name ""Main Menu""").Contains("IsViewable"), 30))
            Finally
                ' Killed in Finally so that a failed wait does not leave the program running
                ' during later tests.
                oProgram.Kill()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub StartsInTheTrayChecksRanksAfterTheTimerAndEndsOnExit()
        Ui.RunOnUi(Sub()
                       Dim oMessages As List(Of String) = Ui.AnswerMessageBoxes()
                       ' Set before the form is created, so that its start-up already finds a
                       ' login.
                       Global.DrariTra.My.MySettings.Default.NORVOVIOUserName = "agent1"
                       Global.DrariTra.My.MySettings.Default.NORVOVIOPassword = "oak-and-elm"
                       Dim f As New MainMenu
                       f.Show()
                       Assert.True(Ui.PumpUntil(Function() Not f.Visible, 10))
                       Assert.False(f.ShowInTaskbar)
                       Assert.Equal("HomeSearch Rank Checker is idle.", f.niSecurei2.Text)
                       Assert.True(Ui.PumpUntil(Function() f.niSecurei2.Text.Contains("Checking"), 10))
                       ' Asking for a check while one is running must show a message starting with
                       ' the "currently ranking" text.
                       f.cmCheckRank.PerformClick()
                       Assert.True(Ui.PumpUntil(Function() oMessages.Count > 0))
                       Assert.StartsWith("DorvaVo.com is currently ranking", oMessages(0))
                       ' The running check gets up to 60 seconds to end, and a failure shows the
                       ' messages seen so far.
                       Assert.True(Ui.PumpUntil(Function() f.niSecurei2.Text.EndsWith("idle."), 60), String.Join("; ", oMessages))


                       ' The close box only hides the window; Exit ends the program.
                       f.ShowMe()
                       f.Close()
                       Assert.False(f.IsDisposed)
                       Assert.False(f.Visible)
                       ' A Windows shutdown or logoff is not held up.
                       Dim eShutdown As New FormClosingEventArgs(CloseReason.WindowsShutDown, False)
                       ' OnFormClosing is protected, so reflection calls it with a shutdown reason
                       ' to show that the form does not cancel it.
                       GetType(Form).GetMethod("OnFormClosing", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {eShutdown})
                       Assert.False(eShutdown.Cancel)
                       f.cmExit.PerformClick()
                       Assert.True(f.IsDisposed)
                   End Sub)
    End Sub

    <Fact>
    Public Sub NoConnectionIsToldAndTheProgramEnds()
        ' Points the connection check at localhost port 9 so that it fails while the form loads.
        Ui.WithSetting("DrariTra_Securei2Service_Securei2WebService", "http://localhost:9/Securei2Service.asmx",
                       Sub() Ui.RunOnUi(Sub()
                                            Dim oMessages As List(Of String) = Ui.AnswerMessageBoxes()
                                            Dim f As New MainMenu
                                            Try
                                                f.Show()
                                            Catch ex As ObjectDisposedException
                                                ' Load ended the program, so Show finds its window gone.
                                            End Try
                                            Assert.Equal("HomeSearch Rank Checker needs an internet connection to check ranking.", Assert.Single(oMessages))
                                            Assert.True(f.IsDisposed)
                                        End Sub))
    End Sub

End Class
