' Runs GoogleRankChecker end to end on the shared window thread against the rank service named in
' the settings. It then checks the progress updates, the messages shown and the lines added to the
' file named by RESULTS_FILE. Each test reads the line count first and compares only the lines
' after it, because the file keeps growing across tests. CheckRanks runs its body through
' Ui.RunOnUi, so the checker's events and message boxes are pumped there.
Imports System.IO
Imports DrariTra

<Collection("Windows")>
Public Class RankTests

    Public Sub New()
        Ui.UseStandIns()
    End Sub

    Private Shared Function Results() As String()
        Dim sFile As String = Environment.GetEnvironmentVariable("RESULTS_FILE")
        ' An unset variable or a missing file counts as no lines, so the first run compares
        ' against zero.
        Return If(File.Exists(sFile), File.ReadAllLines(sFile), New String() {})
    End Function

    ''' <summary>Runs a rank check for User until it finishes, within Seconds; returns the messages it showed.</summary>
    Private Shared Function CheckRanks(ByVal User As String, ByVal Seconds As Integer, Optional ByVal Updates As List(Of String) = Nothing) As List(Of String)
        Dim oMessages As List(Of String) = Nothing
        Ui.RunOnUi(Sub()
                       oMessages = Ui.AnswerMessageBoxes()
                       Dim oRank As New GoogleRankChecker(User)
                       Dim bFinished As Boolean = False
                       ' Each update is kept as "current of total"; the first test expects "0 of
                       ' 2" then "1 of 2" for two listings.
                       If Updates IsNot Nothing Then AddHandler oRank.RankCheckUpdate, Sub(c, t) Updates.Add(c & " of " & t)
                       AddHandler oRank.RankCheckFinished, Sub() bFinished = True
                       oRank.StartProcess()
                       ' When RankCheckFinished is not raised within Seconds, the test fails with
                       ' the messages shown so far as its text.
                       Assert.True(Ui.PumpUntil(Function() bFinished, Seconds), String.Join("; ", oMessages))
                   End Sub)
        Return oMessages
    End Function

    <Fact>
    Public Sub RankCheckSendsBackTheRanksOfEachListing()
        Dim iBefore As Integer = Results.Length
        Dim oUpdates As New List(Of String)
        CheckRanks("agent1", 60, oUpdates)
        Assert.Equal({"0 of 2", "1 of 2"}, oUpdates)
        ' Google's own links are not counted, and a site keeps the rank of its first link.
        Assert.Equal({"101|http://www.google.com/search?as_qdr=all&as_q=12+Oak+Street+Springfield,+IL|http://www.realtor.com/realestateandhomes-detail/12-Oak-St_Springfield_IL|2|3|0|1|0",
                      "102|http://www.google.com/search?as_qdr=all&as_q=7+Elm+Avenue+Riverside,+CA|http://www.homes.com/property/7-elm-avenue-riverside-ca|0|0|1|0|2"},
                     Results.Skip(iBefore))
    End Sub

    <Fact>
    Public Sub AResultPageWithoutTheResultListIsToldAndNotSent()
        Dim iBefore As Integer = Results.Length
        ' agent3's result page lacks the result list, so exactly one message is expected and no
        ' result line is written.
        Assert.Single(CheckRanks("agent3", 60))
        Assert.Empty(Results.Skip(iBefore))
    End Sub

    <Fact>
    Public Sub AFailedListingCallIsTold()
        ' Points the listing service at localhost port 9, where the call is expected to fail and
        ' to show one non-empty message.
        Ui.WithSetting("DrariTra_SecureBrowserServiceLive_Browser_x0020_Settings_x0020_Service", "http://localhost:9/BrowserSettingsService.asmx",
                       Sub() Assert.NotEmpty(Assert.Single(CheckRanks("agent1", 30))))
    End Sub

    <Fact>
    Public Sub NoListingsIsTold()
        Assert.Equal("No Listings To Rank", Assert.Single(CheckRanks("agent2", 30)))
    End Sub

End Class
