' A banner panel for one product. The constructor asks Maintenance for the remaining days and the
' localized text, picks amber or red colors depending on whether the days are at most zero, and
' lays out an icon, the text, a renew button and a close button in a four-column table. The close
' button records the current milestone through MarkDismissed and then detaches and disposes the
' panel. OnPaint draws a left accent strip and a bottom border line, both scaled to the screen DPI
' by a local helper.
Option Explicit On

Imports System
Imports System.Drawing
Imports System.Windows.Forms

Namespace DormetoMaintenance
''' <summary>
''' Banner dismissibile contestuale al prodotto: la chiusura viene segnata nel registry
''' per il milestone corrente. Alla scadenza diventa "scaduto" (rosso).
''' </summary>
Public Class MaintenanceInfoBar
    Inherits Panel

    ''' <summary>
    ''' This height is in logical units at 96 DPI and is rescaled once the handle exists.
    ''' </summary>
    Private Const AltezzaPannello As Integer = 46
    Private Const LarghezzaStrisciaSinistra As Integer = 4

    ' Toni modernized in stile banner warning (sfondo chiaro, barra accent scura e bordo inferiore)
    Private Shared ReadOnly ColoreFondoBase As Color = Color.FromArgb(255, 244, 206)
    Private Shared ReadOnly ColoreAccentBase As Color = Color.FromArgb(202, 128, 0)
    Private Shared ReadOnly ColoreBordoBase As Color = Color.FromArgb(246, 224, 150)

    Private Shared ReadOnly ColoreFondoScad As Color = Color.FromArgb(253, 231, 233)
    Private Shared ReadOnly ColoreAccentScad As Color = Color.FromArgb(196, 43, 28)
    Private Shared ReadOnly ColoreBordoScad As Color = Color.FromArgb(240, 199, 203)

    Private Shared ReadOnly ColoreTestoNormale As Color = Color.FromArgb(32, 31, 30)
    Private Shared ReadOnly ColoreTestoSecondario As Color = Color.FromArgb(66, 66, 66)

    ''' <summary>
    ''' The product key and expiry are kept for the close handler, which works out the milestone
    ''' again at click time.
    ''' </summary>
    Private ReadOnly _chiaveChiave As String
    Private ReadOnly _scadenza As Date
    Private ReadOnly _accentColor As Color
    Private ReadOnly _borderColor As Color

    Public Sub New(ByVal productKey As String, ByVal expiry As Date)
        _chiaveChiave = productKey
        _scadenza = expiry

        ' This call also moves the stored protected date forward as a side effect.
        Dim giorni As Integer = Maintenance.DaysLeft(productKey, expiry)
        ' Zero counts as expired, which matches the threshold in BuildText.
        Dim isScaduto As Boolean = (giorni <= 0)
        Dim testo As Maintenance.MaintText = Maintenance.BuildText(Maintenance.CurrentLang(), giorni, expiry)

        If isScaduto Then
            BackColor = ColoreFondoScad
            _accentColor = ColoreAccentScad
            _borderColor = ColoreBordoScad
        Else
            BackColor = ColoreFondoBase
            _accentColor = ColoreAccentBase
            _borderColor = ColoreBordoBase
        End If

        ' The left padding of 14 keeps the content clear of the 4-unit accent strip painted in
        ' OnPaint.
        Padding = New Padding(14, 4, 6, 6)
        Height = AltezzaPannello

        ' Layout: [icona] [testo (riempie il resto)] [Rinnova] [X dismissibile]
        Dim layout As New TableLayoutPanel With {
            .Dock = DockStyle.Fill,
            .ColumnCount = 4,
            .RowCount = 1,
            .BackColor = Color.Transparent,
            .Margin = New Padding(0)
        }
        layout.ColumnStyles.Add(New ColumnStyle(SizeType.AutoSize))
        ' The text column takes all the width left by the three auto-sized columns, so long text
        ' is cut with an ellipsis instead of pushing the buttons away.
        layout.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100.0F))
        layout.ColumnStyles.Add(New ColumnStyle(SizeType.AutoSize))
        layout.ColumnStyles.Add(New ColumnStyle(SizeType.AutoSize))

        ' Icona triangolo warning rendering text symbol
        Dim iconLabel As New Label With {
            .AutoSize = True,
            .Text = ChrW(&H26A0).ToString(), ' Unicode warning sign
            .Font = New Font(Font.FontFamily, 13, FontStyle.Bold),
            .ForeColor = _accentColor,
            .Margin = New Padding(0, 0, 8, 0),
            .Anchor = AnchorStyles.None
        }

        ' Testo
        Dim textLabel As New Label With {
            .Dock = DockStyle.Fill,
            .AutoEllipsis = True,
            .TextAlign = ContentAlignment.MiddleLeft,
            .Text = testo.Title & " - " & testo.Body,
            .ForeColor = ColoreTestoNormale,
            .Margin = New Padding(0)
        }
        ' The tooltip carries the full title and body on separate lines, because the label may
        ' show them truncated.
        Dim tt As New ToolTip()
        tt.SetToolTip(textLabel, testo.Title & vbCrLf & testo.Body)

        ' Pulsante Rinnova (come bottone principale piatto e pieno accent)
        Dim btnRenew As New Button With {
            .Text = testo.RenewLabel,
            .AutoSize = True,
            .FlatStyle = FlatStyle.Flat,
            .BackColor = _accentColor,
            .ForeColor = Color.White,
            .Padding = New Padding(10, 2, 10, 2),
            .Margin = New Padding(4, 2, 4, 2),
            .Cursor = Cursors.Hand,
            .UseVisualStyleBackColor = False,
            .Anchor = AnchorStyles.None
        }
        btnRenew.FlatAppearance.BorderSize = 0
        ' Renewing opens the web page but does not dismiss the banner or record a milestone.
        AddHandler btnRenew.Click, Sub(s, e) Maintenance.OpenRenew()

        ' Pulsante X Dismissibile
        Dim btnDismiss As New Button With {
            .Text = "×", ' Unicode multiplication sign
            .Width = 26,
            .FlatStyle = FlatStyle.Flat,
            .ForeColor = Color.FromArgb(97, 97, 97),
            .Margin = New Padding(0, 2, 0, 2),
            .Cursor = Cursors.Hand,
            .Anchor = AnchorStyles.None
        }
        btnDismiss.FlatAppearance.BorderSize = 0
        Dim ttDis As New ToolTip()
        ttDis.SetToolTip(btnDismiss, testo.DismissTip)
        ' Tooltips are components and not child controls, so they are released explicitly when the
        ' panel is disposed.
        AddHandler Disposed, Sub(s, ev)
                                 tt.Dispose()
                                 ttDis.Dispose()
                             End Sub
        ' The milestone is recorded before the panel removes itself, because after RemoveSelf the
        ' panel is disposed.
        AddHandler btnDismiss.Click, Sub()
                                          Maintenance.MarkDismissed(_chiaveChiave, _scadenza)
                                          RemoveSelf()
                                      End Sub

        layout.Controls.Add(iconLabel, 0, 0)
        layout.Controls.Add(textLabel, 1, 0)
        layout.Controls.Add(btnRenew, 2, 0)
        layout.Controls.Add(btnDismiss, 3, 0)

        Controls.Add(layout)
    End Sub

    Protected Overrides Sub OnHandleCreated(ByVal e As EventArgs)
        MyBase.OnHandleCreated(e)
        Try
            ' The height is rescaled once a handle exists, since the helper needs a Graphics
            ' object. If scaling fails, the logical height is kept.
            Height = LogicalToDeviceUnits(AltezzaPannello)
        Catch
            ' Ignora se non avviene  in contesto valido
        End Try
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        Try
            ' The strip width is scaled on every paint and filled over the full panel height.
            Dim strisciaLogica As Integer = LogicalToDeviceUnits(LarghezzaStrisciaSinistra)
            Using accentBrush As New SolidBrush(_accentColor)
                e.Graphics.FillRectangle(accentBrush, 0, 0, strisciaLogica, Height)
            End Using

            ' Linea di bordo inferiore
            Using p As New Pen(_borderColor)
                ' Height - 1 places the line on the last visible pixel row.
                e.Graphics.DrawLine(p, 0, Height - 1, Width, Height - 1)
            End Using
        Catch
        End Try
    End Sub

    Private Sub RemoveSelf()
        Try
            Dim genitore As Control = Me.Parent
            If genitore IsNot Nothing Then
                ' The panel is taken out of the parent first so that the parent lays out again
                ' without it. Disposing then raises Disposed, which releases the tooltips.
                genitore.Controls.Remove(Me)
            End If
            Me.Dispose()
        Catch
        End Try
    End Sub

    ' Mono's Windows Forms has no Control.LogicalToDeviceUnits (.NET 4.7): the same scaling, from the screen's DPI.
    Private Shadows Function LogicalToDeviceUnits(value As Integer) As Integer
        ' Scales from the horizontal DPI: at 144 DPI, 46 becomes Round(46 * 144 / 96) = 69.
        Using g As Graphics = CreateGraphics()
            Return CInt(Math.Round(value * g.DpiX / 96.0F))
        End Using
    End Function
End Class

End Namespace
