' A tray-resident form that runs a rank check for the user's saved listing account, starts one
' automatically and repeats it once 24 hours have passed. On load it needs a connection and an
' up-to-date version, imports credentials from a settings file, then defers command-line handling
' until the form has been shown. The timer t schedules the checks: it fires after 2 seconds at
' startup, then hourly once a check finishes, and starts a check when LastRankCheck is at least 24
' hours old. A browser window runs on its own STA thread, which polls the shared sWBCommand string
' that the menu handlers write.
Imports System
Imports System.Windows
Imports System.Windows.Forms
Imports System.Diagnostics
Imports System.Threading
Imports System.Timers
Imports System.Web.Services
Imports System.Security.Cryptography
Imports Microsoft.Win32
Imports System.IO

Public Class MainMenu

    Dim ClosingForm As Boolean = False
    ''' <summary>
    ''' Must be set True before any Application.Exit, otherwise the user-closing path in FormClosing
    ''' only hides the form.
    ''' </summary>
    Dim OK2Close As Boolean = False
    Dim sAppVersion As String = ""

    ''' <summary>
    ''' Runs at 2000 ms from ProcessArgs, then at 3600000 ms (one hour) after each finished check,
    ''' and is disabled while a check is being started.
    ''' </summary>
    Private WithEvents t As New System.Windows.Forms.Timer

    Private rdpProcess As Process

    Dim UserName As String = "YOUR_USERNAME"
    Dim Password As String = "YOUR_PASSWORD"
    Dim DictThread As New Dictionary(Of String, Thread)
    Private tBrowser As Thread
    Private wb As Browser
    Dim bExitBrowser As Boolean = False
    ''' <summary>
    ''' Written by the menu handlers on the UI thread, then read and reset to empty by the browser
    ''' thread on each pass of its loop; empty means no command is pending.
    ''' </summary>
    Dim sWBCommand As String = ""
    ''' <summary>
    ''' A System.Timers timer raises Elapsed on a thread-pool thread, not on the UI thread.
    ''' </summary>
    Private WithEvents tUpdate As New Timers.Timer
    Delegate Sub SafeSetUpdateInterval(ByVal i As Integer)
    Dim objSync As New Object
    Dim bRankInProgress As Boolean = False
    Dim WithEvents RankCheck As GoogleRankChecker
    ''' <summary>
    ''' Starts far in the past, so the first tick after startup always sees more than 24 hours and
    ''' starts a check.
    ''' </summary>
    Dim LastRankCheck As Date = #1/1/1980 8:00:00 AM#

    Private Sub MainMenu_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Mono raises Load again each time ShowInTaskbar re-creates the window: start only once.
        If sAppVersion <> "" Then Exit Sub

        sAppVersion = My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor.ToString("00") & "." & _
                                       My.Application.Info.Version.Build.ToString("00") & "." & My.Application.Info.Version.Revision.ToString("00")

        niSecurei2.Text = My.Settings.ProductName

        ' Check for up-to-date version:
        Dim dlu As New DownloadUpdate
        If dlu.IsConnectionAvailable Then 'True = verified
            If dlu.NeedsUpdate(False) Then
                MessageBox.Show(My.Settings.ProductName & " needs to update before you can check ranking.", My.Settings.ProductLabel, MessageBoxButtons.OK, MessageBoxIcon.Information)
                OK2Close = True

                ' The early exit leaves the form running only if the update download does not
                ' report success.
                DownloadUpdate()
                Exit Sub
            End If

            CheckForFile()

            Dim Command As String
            Command = Interaction.Command()
            ' Runs once Show has ended, as a window hidden while it is being shown appears anyway.
            Me.BeginInvoke(New Action(Of String)(AddressOf ProcessArgs), Command.ToLower)

            GlobalSettings.StartBrowserAt = Now

            Thread.CurrentThread.Name = "Main Thread"
        Else
            MessageBox.Show(My.Settings.ProductName & " needs an internet connection to check ranking.", My.Settings.ProductLabel, MessageBoxButtons.OK, MessageBoxIcon.Information)
            OK2Close = True
            Application.Exit()
        End If

    End Sub

    ''' <summary>
    ''' Expects the file to hold "username|encrypted password"; arr(1) is the text between the first
    ''' and second '|', so anything after a second '|' is ignored. A file with no '|' is left
    ''' unused, and a valid one overwrites the saved settings on every launch.
    ''' </summary>
    Sub CheckForFile()
        If System.IO.File.Exists(Application.StartupPath & "\Settings.txt") Then
            Dim fstream As New StreamReader(Application.StartupPath & "\Settings.txt")
            Dim str As String = fstream.ReadToEnd
            If str.Length > 0 AndAlso str.Contains("|") Then
                Dim arr() As String = str.Split(CChar("|"))
                Dim rc4 As New RC4Crypt
                My.Settings.NORVOVIOUserName = arr(0)
                My.Settings.NORVOVIOPassword = rc4.Decrypt(arr(1), "YOUR_SETTINGS_KEY")
                My.Settings.Save()
            End If
            fstream.Close()
        End If
    End Sub

    Private Sub MainMenu_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Only a close started by the user is turned into a hide; shutdown, Application.Exit and
        ' other close reasons pass through.
        If Not OK2Close AndAlso e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            HideMe()
        End If
    End Sub

    Private Sub cmLiveUpdate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmLiveUpdate.Click
        DownloadUpdate()
    End Sub

    Private Sub t_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles t.Tick
        ' Because of Math.Abs the order of the dates does not matter. Example: a check finishes at
        ' 10:00 and the hourly ticks skip until the hour difference reaches 24.
        If Math.Abs(DateDiff(DateInterval.Hour, Now, LastRankCheck)) >= 24 Then
            ' Disabled before starting, so no second tick fires while the login dialog or the
            ' start of the checker is still running; only RankCheckFinished enables it again.
            t.Enabled = False
            BeginRankChecking()
        End If
    End Sub

#Region " Public Menu Commands "
    Private Sub cmAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmAbout.Click
        ShowAbout()
    End Sub

    Private Sub mmAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mmAbout.Click
        ShowAbout()
    End Sub

    Private Sub cmExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmExit.Click
        OK2Close = True
        Application.Exit()
    End Sub

#End Region

#Region " OK2Close Menu Commands "
    Private Sub mmSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        OpenNORVOVIOLogin()
    End Sub

    Private Sub cmSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmSettings.Click
        OpenNORVOVIOLogin()
    End Sub

    Private Sub cmHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmHelp.Click
        OpenHelp()
    End Sub

#End Region

    ''' <summary>
    ''' Receives the command line already lower-cased, and the first switch that matches wins. Only
    ''' /startup, or no recognised switch, arms the 2-second timer, so /hide, /show and /help never
    ''' start a check on their own.
    ''' </summary>
    Friend Sub ProcessArgs(ByVal s As String)
        SetTrayIcon()

        If s.Contains("/hide") OrElse s.Contains("/tray") Then
            HideMe()
        ElseIf s.Contains("/show") Then
            ShowMe()
        ElseIf s.Contains("/help") Then
            OpenHelp()
        ElseIf s.Contains("/startup") Then
            HideMe()
            t.Interval = 2000
            t.Enabled = True
        Else
            HideMe()
            t.Interval = 2000
            t.Enabled = True
        End If
    End Sub

#Region " Menu Item Commands "

    Sub OpenHelp()
        Process.Start("http://www.rankhelpsite.example/includes/rankcheckerhelp.htm")
    End Sub

    Private Sub DownloadUpdate(Optional ByVal UseBeta As Boolean = False)
        Dim du As New DownloadUpdate
        ' The application exits only when the downloader reports success, with OK2Close set first
        ' so FormClosing lets it close.
        If du.DownloadUpdate(UseBeta) Then
            OK2Close = True
            Application.Exit()
        End If
    End Sub

    Private Sub AuthenticationMessage(ByVal MessageText As String, ByVal MessageTitle As String, ByVal Icon As ToolTipIcon)
        niSecurei2.ShowBalloonTip(5000, MessageTitle, MessageText, Icon)
    End Sub

    Public Sub HideMe()
        ' The taskbar entry is dropped before the window is hidden, so the form stays reachable
        ' only through the tray icon.
        Me.ShowInTaskbar = False
        Me.WindowState = FormWindowState.Minimized
        Me.Visible = False
    End Sub

    Public Sub ShowMe()
        Me.Show()
        Me.ShowInTaskbar = True
        Me.WindowState = FormWindowState.Normal
    End Sub

    Public Sub ShowAbout()
        Dim av As New VersionInfo
        av.ShowDialog()
    End Sub

    ''' <summary>
    ''' The tray text follows bRankInProgress, so this is called again whenever that flag changes;
    ''' DoEvents lets the new text and icon show at once.
    ''' </summary>
    Public Sub SetTrayIcon()
        If bRankInProgress Then
            niSecurei2.Text = My.Settings.ProductName & " is Checking your listing ranks"
        Else : niSecurei2.Text = My.Settings.ProductName & " is idle."
        End If

        Me.Icon = niSecurei2.Icon

        Application.DoEvents()
    End Sub
#End Region

    Public Sub OpenNORVOVIOLogin()
        Dim vmllg As New NORVOVIOLogin
        vmllg.ShowDialog()
    End Sub

#Region "Browser Controls"
    Public Sub StartBrowser()
        Dim StartParams() As Object = {True, "http://www.rankhelpsite.example"}
        ' Allows at most one live browser thread; a call while one is alive does nothing.
        If (tBrowser Is Nothing OrElse Not tBrowser.IsAlive) Then
            tBrowser = New Thread(AddressOf StartBrowserThread)
            tBrowser.IsBackground = True
            tBrowser.Name = "BrowserThread"
            ' WinForms windows need a single-threaded apartment, and IsBackground keeps this
            ' thread from holding the process open at exit.
            tBrowser.TrySetApartmentState(ApartmentState.STA)
            tBrowser.Start(StartParams)
        End If
    End Sub

    ''' <summary>
    ''' This thread has no Application.Run, so the loop pumps its own messages with DoEvents every
    ''' 10 ms. On each pass it handles Close, then Show, then Hide, and it ends when a command
    ''' closes the window or the user disposes it.
    ''' </summary>
    Public Sub StartBrowserThread(ByVal StartParams As Object)
        Try
            wb = New Browser
            wb.Show()
            If Not wb.IsDisposed Then
                wb.Hide()
            End If
            Do While Not bExitBrowser
                Application.DoEvents()
                Thread.Sleep(10)

                If sWBCommand = "Close" Then
                    If Not wb.IsDisposed Then wb.Close()
                    sWBCommand = ""
                    wb = Nothing
                    Exit Do
                End If
                If sWBCommand = "Show" Then
                    If Not wb.IsDisposed Then
                        wb.Show()
                        wb.Opacity = 100
                    End If
                    sWBCommand = ""
                End If
                If sWBCommand = "Hide" Then
                    If Not wb.IsDisposed Then
                        wb.Hide()
                        wb.Opacity = 0
                    End If
                    sWBCommand = ""
                End If

                If wb.IsDisposed Then
                    wb = Nothing
                    Exit Do
                End If
            Loop
            Dim sus As New SafeSetUpdateInterval(AddressOf SetUpdateInterval)
            ' The interval is changed through Invoke, which marshals the call onto the form's UI
            ' thread; 59000 ms is just under a minute.
            Me.Invoke(sus, New Object() {59000})
            GC.Collect()

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Sub SetUpdateInterval(ByVal i As Integer)
        tUpdate.Interval = i
    End Sub

    Private Sub tUpdate_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles tUpdate.Elapsed
        ' Exceptions are swallowed so that a failure to start the browser does not escape the
        ' thread-pool callback.
        Try
            StartBrowser()

        Catch ex As Exception
        End Try
    End Sub

    Private Sub cmOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmOpen.Click

        StartBrowser()

    End Sub

    Private Sub cmClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmClose.Click
        ' If no browser thread is running, the command stays in sWBCommand and is acted on by the
        ' first pass of the next browser thread.
        sWBCommand = "Close"
    End Sub

    Private Sub cmHide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmHide.Click
        sWBCommand = "Hide"
    End Sub

    Private Sub cmShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmShow.Click
        sWBCommand = "Show"
    End Sub
#End Region

#Region "Live Update Page"
    Private Sub mmAbout_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles mmAbout.MouseDown
        ' A right-button double-click on About reveals the otherwise hidden browser and
        ' beta-update menu items.
        If e.Button = Windows.Forms.MouseButtons.Right AndAlso e.Clicks = 2 Then
            cmBrowser.Visible = True
            cmBetaUpdate.Visible = True
        End If
    End Sub


    Private Sub cmBetaUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmBetaUpdate.Click
        DownloadUpdate(True)
    End Sub

#End Region

    Private Sub cmConnectionStatus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ShowMe()
    End Sub

    Private Sub cmCheckRank_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmCheckRank.Click
        BeginRankChecking()
    End Sub

    ''' <summary>
    ''' If either credential is empty, the login dialog opens first, and the check starts only if
    ''' both are set after it closes. While a check is running, another request shows that check's
    ''' progress instead of starting a second checker.
    ''' </summary>
    Sub BeginRankChecking()
        If My.Settings.NORVOVIOUserName = "" OrElse My.Settings.NORVOVIOPassword = "" Then
            Dim VMLl As New NORVOVIOLogin
            VMLl.ShowDialog()
        End If
        If My.Settings.NORVOVIOUserName <> "" AndAlso My.Settings.NORVOVIOPassword <> "" Then
            If Not bRankInProgress Then
                AuthenticationMessage(My.Settings.ProductName & " starting.", My.Settings.ProductLabel, ToolTipIcon.Info)
                bRankInProgress = True
                SetTrayIcon()
                ' Assigning to the WithEvents field moves the Finished and Update handlers onto
                ' the new checker.
                RankCheck = New GoogleRankChecker(My.Settings.NORVOVIOUserName)
                RankCheck.StartProcess()
            Else
                MessageBox.Show(RankCheck.ShowProgress(), "Rank Progress", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
    End Sub

#Region "Events"

    ''' <summary>
    ''' Clears the in-progress flag and records the finish time; the hourly timer then waits until
    ''' LastRankCheck is 24 hours old before it starts the next check.
    ''' </summary>
    Private Sub RankCheck_RankCheckFinished() Handles RankCheck.RankCheckFinished
        bRankInProgress = False
        SetTrayIcon()
        Dim sPOST As String
        Dim pc As New ParamCypher
        pc.AddParam("UN", My.Settings.NORVOVIOUserName)
        pc.AddParam("PW", My.Settings.NORVOVIOPassword)
        sPOST = pc.EncryptParams(Today)

        LastRankCheck = Now
        t.Interval = 3600000
        t.Enabled = True
    End Sub

    Private Sub RankCheck_RankCheckUpdate(ByVal Current As Integer, ByVal Total As Integer) Handles RankCheck.RankCheckUpdate
        ' Current is zero-based, so Current 0 with Total 5 shows "checking 1 of 5 listings".
        AuthenticationMessage(My.Settings.ProductName & " is checking " & _
                              Current + 1 & " of " & Total & " listings.", _
                              My.Settings.ProductLabel, ToolTipIcon.Info)

    End Sub
#End Region

End Class
