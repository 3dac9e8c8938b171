Imports System.IO
Imports System.Net

''' <summary>
''' Downloads files from an FTP server over FtpWebRequest, in binary, and shows the progress in an
''' IProgressBar window (a ShowProgress unless the caller hands one in). Every failure, and a
''' Cancel press, reaches the caller as an exception.
''' </summary>
Public Class FTP

    Private sHost As String
    Private sRemoteFolder As String
    Private sUserName As String
    Private sPassword As String
    Private iPort As Integer
    Private bPassiveMode As Boolean
    Private sProgressCaption As String
    Private sProgressTitle As String
    Private WithEvents oProgress As IProgressBar
    Private bCancelPressed As Boolean = False

    ''' <summary>
    ''' A Nothing Progress is replaced by a new ShowProgress, so later calls need not check it.
    ''' </summary>
    Public Sub New(ByVal Host As String, ByVal RemoteFolder As String, ByVal UserName As String, ByVal Password As String, ByVal Port As Integer, ByVal PassiveMode As Boolean, ByVal ProgressCaption As String, ByVal ProgressTitle As String, ByVal Progress As IProgressBar)
        sHost = Host
        sRemoteFolder = RemoteFolder
        sUserName = UserName
        sPassword = Password
        iPort = Port
        bPassiveMode = PassiveMode
        sProgressCaption = ProgressCaption
        sProgressTitle = ProgressTitle
        If Progress Is Nothing Then Progress = New ShowProgress
        oProgress = Progress
    End Sub

    Public Sub DownloadFile(ByVal RemoteFile As String, ByVal LocalFile As String, ByVal ResumeDownload As Boolean, ByVal RemoteFolder As String, ByVal CanCancel As Boolean, ByVal KeepProgressOpen As Boolean)
        If RemoteFolder = "" Then RemoteFolder = sRemoteFolder
        Dim sAddress As String = "ftp://" & sHost & ":" & iPort & "/"
        If RemoteFolder.Trim("/"c) <> "" Then sAddress &= RemoteFolder.Trim("/"c) & "/"
        sAddress &= RemoteFile

        Dim lOffset As Long = 0
        If ResumeDownload AndAlso File.Exists(LocalFile) Then lOffset = New FileInfo(LocalFile).Length
        ' Reset on each call so that an earlier Cancel does not stop this download.
        bCancelPressed = False
        Try
            Dim lSize As Long
            Using oSizeResponse As WebResponse = CreateRequest(sAddress, WebRequestMethods.Ftp.GetFileSize).GetResponse()
                lSize = oSizeResponse.ContentLength
            End Using

            ' CInt throws OverflowException for a size or offset past Integer.MaxValue, before the
            ' window is shown.
            oProgress.Init(sProgressCaption, sProgressTitle, "Downloading " & RemoteFile, CInt(lSize), CInt(lOffset), CanCancel)
            oProgress.ShowProgress()

            Dim oRequest As FtpWebRequest = CreateRequest(sAddress, WebRequestMethods.Ftp.DownloadFile)
            oRequest.ContentOffset = lOffset
            Using oResponse As WebResponse = oRequest.GetResponse(), _
                  oSource As Stream = oResponse.GetResponseStream(), _
                  oTarget As New FileStream(LocalFile, If(lOffset > 0, FileMode.Append, FileMode.Create), FileAccess.Write)
                Dim aBuffer(8191) As Byte
                ' Counts from the offset: resuming a 10,000-byte file with 4,000 bytes on disk
                ' reports 4,000 up to 10,000, the same range given to Init.
                Dim lDone As Long = lOffset
                Dim iRead As Integer = oSource.Read(aBuffer, 0, aBuffer.Length)
                Do While iRead > 0
                    oTarget.Write(aBuffer, 0, iRead)
                    lDone += iRead
                    oProgress.UpdateProgress("Downloading " & RemoteFile, CInt(lDone))
                    ' Checked after the block is written, so the bytes copied so far stay on disk
                    ' for a later call with ResumeDownload.
                    If bCancelPressed Then Throw New OperationCanceledException("The download was cancelled.")
                    iRead = oSource.Read(aBuffer, 0, aBuffer.Length)
                Loop
            End Using
        Finally
            ' Runs on success, failure and cancel alike.
            If Not KeepProgressOpen Then oProgress.CloseProgress()
        End Try
    End Sub

    Private Function CreateRequest(ByVal Address As String, ByVal Method As String) As FtpWebRequest
        Dim oRequest As FtpWebRequest = CType(WebRequest.Create(Address), FtpWebRequest)
        oRequest.Method = Method
        oRequest.Credentials = New NetworkCredential(sUserName, sPassword)
        oRequest.UsePassive = bPassiveMode
        oRequest.UseBinary = True
        oRequest.Proxy = Nothing
        Return oRequest
    End Function

    Private Sub oProgress_CancelPressed(ByVal Sender As Object, ByVal e As System.EventArgs) Handles oProgress.CancelPressed
        bCancelPressed = True
    End Sub

End Class
