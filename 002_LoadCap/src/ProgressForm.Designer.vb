Partial Friend Class ProgressForm
  Inherits Form

  Private _statusLabel As Label
  Private _detailLabel As Label
  Private _progressBar As ProgressBar
  Private _cancelButton As Button

  Protected Overrides Sub Dispose(disposing As Boolean)
    If disposing Then _cts.Dispose()
    MyBase.Dispose(disposing)
  End Sub

End Class
