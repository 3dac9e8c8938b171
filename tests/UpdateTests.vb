' Checks that the update download matches the file in the folder named by FTP_FOLDER, that Init
' resets the progress bar, and that a failed download shows a message. The Windows collection
' keeps xUnit from running these tests in parallel with others in that collection.
Imports System.IO
Imports DrariTra

<Collection("Windows")>
Public Class UpdateTests

    Public Sub New()
        Ui.UseStandIns()
    End Sub

    <Fact>
    Public Sub BetaUpdateDownloadsTheUpdaterBesideTheProgramAndStartsIt()
        Dim sServed As String = Path.Combine(Environment.GetEnvironmentVariable("FTP_FOLDER"), "DrariTraUpdate.exe")
        Dim sUpdater As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "DrariTraUpdate.exe")
        Dim sStarted As String = Path.Combine(Environment.CurrentDirectory, "DrariTraUpdate.txt")
        ' Deleting first means the later checks pass only on a fresh download and a fresh start.
        ' File.Delete does not throw when the file is absent.
        File.Delete(sUpdater)
        File.Delete(sStarted)
        Ui.RunOnUi(Sub() Assert.True(New DownloadUpdate().DownloadUpdate(True)))
        Assert.Equal(File.ReadAllBytes(sServed), File.ReadAllBytes(sUpdater))
        Assert.True(Ui.Wait(Function() File.Exists(sStarted), 30))
        ' The True argument passed above is expected to show up as "/beta" in the text the started
        ' updater wrote.
        Assert.Equal("started: /beta", File.ReadAllText(sStarted).Trim)
    End Sub

    <Fact>
    Public Sub ProgressWindowStartsAtTheCountGivenToInit()
        Ui.RunOnUi(Sub()
                       Using p As New ShowProgress
                           p.Init("Update", "Download", "Downloading", 100, 40)
                           p.UpdateProgress("Downloading", 20)
                           p.UpdateProgress("Downloading", 90)
                           ' Calling Init with 0 after an update to 90 must put the bar back at 0.
                           p.Init("Update", "Download", "Downloading", 100, 0)
                           Assert.Equal(0, p.pbProgress.Value)
                       End Using
                   End Sub)
    End Sub

    <Fact>
    Public Sub AFailedDownloadIsTold()
        Dim sServed As String = Path.Combine(Environment.GetEnvironmentVariable("FTP_FOLDER"), "DrariTraUpdate.exe")
        ' With the served file moved away the download must fail. Finally moves it back so later
        ' tests find it.
        File.Move(sServed, sServed & ".away")
        Try
            Ui.RunOnUi(Sub()
                           Dim oMessages As List(Of String) = Ui.AnswerMessageBoxes()
                           Assert.False(New DownloadUpdate().DownloadUpdate(False))
                           ' Assert.Single also requires that exactly one message was collected.
                           Assert.StartsWith("Could not download file: ", Assert.Single(oMessages))
                       End Sub)
        Finally
            File.Move(sServed & ".away", sServed)
        End Try
    End Sub

End Class
