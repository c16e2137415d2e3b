' Lays a full-size purchase invitation over a host control when the demo flag is set. If the
' host's form exists but has not been shown yet, Cover waits for the form's Shown event once and
' adds the overlay then; otherwise it adds the overlay immediately. AddOverlay looks for a child
' with the marker name, so repeated calls do not stack overlays. The purchase button opens the web
' page, and texts fall back to English for unknown languages.
Imports System
Imports System.Windows.Forms

Namespace DormetoTrial
''' <summary>
''' Overlay per la versione demo:
''' copre l'intera area del controllo host con un invito all'acquisto.
''' </summary>
Public Module DemoOverlay

    ''' <summary>
    ''' This name identifies an overlay already added, and only direct children of the host are
    ''' searched for it.
    ''' </summary>
    Private Const Marcatore As String = "__dormetoDemoOverlay"

    ' URL apertura per rinnovo/riacquisto.
    Private Const UrlCacheDormeto As String = "https://www.dormeto.example"

    Public Sub Cover(ByVal host As Control, ByVal isDemo As Boolean, ByVal lang As String)
        If host Is Nothing OrElse Not isDemo Then Return
        Dim frm As Form = host.FindForm()
        ' A host without a form, or a form already visible with a handle, gets the overlay at
        ' once; any other case waits for Shown.
        If frm Is Nothing OrElse (frm.IsHandleCreated AndAlso frm.Visible) Then
            AddOverlay(host, lang)
            Return
        End If
        ' The handler variable is declared first so the lambda can refer to itself and unsubscribe
        ' after its first run.
        Dim handler As EventHandler = Nothing
        handler = Sub(s, e)
                      RemoveHandler frm.Shown, handler
                      AddOverlay(host, lang)
                  End Sub
        AddHandler frm.Shown, handler
    End Sub

    Private Sub AddOverlay(ByVal host As Control, ByVal lang As String)
        Try
            For Each ctrl As Control In host.Controls
                ' Finding the marker ends the call, so calling Cover again on the same host adds
                ' nothing.
                If ctrl.Name = Marcatore Then Exit Sub
            Next
            Dim t As OverlayText = TextFor(lang)
            ' Dock Fill together with BringToFront at the end makes the overlay cover every other
            ' child of the host.
            Dim overlay As New Panel With {.Name = Marcatore, .Dock = DockStyle.Fill,
                                           .BackColor = Color.FromArgb(245, 246, 248)}
            Dim centro As New TableLayoutPanel With {
                .Dock = DockStyle.Fill, .ColumnCount = 1, .RowCount = 3,
                .BackColor = Color.Transparent}
            ' Two 50 percent rows around an auto-sized middle row center the group vertically, and
            ' Anchor None centers it horizontally.
            centro.RowStyles.Add(New RowStyle(SizeType.Percent, 50.0F))
            centro.RowStyles.Add(New RowStyle(SizeType.AutoSize))
            centro.RowStyles.Add(New RowStyle(SizeType.Percent, 50.0F))
            Dim gruppo As New FlowLayoutPanel With {
                .FlowDirection = FlowDirection.TopDown, .AutoSize = True,
                .WrapContents = False, .Anchor = AnchorStyles.None,
                .BackColor = Color.Transparent, .Margin = New Padding(20)}
            Dim titolo As New Label With {
                .AutoSize = True, .Text = t.Title, .Font = New Font("Segoe UI", 14, FontStyle.Bold),
                .ForeColor = Color.FromArgb(196, 43, 28), .Margin = New Padding(0, 0, 0, 8),
                .Anchor = AnchorStyles.None}
            ' A maximum width of 420 with height 0 makes the message wrap at 420 pixels with no
            ' height limit.
            Dim messaggio As New Label With {
                .AutoSize = True, .MaximumSize = New Size(420, 0), .Text = t.Body,
                .Font = New Font("Segoe UI", 9.75F), .ForeColor = Color.FromArgb(45, 45, 45),
                .Margin = New Padding(0, 0, 0, 14), .Anchor = AnchorStyles.None}
            Dim bottoneAcquisto As New Button With {
                .Text = t.ButtonText, .AutoSize = True, .FlatStyle = FlatStyle.Flat,
                .BackColor = Color.FromArgb(15, 108, 189), .ForeColor = Color.White,
                .Padding = New Padding(16, 4, 16, 4), .Cursor = Cursors.Hand,
                .UseVisualStyleBackColor = False, .Anchor = AnchorStyles.None}
            bottoneAcquisto.FlatAppearance.BorderSize = 0
            AddHandler bottoneAcquisto.Click, AddressOf ApriPaginaAcquisto
            gruppo.Controls.Add(titolo)
            gruppo.Controls.Add(messaggio)
            gruppo.Controls.Add(bottoneAcquisto)
            centro.Controls.Add(gruppo, 0, 1)
            overlay.Controls.Add(centro)
            ' The overlay is attached only after it is fully built, so an exception earlier, which
            ' is swallowed, leaves the host uncovered.
            host.Controls.Add(overlay)
            overlay.BringToFront()
        Catch
        End Try
    End Sub

    Private Sub ApriPaginaAcquisto()
        Try
            Process.Start(New ProcessStartInfo(UrlCacheDormeto) With {.UseShellExecute = True})
        Catch
        End Try
    End Sub

    Private Structure OverlayText
        Public Title As String
        Public Body As String
        Public ButtonText As String
    End Structure

    Private Function TextFor(ByVal lang As String) As OverlayText
        ' A null language becomes "" and, like any unknown code, takes the English Case Else.
        Select Case (If(lang, "")).ToUpperInvariant()
            Case "IT"
                Return New OverlayText With {
                    .Title = "Prodotto scaduto",
                    .Body = "Il prodotto è scaduto. Per continuare ad utilizzarlo, " & _
                        "rinnova la manutenzione attiva o acquistane il riscatto.",
                    .ButtonText = "Rinnovo o Nuovo Acquisto"}
            Case "FR"
                Return New OverlayText With {
                    .Title = "Produit expiré",
                    .Body = "Le produit a expiré. Pour continuer à l'utiliser, " & _
                        "renouvelez la maintenance active ou achetez-en le rachat.",
                    .ButtonText = " Renouvellement ou Nouvel Achat"}
            Case "DE"
                Return New OverlayText With {
                    .Title = "Produkt abgelaufen",
                    .Body = "Das Produkt ist abgelaufen. Um es weiterhin zu verwenden, " & _
                        "erneuern Sie die aktive Wartung oder kaufen Sie die Neuanschaffung.",
                    .ButtonText = " Verlängerung oder Neukauf"}
            Case "ES"
                Return New OverlayText With {
                    .Title = "Producto expirado",
                    .Body = "El producto ha expirado. Para continuar utilizándolo, " & _
                        "renueve el mantenimiento activo o compre su rescate.",
                    .ButtonText = " Renovación o Nueva Compra"}
            Case Else
                Return New OverlayText With {
                    .Title = "Product expired",
                    .Body = "The product expired. To keep using it, renew " & _
                        "the active maintenance contract or buy a new subscription.",
                    .ButtonText = "Renewal or New purchase"}
        End Select
    End Function

End Module

End Namespace
