Imports System.Configuration
Imports System.Diagnostics
Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>All the tests share one window thread, ended when the last of them has run.</summary>
<CollectionDefinition("Windows")>
Public Class WindowThread
    Implements ICollectionFixture(Of WindowThread), IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        Ui.EndUi()
    End Sub
End Class

''' <summary>
''' Runs window tests on a thread of their own, pumps their messages with a time limit, and answers
''' the windows that they open.
''' </summary>
Public Module Ui

    ''' <summary>
    ''' Points the program's settings at the stand-ins, as DrariTra.exe.config does for the program:
    ''' Mono's settings provider reads no config file in the test domain.
    ''' </summary>
    Public Sub UseStandIns()
        Static bDone As Boolean
        If bDone Then Exit Sub
        bDone = True
        Dim oSection As ClientSettingsSection = CType(ConfigurationManager.GetSection("applicationSettings/DrariTra.My.MySettings"), ClientSettingsSection)
        For Each oSetting As SettingElement In oSection.Settings
            Global.DrariTra.My.MySettings.Default(oSetting.Name) = oSetting.Value.ValueXml.InnerText
        Next
    End Sub

    ''' <summary>Runs Body with the program's setting Name set to Value, then sets it back.</summary>
    Public Sub WithSetting(ByVal Name As String, ByVal Value As String, ByVal Body As Action)
        Dim oSettings As Global.DrariTra.My.MySettings = Global.DrariTra.My.MySettings.Default
        Dim oKept As Object = oSettings(Name)
        oSettings(Name) = Value
        Try
            Body()
        Finally
            oSettings(Name) = oKept
        End Try
    End Sub

    Private ReadOnly oWork As New Concurrent.BlockingCollection(Of Action)
    Private oUiThread As Thread
    Private ReadOnly oTimers As New List(Of Windows.Forms.Timer)
    Private ReadOnly oAnswered As New List(Of Form)

    ''' <summary>
    ''' Runs Body on the one window thread of the tests (Mono marshals every WinForms
    ''' synchronization context to the first thread that made one), failing after the time limit.
    ''' </summary>
    Public Sub RunOnUi(ByVal Body As Action, Optional ByVal Seconds As Integer = 90)
        If oUiThread Is Nothing Then
            oUiThread = New Thread(Sub()
                                       SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext)
                                       For Each oBody As Action In oWork.GetConsumingEnumerable
                                           oBody()
                                       Next
                                   End Sub)
            oUiThread.SetApartmentState(ApartmentState.STA)
            oUiThread.IsBackground = True
            oUiThread.Start()
        End If
        Dim oError As Exception = Nothing
        Dim oDone As New ManualResetEvent(False)
        oWork.Add(Sub()
                      Try
                          Body()
                      Catch ex As Exception
                          oError = ex
                      End Try
                      Try
                          oTimers.ForEach(Sub(t) t.Dispose())
                          oTimers.Clear()
                          ' Dialogs that the program leaves undisposed would hang Mono's finalizer in GDI+.
                          oAnswered.ForEach(Sub(f) f.Dispose())
                          oAnswered.Clear()
                          ' Takes the quit message that Application.Exit leaves, so the next test's windows open.
                          Application.DoEvents()
                      Catch ex As Exception
                          If oError Is Nothing Then oError = ex
                      End Try
                      oDone.Set()
                  End Sub)
        If Not oDone.WaitOne(Seconds * 1000) Then Throw New TimeoutException("The window test did not end in " & Seconds & " s.")
        If oError IsNot Nothing Then Throw New Exception(oError.ToString, oError)
    End Sub

    Public Sub EndUi()
        ' Finalizes what the program leaves undisposed (its tray icons) while the window thread still
        ' pumps, since Mono's finalizers hang once the domain unloads.
        Dim oCollect As New Thread(Sub()
                                       GC.Collect()
                                       GC.WaitForPendingFinalizers()
                                   End Sub)
        RunOnUi(Sub()
                    oCollect.Start()
                    PumpUntil(Function() Not oCollect.IsAlive, 20)
                End Sub)
        oWork.CompleteAdding()
        If oUiThread IsNot Nothing Then oUiThread.Join(10000)
    End Sub

    ''' <summary>Waits, without pumping, until Condition holds; False when the time runs out.</summary>
    Public Function Wait(ByVal Condition As Func(Of Boolean), ByVal Seconds As Double) As Boolean
        Dim EndTime As Date = Now.AddSeconds(Seconds)
        Do Until Condition()
            If Now > EndTime Then Return False
            Thread.Sleep(200)
        Loop
        Return True
    End Function

    ''' <summary>What an X11 tool (xwininfo, x11-utils) prints about the display.</summary>
    Public Function X11(ByVal Tool As String, ByVal Arguments As String) As String
        Dim oInfo As New ProcessStartInfo(Tool, Arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True}
        Using oTool As Process = Process.Start(oInfo)
            Dim sOut As String = oTool.StandardOutput.ReadToEnd
            oTool.WaitForExit()
            Return sOut
        End Using
    End Function

    ''' <summary>Pumps this thread's messages until Condition holds; False when the time runs out.</summary>
    Public Function PumpUntil(ByVal Condition As Func(Of Boolean), Optional ByVal Seconds As Double = 30) As Boolean
        Dim EndTime As Date = Now.AddSeconds(Seconds)
        Do Until Condition()
            If Now > EndTime Then Return False
            Application.DoEvents()
            Thread.Sleep(10)
        Loop
        Return True
    End Function

    ''' <summary>Each time a window of type T opens on this thread, runs Answer on it once.</summary>
    Public Sub WhenOpen(Of T As Form)(ByVal Answer As Action(Of T))
        Dim oSeen As New List(Of Form)
        Dim oTimer As New Windows.Forms.Timer With {.Interval = 100}
        AddHandler oTimer.Tick, Sub()
                                    For Each f As T In Application.OpenForms.OfType(Of T).ToList
                                        If f.Visible AndAlso Not f.InvokeRequired AndAlso Not oSeen.Contains(f) Then
                                            oSeen.Add(f)
                                            oAnswered.Add(f)
                                            Answer(f)
                                        End If
                                    Next
                                End Sub
        oTimers.Add(oTimer)
        oTimer.Start()
    End Sub

    ''' <summary>Closes each message box that opens on this thread and keeps its text.</summary>
    Public Function AnswerMessageBoxes() As List(Of String)
        Dim oTexts As New List(Of String)
        WhenOpen(Of Form)(Sub(f)
                              Dim oText As FieldInfo = f.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                              If oText Is Nothing Then Exit Sub
                              oTexts.Add(CStr(oText.GetValue(f)))
                              f.DialogResult = DialogResult.OK
                          End Sub)
        Return oTexts
    End Function

End Module
