' Stand-in for VectorDraw's printing (VectorDraw.Professional.vdObjects.vdPrint): a PrintDocument whose page shows
' the layout's print window fitted into the margins, a preview (a picture of that page in a window), and
' "printing" to a file name (a DXF or a picture, by extension).
Imports System.Drawing.Printing
Imports VectorDraw.Geometry
Imports VectorDraw.Professional.vdPrimaries
Imports VectorDraw.Render
Imports VectorDraw.Serialize

Namespace VectorDraw.Professional.vdObjects

    Public Class vdPrint
        Friend Layout As vdLayout
        Private mDocument As vdDocument
        Private mWindow As Box

        ''' <summary>A printer, or a file name ending in .dxf or a picture extension to write that file instead.</summary>
        Public Property PrinterName As String = ""
        ''' <summary>The paper in hundredths of an inch (empty: the printer's default).</summary>
        Public Property paperSize As Rectangle
        Public Property LandScape As Boolean
        Public Property margins As New Printing.Margins(50, 50, 50, 50)
        Public Property PrintAsAPIWhenPossible As Boolean = True

        Public Sub SetUnRegisterDocument(doc As vdDocument)
            mDocument = doc
        End Sub

        Public Sub SetLayout(layout As vdLayout)
            Me.Layout = layout
        End Sub

        Private ReadOnly Property Target As vdLayout
            Get
                Return If(Layout, mDocument?.ActiveLayOut)
            End Get
        End Property

        ''' <summary>The world box printed; the drawing's extents until set otherwise.</summary>
        Public ReadOnly Property PrintWindow As Box
            Get
                If mWindow Is Nothing Then PrintExtents()
                Return mWindow
            End Get
        End Property

        Public Sub PrintExtents()
            mWindow = Target.GetExtents()
        End Sub

        ''' <summary>The window is always fitted to the page and centred on it.</summary>
        Public Sub PrintScaleToFit()
        End Sub

        Public Sub CenterDrawingToPaper()
        End Sub

        ''' <summary>The preview window's buttons are the standard ones.</summary>
        Public Sub InitializePreviewFormProperties(a As Boolean, b As Boolean, c As Boolean, d As Boolean)
        End Sub

        ''' <summary>The properties are read when a page is printed.</summary>
        Public Sub Update()
        End Sub

        Public Function PrinterSetup() As DialogResult
            Using doc As PrintDocument = UpdatePrinterFromProperties(), dlg As New PrintDialog With {.Document = doc}
                Dim r As DialogResult = dlg.ShowDialog()
                If r = DialogResult.OK Then UpdatePropertiesFromPrinter(doc)
                Return r
            End Using
        End Function

        Public Function UpdatePrinterFromProperties() As PrintDocument
            Dim doc As New PrintDocument
            If PrinterName <> "" AndAlso Not vdFileWriter.CanWrite(PrinterName) Then doc.PrinterSettings.PrinterName = PrinterName
            doc.DefaultPageSettings.Landscape = LandScape
            doc.DefaultPageSettings.Margins = margins
            If Not paperSize.IsEmpty Then doc.DefaultPageSettings.PaperSize = New Printing.PaperSize("Custom", paperSize.Width, paperSize.Height)
            AddHandler doc.PrintPage, AddressOf PrintPage
            Return doc
        End Function

        Public Sub UpdatePropertiesFromPrinter(doc As PrintDocument)
            PrinterName = doc.PrinterSettings.PrinterName
            LandScape = doc.DefaultPageSettings.Landscape
            margins = doc.DefaultPageSettings.Margins
        End Sub

        Public Sub PrintOut()
            If vdFileWriter.CanWrite(PrinterName) Then
                vdFileWriter.Save(Target, PrinterName)
            Else
                Using doc As PrintDocument = UpdatePrinterFromProperties()
                    doc.Print()
                End Using
            End If
        End Sub

        Public Sub PrintOutPage()
            PrintOut()
        End Sub

        ''' <summary>Shows the page (paperSize, else A4; margins; landscape) in a window. The framework's own preview
        ''' needs an installed printer, which Mono machines often lack.</summary>
        Public Sub DialogPreview()
            Dim paper As Size = If(paperSize.IsEmpty, New Size(827, 1169), paperSize.Size)
            If LandScape Then paper = New Size(paper.Height, paper.Width)
            Dim area As New RectangleF(margins.Left, margins.Top, paper.Width - margins.Left - margins.Right, paper.Height - margins.Top - margins.Bottom)
            Using page As New Bitmap(paper.Width, paper.Height),
                  f As New Form With {.Text = "Print preview", .ClientSize = New Size(paper.Width \ 2 + 40, paper.Height \ 2 + 40), .StartPosition = FormStartPosition.CenterParent},
                  box As New PictureBox With {.Dock = DockStyle.Fill, .SizeMode = PictureBoxSizeMode.Zoom, .BackColor = SystemColors.AppWorkspace}
                Using g As Graphics = Graphics.FromImage(page)
                    g.Clear(Color.White)
                    vdRender.ForArea(Target, area, PrintWindow).Paint(g)
                End Using
                box.Image = page
                f.Controls.Add(box)
                f.ShowDialog()
            End Using
        End Sub

        Private Sub PrintPage(sender As Object, e As PrintPageEventArgs)
            vdRender.ForArea(Target, e.MarginBounds, PrintWindow).Paint(e.Graphics)
        End Sub
    End Class

End Namespace
