' Shows a promotional strip panel containing an icon, a one-line title and body, an open button
' and a dismiss button. All text and the icon come from the Promo module. Sizes are declared in
' logical pixels and rescaled from the screen DPI once the handle exists. OnPaint draws a left
' accent strip and a bottom separator line. Dismissing the strip records a flag under productKey
' through Promo.MarkShown, then removes the panel from its parent and disposes it.
Namespace DormetoAI
Public Class AIPromoInfoBar
    Inherits Panel

    ''' <summary>
    ''' These are logical pixel sizes. OnHandleCreated and OnPaint convert them to device pixels.
    ''' </summary>
    Private Const CONAIBARHEIGHT As Integer = 46
    Private Const ICONSIZE As Integer = 24
    Private Const ACCENTWIDTH As Integer = 4

    Private ReadOnly iconBox As PictureBox
    ''' <summary>
    ''' The key under which a dismissal is recorded, so each product keeps its own flag.
    ''' </summary>
    Private ReadOnly productKey As String

    ''' <summary>
    ''' These are Colors. OnPaint creates a fresh brush and pen from them on every paint.
    ''' </summary>
    Private Shared ReadOnly BgBrush As Color = Color.FromArgb(235, 243, 252)
    Private Shared ReadOnly BorderBrush As Color = Color.FromArgb(199, 224, 244)
    Private Shared ReadOnly AccentBrush As Color = Color.FromArgb(15, 108, 189)
    Private Shared ReadOnly AccentHover As Color = Color.FromArgb(17, 94, 163)
    Private Shared ReadOnly TitleCol As Color = Color.FromArgb(32, 31, 30)
    Private Shared ReadOnly BodyCol As Color = Color.FromArgb(66, 66, 66)

    Public Sub New(productKey As String)
        Me.productKey = productKey

        ' Localized text from Promo.Strings (Translation.ClassTranslate current language).
        Dim promoCopy As Promo.PromoText = Promo.Strings()

        Me.BackColor = BgBrush
        ' The left padding of 4 + 10 = 14 keeps the content to the right of the accent strip
        ' painted in OnPaint.
        Padding = New Padding(ACCENTWIDTH + 10, 4, 6, 8)
        Height = CONAIBARHEIGHT

        ' ----- Content row -----------------------------------------------------
        Dim row As New TableLayoutPanel With {
            .Dock = DockStyle.Fill,
            .ColumnCount = 4,
            .RowCount = 1,
            .BackColor = Color.Transparent,
            .Margin = New Padding(0)
        }
        row.ColumnStyles.Add(New ColumnStyle(SizeType.AutoSize)) ' icon
        ' The text column takes all remaining width. The icon and button columns size to their
        ' content.
        row.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100)) ' text
        row.ColumnStyles.Add(New ColumnStyle(SizeType.AutoSize)) ' open
        row.ColumnStyles.Add(New ColumnStyle(SizeType.AutoSize)) ' close

        ' ----- Icon --------------------------------------------------------------------------------------------------
        iconBox = New PictureBox With {
            .SizeMode = PictureBoxSizeMode.Zoom,
            .Width = ICONSIZE,
            .Height = ICONSIZE,
            .Margin = New Padding(2, 2, 6, 2),
            .Anchor = AnchorStyles.None
        }
        ' Promo.Icon returns Nothing when the embedded resource is missing or unreadable, which
        ' leaves the PictureBox empty.
        iconBox.Image = Promo.Icon()

        ' ----- Title + body (single line) ------------------------------------------------------------------------------------------------
        Dim textFlow As New FlowLayoutPanel With {
            .FlowDirection = FlowDirection.LeftToRight,
            .WrapContents = False,
            .AutoSize = True,
            .BackColor = Color.Transparent,
            .Margin = New Padding(0),
            .Anchor = AnchorStyles.Left
        }
        Dim titleLbl As New Label With {
            .AutoSize = True,
            .Text = promoCopy.Title,
            .Font = New Font(Me.Font, FontStyle.Bold),
            .ForeColor = TitleCol,
            .Margin = New Padding(0, 0, 6, 0)
        }
        Dim bodyLbl As New Label With {
            .AutoSize = True,
            .Text = promoCopy.Body,
            .ForeColor = BodyCol,
            .Margin = New Padding(0)
        }
        textFlow.Controls.Add(titleLbl)
        textFlow.Controls.Add(bodyLbl)

        ' ----- Open button -------------------------------------------------------------------------------------------------------------------
        Dim openButton As New Button With {
            .Text = promoCopy.OpenLabel,
            .AutoSize = True,
            .FlatStyle = FlatStyle.Flat,
            .BackColor = AccentBrush,
            .ForeColor = Color.White,
            .Padding = New Padding(10, 2, 10, 2),
            .Margin = New Padding(4, 2, 4, 2),
            .Cursor = Cursors.Hand,
            .UseVisualStyleBackColor = False,
            .Anchor = AnchorStyles.None
        }
        With openButton
            .FlatAppearance.BorderSize = 0
            .FlatAppearance.MouseOverBackColor = AccentHover
        End With
        ' OpenSite takes no parameters. VB's relaxed delegate conversion lets it handle Click.
        AddHandler openButton.Click, AddressOf Promo.OpenSite


        ' ----- Close button ------------------------------------------------------------------------------------------
        Dim dismissButton As New Button With {
            .Text = ChrW(&HD7).ToString(), ' multiplication sign
            .Width = 26,
            .FlatStyle = FlatStyle.Flat,
            .ForeColor = Color.FromArgb(97, 97, 97),
            .Margin = New Padding(0, 2, 0, 2),
            .Cursor = Cursors.Hand,
            .Anchor = AnchorStyles.None
        }
        With dismissButton
            .FlatAppearance.BorderSize = 0
            .FlatAppearance.MouseOverBackColor = Color.FromArgb(212, 228, 244)
        End With
        Dim tip As New ToolTip()
        tip.SetToolTip(dismissButton, promoCopy.DismissLabel)
        ' The tooltip is not in Controls, so it is disposed explicitly together with the panel.
        AddHandler Me.Disposed, Sub(s, e) tip.Dispose()
        AddHandler dismissButton.Click, Sub(s, e)
                                            ' The flag is written before removal, so
                                            ' Promo.ShouldShow returns False for this key from
                                            ' then on.
                                            Promo.MarkShown(Me.productKey)
                                            RemoveSelf()
                                        End Sub

        ' ----- Layout ----------------------------------------------------------------------------------------------------
        row.Controls.Add(iconBox, 0, 0)
        row.Controls.Add(textFlow, 1, 0)
        row.Controls.Add(openButton, 2, 0)
        row.Controls.Add(dismissButton, 3, 0)
        ' The layout row docks to fill the panel inside its padding.
        Controls.Add(row)
    End Sub

    Protected Overrides Sub OnHandleCreated(e As EventArgs)
        ' Base handling runs first. Any scaling failure is ignored, which leaves the logical sizes
        ' in place.
        MyBase.OnHandleCreated(e)
        Try
            ' Scale fixed pixel layout when the handle exists.
            Height = LogicalToDeviceUnits(CONAIBARHEIGHT)
            Dim px As Integer = LogicalToDeviceUnits(ICONSIZE)
            iconBox.Width = px
            iconBox.Height = px
        Catch
        End Try
    End Sub

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        MyBase.OnPaint(e)
        Try
            Dim g As Graphics = e.Graphics
            ' The strip width is recomputed on each paint. At 120 DPI, 4 becomes 5.
            Dim accentPx As Integer = LogicalToDeviceUnits(ACCENTWIDTH)

            ' Accent left strip.
            Using accent As New SolidBrush(AccentBrush)
                ' The strip spans the full height from the left edge, inside the padding that the
                ' constructor reserved for it.
                g.FillRectangle(accent, 0, 0, accentPx, Height)
            End Using

            ' Bottom separator line.
            Using borderPen As New Pen(BorderBrush)
                ' The line is drawn on the last pixel row (Height - 1) so it stays inside the
                ' panel's bounds.
                g.DrawLine(borderPen, 0, Height - 1, Width, Height - 1)
            End Using
        Catch
        End Try
    End Sub

    ''' <summary>Removes this panel from its parent and disposes it.</summary>
    Private Sub RemoveSelf()
        Try
            ' Parent is captured before removal. Dispose also raises Disposed, which disposes the
            ' tooltip.
            Dim host As Control = Parent
            If host IsNot Nothing Then
                host.Controls.Remove(Me)
            End If
            Dispose()
        Catch
        End Try
    End Sub

    ' Mono's Windows Forms has no Control.LogicalToDeviceUnits (.NET 4.7): the same scaling, from the screen's DPI.
    Private Shadows Function LogicalToDeviceUnits(value As Integer) As Integer
        ' The value is scaled by this control's horizontal DPI over 96. At 144 DPI, 46 gives 69
        ' and 24 gives 36.
        Using g As Graphics = CreateGraphics()
            Return CInt(Math.Round(value * g.DpiX / 96.0F))
        End Using
    End Function
End Class
End Namespace
