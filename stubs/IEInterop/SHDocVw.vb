' Stand-in for Internet Explorer's COM interop (SHDocVw): a browser that fetches pages with
' WebClient (so it honours http_proxy) and reports DocumentComplete through the calling thread's
' message loop, as Internet Explorer does. Only the members that GoogleRankChecker calls.
Imports System.Net
Imports System.Threading
Imports System.Windows.Forms

Namespace SHDocVw

    Public Enum tagREADYSTATE
        READYSTATE_UNINITIALIZED = 0
        READYSTATE_LOADING = 1
        READYSTATE_LOADED = 2
        READYSTATE_INTERACTIVE = 3
        READYSTATE_COMPLETE = 4
    End Enum

    Public Delegate Sub DWebBrowserEvents2_DocumentCompleteEventHandler(ByVal pDisp As Object, ByRef URL As Object)

    Public Class InternetExplorer

        Public Event DocumentComplete As DWebBrowserEvents2_DocumentCompleteEventHandler

        Private eReadyState As tagREADYSTATE = tagREADYSTATE.READYSTATE_UNINITIALIZED
        Private oDocument As mshtml.HTMLDocument
        Private bQuit As Boolean = False

        Public ReadOnly Property ReadyState() As tagREADYSTATE
            Get
                Return eReadyState
            End Get
        End Property

        Public ReadOnly Property Document() As Object
            Get
                Return oDocument
            End Get
        End Property

        Public Sub Navigate(ByVal URL As String)
            Dim oContext As SynchronizationContext = SynchronizationContext.Current
            If oContext Is Nothing Then oContext = New WindowsFormsSynchronizationContext
            eReadyState = tagREADYSTATE.READYSTATE_LOADING
            Dim sHtml As String = ""
            Try
                Using wc As New WebClient
                    sHtml = wc.DownloadString(URL)
                End Using
            Catch ex As Exception
                ' A page that can't be fetched loads as an empty document, as IE shows its error page.
            End Try
            oContext.Post(AddressOf Complete, New String() {URL, sHtml})
        End Sub

        Private Sub Complete(ByVal State As Object)
            If bQuit Then Exit Sub
            Dim sPage() As String = CType(State, String())
            oDocument = New mshtml.HTMLDocument(sPage(0), sPage(1))
            eReadyState = tagREADYSTATE.READYSTATE_COMPLETE
            Dim oURL As Object = sPage(0)
            RaiseEvent DocumentComplete(Me, oURL)
        End Sub

        Public Sub Quit()
            bQuit = True
            oDocument = Nothing
        End Sub

    End Class

End Namespace
