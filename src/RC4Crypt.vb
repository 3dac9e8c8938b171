Public Class RC4Crypt
    Public Const EncryptCode As String = "<ENCRYPT_CODE>"
    Public Const EncryptCodeA As String = "<ENCRYPT_CODE_A>"

    Enum RC4EncryptOptions As Integer
        Decrypt = 0
        Encrypt = 1
    End Enum

    Function Encrypt(ByVal pStrMessage As String, ByVal pStrKey As String) As String
        Return RC4(pStrMessage, pStrKey, RC4EncryptOptions.Encrypt)
    End Function

    Function Decrypt(ByVal pStrMessage As String, ByVal pStrKey As String) As String
        Return RC4(pStrMessage, pStrKey, RC4EncryptOptions.Decrypt)
    End Function

    Private Function RC4(ByVal pStrMessage As String, ByVal pStrKey As String, _
        ByVal Crypt As RC4EncryptOptions) As String
        On Error Resume Next

        'Remember our states
        Dim i As Integer, aLngSBox(255) As Long, x As Long, _
            y As Long, aLngKey(255) As Long, lngTemp As Long
        Dim j As Long, k As Long, n As Long, lngHolder As Long
        Dim strTemp As String = "", strOutput As String = ""

        If Len(pStrKey) = 0 Then
            RC4 = ""
            Exit Function
        End If

        If Len(pStrMessage) = 0 Then
            RC4 = ""
            Exit Function
        End If

        'if we are decrypting then convert the incoming data to characters
        'from their hex values
        If Crypt = RC4EncryptOptions.Decrypt Then
            For i = 1 To Len(pStrMessage) Step 2
                strTemp = strTemp & Chr(CByte("&h" & Mid(pStrMessage, i, 2)))
            Next
            pStrMessage = strTemp
            strTemp = ""
        End If

        'get lengths
        j = Len(pStrKey)

        'fill the key array with key values
        For k = 0 To 255
            aLngKey(k) = Asc(Mid(pStrKey, (k Mod j) + 1, 1))
        Next
        'fill sbox array with sequential numbers (0...255)
        For k = 0 To 255
            aLngSBox(k) = k
        Next

        'use the key to mix the sbox array (2 pseudorandoms at work)
        For k = 0 To 255
            y = (y + aLngSBox(k) + aLngKey(k)) Mod 256
            'inline swap
            lngTemp = aLngSBox(k)
            aLngSBox(k) = aLngSBox(y)
            aLngSBox(y) = lngTemp
        Next

        'reset these vars
        k = 0
        y = 0

        'crypt data by identifying each char in message
        'and sbox array
        For x = 1 To Len(pStrMessage)
            'increment k
            k = (k + 1) Mod 256
            'different index
            y = (y + aLngSBox(k)) Mod 256
            'cycle array even though no zero placement
            n = (aLngSBox(k) + aLngSBox(y)) Mod 256
            'swap pseudorandom sboxes
            lngTemp = aLngSBox(k)
            aLngSBox(k) = aLngSBox(y)
            aLngSBox(y) = lngTemp
            'var holds a sbox
            lngHolder = aLngSBox(n)
            'if we are encrypting then convert from character to
            'to its hex equivilant
            If (Crypt = RC4EncryptOptions.Encrypt) Then
                strTemp = Hex$(Asc(Mid(pStrMessage, x, 1)) Xor lngHolder)
                If Len(strTemp) = 1 Then
                    strTemp = "0" & strTemp
                End If
                strOutput = strOutput & strTemp
                'if we are decrypting then just convert the character
                'from its value
            ElseIf (Crypt = RC4EncryptOptions.Decrypt) Then
                strOutput = strOutput & Chr(Asc(Mid(pStrMessage, x, 1)) Xor lngHolder)
            End If
        Next
        'return output
        RC4 = strOutput
    End Function




End Class
