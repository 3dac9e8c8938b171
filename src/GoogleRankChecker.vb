' Checks where a list of property listings ranks in Google results and reports the positions back
' to a SOAP service. StartProcess makes an asynchronous call for the listing table, and its
' completion handler starts the loop. GetNextGooglePage drives Internet Explorer to one search per
' row, and each finished page runs GetGoogleLinks, GetRanking and SaveResults before the next
' search. After the last row the browser goes to one final page, whose completion raises
' RankCheckFinished and closes the browser. The table, the current row, the row index and the two
' flags are shared across these event-driven steps.
Option Explicit On

Imports mshtml
Imports SHDocVw
Imports System.Windows.Forms
Imports System
Imports DrariTra.SecureBrowserServiceLive
Public Class GoogleRankChecker

    Public Event RankCheckFinished()
    Public Event RankCheckUpdate(ByVal Current As Integer, ByVal Total As Integer)

    ''' <summary>
    ''' Declared WithEvents so the asynchronous listing request can report back through
    ''' oRankData_GetListingSearchTextCompleted.
    ''' </summary>
    Private WithEvents oRankData As BrowserSettingsService
    Private _UserName As String

    Private sPT1 As String = "ENCRYPTED_CREDENTIAL_PART_1"
    Private sPT2 As String = "ENCRYPTED_CREDENTIAL_PART_2"
    Private sPT3 As String = "ENCRYPTED_CREDENTIAL_PART_3"
    ''' <summary>
    ''' One cookie container is reused by every proxy, so cookies set by the service carry over from
    ''' the listing request to later rank updates.
    ''' </summary>
    Private Cookies As System.Net.CookieContainer = New System.Net.CookieContainer
    Private dtRankList As RankChecker.ListingRanksDataTable
    Private dtrRankList As RankChecker.ListingRanksRow
    ''' <summary>
    ''' Zero-based position of the next row to search; it is incremented right after each navigation
    ''' starts.
    ''' </summary>
    Private RankListIndex As Integer = 0
    Private WithEvents IE As InternetExplorer = New InternetExplorer
    Private Links As New Collection
    Private SOAPURL As String = My.Settings.DrariTra_SecureBrowserServiceLive_Browser_x0020_Settings_x0020_Service
    ''' <summary>
    ''' Tells IE_DocumentComplete that the page now loading is the closing page rather than a search
    ''' result.
    ''' </summary>
    Private bFinishedRanking As Boolean = False
    Private bRankingStarted As Boolean = False

#Region "Public Properties"
    Property UserName() As String
        Get
            Return Me._UserName
        End Get
        Set(ByVal value As String)
            Me._UserName = value
        End Set
    End Property
#End Region

    Public Sub New(ByVal AgentUserName As String)
        Me._UserName = AgentUserName
    End Sub

    ''' <summary>
    ''' Builds NTLM credentials from the three decrypted parts, used as user name, password and
    ''' domain, and registers them only for the proxy's own URL.
    ''' </summary>
    Private Function GetCredentialCache(ByVal ws As System.Web.Services.Protocols.SoapHttpClientProtocol) As System.Net.CredentialCache
        Dim wcCredentialCache As New System.Net.CredentialCache
        Dim wcNetCredential As System.Net.NetworkCredential
        wcNetCredential = New System.Net.NetworkCredential(GetPart1, GetPart2, GetPart3)
        wcCredentialCache.Add(New System.Uri(ws.Url), "NTLM", wcNetCredential)
        Return wcCredentialCache
    End Function

    Private Function GetPart1() As String
        Dim rc As New RC4Crypt

        Return rc.Decrypt(Me.sPT1, "")
    End Function
    Private Function GetPart2() As String
        Dim rc As New RC4Crypt

        Return rc.Decrypt(Me.sPT2, "")
    End Function
    Private Function GetPart3() As String
        Dim rc As New RC4Crypt

        Return rc.Decrypt(Me.sPT3, "")
    End Function

    Public Sub GetListingTable()
        oRankData = New BrowserSettingsService
        oRankData.Url = SOAPURL
        oRankData.Credentials = GetCredentialCache(oRankData)
        oRankData.CookieContainer = Cookies
        oRankData.GetListingSearchTextAsync(UserName)
    End Sub

    Public Sub StartProcess()
        GetListingTable()
    End Sub

    Private Sub GetNextGooglePage()
        Try
            If dtRankList.Rows.Count > 0 Then
                If RankListIndex <= dtRankList.Rows.Count - 1 Then
                    dtrRankList = dtRankList.Rows(RankListIndex)
                    Dim SearchText As String = ""
                    ' Joins address, city and state, skipping null columns, e.g. "12 Main St",
                    ' "Austin" and "TX" give "12 Main St Austin, TX".
                    If Not dtrRankList.IsListingAddressOneNull Then SearchText &= dtrRankList.ListingAddressOne
                    If Not dtrRankList.IsListingCityNull Then SearchText &= " " & dtrRankList.ListingCity
                    If Not dtrRankList.IsListingStateNull Then SearchText &= ", " & dtrRankList.ListingState
                    Me.bRankingStarted = True
                    ' Waits the row's WaitTime seconds before searching, and keeps the UI
                    ' responsive meanwhile through Pause.
                    Me.Pause(dtrRankList.WaitTime)
                    RaiseEvent RankCheckUpdate(RankListIndex, dtRankList.Rows.Count)
                    ' "%" is escaped first so the "%2B", "%26" and "%23" added afterwards are not
                    ' escaped again; spaces then become "+", so the example gives
                    ' "12+Main+St+Austin,+TX".
                    IE.Navigate("http://www.google.com/search?as_qdr=all&as_q=" & SearchText.Replace("%", "%25").Replace("+", "%2B").Replace("&", "%26").Replace("  ", " ").Replace(" ", "+").Replace("#", "%23"))
                    RankListIndex += 1
                Else
                    bFinishedRanking = True
                    Dim VMLPC As New ParamCypher
                    VMLPC.AddParam("UN", My.Settings.NORVOVIOUserName)
                    VMLPC.AddParam("PW", My.Settings.NORVOVIOPassword)
                    Dim Param As String = VMLPC.EncryptParams(Today)
                    ' The DocumentComplete for this page ends the run, because bFinishedRanking is
                    ' now set.
                    IE.Navigate("http://www.dorvavo.com/homes-for-sale")
                End If
            Else
                ' With an empty table no search is started, so the finished event is raised here
                ' instead.
                MessageBox.Show("No Listings To Rank", "DorvaVo.com Bar", MessageBoxButtons.OK, MessageBoxIcon.Information)
                RaiseEvent RankCheckFinished()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "GetNextGooglePage", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Public Sub Pause(ByVal DelaySeconds As Integer)
        ' Web pages load too quickly into the browser, so wait between
        ' searches to keep the pace slower.
        Dim EndTime As DateTime = Now.AddSeconds(DelaySeconds)
        ' Polls the clock with DoEvents rather than one long sleep, so the browser and form events
        ' still run during the wait.
        Do While Now <= EndTime
            Application.DoEvents()      ' Allow other events to fire while waiting.
            System.Threading.Thread.Sleep(1)        ' Sleep 1 millisecond per loop.
        Loop

    End Sub

    Public Sub SaveResults()
        ' A local proxy shadows the WithEvents field, so this update does not involve the
        ' listing-completion handler.
        Dim oRankData As New BrowserSettingsService
        oRankData.Url = SOAPURL
        oRankData.Credentials = GetCredentialCache(oRankData)
        oRankData.CookieContainer = Cookies
        Dim dt As New RankChecker.ListingRanksDataTable
        ' Copies only the current row into a new table, so each call sends one listing's ranks.
        dt.ImportRow(dtrRankList)
        oRankData.UpdateRank(dt)
    End Sub

    Private Sub IE_DocumentComplete(ByVal pDisp As Object, ByRef URL As Object) Handles IE.DocumentComplete
        ' DocumentComplete can fire more than once per navigation, so work is done only once the
        ' browser reports a complete ready state.
        If IE.ReadyState.ToString.ToLower.Contains("complete") Then
            Try
                If bFinishedRanking = False Then
                    Dim Count As Integer = GetGoogleLinks()
                    GetRanking()
                    ' A count of -1 means the result list could not be read, so nothing is saved
                    ' for that row, but the loop still moves on.
                    If Count >= 0 Then SaveResults()
                    GetNextGooglePage()
                Else
                    RaiseEvent RankCheckFinished()
                    IE.Quit()
                End If

            Catch ex As Exception
                MessageBox.Show(ex.Message, "IE_DocumentComplete", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub

    Private Function GetGoogleLinks() As Integer
        Dim RankNumber As Integer = 0
        Links.Clear()
        Dim doc As mshtml.HTMLDocument = CType(IE.Document, mshtml.HTMLDocument)
        dtrRankList.GoogleURL = doc.url
        ' The result container is found by an element id stored on the row, so each row decides
        ' which div holds the links.
        Dim Listings As HTMLDivElement = CType(doc.getElementById(dtrRankList.LinkDiv), HTMLDivElement)
        Try
            ' Only the first anchor in each list item is considered (the inner loop always exits
            ' after it), and links into google.com are skipped, so the collection holds one
            ' outbound result per item in page order.
            For Each item As HTMLLIElement In Listings.getElementsByTagName("li")
                For Each anchor As HTMLAnchorElement In item.getElementsByTagName("a")
                    If anchor.href.ToLower.Contains("google.com") = False Then
                        RankNumber += 1
                        Links.Add(anchor)
                    End If
                    Exit For
                Next
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message, "GetGoogleLinks", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Any failure, such as the container id not being found, yields -1 instead of a
            ' partial count.
            RankNumber = -1
        End Try
        Return RankNumber
    End Function

    Private Sub GetRanking()
        Dim RankCount As Integer = 0
        Try
            ' RankCount is the 1-based position in Links. A site's rank is set only while it is
            ' still 0, so its first appearance wins. RankURL takes the link of each newly recorded
            ' match. For links [a, realtor, zillow], RankRealtor is 2, RankZillow is 3 and RankURL
            ' ends as the zillow link.
            For Each item As HTMLAnchorElement In Links
                RankCount += 1
                If item.href.ToLower.Contains("dorvavo.com") AndAlso
                    dtrRankList.RankTaro = 0 Then
                    dtrRankList.RankTaro = CType(RankCount, String)
                    dtrRankList.RankURL = item.href
                End If

                If item.href.ToLower.Contains("www.realtor.com") AndAlso
                    dtrRankList.RankRealtor = 0 Then
                    dtrRankList.RankRealtor = CType(RankCount, String)
                    dtrRankList.RankURL = item.href
                End If

                If item.href.ToLower.Contains("www.trulia.com") AndAlso
                    dtrRankList.RankTrulia = 0 Then
                    dtrRankList.RankTrulia = CType(RankCount, String)
                    dtrRankList.RankURL = item.href
                End If

                If item.href.ToLower.Contains("www.zillow.com") AndAlso
                    dtrRankList.RankZillow = 0 Then
                    dtrRankList.RankZillow = CType(RankCount, String)
                    dtrRankList.RankURL = item.href
                End If

                If item.href.ToLower.Contains("www.homes.com") AndAlso
                    dtrRankList.RankHomes = 0 Then
                    dtrRankList.RankHomes = CType(RankCount, String)
                    dtrRankList.RankURL = item.href
                End If
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message, "GetRanking", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Public Function ShowProgress() As String
        If Me.bRankingStarted = True Then
            ' RankListIndex has already been incremented after navigation, so it reads as the
            ' 1-based number of the listing being searched, e.g. "1 of 20" during the first
            ' search.
            Return "DorvaVo.com is currently ranking " & RankListIndex & " of " & dtRankList.Rows.Count & " listings."
        Else
            Return "DorvaVo.com is currently ranking looking up your listings."
        End If

    End Function

    Private Sub oRankData_GetListingSearchTextCompleted(ByVal sender As Object, ByVal e As DrariTra.SecureBrowserServiceLive.GetListingSearchTextCompletedEventArgs) Handles oRankData.GetListingSearchTextCompleted
        ' On a service error the run is ended here and no browser navigation takes place.
        If e.Error IsNot Nothing Then
            MessageBox.Show(e.Error.Message, "GetListingSearchText", MessageBoxButtons.OK, MessageBoxIcon.Error)
            RaiseEvent RankCheckFinished()
            Exit Sub
        End If
        dtRankList = e.Result
        ' Storing the table and then starting the first search begins the chain that
        ' IE_DocumentComplete continues.
        GetNextGooglePage()
    End Sub
End Class
