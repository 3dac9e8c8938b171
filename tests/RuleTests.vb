' Checks rules that need no server. It covers how SearchParser turns a typed place into a search
' address and tidies the box, and how ParamCypher signs parameters with a time to live and rejects
' altered, expired or malformed text. It also checks that MainMenu.CheckForFile stores a
' Settings.txt found beside the program as the saved login.
Imports System.IO
Imports DrariTra

<Collection("Windows")>
Public Class RuleTests

    ''' <summary>
    ''' Each row gives the typed text, the expected address and the text the box holds afterwards. A
    ''' state name becomes its code, a city without a state stays a single segment, and a zip code
    ''' gets a [pn] segment.
    ''' </summary>
    <Theory>
    <InlineData("texas", "http://www.homesearch.example/homes-for-sale/TX/", "TX")>
    <InlineData("tx", "http://www.homesearch.example/homes-for-sale/tx/", "TX")>
    <InlineData("Springfield, IL", "http://www.homesearch.example/homes-for-sale/IL/Springfield/", "Springfield, IL")>
    <InlineData("san DIEGO", "http://www.homesearch.example/homes-for-sale/san-DIEGO/", "San Diego")>
    <InlineData("albany, new york", "http://www.homesearch.example/homes-for-sale/NY/albany/", "Albany, NY")>
    <InlineData("92501", "http://www.homesearch.example/homes-for-sale/92501/[pn]/", "92501")>
    <InlineData("", "http://www.homesearch.example/homes-for-sale/", "")>
    Public Sub SearchPathIsBuiltFromTheTypedPlace(ByVal Typed As String, ByVal Address As String, ByVal Tidied As String)
        Using tb As New TextBox With {.Text = Typed}
            Assert.Equal(Address, SearchParser.GetSearchPath(tb))
            Assert.Equal(Tidied, tb.Text)
        End Using
    End Sub

    <Fact>
    Public Sub SignedParametersAreReadBackUntilTheirTimeToLiveEnds()
        Dim pc As New ParamCypher
        pc.AddParam("UN", "agent1")
        pc.AddParam("PW", "oak-and-elm")
        Dim sSigned As String = pc.EncryptParams(Today.AddDays(1))

        Dim oReader As New ParamCypher
        Assert.True(oReader.Validate(sSigned))
        Assert.Equal("agent1", oReader.GetParam("UN"))
        Assert.Equal("oak-and-elm", oReader.GetParam("PW"))

        ' The fifth character becomes 0, or 1 if it already was 0, so it always differs and the
        ' signed text no longer matches its check value.
        Dim sChanged As String = sSigned.Substring(0, 4) & If(sSigned(4) = "0"c, "1", "0") & sSigned.Substring(5)
        Assert.False(oReader.Validate(sChanged))
        Assert.Equal("CRC check failed.", oReader.ValidationStatus)

        ' A time to live of yesterday must be reported as expired, not as a failed check.
        Assert.False(oReader.Validate(pc.EncryptParams(Today.AddDays(-1))))
        Assert.Equal("Time to live has expired.", oReader.ValidationStatus)

        Assert.False(oReader.Validate("not hex at all"))
        Assert.Equal("Invalid data found during string terminator check.", oReader.ValidationStatus)

        Assert.Equal("", New RC4Crypt().Encrypt("agent1", ""))
    End Sub

    <Fact>
    Public Sub SettingsFileBesideTheProgramIsStoredAsTheLogin()
        Dim sFile As String = Path.Combine(Application.StartupPath, "Settings.txt")
        ' The file holds the user name, a bar, and the password encrypted with the settings key,
        ' which is the layout CheckForFile reads.
        File.WriteAllText(sFile, "agent2|" & New RC4Crypt().Encrypt("riverside", "YOUR_SETTINGS_KEY"))
        Try
            Using f As New MainMenu
                f.CheckForFile()
            End Using
        Finally
            ' Deleted in Finally so that a failed read does not leave the file behind for later
            ' tests.
            File.Delete(sFile)
        End Try
        Assert.Equal("agent2", Global.DrariTra.My.MySettings.Default.NORVOVIOUserName)
        Assert.Equal("riverside", Global.DrariTra.My.MySettings.Default.NORVOVIOPassword)
    End Sub

End Class
