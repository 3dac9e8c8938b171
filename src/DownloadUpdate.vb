#Region "Imports"

Imports System
Imports System.IO
Imports System.DateTime
Imports DrariTra.Securei2Service
Imports System.Xml.Serialization
Imports System.Text

#End Region


Public Class DownloadUpdate
    Public SOAPSyncURL As String = My.Settings.DrariTra_Securei2Service_Securei2WebService
    Private sPT1 As String = "<PART1_PLACEHOLDER>"
    Private sPT2 As String = "<PART2_PLACEHOLDER>"
    Private sPT3 As String = "<PART3_PLACEHOLDER>"
    Private sqlConnectionString As String = ""
    Private oSOAP As New Securei2WebService
    Private Cookies As New System.Net.CookieContainer

    Public Function DownloadUpdate(Optional UseBeta As Boolean = False) As Boolean
        Try
            Dim oFTP As New FTP(My.Settings.UpdateFTPHost, "", "<FTP_USER>", "<FTP_PASSWORD>", 21, True, "Update " & My.Settings.ProductName, "Download Update Tools", Nothing)
            Dim sBeta As String = ""
            If UseBeta = True Then
                sBeta = "/beta"
            End If
            Dim FileName As String = "DrariTraUpdate.exe"
            Dim FullFilePath As String = My.Application.Info.DirectoryPath & "\" & FileName
            oFTP.DownloadFile(FileName, FullFilePath, False, "", False, False)
            Threading.Thread.Sleep(1000)
            Process.Start(FullFilePath, sBeta)
            Return True

        Catch ex As Exception
            MessageBox.Show("Could not download file: " & ex.Message, "Download Update", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End Try

    End Function

    Public Function GetCurrentVersion(ByVal Beta As Boolean) As String
        Try
            PopulateSOAPHeader()
            Return oSOAP.GetNORVOVIORankCheckerVersion(Beta)
        Catch ex As Exception
            Return "1.11.01.01"
        End Try

    End Function

    Public Function ValidateUserNamePassword(ByVal UserName As String, ByVal Password As String) As Boolean
        Try
            PopulateSOAPHeader()
            Return oSOAP.ValidateUserNamePassword_V1_0(UserName, Password)
        Catch ex As Exception
            Return False
        End Try

    End Function

    Public Function NeedsUpdate(ByVal Beta As Boolean) As Boolean
        Dim CurrentVersion As String = My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor.ToString("00") & "." & My.Application.Info.Version.Build.ToString("00") & "." & My.Application.Info.Version.Revision.ToString("00")
        Dim LiveVersion As String = GetCurrentVersion(Beta)
        If New Version(LiveVersion) > New Version(CurrentVersion) Then
            Return True
        Else
            Return False
        End If

    End Function

    Public Function IsConnectionAvailable() As Boolean
        ' Checks if the connection to the specified URL is available. 
        Dim objRequest As System.Net.WebRequest
        Dim objResponse As System.Net.WebResponse
        Dim objURI As New System.Uri(SOAPSyncURL)

        'Create a request for the URL. 		
        objRequest = System.Net.WebRequest.Create(objURI)
        objRequest.Credentials = GetCredentialCache(SOAPSyncURL)
        Try
            objResponse = objRequest.GetResponse()

            objResponse.Close()
            objRequest = Nothing
            Return True
        Catch ex As Exception
            objRequest = Nothing
            Return False
        End Try
    End Function

#Region "Private Methods"

    Private Function GetPart1() As String
        Dim oRC4Crypt As New RC4Crypt
        Return oRC4Crypt.Decrypt(Me.sPT1, "")
    End Function

    Private Function GetPart2() As String
        Dim oRC4Crypt As New RC4Crypt
        Return oRC4Crypt.Decrypt(Me.sPT2, "")
    End Function

    Private Function GetPart3() As String
        Dim oRC4Crypt As New RC4Crypt
        Return oRC4Crypt.Decrypt(Me.sPT3, "")
    End Function

    Private Function GetCredentialCache(ByVal ws As System.Web.Services.Protocols.SoapHttpClientProtocol) As Net.CredentialCache
        Dim MyCredentialCache As New System.Net.CredentialCache
        Dim MyNetworkCredential As New System.Net.NetworkCredential(GetPart1(), GetPart2(), GetPart3())
        MyCredentialCache.Add(New System.Uri(ws.Url), "NTLM", MyNetworkCredential)
        Return MyCredentialCache
    End Function

    Private Function GetCredentialCache(ByVal URL As String) As Net.CredentialCache
        Dim MyCredentialCache As New System.Net.CredentialCache
        Dim MyNetworkCredential As New System.Net.NetworkCredential(GetPart1(), GetPart2(), GetPart3())
        MyCredentialCache.Add(New System.Uri(URL), "NTLM", MyNetworkCredential)
        Return MyCredentialCache
    End Function
    ''' <summary>
    ''' Populates & sets the URL & Credentials needed for the SOAP Web Service Class
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub PopulateSOAPHeader()
        oSOAP.Url = SOAPSyncURL
        oSOAP.Credentials = GetCredentialCache(oSOAP)
        oSOAP.CookieContainer = Cookies
        oSOAP.Timeout = 600000
    End Sub

#End Region

End Class

''' <summary>
    ''' Holds common extensions to base functions
    ''' </summary>
    ''' <remarks></remarks>
    Module Extensions


        ''' <summary>
        ''' Generates & returns a random number, utilizes a cryptographic 
        ''' hash to increase randomness & set & returns the InputInteger byReference
        ''' </summary>
        ''' <param name="InputInteger">Integer to populate & return</param>
        ''' <param name="MinNumber">Minimum integer to generate</param>
        ''' <param name="MaxNumber">Maximum integer to generate</param>
        ''' <returns>Random integer</returns>
        ''' <remarks></remarks>
        <System.Runtime.CompilerServices.Extension()> _
        Public Function RandomNumber(ByRef InputInteger As Integer, ByVal MinNumber As Integer, Optional ByVal MaxNumber As Integer = Integer.MaxValue - 1) As Integer
            Dim randomNumberGenerator As System.Security.Cryptography.RNGCryptoServiceProvider = New System.Security.Cryptography.RNGCryptoServiceProvider()
            Dim randomBytes(4) As Byte
            randomNumberGenerator.GetBytes(randomBytes)
            randomNumberGenerator.Dispose()
            Dim seed As Integer = BitConverter.ToInt32(randomBytes, 0)
            Dim r As New Random(seed)
            InputInteger = r.Next(MinNumber, MaxNumber + 1)
            Return InputInteger
        End Function


        ''' <summary>
        ''' Returns a boolean specfiying whether or not the integer is even
        ''' </summary>
        ''' <param name="InputInteger">Integer value to parse</param>
        ''' <returns>True or False value specifying even status of input parameter</returns>
        ''' <remarks></remarks>
        <System.Runtime.CompilerServices.Extension()> _
        Public Function IsEven(ByRef InputInteger As Integer) As Boolean
            If InputInteger / 2 = InputInteger \ 2 Then
                IsEven = True
            Else
                IsEven = False
            End If
        End Function

        Public Function LeftNumeric(ByVal StringValue As String) As Integer
            Try
                Dim Res As String = ""
                Dim sStringChecker As Integer
                Dim Ret As Integer = 0

                If StringValue.Length > 0 Then
                    For i As Integer = 0 To StringValue.Length - 1
                        If Integer.TryParse(StringValue.Substring(i, 1), sStringChecker) Then
                            Res &= sStringChecker
                            Ret = CInt(Res)
                        Else
                            Exit For
                        End If
                    Next
                    LeftNumeric = Ret
                    Exit Function
                Else
                    LeftNumeric = 0
                    Exit Function
                End If
            Catch ex As Exception
                LeftNumeric = 0
                Exit Function
            End Try
        End Function

    ''' <summary>
    ''' Converts a value to a String meant for insertion into a SQL
    ''' Command. This Assumes that the value is a string & encapsulates it in single 
    ''' quotes Strings are also tested for vulnerabilities (SQL Injection) 
    ''' & replaced with 2 single quotes. If the value is null, "Null" is returned
    ''' </summary>
    ''' <param name="sValue">Value to convert to SQL String</param>
    ''' <param name="sDelim">String delimiter to use (Optional)</param>
    ''' <returns>String</returns>
    ''' <remarks>1.0.3063.21</remarks>
        <System.Runtime.CompilerServices.Extension()> _
        Public Function ToSQLString(ByVal sValue As Object, Optional ByVal sDelim As String = "", Optional ByVal sDefault As String = "") As String
            If sValue Is DBNull.Value Or sValue Is Nothing Then
                If sDefault = "" Then
                    Return "NULL"
                Else
                    Return sDelim & sDefault.Replace("'", "''") & sDelim
                End If
            ElseIf sValue.ToString = "" Then
                If sDefault = "" Then
                    Return "NULL"
                Else
                    Return sDelim & sDefault.Replace("'", "''") & sDelim
                End If
            Else
                If sValue.GetType.ToString = "System.String" Then
                    sValue = sValue.Replace("'", "''")
                End If
                Return sDelim & sValue & sDelim
            End If

        End Function

        Public Enum LimitTypes
            Custom
            Alpha
            Numeric
            Money
            Alpha_Numeric
            URLSafe
            AlphaSpace
        End Enum
        <System.Runtime.CompilerServices.Extension()> _
        Public Function TryClose(ByRef dr As System.Data.SqlClient.SqlDataReader) As Boolean
            Try
                dr.Close()
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function
        ''' <summary>
        ''' Trims the length of a string
        ''' </summary>
        ''' <param name="Text">Text to trim</param>
        ''' <param name="Length">Max length of string</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <System.Runtime.CompilerServices.Extension()> _
        Public Function TrimTo(ByRef Text As String, ByRef Length As Integer) As String
            Try
                Dim oSB As String = Text
                If Text.Length > Length Then
                    oSB = oSB.Substring(0, (Length - 3)) & "..."
                End If
                Return oSB
            Catch ex As Exception
                Return ""
            End Try
        End Function

        <System.Runtime.CompilerServices.Extension()> _
    Public Function URLClean(ByRef sText As String, Optional URLEncode As Boolean = True) As String

            Try
                sText = sText.ToLower.Replace(" ", "-")
                sText = sText.Replace("/", "")
                sText = sText.Replace("--", "-")
                sText = sText.Replace("#", "no")
                sText = sText.Replace("(", "")
                sText = sText.Replace(")", "")
                sText = sText.Replace("'", "")
                sText = sText.Replace("""", "")
                sText = sText.Replace("--", "-")
            Catch ex As Exception
                sText = ""
            End Try
            Return sText
        End Function

        Public Function URLCleanByVal(ByVal sText As String, Optional URLEncode As Boolean = True) As String

            Try
                sText = sText.ToLower.Replace(" ", "-")
                sText = sText.Replace("/", "")
                sText = sText.Replace("--", "-")
                sText = sText.Replace("#", "no")
                sText = sText.Replace("(", "")
                sText = sText.Replace(")", "")
                sText = sText.Replace("'", "")
                sText = sText.Replace("""", "")
                sText = sText.Replace("--", "-")
            Catch ex As Exception
                sText = ""
            End Try
            Return sText
        End Function

    <System.Runtime.CompilerServices.Extension()> _
    Public Function TrimToSingleSpace(ByRef Text As String) As String
        Try
            Dim sReturn As String = Text
            Do While sReturn.Contains("  ")
                sReturn = sReturn.Replace("  ", " ")
            Loop

            sReturn = Trim(sReturn)

            Return sReturn
        Catch ex As Exception
            Return ""
        End Try
    End Function

        <System.Runtime.CompilerServices.Extension()> _
        Public Function OpenSuccess(ByRef dr As System.Data.SqlClient.SqlDataReader, Optional ByVal ReadMethod As Boolean = False) As Boolean
            If Not dr Is Nothing Then
                If dr.HasRows Then
                    If ReadMethod = True Then
                        dr.Read()
                    End If
                    Return True
                Else
                    Return False
                End If
            Else
                Return False
            End If
        End Function
        <System.Runtime.CompilerServices.Extension()> _
        Public Function Capitalize(ByVal value As String) As String
            If value.Length = 0 Then Return value

            Dim array() As Char = value.ToCharArray()
            array(0) = array(0).ToString.ToUpper
            Return New String(array)
        End Function

        <System.Runtime.CompilerServices.Extension()> _
        Public Function ToTitleCase(ByVal sText As String) As String
            Dim sReturn As String = ""
            sText = Trim(sText)
            If sText.Length > 0 Then
                Dim aSplit() As String = sText.Split(CChar(" "))
                For Each s As String In aSplit
                    If s.Length > 0 Then
                        If sReturn.Length > 0 Then
                            sReturn &= " "
                        End If
                        sReturn &= s.Substring(0, 1).ToUpper
                        If s.Length > 1 Then
                            sReturn &= s.Substring(1).ToLower
                        End If
                    End If
                Next
            End If
            Return sReturn
        End Function
        <System.Runtime.CompilerServices.Extension()> _
        Public Function ContainsOnly(ByVal Text As String, ByVal Type As LimitTypes, Optional ByVal CustomText As String = "") As Boolean
            Dim oString As String = ""
            Text = Text.ToLower
            ContainsOnly = True
            Select Case Type
                Case LimitTypes.Custom
                    oString = CustomText
                Case LimitTypes.Alpha
                    oString = "abcdefghijklmnopqrstuvwxyz"
                Case LimitTypes.Money
                    oString = "0123456789."
                Case LimitTypes.Numeric
                    oString = "0123456789"
                Case LimitTypes.Alpha_Numeric
                    oString = "abcdefghijklmnopqrstuvwxyz0123456789"
                Case LimitTypes.URLSafe
                    oString = "abcdefghijklmnopqrstuvwxyz0123456789.- "
                Case LimitTypes.AlphaSpace
                    oString = "abcdefghijklmnopqrstuvwxyz "
            End Select
            For Each el As Char In Text
                If Not oString.Contains(el) Then
                    ContainsOnly = False
                    Exit For
                End If
            Next
        End Function

        <System.Runtime.CompilerServices.Extension()> _
        Public Function Clean(ByVal Text As String, ByVal Type As LimitTypes, Optional ByVal CustomText As String = "") As String
            Dim oString As String = ""
            Dim oClean As String = ""
            Dim oSingle As String
            Select Case Type
                Case LimitTypes.Custom
                    oString = CustomText
                Case LimitTypes.Alpha
                    oString = "abcdefghijklmnopqrstuvwxyz"
                Case LimitTypes.Money
                    oString = "0123456789."
                Case LimitTypes.Numeric
                    oString = "0123456789"
                Case LimitTypes.Alpha_Numeric
                    oString = "abcdefghijklmnopqrstuvwxyz0123456789"
                Case LimitTypes.URLSafe
                    oString = "abcdefghijklmnopqrstuvwxyz0123456789.- "
                Case LimitTypes.AlphaSpace
                    oString = "abcdefghijklmnopqrstuvwxyz "
            End Select

            Dim chars() As Char
            Dim i As Integer
            chars = Text.ToCharArray
            For i = 0 To chars.Length - 1
                oSingle = chars(i)
                If oString.Contains(oSingle.ToLower) Then
                    oClean &= oSingle
                End If
            Next

            Return oClean
        End Function

        ''' <summary>
        ''' Returns a standard VB String array from the parameters passed
        ''' </summary>
        ''' <param name="Expression">The string Expression to Delimit (Split)</param>
        ''' <param name="Delimiter">[Optional]</br> 
        ''' This String Expression represents the LookUp value for parsing, if this is Null or ="" Then
        ''' it is not used</param>
        ''' <param name="Limit">[Optional]</br>This Integer specifies the limit of Items to add to the array. 
        ''' if ommitted, or -1 is passed, no limit is applied.</br>
        ''' There are no reserve items added ass there are in VB.Strings.Split</param>
        ''' <param name="Compare">[Optional]</br> This Specifies the method of comparison to use to look for the
        ''' Delimiter Expression
        ''' <ul>
        ''' <li>Text</li>
        ''' <li>Binary</li>
        ''' </ul>
        ''' </param>
        ''' <returns>String Array</returns>
        <Runtime.CompilerServices.Extension()> _
        Public Function VBSplit(ByVal Expression As String, Optional ByVal Delimiter As String = "", Optional ByVal Limit As Integer = -1, Optional ByVal Compare As CompareMethod = CompareMethod.Binary) As String()
            Return Split(Expression, Delimiter, Limit, Compare)
        End Function
        ''' <summary>
        ''' Replaces a set value(s) with a new one. This version of replace is different from .Net's in that this method
        ''' does not return Nothing. Any null return automatically becomes "" (Empty String Expression)
        ''' </summary>
        ''' <param name="Expression">The string Expression to perform the Replacement on</param>
        ''' <param name="Find">[Required]</br>Specifies the string to find
        ''' </param>
        ''' <param name="Replacement">[Required]</br>Specifies the string to replace the pattern found with
        ''' </param>
        ''' <param name="Start">[Optional - Default 1]</br>The substring in the <b>Expression</b> to begin looking for
        ''' the <b>Find</b> value.</param>
        ''' <param name="Count">[Optional - Default -1]</br>This specifies the count of times to replace the <b>Find</b>
        ''' within the <b>Expression</b>. If the Default value of -1 is passed the <b>Find</b> 
        ''' value is replaced throughout.</param>
        ''' <param name="Compare">[Optional - Default Binary]</br>Specifies the method of comparison to perform the match with
        ''' <ul>
        ''' <li>Text</li>
        ''' <li>Binary</li>
        ''' </ul>
        ''' </param>
        ''' <returns>String Expression</returns>
        <Runtime.CompilerServices.Extension()> _
        Public Function VBReplace(ByVal Expression As String, ByVal Find As String, ByVal Replacement As String, Optional ByVal Start As Integer = 1, Optional ByVal Count As Integer = -1, Optional ByVal Compare As CompareMethod = CompareMethod.Binary) As String
            Dim oReturn As String = Replace(Expression, Find, Replacement, Start, Count, Compare)
            If oReturn Is Nothing Then Return ""
            Return oReturn
        End Function
        <Runtime.CompilerServices.Extension()> _
        Public Function Left(ByVal Text As String, ByVal Size As Integer) As String
            If Text.Length > Size Then
                Text = Text.Substring(0, Size)
            End If
            Return Text
        End Function

        <Runtime.CompilerServices.Extension()> _
        Public Function Right(ByVal Text As String, ByVal Size As Integer) As String
            If Text.Length > Size Then
                Text = Text.Substring(Text.Length - Size, Size)
            End If
            Return Text
        End Function
    End Module
