''' <summary>
''' Turns free text from a TextBox into a listing search URL and, when it finds a city or state,
''' rewrites the box text. GetSearchPath cleans the text, replaces a trailing multi-word state name
''' with its code, and has GetLocationTypes tag each space-separated word as state, zip or city. The
''' URL is then built preferring zip, then city with state, then state, then city alone. Both
''' methods read the shared StateList and StateNames strings.
''' </summary>
Public Class SearchParser

    ''' <summary>
    ''' Each code is framed by "|" so that a Contains on "|XX|" matches whole codes only.
    ''' </summary>
    Private Shared StateList As String = "|AK|AL|AR|AZ|CA|CO|CT|DC|DE|FL|GA|GU|HI|IA|ID|IL|IN|KS|KY|LA|MA|MD|ME|MI|MN|MO|MS|MT|NC|ND|NE|NH|NJ|NM|NV|NY|OH|OK|OR|PA|PR|RI|SC|SD|TN|TX|UT|VA|VI|VT|WA|WI|WV|WY|"
    ''' <summary>
    ''' Entries are "Name,code" joined by "|", with no "|" at either end.
    ''' </summary>
    Private Shared StateNames As String = "Alabama,al|Alaska,ak|Arizona,az|Arkansas,ar|California,ca|Colorado,co|Connecticut,ct|Delaware,de|District of Columbia,dc|Florida,fl|Georgia,ga|Hawaii,hi|Idaho,id|Illinois,il|Indiana,in|Iowa,ia|Kansas,ks|Kentucky,ky|Louisiana,la|Maine,me|Maryland,md|Massachusetts,ma|Michigan,mi|Minnesota,mn|Mississippi,ms|Missouri,mo|Montana,mt|Nebraska,ne|Nevada,nv|New Hampshire,nh|New Jersey,nj|New Mexico,nm|New York,ny|North Carolina,nc|North Dakota,nd|Ohio,oh|Oklahoma,ok|Oregon,or|Pennsylvania,pa|Rhode Island,ri|South Carolina,sc|South Dakota,sd|Tennessee,tn|Texas,tx|Utah,ut|Vermont,vt|Virginia,va|Washington,wa|West Virginia,wv|Wisconsin,wi|Wyoming,wy"
    Shared Function GetSearchPath(ByRef tb As System.Windows.Forms.TextBox) As String


        Dim sReply As String = ""
        Dim sState As String = ""
        Dim sCity As String = ""
        Dim sZip As String = ""
        Dim sTemp As String = Extensions.Clean(tb.Text, Extensions.LimitTypes.Custom, "abcdefghijklmnopqrstuvwxyz0123456789 ")
        ' A state name of more than one word, typed last, stands as its code.
        For Each sName As String In StateNames.Split("|")
            ' For example, "austin new york" becomes "austin NY", while "new york austin" is left
            ' alone because the name is not at the end.
            If sName.Contains(" ") Then sTemp = Text.RegularExpressions.Regex.Replace(sTemp, "\b" & sName.Split(",")(0) & "\s*$", sName.Split(",")(1).ToUpper, Text.RegularExpressions.RegexOptions.IgnoreCase)
        Next
        If sTemp.Length = 0 Then
            sReply = "http://www.homesearch.example/homes-for-sale/"
        Else

            ' Both arrays come from the same Split(" ") of sTemp, so iPtr lines up each word with
            ' its tag.
            Dim sLocations() As String = sTemp.Split(" ")
            Dim sLocationTypes() As String = GetLocationTypes(sTemp)
            Dim iPtr As Integer
            For iPtr = 0 To sLocations.Length - 1
                Select Case sLocationTypes(iPtr)
                    Case "s"
                        sState = sLocations(iPtr)
                        ' A single-word full name such as "texas" matches "Texas,tx" and becomes
                        ' "TX", while two-letter codes are kept as typed.
                        If sState.Length > 2 Then
                            Dim sStateNames() As String = StateNames.Split("|")
                            For Each sStateName As String In sStateNames
                                If sStateName.ToLower.StartsWith(sState.ToLower & ",") Then
                                    sState = sStateName.ToLower.Replace(sState.ToLower & ",", "").ToUpper
                                    Exit For
                                End If
                            Next
                        End If
                    Case "z"
                        sZip = sLocations(iPtr)
                    Case "c"
                        ' City words count only until a state or zip appears. "austin ny" keeps
                        ' "austin", but "ny austin" drops it, and "san antonio tx" gives
                        ' "san-antonio".
                        If Len(sState & sZip) = 0 Then
                            If sCity.Length > 0 Then sCity &= "-"
                            sCity &= sLocations(iPtr)
                        End If
                End Select
            Next

            If sReply.Length = 0 Then
                ' A zip wins over everything else, and on this branch the box text is left
                ' unchanged.
                If sZip.Length > 0 Then
                    sReply = "http://www.homesearch.example/homes-for-sale/" & sZip & "/[pn]/"
                ElseIf sCity.Length > 0 AndAlso sState.Length > 0 Then
                    sReply = "http://www.homesearch.example/homes-for-sale/" & sState & "/" & sCity & "/"
                    ' In the example, "austin NY" yields .../NY/austin/, and the box gets the
                    ' title-cased city followed by ", NY".
                    tb.Text = Extensions.ToTitleCase(sCity.Replace("-", " ")) & ", " & sState.ToUpper
                ElseIf sState.Length > 0 Then
                    sReply = "http://www.homesearch.example/homes-for-sale/" & sState & "/"
                    tb.Text = sState.ToUpper
                ElseIf sCity.Length > 0 Then
                    sReply = "http://www.homesearch.example/homes-for-sale/" & sCity & "/"
                    tb.Text = Extensions.ToTitleCase(sCity.Replace("-", " "))
                Else
                    sReply = "http://www.homesearch.example/homes-for-sale/notfound/"
                End If
            End If

        End If
        Return sReply
    End Function

    Private Shared Function GetLocationTypes(ByVal sLocation As String) As String()
        Dim sLocationArray() As String = sLocation.Split(" ")
        Dim iPtr As Integer = 0
        For Each sLocItem As String In sLocationArray
            ' The "|" is prepended so the first entry of StateNames can match "|name," like the
            ' rest.
            Dim sTempStateNames As String = "|" & StateNames.ToLower
            ' A word is a state if it is a listed code in any case or a single-word full name.
            ' Otherwise five characters that IsNumeric accepts make a zip, and anything else is a
            ' city word.
            If (sLocItem.Length = 2 AndAlso StateList.Contains("|" & sLocItem.ToUpper & "|")) OrElse sTempStateNames.Contains("|" & sLocItem.ToLower & ",") Then
                sLocationArray(iPtr) = "s"
            ElseIf sLocItem.Length = 5 AndAlso IsNumeric(sLocItem) Then
                sLocationArray(iPtr) = "z"
            Else
                sLocationArray(iPtr) = "c"
            End If
            iPtr += 1
        Next
        Return sLocationArray
    End Function

End Class
