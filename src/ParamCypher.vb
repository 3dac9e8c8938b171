''' <summary>
''' Packs a set of key/value strings into an encrypted token that carries an expiry date and a
''' character-sum checksum, and unpacks such a token back into the same set. Callers fill the
''' dictionary with AddParam and then call EncryptParams, which serializes every pair, appends the
''' expiry serial and the checksum, and passes the text to RC4Crypt.Encrypt with its EncryptCode
''' key. Validate clears the dictionary and decrypts with the same key. It then checks terminators,
''' checksum and expiry in that order, and only after all of them pass does it refill the dictionary
''' for GetParam. Most failures leave a message in ValidationStatus, and some also set LastError.
''' </summary>
Public Class ParamCypher

#Region "Properties and Declarations"

    'Used To Build a Param Collection that is passed with Rank Checks.
    Private cParams As New System.Collections.Generic.Dictionary(Of String, String)
    ''' <summary>
    ''' Holds the last string EncryptParams built. Validate's parameter of the same name hides this
    ''' field, so Validate never reads it.
    ''' </summary>
    Private sParamString As String = ""
    ''' <summary>
    ''' The plaintext layout is key=value pairs joined by sDataDelim, then sDataTerm, the expiry
    ''' number, sTTLTerm, the checksum and finally sParamTerm. Data holding any of these characters
    ''' changes the split counts that Validate expects.
    ''' </summary>
    Private sDataDelim As String = Chr(247)
    Private sDataTerm As String = Chr(135)
    Private sTTLTerm As String = Chr(182)
    Private sParamTerm As String = Chr(216)

    ''' <summary>
    ''' Read this only after Validate returns False, because the success path does not write it and
    ''' it can still hold an earlier message.
    ''' </summary>
    Private sValidationStatus As String = ""
    Private exLastError As Exception = Nothing

#End Region

#Region "Methods and Routines"

    Public Property ValidationStatus() As String
        Get
            Return sValidationStatus
        End Get
        Set(ByVal value As String)
            sValidationStatus = value
        End Set
    End Property

    Public Property LastError() As System.Exception
        Get
            Return exLastError
        End Get
        Set(ByVal value As System.Exception)
            exLastError = value
        End Set
    End Property

    ''' <summary>
    ''' Removing the key first makes a repeated key overwrite the old value instead of throwing from
    ''' Dictionary.Add.
    ''' </summary>
    Public Sub AddParam(ByVal sKey As String, ByVal sValue As String)
        If cParams.ContainsKey(sKey) Then
            cParams.Remove(sKey)
        End If
        cParams.Add(sKey, sValue)
    End Sub

    ''' <summary>
    ''' A missing key and a key stored with an empty value both return an empty string.
    ''' </summary>
    Public Function GetParam(ByVal sKey As String) As String
        If cParams.ContainsKey(sKey) Then
            Return cParams.Item(sKey)
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' The default date acts as "no TTL given" and becomes today plus two days, so that exact date
    ''' can never be requested.
    ''' </summary>
    Public Function EncryptParams(Optional ByVal TTL As DateTime = #12/31/9999#) As String
        Dim iCRC As Integer = 0
        Dim cItem As KeyValuePair(Of String, String)
        Dim objRC4 As New RC4Crypt
        Dim iPtr As Integer
        Dim dTTL As DateTime
        If TTL = #12/31/9999# Then
            dTTL = System.DateTime.Today.AddDays(2)
        Else
            dTTL = TTL
        End If

        sParamString = ""
        ' Each pair is written followed by sDataDelim, the last pair included, in Dictionary
        ' enumeration order.
        For Each cItem In cParams
            sParamString &= cItem.Key & "=" & cItem.Value & sDataDelim
        Next
        sParamString = sParamString.Left(sParamString.Length - 1)
        ' ToOADate gives days since 12/30/1899 as a Double, which is turned into text using the
        ' current culture.
        sParamString = sParamString & sDataTerm & dTTL.ToOADate & sTTLTerm
        ' The checksum sums every character code up to and including sTTLTerm. For example, the
        ' text "AB" gives 65 + 66 = 131.
        For iPtr = 0 To sParamString.Length - 1
            iCRC += Asc(sParamString.Substring(iPtr, 1))
        Next
        sParamString &= iCRC & sParamTerm
        ' RC4Crypt.Encrypt emits two hex digits per character, so the token is twice the plaintext
        ' length.
        Return objRC4.Encrypt(sParamString, objRC4.EncryptCode)

    End Function

    ''' <summary>
    ''' Checks nest outer to inner, and each failed check drops out of its If blocks to the status
    ''' line just after them.
    ''' </summary>
    Public Function Validate(ByVal sParamString As String) As Boolean
        Try
            Dim sTempMessage As String = ""
            Dim objRC4 As New RC4Crypt
            Dim iCRC As Integer = 0
            ' Because the dictionary is cleared first, after a False result it is either empty or
            ' holds only the pairs added before a failure during refill.
            cParams.Clear()


            Try
                sTempMessage = objRC4.Decrypt(sParamString, objRC4.EncryptCode)
            Catch ex As Exception
                sValidationStatus = "Error Decrypting String"
                Return False
            End Try

            Dim sTempArray() As String
            ' A good plaintext ends with sParamTerm, so it splits into exactly two parts with an
            ' empty second part.
            sTempArray = Split(sTempMessage, sParamTerm)
            If sTempArray.Length = 2 Then
                If sTempArray(1) = "" Then
                    Dim sTempTTL() As String
                    sTempTTL = Split(sTempArray(0), sTTLTerm)
                    If sTempTTL.Length = 2 Then
                        If IsNumeric(sTempTTL(1)) Then
                            Dim iPtr As Integer
                            ' Seeding the sum with sTTLTerm's code puts back the character that
                            ' Split removed, so the result matches the sum EncryptParams took.
                            iCRC = Asc(sTTLTerm)
                            For iPtr = 0 To sTempTTL(0).Length - 1
                                iCRC += Asc(sTempTTL(0).Substring(iPtr, 1))
                            Next
                            If iCRC = CInt(sTempTTL(1)) Then
                                Dim sTTLArray() As String = Split(sTempTTL(0), sDataTerm)
                                If sTTLArray.Length = 2 Then
                                    If IsNumeric(sTTLArray(1)) Then
                                        Dim dTempTTL As DateTime
                                        Try

                                            dTempTTL = DateTime.FromOADate(CDbl(sTTLArray(1)))
                                            ' FromOADate(0) gives 12/30/1899, so a zero serial
                                            ' ends at the Return False below.
                                            If Not dTempTTL = #12/30/1899# Then
                                                ' DateDiff counts days from the TTL to today, so the
                                                ' result is zero or negative while today is on or
                                                ' before the TTL day. For example, a TTL two days
                                                ' ahead gives -2 and passes.
                                                If DateDiff(DateInterval.Day, dTempTTL, System.DateTime.Today) <= 0 Then

                                                    Try
                                                        Dim sTempItems() As String
                                                        sTempItems = Split(sTTLArray(0), sDataDelim)
                                                        Dim iLoop As Integer
                                                        Dim sTempParams() As String
                                                        For iLoop = 0 To sTempItems.Length - 1
                                                            ' With a limit of 2, the split happens at the first
                                                            ' "=" only, so values may contain "=" but keys may
                                                            ' not. Items with no "=" are skipped.
                                                            sTempParams = Split(sTempItems(iLoop), "=", 2)
                                                            If sTempParams.Length = 2 Then
                                                                ' Add throws on a repeated key; the Catch below
                                                                ' reports it, and the earlier pairs stay in the
                                                                ' dictionary.
                                                                cParams.Add(sTempParams(0), sTempParams(1))
                                                            End If
                                                        Next
                                                        Return True
                                                    Catch ex As Exception
                                                        sValidationStatus = "Could not populate collection."
                                                        exLastError = ex
                                                        Return False
                                                    End Try


                                                Else
                                                    sValidationStatus = "Time to live has expired."
                                                    Return False
                                                End If
                                            End If
                                            Return False
                                        Catch ex As Exception
                                            exLastError = ex
                                            sValidationStatus = "Time to live is not a valid date."
                                            Return False
                                        End Try
                                    End If
                                End If
                                sValidationStatus = "Invalid data found during time to live check.."
                                Return False
                            End If
                            sValidationStatus = "CRC check failed."
                            Return False
                        End If
                    End If
                    sValidationStatus = "Invalid data found during string CRC check."
                    Return False
                End If
            End If
            sValidationStatus = "Invalid data found during string terminator check."
            Return False
        Catch ex As Exception
            exLastError = ex
            sValidationStatus = "Unable to validate parameter string."
            Return False
        End Try
    End Function


#End Region
End Class
