Imports System.Threading

Public Class DormetoNotification
    ''' <summary>
    ''' Plays the exclamation sound, builds the form and runs its display on a new thread, so the
    ''' caller returns at once. durataNotifica is how many milliseconds the fully opened notice
    ''' stays up, 2500 by default.
    ''' </summary>
    Public Shared Sub Notifica(ByVal testo As String, Optional ByVal durataNotifica As Integer = 2500)
        System.Media.SystemSounds.Exclamation.Play()
        Dim n As New NotificationForm(testo)
        Dim t As New Thread(Sub()
                                n.Visible = False
                                n.Show()
                                n.TopMost = True
                                Dim w As Integer = n.Width
                                ' x is the right edge the form keeps while it grows. The form is
                                ' first moved right by its own width, then widened back leftward
                                ' from that edge.
                                Dim x As Integer = n.Location.X + w

                                n.Location = New Point(x, n.Location.Y)

                                n.Invoke(New MethodInvoker(Sub() n.Width = 0))
                                n.Visible = True

                                Dim st As Integer = 40
                                Dim i As Integer = 0
                                ' Grows the width by 40 every 5 ms and moves the left edge so the
                                ' right edge stays at x. For w = 500, i runs 0, 40, ..., 520 in 14
                                ' steps, and the last value is capped at 500.
                                Do While i < w + st
                                    Thread.Sleep(5)
                                    n.Width = i
                                    If n.Width > w Then n.Width = w
                                    n.Location = New Point(x - n.Width, n.Location.Y)
                                    ' This thread runs no message loop of its own, so DoEvents
                                    ' handles paint and click messages during the animation and
                                    ' the wait.
                                    System.Windows.Forms.Application.DoEvents()
                                    i += st
                                Loop
                                ' Waiting on a helper thread while pumping messages keeps the
                                ' notice responsive. A click can close it earlier through
                                ' ClickAction.
                                Dim sleep As New Thread(Sub() Thread.Sleep(durataNotifica)) 'pausa quanto dura la notifica
                                sleep.Start()
                                Do While sleep.IsAlive
                                    System.Windows.Forms.Application.DoEvents()
                                Loop
                                n.Close()
                            End Sub)
        t.Start()
    End Sub
    ''' <summary>
    ''' Borderless 500 by 100 form with a fixed 30-pixel title row above a message row that fills
    ''' the rest.
    ''' </summary>
    Private Class NotificationForm
        Inherits Form
        Public Sub New(ByVal testo As String)
            Me.Font = New Font("Calibri", 9)
            Me.Size = New Size(500, 100)
            Me.StartPosition = FormStartPosition.Manual
            Me.FormBorderStyle = FormBorderStyle.None
            Me.DoubleBuffered = True

            Dim ScreenSize As Point = New Point(System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Width, System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Height)
            ' Places the form at the bottom-right of the primary working area, 50 pixels above its
            ' bottom. For a 1920 by 1040 area, the form lands at (1420, 890).
            Me.Location = New Point(ScreenSize.X - Me.Width, ScreenSize.Y - Me.Height - 50)

            Dim Table As New TableLayoutPanel
            Table.MinimumSize = Me.Size
            Table.ColumnCount = 1
            Table.RowCount = 2
            Table.RowStyles.Clear()
            Table.RowStyles.Add(New RowStyle(SizeType.Absolute, 30))
            Table.RowStyles.Add(New RowStyle(SizeType.Percent, 100))
            Table.Margin = New System.Windows.Forms.Padding(0)
            Table.CellBorderStyle = TableLayoutPanelCellBorderStyle.Single
            Dim Title As New Label
            Title.Text = "DormeTo Software"
            Title.BackColor = Color.CornflowerBlue
            Title.ForeColor = Color.White
            Title.TextAlign = ContentAlignment.MiddleLeft
            Title.Padding = New System.Windows.Forms.Padding(5)
            Title.Margin = New System.Windows.Forms.Padding(0)
            Table.Controls.Add(Title, 0, 0)
            Title.Dock = DockStyle.Fill

            Dim Messaggio As New Label
            Messaggio.Text = testo
            Messaggio.Padding = New System.Windows.Forms.Padding(10)
            Messaggio.TextAlign = ContentAlignment.MiddleLeft
            Table.Controls.Add(Messaggio, 0, 1)
            Messaggio.Dock = DockStyle.Fill

            Me.Controls.Add(Table)
            Table.Dock = DockStyle.Fill

            'un click sul controllo titolo o messaggio chiude la finestra della notifica
            AddHandler Title.Click, AddressOf ClickAction
            AddHandler Messaggio.Click, AddressOf ClickAction
        End Sub

        Private Sub ClickAction(ByVal sender As Object, ByVal e As System.EventArgs)
            Me.Close()
        End Sub
    End Class
End Class
