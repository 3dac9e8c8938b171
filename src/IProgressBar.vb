''' <summary>
''' Progress window contract: callers Init with maximum and current values, then UpdateProgress as
''' work advances; cancellation, allowed only when CanCancel is True, is reported through
''' CancelPressed.
''' </summary>
Public Interface IProgressBar

    Event CancelPressed(ByVal Sender As Object, ByVal e As EventArgs)
    Sub Init(ByVal sCaption As String, ByVal sTitle As String, ByVal sProgress As String, ByVal iMax As Integer, ByVal iCurrent As Integer, Optional ByVal CanCancel As Boolean = False)
    Sub UpdateProgress(ByVal sProgress As String, ByVal iCurrent As Integer, Optional ByVal sTitle As String = "")
    Sub bCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    Sub ShowProgress()
    Sub HideProgress()
    Sub CloseProgress()

End Interface
