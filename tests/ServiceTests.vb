' Calls DownloadUpdate and the two web service proxies directly. It checks the version comparison,
' a settings lookup by company, and that the synchronous and event-based version calls return the
' configured answers.
Imports DrariTra
Imports DrariTra.SecureBrowserServiceLive
Imports DrariTra.Securei2Service

<Collection("Windows")>
Public Class ServiceTests

    Public Sub New()
        Ui.UseStandIns()
    End Sub

    <Fact>
    Public Sub NeedsUpdateWhenTheServiceHasANewerVersion()
        Dim dlu As New DownloadUpdate
        ' The Beta argument picks which version is compared, so True and False give opposite
        ' results.
        Assert.True(dlu.NeedsUpdate(True))
        Assert.False(dlu.NeedsUpdate(False))
    End Sub

    <Fact>
    Public Sub ServiceCallsWithNoCallerBringBackTheStandInsData()
        Dim oBrowser As New BrowserSettingsService
        Dim ds As BrowserData = oBrowser.Get_Browser_Settings(8)
        Assert.Equal("FRONT-DESK", Assert.Single(ds.BrowserInfo_V1_0.Rows).ComputerName)

        Dim oSecure As New Securei2WebService
        Assert.Equal("2.05.00.00", oSecure.GetSecurie2Version(True))
        Dim sAsync As String = Nothing
        AddHandler oSecure.GetSecurie2VersionCompleted, Sub(s, e) sAsync = e.Result
        oSecure.GetSecurie2VersionAsync(False)
        Assert.True(Ui.PumpUntil(Function() sAsync IsNot Nothing))
        Assert.Equal("2.04.00.00", sAsync)
    End Sub

End Class
