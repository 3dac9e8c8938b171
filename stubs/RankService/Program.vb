' Stand-in for the servers that the program talks to, which can't be had here:
' - the SOAP services BrowserSettingsService (Get_Browser_Settings, GetListingSearchText,
'   UpdateRank) and Securei2WebService (GetNORVOVIORankCheckerVersion, GetSecurie2Version,
'   ValidateUserNamePassword_V1_0), answered from the data files;
' - the web search and the pages it finds, reached as an HTTP proxy through http_proxy.
' Usage: RankService PORT DATAFOLDER RESULTSFILE
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Xml
Imports System.Xml.Serialization
Imports DrariTra.SecureBrowserServiceLive

''' <summary>
''' Serves one request at a time on the listening thread. A request whose raw URL is absolute comes
''' as a proxy request and gets either the search page or a page from index.txt. A POST is read as a
''' SOAP envelope, and the first child of its Body names the operation. Any other request gets a
''' plain reply. The data files are pipe-separated lines that are read again on each use, and an
''' exception from Answer is logged and answered with status 500.
''' </summary>
Module Program

    Private sDataFolder As String
    Private sResultsFile As String

    Sub Main(ByVal args() As String)
        sDataFolder = args(1)
        sResultsFile = args(2)
        Dim oListener As New HttpListener
        oListener.Prefixes.Add("http://+:" & args(0) & "/")
        oListener.Start()
        Console.WriteLine("RankService listening on port " & args(0))
        Do
            Dim oContext As HttpListenerContext = oListener.GetContext()
            Try
                Answer(oContext)
            Catch ex As Exception
                Console.Error.WriteLine(ex.ToString)
                Send(oContext.Response, 500, "text/plain", ex.Message)
            End Try
        Loop
    End Sub

    Private Sub Answer(ByVal oContext As HttpListenerContext)
        Dim oRequest As HttpListenerRequest = oContext.Request
        If oRequest.RawUrl.StartsWith("http://") Then
            Dim oAddress As New Uri(oRequest.RawUrl)
            If oAddress.AbsolutePath = "/search" Then
                Send(oContext.Response, 200, "text/html", SearchPage(Web.HttpUtility.ParseQueryString(oAddress.Query)("as_q")))
            Else
                Dim aPage() As String = ReadRows("index.txt").Find(Function(p) New Uri(p(0)) = oAddress)
                If aPage Is Nothing Then
                    Send(oContext.Response, 404, "text/html", "<html><body>Not found</body></html>")
                Else
                    Send(oContext.Response, 200, "text/html", "<html><head><title>" & aPage(1) & "</title></head><body>" & aPage(2) & "</body></html>")
                End If
            End If
        ElseIf oRequest.HttpMethod = "POST" Then
            Dim oEnvelope As New XmlDocument
            oEnvelope.Load(oRequest.InputStream)
            Dim oCall As XmlElement = CType(oEnvelope.GetElementsByTagName("Body", "http://schemas.xmlsoap.org/soap/envelope/")(0).FirstChild, XmlElement)
            Send(oContext.Response, 200, "text/xml; charset=utf-8", SoapAnswer(oCall))
        Else
            Send(oContext.Response, 200, "text/plain", "RankService")
        End If
    End Sub

    ''' <summary>The search results: every indexed page that holds all the query's words, in index order.</summary>
    Private Function SearchPage(ByVal sQuery As String) As String
        Dim oPage As New StringBuilder("<html><body><div id=""ires""><ol>")
        Dim aWanted() As String = Words(sQuery)
        For Each aRow As String() In ReadRows("index.txt")
            Dim aHas() As String = Words(aRow(1) & " " & aRow(2))
            If aWanted.Length > 0 AndAlso Array.TrueForAll(aWanted, Function(w) Array.IndexOf(aHas, w) >= 0) Then
                oPage.Append("<li><a href=""" & aRow(0) & """>" & aRow(1) & "</a></li>")
            End If
        Next
        Return oPage.Append("</ol></div></body></html>").ToString
    End Function

    Private Function Words(ByVal sText As String) As String()
        Return Regex.Split(If(sText, "").ToLower, "\W+").Where(Function(w) w <> "").ToArray
    End Function

    Private Function SoapAnswer(ByVal oCall As XmlElement) As String
        Dim sOperation As String = oCall.LocalName
        Dim oResult As Object
        Select Case sOperation
            Case "GetNORVOVIORankCheckerVersion", "GetSecurie2Version"
                Dim aVersion() As String = ReadRows("versions.txt").Find(Function(v) v(0) = sOperation)
                oResult = If(Arg(oCall, "Beta") = "true", aVersion(2), aVersion(1))
            Case "ValidateUserNamePassword_V1_0"
                oResult = ReadRows("users.txt").Exists(Function(u) u(0) = Arg(oCall, "UserName") AndAlso u(1) = Arg(oCall, "Password"))
            Case "GetListingSearchText"
                Dim dt As New RankChecker.ListingRanksDataTable
                Fill(dt, "listings.txt", "User", Arg(oCall, "sUserName"))
                oResult = dt
            Case "Get_Browser_Settings"
                Dim ds As New BrowserData
                Fill(ds.BrowserInfo_V1_0, "browsersettings.txt", "Company_ID", Arg(oCall, "iCompany_ID"))
                oResult = ds
            Case "UpdateRank"
                Dim dt As New RankChecker.ListingRanksDataTable
                Using oReader As New XmlNodeReader(oCall("dt", oCall.NamespaceURI))
                    oReader.MoveToContent()
                    CType(dt, IXmlSerializable).ReadXml(oReader)
                End Using
                For Each dtr As RankChecker.ListingRanksRow In dt.Rows
                    File.AppendAllText(sResultsFile, String.Join("|", dtr.ListingID, dtr.GoogleURL, dtr("RankURL"), dtr.RankTaro, dtr.RankRealtor, dtr.RankTrulia, dtr.RankZillow, dtr.RankHomes) & vbLf)
                Next
                oResult = True
            Case Else
                Throw New NotSupportedException(sOperation)
        End Select

        Dim oText As New StringWriter
        Using oWriter As XmlWriter = XmlWriter.Create(oText)
            oWriter.WriteStartElement("soap", "Envelope", "http://schemas.xmlsoap.org/soap/envelope/")
            oWriter.WriteStartElement("soap", "Body", "http://schemas.xmlsoap.org/soap/envelope/")
            oWriter.WriteStartElement(sOperation & "Response", oCall.NamespaceURI)
            oWriter.WriteStartElement(sOperation & "Result", oCall.NamespaceURI)
            If TypeOf oResult Is IXmlSerializable Then
                CType(oResult, IXmlSerializable).WriteXml(oWriter)
            ElseIf TypeOf oResult Is Boolean Then
                oWriter.WriteString(XmlConvert.ToString(CBool(oResult)))
            Else
                oWriter.WriteString(CStr(oResult))
            End If
            oWriter.WriteEndDocument()
        End Using
        Return oText.ToString
    End Function

    Private Function Arg(ByVal oCall As XmlElement, ByVal sName As String) As String
        Return oCall(sName, oCall.NamespaceURI).InnerText
    End Function

    ''' <summary>Adds the rows of a data file whose column sKey holds sValue; the first line names the columns.</summary>
    Private Sub Fill(ByVal dt As DataTable, ByVal sFile As String, ByVal sKey As String, ByVal sValue As String)
        Dim aRows As List(Of String()) = ReadRows(sFile)
        Dim aNames() As String = aRows(0)
        For Each aRow As String() In aRows.Skip(1)
            If aRow(Array.IndexOf(aNames, sKey)) <> sValue Then Continue For
            Dim dtr As DataRow = dt.NewRow
            For i As Integer = 0 To aNames.Length - 1
                If dt.Columns.Contains(aNames(i)) Then dtr(aNames(i)) = aRow(i)
            Next
            dt.Rows.Add(dtr)
        Next
        dt.AcceptChanges()
    End Sub

    Private Function ReadRows(ByVal sFile As String) As List(Of String())
        Return File.ReadAllLines(Path.Combine(sDataFolder, sFile)).Where(Function(l) l.Trim <> "").Select(Function(l) l.Split("|"c)).ToList
    End Function

    Private Sub Send(ByVal oResponse As HttpListenerResponse, ByVal iStatus As Integer, ByVal sType As String, ByVal sBody As String)
        Dim aBody() As Byte = New UTF8Encoding(False).GetBytes(sBody)
        oResponse.StatusCode = iStatus
        oResponse.ContentType = sType
        oResponse.ContentLength64 = aBody.Length
        oResponse.OutputStream.Write(aBody, 0, aBody.Length)
        oResponse.Close()
    End Sub

End Module
