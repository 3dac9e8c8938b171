Imports System.IO
Imports DrariTra

<Collection("Windows")>
Public Class RankTests

    Public Sub New()
        Ui.UseStandIns()
    End Sub

    Private Shared Function Results() As String()
        Dim sFile As String = Environment.GetEnvironmentVariable("RESULTS_FILE")
        Return If(File.Exists(sFile), File.ReadAllLines(sFile), New String() {})
    End Function

    <Fact>
    Public Sub RankCheckSendsBackTheRanksOfEachListing()
        Dim iBefore As Integer = Results.Length
        Ui.RunOnUi(Sub()
                       Dim oMessages As List(Of String) = Ui.AnswerMessageBoxes()
                       Dim oRank As New GoogleRankChecker("agent1")
                       Dim oUpdates As New List(Of String)
                       Dim bFinished As Boolean = False
                       AddHandler oRank.RankCheckUpdate, Sub(c, t) oUpdates.Add(c & " of " & t)
                       AddHandler oRank.RankCheckFinished, Sub() bFinished = True
                       oRank.StartProcess()
                       Assert.True(Ui.PumpUntil(Function() bFinished, 60), String.Join("; ", oMessages))
                       Assert.Equal({"0 of 2", "1 of 2"}, oUpdates)
                   End Sub)
        ' Google's own links are not counted, and a site keeps the rank of its first link.
        Assert.Equal({"101|http://www.google.com/search?as_qdr=all&as_q=12+Oak+Street+Springfield,+IL|http://www.realtor.com/realestateandhomes-detail/12-Oak-St_Springfield_IL|2|3|0|1|0",
                      "102|http://www.google.com/search?as_qdr=all&as_q=7+Elm+Avenue+Riverside,+CA|http://www.homes.com/property/7-elm-avenue-riverside-ca|0|0|1|0|2"},
                     Results.Skip(iBefore))
    End Sub

    <Fact>
    Public Sub AResultPageWithoutTheResultListIsToldAndNotSent()
        Dim iBefore As Integer = Results.Length
        Ui.RunOnUi(Sub()
                       Dim oMessages As List(Of String) = Ui.AnswerMessageBoxes()
                       Dim oRank As New GoogleRankChecker("agent3")
                       Dim bFinished As Boolean = False
                       AddHandler oRank.RankCheckFinished, Sub() bFinished = True
                       oRank.StartProcess()
                       Assert.True(Ui.PumpUntil(Function() bFinished, 60), String.Join("; ", oMessages))
                       Assert.Single(oMessages)
                   End Sub)
        Assert.Empty(Results.Skip(iBefore))
    End Sub

    <Fact>
    Public Sub AFailedListingCallIsTold()
        Dim oSettings As Global.DrariTra.My.MySettings = Global.DrariTra.My.MySettings.Default
        Dim sService As String = oSettings.DrariTra_SecureBrowserServiceLive_Browser_x0020_Settings_x0020_Service
        oSettings("DrariTra_SecureBrowserServiceLive_Browser_x0020_Settings_x0020_Service") = "http://localhost:9/BrowserSettingsService.asmx"
        Try
            Ui.RunOnUi(Sub()
                           Dim oMessages As List(Of String) = Ui.AnswerMessageBoxes()
                           Dim oRank As New GoogleRankChecker("agent1")
                           Dim bFinished As Boolean = False
                           AddHandler oRank.RankCheckFinished, Sub() bFinished = True
                           oRank.StartProcess()
                           Assert.True(Ui.PumpUntil(Function() bFinished))
                           Assert.NotEmpty(Assert.Single(oMessages))
                       End Sub)
        Finally
            oSettings("DrariTra_SecureBrowserServiceLive_Browser_x0020_Settings_x0020_Service") = sService
        End Try
    End Sub

    <Fact>
    Public Sub NoListingsIsTold()
        Ui.RunOnUi(Sub()
                       Dim oMessages As List(Of String) = Ui.AnswerMessageBoxes()
                       Dim oRank As New GoogleRankChecker("agent2")
                       Dim bFinished As Boolean = False
                       AddHandler oRank.RankCheckFinished, Sub() bFinished = True
                       oRank.StartProcess()
                       Assert.True(Ui.PumpUntil(Function() bFinished))
                       Assert.Equal("No Listings To Rank", Assert.Single(oMessages))
                   End Sub)
    End Sub

End Class
