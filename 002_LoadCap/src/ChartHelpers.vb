Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports C1.Win.Chart

''' <summary>
''' Copy, print, export, house style and series building for the result charts.
''' </summary>
Module ChartHelpers

    ''' <summary>
    ''' One data point of a series. The series bind to it by property name (BindingX = "X",
    ''' Binding = "Y"); the charts' mouse handlers read the values back the same way.
    ''' </summary>
    Public Class ChartPoint
        Public Property X As Single
        Public Property Y As Single
    End Class

    ''' <summary>
    ''' Builds an XY line series from two arrays of the same length; the caller adds it to the
    ''' chart. The last flag (True for the bearing-capacity charts, False for the stress chart) is
    ''' accepted but changes nothing: no chart member the program uses depends on it.
    ''' </summary>
    Public Function ChartCreateSeries(ByVal chart As FlexChart, ByVal x() As Single, ByVal y() As Single, ByVal color As Color, ByVal name As String, ByVal flag As Boolean) As Series
        Dim punti As New List(Of ChartPoint)
        For i As Integer = 0 To Math.Min(UBound(x), UBound(y))
            punti.Add(New ChartPoint With {.X = x(i), .Y = y(i)})
        Next

        Dim serie As New Series()
        serie.Name = name
        serie.DataSource = punti
        serie.BindingX = "X"
        serie.Binding = "Y"
        serie.Style.Stroke = New SolidBrush(color)
        serie.Style.StrokeWidth = 1
        Return serie
    End Function

    ''' <summary>
    ''' The house style: white background, the dialogs' font and both axis lines.
    ''' </summary>
    Public Sub CorreggiDesign(ByVal chart As FlexChart)
        chart.BackColor = Color.White
        chart.ForeColor = Color.Black
        chart.Font = New Font(FONTE_STANDARD, 8.25!)
        chart.AxisX.AxisLine = True
        chart.AxisY.AxisLine = True
        chart.Invalidate()
    End Sub

    ''' <summary>
    ''' Copies the chart, as drawn on screen, to the clipboard as a picture.
    ''' </summary>
    Public Sub ChartCopy(ByVal chart As FlexChart)
        ' The clipboard keeps the picture, so it is not disposed here.
        Clipboard.SetImage(ChartImage(chart))
    End Sub

    ''' <summary>
    ''' Print preview of the chart, scaled to the page margins with its proportions kept.
    ''' </summary>
    Public Sub ChartPrintPreview(ByVal chart As FlexChart)
        Using immagine As Bitmap = ChartImage(chart)
            Using documento As New PrintDocument()
                documento.DefaultPageSettings.Landscape = immagine.Width > immagine.Height
                AddHandler documento.PrintPage,
                    Sub(s As Object, e As PrintPageEventArgs)
                        Dim area As Rectangle = e.MarginBounds
                        Dim scala As Single = Math.Min(area.Width / immagine.Width, area.Height / immagine.Height)
                        e.Graphics.DrawImage(immagine, area.Left, area.Top, immagine.Width * scala, immagine.Height * scala)
                        e.HasMorePages = False
                    End Sub
                Using anteprima As New PrintPreviewDialog()
                    anteprima.Document = documento
                    anteprima.ShowDialog()
                End Using
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Asks for a file name and saves the chart as PNG, JPEG or BMP, by the chosen filter.
    ''' </summary>
    Public Sub ChartSaveImageAs(ByVal chart As FlexChart)
        Using dialogo As New SaveFileDialog()
            dialogo.Filter = "PNG (*.png)|*.png|JPEG (*.jpg)|*.jpg|BMP (*.bmp)|*.bmp"
            dialogo.DefaultExt = "png"
            If dialogo.ShowDialog() <> DialogResult.OK Then Exit Sub
            Dim formato As ImageFormat = ImageFormat.Png
            Select Case dialogo.FilterIndex
                Case 2
                    formato = ImageFormat.Jpeg
                Case 3
                    formato = ImageFormat.Bmp
            End Select
            Using immagine As Bitmap = ChartImage(chart)
                immagine.Save(dialogo.FileName, formato)
            End Using
        End Using
    End Sub

    Private Function ChartImage(ByVal chart As FlexChart) As Bitmap
        Dim immagine As New Bitmap(Math.Max(chart.Width, 1), Math.Max(chart.Height, 1))
        chart.DrawToBitmap(immagine, New Rectangle(0, 0, immagine.Width, immagine.Height))
        Return immagine
    End Function

End Module
