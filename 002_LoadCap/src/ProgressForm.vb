' Modal dialog that shows download progress and lets the user cancel. The caller takes Token
' before starting the download, then pushes updates through ReportProgress and MarkComplete. Those
' updates may come from worker threads, so they are re-posted to the UI thread with BeginInvoke.
' The cancel button, or Esc, cancels the token source the form owns. All texts come from
' UpdaterStrings.Tr in the current language.
Imports System.Threading
Imports Dormeto.Updater
Imports Dormeto.Translation

''' <summary>
''' Finestra modale di avanzamento del download degli aggiornamenti.
''' </summary>
Friend Class ProgressForm

  ''' <summary>
  ''' Created once per form; only OnCancelClicked cancels it.
  ''' </summary>
  Private ReadOnly _cts As CancellationTokenSource

  Public ReadOnly Property Token() As CancellationToken
    Get
      Return _cts.Token
    End Get
  End Property

  Public Sub New()
    _cts = New CancellationTokenSource()
    BuildUi()
  End Sub

  Private Sub BuildUi()
    Dim lang = CurrentLanguage()
    Text = UpdaterStrings.Tr("Scarica aggiornamenti", lang)

    ClientSize = New Size(500, 140)
    FormBorderStyle = FormBorderStyle.FixedDialog
    MaximizeBox = False
    MinimizeBox = False
    StartPosition = FormStartPosition.CenterScreen
    ShowInTaskbar = True

    _statusLabel = New Label() With {
      .Location = New Point(12, 12),
      .Size = New Size(476, 20),
      .AutoEllipsis = True,
      .Text = UpdaterStrings.Tr("Download in corso...", lang)
    }

    _progressBar = New ProgressBar() With {
      .Location = New Point(12, 38),
      .Size = New Size(476, 22),
      .Style = ProgressBarStyle.Continuous,
      .Minimum = 0,
      .Maximum = 100
    }

    _detailLabel = New Label() With {
      .Location = New Point(12, 66),
      .Size = New Size(476, 20),
      .Text = String.Empty
    }

    ' Because DialogResult is Cancel, a click also closes the modal dialog, besides running
    ' OnCancelClicked.
    _cancelButton = New Button With {
      .Text = UpdaterStrings.Tr("Annulla", lang),
      .Location = New Point(403, 100),
      .Size = New Size(85, 28),
      .DialogResult = DialogResult.Cancel
    }
    AddHandler _cancelButton.Click, AddressOf OnCancelClicked

    CancelButton = _cancelButton

    Controls.AddRange(New Control() {_statusLabel, _progressBar, _detailLabel, _cancelButton})
  End Sub

  Protected Overrides Sub OnShown(e As EventArgs)
    MyBase.OnShown(e)
    ' Setting TopMost briefly pulls the window in front of other windows. Clearing it afterwards
    ' stops the window from staying above all of them.
    TopMost = True
    Activate()
    BringToFront()
    TopMost = False
  End Sub

  Private Sub OnCancelClicked(sender As Object, e As EventArgs)
    _cancelButton.Enabled = False
    _statusLabel.Text = UpdaterStrings.Tr("Annullamento in corso...", CurrentLanguage())
    _cts.Cancel()
  End Sub

  Public Sub ReportProgress(progress As DownloadProgress)
    If IsDisposed Then Return

    If InvokeRequired Then
      Try
        ' Calls itself again on the UI thread. Errors from BeginInvoke are swallowed, for example
        ' when the window closes between the check and the call.
        BeginInvoke(New Action(Sub() ReportProgress(progress)))
      Catch
      End Try
      Return
    End If

    Dim lang = CurrentLanguage()
    _statusLabel.Text = String.Format(
      UpdaterStrings.Tr("Download: {0}", lang),
      progress.CurrentFile)

    If progress.BytesTotal > 0 Then
      ' Integer percent capped at 100; for example, 512 of 2048 bytes gives 25. When the total is
      ' 0 the bar keeps its last value.
      _progressBar.Value = CInt(Math.Min(100L, progress.BytesDone * 100L \ progress.BytesTotal))
    End If

    _detailLabel.Text = String.Format(
      UpdaterStrings.Tr("{0}/{1} file - {2} / {3}", lang),
      progress.FilesDone, progress.FilesTotal, FormatBytes(progress.BytesDone), FormatBytes(progress.BytesTotal))
  End Sub

  Public Sub MarkComplete()
    If IsDisposed Then Return
    If InvokeRequired Then
      BeginInvoke(New Action(AddressOf MarkComplete))
      Return
    End If
    _statusLabel.Text = UpdaterStrings.Tr("Download completato.", CurrentLanguage())
    _progressBar.Value = 100
    _cancelButton.Enabled = False
  End Sub

  Private Shared Function CurrentLanguage() As String
    Try
      Return ClassTranslate.Translate().CurrentLanguage
    Catch
      ' Falls back to Italian when the translation lookup throws.
      Return "IT"
    End Try
  End Function

  ''' <summary>
  ''' Uses the largest unit the value reaches; for example, 1536 bytes gives 1.5 KB.
  ''' </summary>
  Private Shared Function FormatBytes(bytes As Long) As String
    If bytes < 1024 Then Return String.Format("{0} B", bytes)
    If bytes < 1024 * 1024 Then Return String.Format("{0:0.0} KB", bytes / 1024.0)
    If bytes < 1024L * 1024 * 1024 Then Return String.Format("{0:0.0} MB", bytes / (1024.0 * 1024))
    Return String.Format("{0:0.00} GB", bytes / (1024.0 * 1024 * 1024))
  End Function

End Class
