''' <summary>
''' Implements a progress window that callers drive through IProgressBar: Init sizes the window for
''' an optional Cancel button and sets the texts and the bar's range, then UpdateProgress moves the
''' bar and the count text. Both call Application.DoEvents so the window repaints and Cancel clicks
''' get handled while the caller's work runs on the same thread. A click sets CancelButtonPressed
''' and raises CancelPressed, and nothing here clears the flag again.
''' </summary>
Public Class ShowProgress
    Implements IProgressBar

#Region "Public interface implementation"

    Private cpea As New EventArgs
    Private bCancelButtonPressed As Boolean = False

    Public Property CancelButtonPressed() As Boolean
        Get
            Return bCancelButtonPressed
        End Get
        Set(ByVal value As Boolean)
            bCancelButtonPressed = value
        End Set
    End Property

    Public Sub Init(ByVal sCaption As String, ByVal sTitle As String, ByVal sProgress As String, ByVal iMax As Integer, ByVal iCurrent As Integer, Optional ByVal CanCancel As Boolean = False) Implements IProgressBar.Init

        'if cancel true, then window's height larger to allow for button
        If CanCancel Then
            Me.Height = 208
            bCancel.Visible = True
        Else
            Me.Height = 168
            bCancel.Visible = False
        End If

        'setup
        Try
            ' Removing before adding stops repeated Init calls from attaching the handler twice,
            ' which would raise CancelPressed twice per click.
            RemoveHandler bCancel.Click, AddressOf bCancel_Click
        Catch ex As Exception
        End Try

        AddHandler bCancel.Click, AddressOf bCancel_Click


        Me.Text = sCaption
        lblTitle.Text = sTitle

        ToolTip1.SetToolTip(lblTitle, lblTitle.Text)
        ToolTip1.SetToolTip(pbProgress, lblTitle.Text)

        lblProgress.Text = sProgress
        pbProgress.Maximum = iMax
        ' The bar starts at the value given here.
        pbProgress.Value = iCurrent

        Application.DoEvents()
    End Sub

    Public Sub UpdateProgress(ByVal sProgress As String, ByVal iCurrent As Integer, Optional ByVal sTitle As String = "") Implements IProgressBar.UpdateProgress
        If sTitle <> "" Then
            lblTitle.Text = sTitle
        End If
        'update
        If iCurrent <= pbProgress.Maximum Then
            lblProgress.Text = sProgress & " (" & iCurrent & " of " & pbProgress.Maximum & ")"
            pbProgress.Value = iCurrent
        Else
            lblProgress.Text = sProgress & " (" & iCurrent & ")"
        End If

        Application.DoEvents()
    End Sub

    Public Event CancelPressed As IProgressBar.CancelPressedEventHandler Implements IProgressBar.CancelPressed

    Private Sub bCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Implements IProgressBar.bCancel_Click
        CancelButtonPressed = True
        RaiseEvent CancelPressed(Me, cpea)
    End Sub

    Public Sub ShowProgress() Implements IProgressBar.ShowProgress
        Me.Show()
    End Sub

    Public Sub HideProgress() Implements IProgressBar.HideProgress
        Me.Hide()
    End Sub

    Public Sub CloseProgress() Implements IProgressBar.CloseProgress
        Me.Close()
    End Sub

#End Region
End Class
