' Wraps a VectorDraw control's document with helpers that add lines, rectangles, polygons,
' circles, images, texts, dimensions and block inserts, and that drive printing, export, zoom and
' 3D view commands. Init must run first: it binds the control, empties its document, makes the
' active layout the target layout Vl and registers text styles; SetLayout can later point Vl at a
' new layout. Many helpers honour FlipY by negating Y, and some write to Vdraw.ActiveLayOut or to
' a passed block instead of Vl. Text helpers share FontName, FontSize, FontColor and a
' LeftMargin/TopMargin cursor. Integer colours are read as ARGB by some methods and as OLE BGR by
' others, and 0 usually means no fill.
Imports VectorDraw.Professional
Imports VectorDraw.Professional.Control
Imports VectorDraw.Professional.vdFigures
Imports VectorDraw.Professional.vdObjects
Imports VectorDraw.Professional.Constants
Imports VectorDraw.Render
Imports VectorDraw.Professional.vdPrimaries
Imports VectorDraw.Geometry
Imports System.IO
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports VectorDraw.Actions
Imports VectorDraw.Professional.ActionUtilities
Imports VectorDraw.Professional.Dialogs

Friend Class DrawingHelper

    ''' <summary>
    ''' When True, helpers that check it store -y for every Y they receive, so a caller working with
    ''' a downward Y axis gets the picture mirrored about the X axis. Init sets it from its U
    ''' argument; the Grid, BlockInsert, dimension, dwPolyLine and some DwRect and DwText overloads
    ''' pass Y through unchanged.
    ''' </summary>
    Public FlipY As Boolean
    Public DefaultName As String
    ''' <summary>
    ''' Read by getDrawWidth, which divides it by 10.
    ''' </summary>
    Public PenWidthBase As Single
    ''' <summary>
    ''' The control given to Init. Vdraw is its ActiveDocument at Init time, and later entity
    ''' creation calls vd.ActiveDocument again, so both refer to the same document as long as the
    ''' control keeps that document.
    ''' </summary>
    Dim vd As VectorDrawBaseControl
    ''' <summary>
    ''' LeftMargin and TopMargin form the text cursor for PrintVB: X stays at LeftMargin while
    ''' TopMargin grows after each printed line.
    ''' </summary>
    Dim LeftMargin As Single
    Dim TopMargin As Single
    ''' <summary>
    ''' FontName is copied into the document's Standard text style at draw time, so setting it
    ''' changes the font of every text that uses that style, not just new ones.
    ''' </summary>
    Dim FontName As String
    Dim FontSize As Single
    Dim FontColor As Integer
    Dim Vdraw As vdDocument
    ''' <summary>
    ''' Target layout for most Add calls. Init sets it to the active layout and SetLayout replaces
    ''' it; newDocument leaves it unchanged.
    ''' </summary>
    Dim Vl As vdLayout

    ''' <summary>
    ''' Prints the active layout's drawing extents, enlarged and scaled to fit, through the layout's
    ''' own printer object.
    ''' </summary>
    Public Sub PrintAll(Optional ByVal printname As String = "")
        Dim DwSaveas As New SaveFileDialog
        ' Only an empty name opens the dialog, and a cancelled dialog prints nothing; otherwise the
        ' given name is used directly as the printer name.
        If printname.Length = 0 Then
            DwSaveas.Filter = StringTable.erp(41612)
            If DwSaveas.ShowDialog = DialogResult.OK Then
                printname = DwSaveas.FileName
            Else
                Exit Sub
            End If
        End If

        ' The chosen path or passed name becomes PrinterName before the window is computed.
        ' PrintExtents sets the print window to the drawing extents, AddWidth(5) enlarges that
        ' window, and only then PrintScaleToFit computes the scale, so the margin added by
        ' AddWidth is part of the fitted area.
        Vdraw.ActiveLayOut.Printer.PrinterName = printname
        Vdraw.ActiveLayOut.Printer.PrintExtents()
        Vdraw.ActiveLayOut.Printer.PrintWindow.AddWidth(5)
        Vdraw.ActiveLayOut.Printer.PrintScaleToFit()
        Vdraw.ActiveLayOut.Printer.PrintOutPage()
    End Sub
    ''' <summary>
    ''' Asks for a target file and exports the document to it; an empty or cancelled dialog exports
    ''' nothing.
    ''' </summary>
    Public Sub ExportGraphic(Optional ByVal filename As String = "")
        Dim dlg As New SaveFileDialog
        dlg.Filter = StringTable.erp(41918)
        Dim szFilter As String
        szFilter = StringTable.erp(41057)

        ' This assignment replaces the filter set two lines above, so the dialog shows this filter
        ' list.
        dlg.Filter = szFilter.ToString
        ' Pre-fills the dialog with the bare name of the passed path, e.g. a path ending in
        ' plan.dwg shows plan.
        dlg.FileName = System.IO.Path.GetFileNameWithoutExtension(filename)

        Dim name As String = ""
        If dlg.ShowDialog() = DialogResult.OK Then name = dlg.FileName
        ' A cancelled dialog leaves name empty, which skips the export and goes straight to
        ' disposing the dialog.
        If name.Length > 0 Then
            If dlg.FilterIndex = 1 Then
                Vdraw.ExportToFile(name)
            Else
                Vdraw.ExportToFile(name)
            End If
        End If
        dlg.Dispose()

    End Sub
    ''' <summary>
    ''' Prints the active layout's extents, scaled to fit, with PrintOut instead of PrintOutPage.
    ''' </summary>
    Public Sub Pdf(Optional ByVal PrinterName As String = "")

        If PrinterName.Length = 0 Then
            Dim DwSaveas As New SaveFileDialog
            DwSaveas.Filter = StringTable.erp(41021)
            ' The dialog result is not checked; a cancel leaves FileName empty, which the length
            ' test below turns into doing nothing.
            DwSaveas.ShowDialog()
            PrinterName = DwSaveas.FileName
        End If


        If PrinterName.Length > 0 Then
            Vdraw.ActiveLayOut.Printer.PrinterName = PrinterName

            Vdraw.ActiveLayOut.Printer.PrintExtents()
            Vdraw.ActiveLayOut.Printer.PrintWindow.AddWidth(5)
            Vdraw.ActiveLayOut.Printer.PrintScaleToFit()
            Vdraw.ActiveLayOut.Printer.PrintOut()

        End If

    End Sub
    ''' <summary>
    ''' Shows a printer setup dialog, then prints every layout of Vdraw through one vdPrint object,
    ''' with the print controller's start and end hooks called around the loop.
    ''' </summary>
    Public Sub PdfAll(Optional PrinterName As String = "")
        Dim winSettings As New PrinterSettings

        Dim Prnt As New vdPrint
        If Prnt.PrinterSetup() = System.Windows.Forms.DialogResult.OK Then
            Dim PrinterName2 As String = Prnt.PrinterName
            Dim className As String = Prnt.GetType.ToString
        End If

        ' The printer object is tied to Vdraw without being added to any of its collections, the
        ' same SetUnRegisterDocument pattern every entity helper below uses before setting
        ' properties.
        Prnt.SetUnRegisterDocument(Vdraw)
        Dim writer As PrintDocument = Prnt.UpdatePrinterFromProperties()
        Dim e As New PrintEventArgs

        ' The PrinterName argument is only used as the job's document name; the physical printer
        ' comes from the setup dialog.
        writer.DocumentName = PrinterName
        writer.PrinterSettings.PrinterName = Prnt.PrinterName
        Prnt.paperSize = New Rectangle(0, 0, 827, 1169)
        Prnt.LandScape = True
        ' Paper size and landscape are set on the vdPrint first and then pushed into the
        ' PrintDocument, so both agree before the job starts.
        Prnt.UpdatePropertiesFromPrinter(writer)
        writer.PrintController.OnStartPrint(writer, e)
        ' For each layout, the margins are set before PrintExtents and PrintScaleToFit, so the
        ' scale is computed for the area inside the margins; CenterDrawingToPaper runs after
        ' scaling so it centres the final size.
        For Each lay As vdLayout In Vdraw.LayOuts
            Prnt.SetLayout(lay)
            Prnt.margins = New MARGINS(20, 20, 20, 120)
            Prnt.PrintExtents()
            Prnt.PrintScaleToFit()
            Prnt.CenterDrawingToPaper()
            Prnt.PrintOutPage()
        Next
        writer.PrintController.OnEndPrint(writer, e)
    End Sub
    ''' <summary>
    ''' Saves the whole document to a file; the format is decided by Vdraw.SaveAs from the file
    ''' name.
    ''' </summary>
    Public Sub ExportImage(Optional ByRef filename As String = "")
        ' filename is ByRef, so when the dialog runs the caller gets the chosen path back, or an
        ' empty string after a cancel, in which case nothing is saved.
        If filename.Length = 0 Then
            Dim DwSaveas As New SaveFileDialog
            DwSaveas.Filter = StringTable.erp(41178)
            DwSaveas.ShowDialog()
            filename = DwSaveas.FileName
            DwSaveas.Dispose()
        End If
        If filename.Length > 0 Then Vdraw.SaveAs(filename)

    End Sub
    ''' <summary>
    ''' Sets the font file that text helpers copy into the Standard style.
    ''' </summary>
    Public WriteOnly Property FontFile2() As String
        Set(Value As String)
            FontName = Value
        End Set
    End Property
    ''' <summary>
    ''' Sets the ARGB colour PrintVB uses; PrintVD takes its own colour parameter of the same name
    ''' instead of this field.
    ''' </summary>
    Public WriteOnly Property TextColorArgb() As Integer
        Set(Value As Integer)
            FontColor = Value
        End Set
    End Property
    ''' <summary>
    ''' Reads and writes FontSize, the text height in drawing units used by PrintVB, Textwidth and
    ''' TextHeight.
    ''' </summary>
    Public Property TextHeightValue() As Single
        Get
            TextHeightValue = FontSize
        End Get

        Set(ByVal Value As Single)
            FontSize = Value
        End Set
    End Property
    ''' <summary>
    ''' Converts one screen pixel to drawing units scaled by 72/96 = 0.75, the point-per-pixel ratio
    ''' at 96 dpi; e.g. a PixelSize of 0.02 gives 0.015.
    ''' </summary>
    Function Scalafont() As Single
        Scalafont = 0.75 * Vdraw.ActiveRender.PixelSize
    End Function
    ''' <summary>
    ''' Returns FontSize boxed as an Object.
    ''' </summary>
    Public ReadOnly Property TextHeightObject() As Object
        Get
            TextHeightObject = FontSize
        End Get
    End Property
    ''' <summary>
    ''' Reads and writes TopMargin, the Y of the next PrintVB line.
    ''' </summary>
    Public Property TextCursorY2() As Single
        Get
            TextCursorY2 = TopMargin
        End Get

        Set(ByVal Value As Single)
            TopMargin = Value
        End Set
    End Property
    ''' <summary>
    ''' Sets LeftMargin, the X at which PrintVB starts each line.
    ''' </summary>
    Public WriteOnly Property TextOriginX2() As Single
        Set(ByVal Value As Single)
            LeftMargin = Value
        End Set
    End Property
    ''' <summary>
    ''' Converts a point size to drawing units: points to pixels with 72/96 and pixels to units with
    ''' PixelSize. E.g. 12 pt gives 12 * 0.75 = 9 pixels, and with PixelSize 0.02 that is 0.18.
    ''' </summary>
    Private Function TrasformaPuntiInUser(ByRef P As Single) As Single
        TrasformaPuntiInUser = P * 72 / 96 * Vdraw.ActiveRender.PixelSize
    End Function
    Public ReadOnly Property ActiveDocument() As vdDocument
        Get
            ActiveDocument = Vdraw
        End Get
    End Property
    ''' <summary>
    ''' Empties the document and reapplies the same defaults Init uses: a white background and
    ''' automatic grips off.
    ''' </summary>
    Sub newDocument()
        Vdraw.[New]()
        Vdraw.EnsureDefaults()
        Vdraw.ActiveLayOut.BkColorEx = System.Drawing.Color.White
        Vdraw.EnableAutoGripOn = False
        Vdraw.ActiveLayOut.Refresh()
    End Sub
    ''' <summary>
    ''' Creates a white layout with the given name, no UCS axis and no printer-paper outline, adds
    ''' it to the document and makes it the target Vl for later Add calls.
    ''' </summary>
    Public Sub SetLayout(ByVal Layout As String)


        Dim tmp As New vdLayout
        tmp.SetUnRegisterDocument(Vdraw)
        tmp.setDocumentDefaults()
        tmp.Name = Layout
        tmp.ShowUCSAxis = False
        tmp.BkColorEx = System.Drawing.Color.White
        tmp.DisableShowPrinterPaper = True
        Vdraw.LayOuts.AddItem(tmp)
        Vl = tmp

    End Sub

    ''' <summary>
    ''' Binds the helper to a control and resets its document; it must run before any other member,
    ''' since every other member uses Vdraw, vd or Vl.
    ''' </summary>
    Public Sub Init(ByRef vDrawer As VectorDrawBaseControl, ByRef U As Boolean, Optional ByVal ShowUCSAxis As Boolean = True)
        vd = vDrawer
        Vdraw = vd.ActiveDocument
        ' Turns off the selection preview highlight for the whole document.
        Vdraw.GlobalRenderProperties.SelectionPreview = vdRenderGlobalProperties.SelectionPreviewFlags.None

        FlipY = U
        ' FontSize starts at 0.2 drawing units, while LeftMargin keeps whatever value it already
        ' had.
        FontSize = 0.2
        FontName = "arial.ttf"
        TopMargin = 0
        ' Vdraw.New clears the control's document, so anything drawn before Init is lost; Vl is
        ' read from ActiveLayOut only after that.
        Vdraw.[New]()
        Vdraw.EnsureDefaults()
        Vl = Vdraw.ActiveLayOut
        Vl.BkColorEx = System.Drawing.Color.White
        Vdraw.EnableAutoGripOn = False

        Vdraw.ShowUCSAxis = ShowUCSAxis
        Vl.Refresh()

        ' Registers two text styles that use the same font file: one named from the string table
        ' and one named TOP with underline and strike-out set.
        Dim txtstyle As New vdTextstyle
        With txtstyle
            .SetUnRegisterDocument(vd.ActiveDocument)
            .setDocumentDefaults()
            .Name = StringTable.erp(54808)
            .FontFile = "arial.ttf"
            vd.ActiveDocument.TextStyles.AddItem(txtstyle)
        End With

        Dim t As vdTextstyle
        t = vd.ActiveDocument.TextStyles.Add("TOP")
        t.Extra.IsUnderLine = True
        t.Extra.IsStrikeOut = True
        t.FontFile = "arial.ttf"
        txtstyle.Dispose()
    End Sub
    ''' <summary>
    ''' Pastes the clipboard contents through the document's command action with the base point at
    ''' the origin.
    ''' </summary>
    Public Sub Paste()
        Dim pt As New gPoint(0, 0)
        Vdraw.CommandAction.CmdClipPaste(pt)

        pt.Dispose()
    End Sub

    ''' <summary>
    ''' Puts a PNG image of the drawing on the clipboard by saving the document to a temporary file
    ''' and loading it back.
    ''' </summary>
    Public Sub Copy()
        ' The clipboard is cleared before the try block, so a failure leaves it empty instead of
        ' holding older content.
        System.Windows.Forms.Clipboard.Clear()
        Try
            Dim fn As String = System.IO.Path.GetTempPath & "\VectorPic.png"
            Vdraw.SaveAs(fn)
            ' The Using block disposes the image after it is placed on the clipboard, which
            ' releases the file so the next call can overwrite the same temporary name.
            Using img As System.Drawing.Image = System.Drawing.Image.FromFile(fn)
                Clipboard.SetImage(img)
            End Using
        Catch ex As System.Exception
        End Try
    End Sub
    ''' <summary>
    ''' Resolves a Windows shell folder through the late-bound Shell.Application COM object; fo may
    ''' be a special-folder number or a path. When Namespace returns Nothing the result is an empty
    ''' string.
    ''' </summary>
    Public Function GetSpecialFolderPath(ByRef fo) As String
        Dim o, f
        o = CreateObject("Shell.Application")
        f = o.Namespace(fo)
        If Not f Is Nothing Then
            GetSpecialFolderPath = f.Self.Path
        Else
            GetSpecialFolderPath = ""
        End If
    End Function
    ''' <summary>
    ''' Builds an image entity for a picture file without adding it to any layout and returns it;
    ''' the file is still added to the document's image definitions.
    ''' </summary>
    Public Function Loadpicture(ByVal path As String, ByRef W As Single, ByRef H As Single)
        Dim tmp As New vdImage

        tmp.SetUnRegisterDocument(Vdraw)
        tmp.setDocumentDefaults()
        tmp.ImageDefinition = vd.ActiveDocument.Images.Add(path)


        Dim b As Box = tmp.BoundingBox

        H = tmp.ImageDefinition.Height * Vdraw.ActiveRender.PixelSize
        W = tmp.ImageDefinition.Width * Vdraw.ActiveRender.PixelSize

        ' W and H end up holding the width and height of the entity's bounding box, which replace
        ' the values computed just above.
        W = b.Right - b.Left
        H = b.Top - b.Bottom

        Return tmp
    End Function
    ''' <summary>
    ''' Same print sequence as Pdf but on the Model layout's printer and without a dialog.
    ''' </summary>
    Public Sub DwPdf(ByVal PrinterName As String)
        Vdraw.Model.Printer.PrinterName = PrinterName
        Vdraw.Model.Printer.PrintExtents()
        Vdraw.Model.Printer.PrintWindow.AddWidth(5)
        Vdraw.Model.Printer.PrintScaleToFit()
        Vdraw.Model.Printer.PrintOut()
    End Sub
    ''' <summary>
    ''' Embeds a bitmap in a new image definition and places it at (x, y) with width W on Vl; y is
    ''' used as given, without FlipY. Conv picks the display mode, scaled by default.
    ''' </summary>
    Public Function dwImage(ByRef bm As Bitmap, ByRef x As Single, ByRef y As Single, ByRef W As Single, Optional ByVal Conv As VdConstImg = VdConstImg.VdConstImg_Scaled) As vdImage
        Dim d As New vdImageDef
        d.Image.SelectImage(bm)
        d.Update()
        d.EmbedImage()
        Dim i As New vdImage
        i.SetUnRegisterDocument(vd.ActiveDocument)
        i.setDocumentDefaults()
        i.InsertionPoint = New gPoint(x, y)
        i.Width = W
        i.ImageDefinition = d
        i.Display = Conv
        Vl.Entities.AddItem(i)
        Return i
    End Function

    ''' <summary>
    ''' Places an image file with width w on Vl, with KeepAspect deriving the height, and returns
    ''' the resulting size through the ByRef w and h.
    ''' </summary>
    Public Function dwImage(ByRef path As String, ByRef x As Single, ByRef y As Single, ByRef w As Single, ByRef h As Single) As vdImage

        Dim i As New vdImage
        i.SetUnRegisterDocument(vd.ActiveDocument)
        i.setDocumentDefaults()
        i.ImageDefinition = vd.ActiveDocument.Images.Add(path)
        i.Width = w
        i.KeepAspect = True
        i.Display = VdConstImg.VdConstImg_Scaled

        ' With FlipY, y is taken as the image's top edge: the insertion point is its bottom-left
        ' corner, so it goes a full height lower. E.g. y = 10 and a derived height of 4 gives an
        ' insertion Y of -14, so the image spans -14 to -10. i.Height is read after Width and
        ' KeepAspect are set, so it is the scaled height.
        If FlipY Then
            i.InsertionPoint = New gPoint(x, -y - i.Height)
        Else
            i.InsertionPoint = New gPoint(x, y)
        End If


        Vl.Entities.AddItem(i)
        Dim b As Box = i.BoundingBox
        w = b.Right - b.Left
        h = b.Top - b.Bottom
        Return i

    End Function
    ''' <summary>
    ''' Looks a text style up by name in the document's text styles.
    ''' </summary>
    Function getStyle(ByRef Name As String) As vdTextstyle

        getStyle = vd.ActiveDocument.TextStyles.FindName(Name)

    End Function
    ''' <summary>
    ''' Only redraws the control; entities stay in place, while dwCLS removes them.
    ''' </summary>
    Public Sub VD_Clear()
        vd.Redraw()
    End Sub
    ''' <summary>
    ''' Adds a polyline through the points (X(i), Y(i)) to Vl, filled from an image file or a solid
    ''' ARGB colour. The loop runs over X's bounds, so Y needs at least those bounds.
    ''' </summary>
    Public Function dwPolyGon(ByRef X() As Double, ByRef Y() As Double, VN As Integer, ByRef Color As Integer, Optional ByRef imagehatch As String = "") As vdFigures.vdPolyline
        Dim p As New vdFigures.vdPolyline
        p.SetUnRegisterDocument(vd.ActiveDocument)
        p.setDocumentDefaults()
        Dim pt As gPoint
        If FlipY Then
            For i As Integer = X.GetLowerBound(0) To X.GetUpperBound(0)
                pt = New gPoint(X(i), -Y(i))
                p.VertexList.Add(pt)
                pt.Dispose()
            Next
        Else
            For i As Integer = X.GetLowerBound(0) To X.GetUpperBound(0)
                pt = New gPoint(X(i), Y(i))
                p.VertexList.Add(pt)
                pt.Dispose()
            Next
        End If


        ' An existing image file takes precedence over Color. Color 0 leaves the polygon unfilled;
        ' any other value is read as ARGB, e.g. &HFFFF0000 gives opaque red.
        If File.Exists(imagehatch) Then
            Dim img As New vdImageDef(Vdraw)
            img.FileName = imagehatch
            Vdraw.Images.Add(img)
            p.HatchProperties = New vdHatchProperties
            p.HatchProperties.FillMode = VdConstFill.VdFillModeImage
            p.HatchProperties.HatchImage = img
            ' The image hatch scale equals one pixel in drawing units, so the image tiles at its
            ' pixel size on screen at the current zoom.
            p.HatchProperties.HatchScale = Vdraw.ActiveRender.PixelSize
            Dim TMP As Double = Vdraw.ViewSize
        ElseIf Not Color = 0 Then
            p.HatchProperties = New vdHatchProperties

            p.HatchProperties.FillMode = VdConstFill.VdFillModeSolid
            p.HatchProperties.FillColor.AlphaBlending = 100
            p.HatchProperties.FillColor.SystemColor = System.Drawing.Color.FromArgb(Color)
        End If


        Vl.Entities.AddItem(p)
        Return p
    End Function
    ''' <summary>
    ''' Adds a rectangle with its corner at (x1, y1) and signed width and height to Vl, without
    ''' FlipY. c is the pen colour and lt the line weight. A fill is added only when ft is not the
    ''' none mode, and it then uses bc.
    ''' </summary>
    Public Sub DwRect(ByVal x1 As Double, ByVal y1 As Double, ByVal W As Double, ByVal H As Double, c As Color, bc As Color, lt As VdConstLineWeight, ft As VdConstFill)
        Dim r As New vdFigures.vdRect
        r.SetUnRegisterDocument(vd.ActiveDocument)
        r.setDocumentDefaults()
        r.InsertionPoint = New gPoint(x1, y1)
        r.Width = W
        r.Height = H
        r.PenColor.SystemColor = c
        r.Thickness = 1
        r.LineWeight = lt
        If Not ft = VdConstFill.VdFillModeNone Then
            r.HatchProperties = New vdHatchProperties
            r.HatchProperties.FillMode = ft
            r.HatchProperties.FillColor.AlphaBlending = 100
            r.HatchProperties.FillColor.SystemColor = bc

        End If

        Vl.Entities.AddItem(r)
        r.Dispose()
    End Sub

    ''' <summary>
    ''' Adds the rectangle between corners (X, Y) and (vX, vY) to Vl, choosing in turn a named hatch
    ''' pattern, an image file or a solid fill. Pen and solid-fill colours are OLE BGR values, so
    ''' &amp;H0000FF is red.
    ''' </summary>
    Public Function DwRect(ByVal X As Single, _
                            ByVal Y As Single, _
                           ByVal vX As Single, _
                            ByVal vY As Single, _
                            ByRef Color As Integer, BkColor As Integer, Optional ByRef hatch As String = "", Optional ByRef dim_scalaHatcho As Single = 0) As vdFigures.vdRect
        Dim r As New vdFigures.vdRect
        r.SetUnRegisterDocument(vd.ActiveDocument)
        r.setDocumentDefaults()
        ' Both Y values are negated before the size is computed, so the height keeps the flipped
        ' direction. E.g. Y = 2 and vY = 5 become -2 and -5, giving a height of -3 below the
        ' insertion point. The width is absolute, so it does not matter which X comes first.
        If FlipY Then
            Y = -Y
            vY = -vY
        End If
        r.InsertionPoint = New gPoint(X, Y)


        r.Width = Math.Abs(vX - X)
        r.Height = vY - Y


        r.PenColor.SystemColor = System.Drawing.ColorTranslator.FromOle(Color)


        ' A pattern is used only when hatch contains the first marker string. The marker is
        ' replaced to form the path of the pattern file, that file must exist, and its name
        ' without extension must contain the second marker. The part after that marker is the
        ' pattern name looked up in the document. Any other case clears the name.
        Dim NameHatch As String = hatch
        If NameHatch.Contains(StringTable.erp(54052)) Then
            NameHatch = Replace(hatch, StringTable.erp(54052), "app\AutoCAD.pat")
            If Not File.Exists(NameHatch) Then
                NameHatch = ""
            ElseIf NameHatch.Contains(StringTable.erp(54237)) Then
                NameHatch = Path.GetFileNameWithoutExtension(NameHatch).Split(StringTable.erp(54237))(1)
            Else
                NameHatch = ""
            End If

        Else
            NameHatch = ""
        End If


        If NameHatch.Length > 0 Then

            r.HatchProperties = New vdHatchProperties
            r.HatchProperties.FillMode = VdConstFill.VdFillModePattern
            ' For a pattern, BkColor is read as ARGB for the background, while the solid-fill
            ' branch below reads the same integer as an OLE colour.
            If Not BkColor = 0 Then r.HatchProperties.FillBkColor.SystemColor = System.Drawing.Color.FromArgb(BkColor)
            r.HatchProperties.HatchPattern = Vdraw.HatchPatterns.FindName(NameHatch)
            r.HatchProperties.HatchScale = 1
        ElseIf File.Exists(hatch) Then
            Dim imgdef As New vdImageDef(Vdraw)
            imgdef.FileName = hatch
            Vdraw.Images.Add(imgdef)
            r.HatchProperties = New vdHatchProperties
            r.HatchProperties.FillMode = VdConstFill.VdFillModeImage
            r.HatchProperties.HatchImage = imgdef
            r.HatchProperties.HatchScale = Vdraw.ActiveRender.PixelSize

            Dim TMP As Double = Vdraw.ViewSize

        ElseIf Not BkColor = 0 Then
            r.HatchProperties = New vdHatchProperties
            r.HatchProperties.FillMode = VdConstFill.VdFillModeSolid
            r.HatchProperties.FillColor.SystemColor = System.Drawing.ColorTranslator.FromOle(BkColor)
        End If

        Vl.Entities.AddItem(r)
        Return r
    End Function
    ''' <summary>
    ''' Reads the integer as ARGB; e.g. -16776961 (&amp;HFF0000FF) gives opaque blue.
    ''' </summary>
    Public Function ColorIntegerToColor(ByVal DatI As Integer) As System.Drawing.Color
        Return System.Drawing.Color.FromArgb(DatI)
    End Function
    ''' <summary>
    ''' Converts millimetres to hundredths of an inch: 20 mm gives 2000 / 25.4 = 78.74.
    ''' </summary>
    Public Function mmToInch100(ByVal d As Single) As Single
        Return ((d * 100) / 25.4)
    End Function
    ''' <summary>
    ''' Opens the print preview dialog for the active layout in portrait, with margins given in
    ''' millimetres and converted by mmToInch100.
    ''' </summary>
    Public Sub PrintPreview(Optional ByVal NomeStampante As String = "")


        Vdraw.ActiveLayOut.Printer.PrintAsAPIWhenPossible = False
        ' Only the file name without extension is used as the printer name; e.g. a path ending in
        ' Office.pdf gives Office, and an empty argument gives an empty name.
        Vdraw.ActiveLayOut.Printer.PrinterName = Path.GetFileNameWithoutExtension(NomeStampante)
        Vdraw.ActiveLayOut.Printer.LandScape = False
        Vdraw.ActiveLayOut.Printer.InitializePreviewFormProperties(True, True, False, False)
        Vdraw.ActiveLayOut.Printer.margins = New MARGINS(mmToInch100(20), mmToInch100(10), mmToInch100(20), 0)
        ' Update applies the changed printer settings before DialogPreview shows them.
        Vdraw.ActiveLayOut.Printer.Update()
        Vdraw.ActiveLayOut.Printer.DialogPreview()

    End Sub
    ''' <summary>
    ''' Sets FontSize from a point size through TrasformaPuntiInUser; e.g. 12 pt with PixelSize 0.02
    ''' gives 0.18.
    ''' </summary>
    Public Sub SetStyle(ByRef Fn As String, ByRef FSize As Single, ByRef FColor As Integer)
        FontSize = TrasformaPuntiInUser(FSize)
    End Sub

    ''' <summary>
    ''' Writes txt at the cursor (LeftMargin, TopMargin) on Vl in FontColor, then moves the cursor
    ''' down one line, like printing to a page.
    ''' </summary>
    Function PrintVB(ByRef txt As String) As vdFigures.vdMText
        Dim Left As Single = LeftMargin
        Dim Top As Single = TopMargin
        ' A zero FontSize is replaced by 0.1 in the field itself, so the default stays for later
        ' calls.
        If (FontSize = 0) Then FontSize = 0.1
        Dim mText As New vdFigures.vdMText
        mText.SetUnRegisterDocument(vd.ActiveDocument)
        mText.setDocumentDefaults()
        mText.TextString = txt
        If FlipY Then
            mText.InsertionPoint = New gPoint(Left, -Top)
        Else
            mText.InsertionPoint = New gPoint(Left, Top)
        End If


        mText.PenColor.SystemColor = System.Drawing.Color.FromArgb(FontColor)
        mText.VerJustify = VdConstVerJust.VdBaseLine
        ' Setting the Standard style's font file changes the font of every text already using that
        ' style, not only this one.
        Vdraw.TextStyles.Standard.FontFile = FontName
        mText.Height = FontSize
        Vl.Entities.AddItem(mText)
        ' The cursor advances by 1.3 line heights; e.g. TopMargin 0 and FontSize 0.2 put the next
        ' line at 0.26. With FlipY the insertion Y is -TopMargin, so lines go downward on screen.
        TopMargin = TopMargin + Math.Abs(FontSize) * 1.3
        Return mText
    End Function
    ''' <summary>
    ''' Measures txt at FontSize and FontName with a temporary text entity that is never added to a
    ''' layout. Its text box is moved into world coordinates with the entity's ECS matrix before the
    ''' width is read.
    ''' </summary>
    Function Textwidth(ByRef Txt As String) As Single
        Dim mText As New vdFigures.vdText
        mText.SetUnRegisterDocument(vd.ActiveDocument)
        mText.setDocumentDefaults()
        mText.TextString = Txt
        mText.Height = FontSize
        Vdraw.TextStyles.Standard.FontFile = FontName
        Dim b As Box = mText.TextBox
        b.TransformBy(mText.ECSMatrix)

        Textwidth = b.Width
        Dim h As Double = b.Height
        mText.Dispose()
    End Function
    ''' <summary>
    ''' Same measurement as Textwidth, returning the height of the transformed text box.
    ''' </summary>
    Public Function TextHeight(ByRef Txt As String) As Single
        Dim mText As New vdFigures.vdText
        mText.SetUnRegisterDocument(vd.ActiveDocument)
        mText.setDocumentDefaults()
        mText.TextString = Txt
        mText.Height = FontSize
        Vdraw.TextStyles.Standard.FontFile = FontName
        Dim b As Box = mText.TextBox
        b.TransformBy(mText.ECSMatrix)
        mText.Dispose()
        Return (b.Height)
    End Function
    ''' <summary>
    ''' Adds a multi-line text to Vl at (Left, Top) with an explicit height, rotation, alignment and
    ''' ARGB colour. The FontColor parameter shadows the field of the same name.
    ''' </summary>
    Function PrintVD(ByRef txt As String, ByRef Left As Single, ByRef Top As Single, ByVal Height As Single, ByRef Rotation As Single, ByRef FontColor As Integer, Optional VAlign As VdConstVerJust = VdConstVerJust.VdBaseLine, Optional HAlign As VdConstHorJust = VdConstHorJust.VdLeft) As vdMText
        Dim mText As New vdMText
        mText.SetUnRegisterDocument(vd.ActiveDocument)
        mText.setDocumentDefaults()
        mText.TextString = txt
        If FlipY Then
            mText.InsertionPoint = New gPoint(Left, -Top)
        Else
            mText.InsertionPoint = New gPoint(Left, Top)
        End If
        mText.PenColor.SystemColor = System.Drawing.Color.FromArgb(FontColor)
        mText.Height = Height
        mText.VerJustify = VAlign
        mText.HorJustify = HAlign
        mText.Rotation = Rotation
        Vdraw.TextStyles.Standard.FontFile = FontName
        Vl.Entities.AddItem(mText)
        Return mText
    End Function
    ''' <summary>
    ''' Measures txt by adding a text at the origin to Vl, reading its text box and removing it
    ''' again. The height is whatever setDocumentDefaults assigns.
    ''' </summary>
    Sub StringMeasure(ByRef txt As String, ByRef Height As Single, ByRef textwidth As Double, ByRef textHeight As Double)
        Dim mText As New vdFigures.vdMText
        mText.SetUnRegisterDocument(vd.ActiveDocument)
        mText.setDocumentDefaults()
        mText.TextString = txt
        mText.InsertionPoint = New gPoint(0, 0)
        Vl.Entities.AddItem(mText)
        textwidth = mText.TextBox.Width
        textHeight = mText.TextBox.Height
        Vl.Entities.RemoveItem(mText)
        mText.Dispose()
    End Sub
    Public ReadOnly Property CurrentDocument() As vdDocument
        Get
            CurrentDocument = Vdraw
        End Get
    End Property
    ''' <summary>
    ''' Returns PenWidthBase / 10; e.g. 5 gives 0.5.
    ''' </summary>
    Private Function getDrawWidth() As Single
        getDrawWidth = PenWidthBase / 10

    End Function
    ''' <summary>
    ''' Sets the document grid: its limits, spacing, colour, drawing style and the measure labels of
    ''' the Model layout. It then redraws without a full regeneration.
    ''' </summary>
    Public Sub Grid(ByVal OnOff As Boolean, ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double, ByVal distx As Double, ByVal disty As Double, ByVal colorpoint As System.Drawing.Color, ByVal textcolor As System.Drawing.Color, Optional ByVal gd As vdRender.GridDrawingStyle = vdRender.GridDrawingStyle.vdGFHorVer)

        Dim p1 As gPoint = New gPoint(x1, y1)
        Dim p2 As gPoint = New gPoint(x2, y2)

        Dim b As Box
        ' If the given box has zero width or height, e.g. all coordinates left at 0, the limits
        ' fall back to the active layout's drawing extents.
        If (x2 - x1 = 0) Or (y2 - y1 = 0) Then
            b = Vdraw.ActiveLayOut.GetExtents()
        Else
            b = New Box(p1, p2)
        End If

        Vdraw.Limits = b
        Vdraw.GridMode = OnOff
        Vdraw.GridSpaceX = distx
        Vdraw.GridSpaceY = disty
        Vdraw.GlobalRenderProperties.GridColor = colorpoint
        Vdraw.GridStyle = gd

        Vdraw.Model.GridMeasure.TextColor = New vdColor(textcolor)
        Vdraw.Model.GridMeasure.LineWeight = VdConstLineWeight.vdLineWeight_100
        Vdraw.Model.GridMeasure.Placement = GridMeasured.GridMeasuredValuesPlacementFlag.Beside
        p1.Dispose()
        p2.Dispose()

        Vdraw.Redraw(False)
    End Sub
    ''' <summary>
    ''' Adds a text at (X, Y) on Vl, wrapped to the width from X to vX when vX is greater than X,
    ''' and left unwrapped otherwise. Nothing or an empty string returns Nothing without adding
    ''' anything.
    ''' </summary>
    Function dwPrintToRect(ByRef txt As String, _
                          ByVal X As Single, _
                          ByVal Y As Single, _
                          ByRef vX As Single, _
                          ByRef vY As Single, _
                          ByVal Height As Single, _
                          ByRef rotZ As Single, _
                          ByRef Color As Integer,
                          Optional ByRef col_sfondo As Integer = 0) As vdFigures.vdMText

        If txt = vbNullString Then
            Return Nothing
        End If

        Dim TextWidth As Double, textHeight As Double

        Dim mText As New vdFigures.vdMText
        mText.SetUnRegisterDocument(vd.ActiveDocument)
        mText.setDocumentDefaults()

        mText.TextString = txt

        If vX > X Then mText.BoxWidth = Math.Abs(vX - X)
        Dim p As gPoint
        If FlipY Then
            p = New gPoint(X, -Y)
        Else
            p = New gPoint(X, Y)
        End If

        mText.InsertionPoint = p

        mText.PenColor.SystemColor = System.Drawing.Color.FromArgb(Color)
        mText.Height = Height
        mText.VerJustify = VdConstVerJust.VdBaseLine
        mText.Rotation = rotZ

        ' An empty FontName leaves the Standard style's font as it is.
        If FontName.Length > 0 Then
            Vdraw.TextStyles.Standard.FontFile = FontName
        End If


        Vl.Entities.AddItem(mText)


        ' The text box is read after the entity is added to the layout. When vX and vY are both 0
        ' they are filled with the far corner: X + width and Y + height, in the caller's unflipped
        ' coordinates.
        TextWidth = mText.TextBox.Width
        textHeight = mText.TextBox.Height
        If vX = 0 And vY = 0 Then
            vX = X + TextWidth
            vY = Y + textHeight
        End If
        Dim b As Box = mText.BoundingBox

        Return mText
    End Function
    ''' <summary>
    ''' Adds a circle to Vl with an ARGB pen colour and an optional solid ARGB fill. BkColor 0 means
    ''' no fill, and AlphaBlendingBk 0 keeps the fill colour's default alpha.
    ''' </summary>
    Public Function dwCircle(ByRef X As Single, _
                             ByRef Y As Single, _
                             ByRef R As Single, _
                             ByRef Color As Integer, ByRef BkColor As Integer, Optional AlphaBlendingBk As Byte = 0) As vdFigures.vdCircle
        Dim C As New vdFigures.vdCircle
        C.SetUnRegisterDocument(vd.ActiveDocument)
        C.setDocumentDefaults()
        Dim p As gPoint
        If FlipY Then
            p = New gPoint(X, -Y)
        Else
            p = New gPoint(X, Y)
        End If
        C.Center = p
        C.Radius = R
        C.PenColor.SystemColor = System.Drawing.Color.FromArgb(Color)
        If Not BkColor = 0 Then
            C.HatchProperties = New vdHatchProperties
            C.HatchProperties.FillMode = VdConstFill.VdFillModeSolid
            If Not AlphaBlendingBk = 0 Then C.HatchProperties.FillColor.AlphaBlending = AlphaBlendingBk
            C.HatchProperties.FillColor.SystemColor = System.Drawing.Color.FromArgb(BkColor)
        End If
        Vl.Entities.AddItem(C)
        p.Dispose()
        Return C

    End Function
    ''' <summary>
    ''' Opens the print preview for the active layout in landscape, with a different set of preview
    ''' form options than PrintPreview.
    ''' </summary>
    Public Sub DwPreview()
        Vdraw.ActiveLayOut.Printer.LandScape = True
        Vdraw.ActiveLayOut.Printer.InitializePreviewFormProperties(True, True, True, False)
        Vdraw.ActiveLayOut.Printer.Update()
        Vdraw.ActiveLayOut.Printer.DialogPreview()
    End Sub
    Sub GetViewSize()
    End Sub
    ''' <summary>
    ''' The document's current view size.
    ''' </summary>
    Public ReadOnly Property ViewSize() As Double
        Get
            ViewSize = Vdraw.ViewSize

        End Get
    End Property
    ''' <summary>
    ''' Removes every entity from Vl only, not from other layouts, then redraws.
    ''' </summary>
    Public Sub dwCLS()
        Vl.Entities.RemoveAll()
        Vdraw.Redraw()
    End Sub
    ''' <summary>
    ''' Adds an aligned dimension between the two points to the active layout, without FlipY.
    ''' </summary>
    Public Sub DwDimension(ByVal x1_dim As Double, _
                           ByVal y1_dim As Double, _
                           ByVal x2_dim As Double, _
                           ByVal y2_dim As Double, _
                           ByVal Color As Integer, _
                           ByVal hTextDim As Double, _
                           ByVal ArrowDim As Double, _
                           ByVal Offsetdim As Double)
        Dim MyDimension As New vdFigures.vdDimension
        With MyDimension
            .SetUnRegisterDocument(vd.ActiveDocument)
            .setDocumentDefaults()
            .PenColor.SystemColor = System.Drawing.Color.FromArgb(Color)
            .dimType = VdConstDimType.dimAligned
            .DecimalPrecision = 2
            .DefPoint1 = New gPoint(x1_dim, y1_dim)
            .DefPoint2 = New gPoint(x2_dim, y2_dim)
            Dim p As gPoint = New gPoint(x1_dim, y1_dim)
            ' The dimension line goes through the point Offsetdim away from the first point at -45
            ' degrees; e.g. from (0, 0) with an offset of 1 it passes through (0.7071, -0.7071).
            .LinePosition = gPoint.Polar(p, -0.7853981633974, Offsetdim)
            .Rotation = 1.5707963267948
            .ArrowSize = ArrowDim
            .TextHeight = hTextDim
            Vdraw.ActiveLayOut.Entities.AddItem(MyDimension)
            MyDimension.Dispose()
            p.Dispose()
        End With
    End Sub
    ''' <summary>
    ''' Runs a zoom command chosen by name. tipo is lower-cased in place, so the caller's string
    ''' changes as well, and names that match no case do nothing.
    ''' </summary>
    Sub Zoom(ByRef tipo As String, Optional ByVal p1x As Double = 0, Optional ByVal P1y As Double = 0, Optional ByVal p2x As Double = 0, Optional ByVal P2y As Double = 0)

        tipo = LCase(tipo)


        ' Before Init, Vdraw is Nothing and the call does nothing.
        If Not Vdraw Is Nothing Then
            Dim p1, P2 As gPoint
            p1 = Nothing
            P2 = Nothing
            Select Case tipo
                Case StringTable.erp(54146)

                    ' The two scale factors are reciprocals (1.1111 * 0.9 = 1), so one step in and
                    ' one step out give back the same scale.
                    Vdraw.CommandAction.Zoom(StringTable.erp(53346), 1.1111111111111112)

                Case StringTable.erp(54148)

                    Vdraw.CommandAction.Zoom(StringTable.erp(53346), 0.9)

                Case StringTable.erp(54152), StringTable.erp(54154)
                    Vdraw.CommandAction.Zoom(StringTable.erp(53344))

                Case StringTable.erp(54201), StringTable.erp(54207)
                    Vdraw.CommandAction.Zoom(StringTable.erp(54201))
                Case StringTable.erp(54180), StringTable.erp(54182)
                    Vdraw.CommandAction.Zoom(StringTable.erp(54182))
                Case StringTable.erp(53334), StringTable.erp(53336)
                    Vdraw.CommandAction.Zoom(StringTable.erp(53334))
                Case StringTable.erp(53312), StringTable.erp(53318)
                    ' The window runs from the extents' left edge and 0.1 above their top down to
                    ' their right edge at Y = -10.
                    Dim b As Box = Vdraw.ActiveLayOut.GetExtents()


                    p1 = New gPoint(b.Min.x, b.Max.y + 0.1)
                    P2 = New gPoint(b.Max.x, -10)


                    Vdraw.ActiveLayOut.ZoomWindow(p1, P2)

                    Vdraw.Redraw()
                Case StringTable.erp(53322)
                    p1 = New gPoint(p1x, P1y)
                    P2 = New gPoint(p2x, P2y)
                    Vdraw.CommandAction.Zoom(StringTable.erp(53350), p1, P2)

                Case StringTable.erp(53372)
                    Vdraw.Redraw()


            End Select
            ' Only the cases that build points leave p1 or P2 set, so the others skip the
            ' disposal.
            If Not p1 Is Nothing Then p1.Dispose()
            If Not P2 Is Nothing Then P2.Dispose()
        End If


    End Sub
    ''' <summary>
    ''' Asks for a file name through the document's own save dialog; a Nothing result, such as after
    ''' a cancel, saves nothing.
    ''' </summary>
    Public Sub DwSaveAs()
        Dim Name As String = ""
        Dim Result As String = Vdraw.GetSaveFileNameDlg(vd.ActiveDocument.FileName, Name)
        If Not Result Is Nothing Then Vdraw.SaveAs(Result)

    End Sub
    ''' <summary>
    ''' DwRedraw, DwZoomAll and Pan are Functions with no assigned result, so they return the
    ''' Integer default 0.
    ''' </summary>
    Function DwRedraw() As Integer
        vd.Redraw()
    End Function
    Function DwZoomAll() As Integer
        Vdraw.CommandAction.Zoom(StringTable.erp(53352))
    End Function

    Function Pan() As Integer
        Vdraw.CommandAction.Pan()
    End Function
    ''' <summary>
    ''' Zooms the active layout to the window between the two corners, used as given without FlipY.
    ''' </summary>
    Sub ZoomScale(ByRef x1 As Double, ByRef y1 As Double, ByRef x2 As Double, ByRef y2 As Double)
        Dim p1 As New gPoint(x1, y1, 0)
        Dim P2 As New gPoint(x2, y2, 0)
        Vdraw.ActiveLayOut.ZoomWindow(p1, P2)
        p1.Dispose()
        P2.Dispose()
    End Sub
    ''' <summary>
    ''' Adds a line to Vl with a Color pen. Any non-empty tl gives it the linetype named DASH; the
    ''' content of tl is not otherwise used.
    ''' </summary>
    Public Function DwLine(ByVal X1 As Double, _
                           ByVal y1 As Double, _
                           ByVal x2 As Double, _
                           ByVal y2 As Double, _
                           ByRef Col As System.Drawing.Color, Optional ByVal tl As String = "") As vdFigures.vdLine

        Dim p1, p2 As gPoint
        If FlipY Then
            p1 = New gPoint(X1, -y1)
            p2 = New gPoint(x2, -y2)
        Else
            p1 = New gPoint(X1, y1)
            p2 = New gPoint(x2, y2)
        End If
        Dim l As New vdFigures.vdLine(p1, p2)
        l.SetUnRegisterDocument(vd.ActiveDocument)
        l.setDocumentDefaults()
        l.PenColor.SystemColor = Col
        If Not tl = "" Then
            l.LineType = Vdraw.LineTypes.FindName("DASH")
        End If

        Vl.Entities.AddItem(l)

        p1.Dispose()
        p2.Dispose()
        Return l
    End Function
    ''' <summary>
    ''' Adds a line to Vl with an ARGB pen colour; the default Color 0 is ARGB 0, whose alpha is 0.
    ''' </summary>
    Function DwLine(ByRef X1 As Single, _
                    ByRef y1 As Single, _
                   ByRef X2 As Single, _
                    ByRef Y2 As Single, _
                    Optional ByRef Color As Integer = 0) As vdFigures.vdLine
        Dim s, e As gPoint
        If FlipY Then
            s = New gPoint(X1, -y1)
            e = New gPoint(X2, -Y2)
        Else
            s = New gPoint(X1, y1)
            e = New gPoint(X2, Y2)
        End If

        Dim l As New vdFigures.vdLine(s, e)
        l.SetUnRegisterDocument(vd.ActiveDocument)
        l.setDocumentDefaults()
        l.PenColor.SystemColor = System.Drawing.Color.FromArgb(Color)
        s.Dispose()
        e.Dispose()
        Vl.Entities.AddItem(l)
        Return l
    End Function
    ''' <summary>
    ''' Same as the previous overload but adds the line to block a, so it shows wherever that block
    ''' is inserted, for example through BlockInsert.
    ''' </summary>
    Function DwLine(ByVal a As vdBlock, ByRef X1 As Single, _
                    ByRef y1 As Single, _
                   ByRef X2 As Single, _
                    ByRef Y2 As Single, _
                    Optional ByRef Color As Integer = 0) As vdFigures.vdLine
        Dim l As vdFigures.vdLine
        Dim s, e As gPoint
        If FlipY Then
            s = New gPoint(X1, -y1)
            e = New gPoint(X2, -Y2)
            l = New vdFigures.vdLine(s, e)
        Else
            s = New gPoint(X1, y1)
            e = New gPoint(X2, Y2)
            l = New vdFigures.vdLine(s, e)
        End If

        l.SetUnRegisterDocument(vd.ActiveDocument)
        l.setDocumentDefaults()
        l.PenColor.SystemColor = System.Drawing.Color.FromArgb(Color)
        a.Entities.AddItem(l)
        s.Dispose()
        e.Dispose()
        Return l
    End Function
    ''' <summary>
    ''' Adds a polyline through (X(i), Y(i)) to block a, closed or open, with an OLE pen colour and
    ''' no FlipY. On Error Resume Next lets any failing statement be skipped silently, so an error
    ''' such as a short Y array can leave a partial polyline.
    ''' </summary>
    Function dwPolyLine(ByVal a As vdBlock, ByRef X() As Double, _
                        ByRef Y() As Double, ByRef Color As Integer, Optional ByVal ChiusuraPoliLinea As Boolean = False) As vdFigures.vdPolyline
        On Error Resume Next

        Dim p As New vdFigures.vdPolyline
        p.SetUnRegisterDocument(vd.ActiveDocument)
        p.setDocumentDefaults()
        For i As Integer = X.GetLowerBound(0) To X.GetUpperBound(0)
            p.VertexList.Add(New gPoint(X(i), Y(i)))
        Next
        If ChiusuraPoliLinea = True Then
            p.Flag = VdConstPlineFlag.PlFlagCLOSE
        Else
            p.Flag = VdConstPlineFlag.PlFlagOPEN
        End If

        p.PenColor.SystemColor = System.Drawing.ColorTranslator.FromOle(Color)
        a.Entities.AddItem(p)
        Return p
    End Function
    ''' <summary>
    ''' Adds a blue single-line text at (X, y) on Vl without FlipY, setting the Standard style's
    ''' font and height for the whole document.
    ''' </summary>
    Sub DwText(ByVal X As Double, _
               ByVal y As Double, _
               ByVal TXT As String, _
               ByVal Height As Single)
        Dim t As New vdFigures.vdText
        t.SetUnRegisterDocument(vd.ActiveDocument)
        t.setDocumentDefaults()
        t.PenColor.SystemColor = System.Drawing.Color.Blue
        t.TextString = TXT
        vd.ActiveDocument.TextStyles.Standard.FontFile = "arial.ttf"
        vd.ActiveDocument.TextStyles.Standard.Height = Height
        t.InsertionPoint = New gPoint(X, y)
        Vl.Entities.AddItem(t)
        t.Dispose()
    End Sub
    ''' <summary>
    ''' Adds a multi-line text with a Z coordinate, rotation and ARGB colour to the active layout
    ''' instead of Vl.
    ''' </summary>
    Public Function DwText(ByRef TXT As String, _
               ByRef X As Double, _
               ByRef y As Double, _
               ByRef Z As Double, _
               ByVal Height As Single, _
               ByRef rot As Single, _
               ByRef Col As Integer) As vdFigures.vdMText
        Dim t As New vdFigures.vdMText
        t.SetUnRegisterDocument(vd.ActiveDocument)
        t.setDocumentDefaults()
        t.TextString = TXT
        If FlipY Then
            t.InsertionPoint = New gPoint(X, -y, Z)
        Else
            t.InsertionPoint = New gPoint(X, y, Z)

        End If

        t.PenColor.SystemColor = System.Drawing.Color.FromArgb(Col)
        t.Height = Height
        t.VerJustify = VdConstVerJust.VdBaseLine
        t.Rotation = rot

        If Not FontName = "" Then Vdraw.TextStyles.Standard.FontFile = FontName

        Vdraw.ActiveLayOut.Entities.AddItem(t)

        Return t
    End Function
    ''' <summary>
    ''' Same text placement as PrintVD, with default colour and rotation, added to block a.
    ''' </summary>
    Public Function DwText(a As vdPrimaries.vdBlock, ByRef TXT As String, _
               ByRef X As Single, _
               ByRef y As Single, _
               ByVal Height As Single, _
                     Optional ByRef Col As Integer = 0, Optional ByRef Rot As Single = 0.0F) As vdFigures.vdMText
        Dim t As New vdFigures.vdMText
        t.SetUnRegisterDocument(vd.ActiveDocument)
        t.setDocumentDefaults()
        t.TextString = TXT
        If FlipY Then
            t.InsertionPoint = New gPoint(X, -y)
        Else
            t.InsertionPoint = New gPoint(X, y)
        End If

        t.PenColor.SystemColor = System.Drawing.Color.FromArgb(Col)
        t.Height = Height
        t.VerJustify = VdConstVerJust.VdBaseLine

        t.Rotation = Rot
        If Not FontName = "" Then Vdraw.TextStyles.Standard.FontFile = FontName

        a.Entities.AddItem(t)
        Return t
    End Function
    ''' <summary>
    ''' Measures like the other StringMeasure overload but sets the height first; the temporary text
    ''' goes to Vl, not to a.
    ''' </summary>
    Sub StringMeasure(a As vdBlock, ByRef txt As String, ByRef Height As Single, ByRef textwidth As Double, ByRef textHeight As Double)
        Dim mText As New vdFigures.vdMText
        mText.SetUnRegisterDocument(vd.ActiveDocument)
        mText.setDocumentDefaults()
        mText.TextString = txt
        mText.Height = Height

        mText.InsertionPoint = New gPoint(0, 0)
        Vl.Entities.AddItem(mText)
        textwidth = mText.TextBox.Width
        textHeight = mText.TextBox.Height
        Vl.Entities.RemoveItem(mText)
        mText.Dispose()
    End Sub
    ''' <summary>
    ''' Adds a rectangle between (X, Y) and (vX, vY) to block a without FlipY. An existing image
    ''' file wins over a solid fill, and Color 0 leaves it unfilled. Color sets the pen as ARGB and
    ''' the solid fill as OLE.
    ''' </summary>
    Public Function DwRect(ByVal a As vdBlock, ByVal X As Single, _
                            ByVal Y As Single, _
                           ByVal vX As Single, _
                            ByVal vY As Single, _
                            ByRef Color As Integer, Optional ByRef hatch As String = "", Optional ByRef dim_scalaHatcho As Single = 0) As vdFigures.vdRect
        Dim r As New vdFigures.vdRect
        r.SetUnRegisterDocument(vd.ActiveDocument)
        r.setDocumentDefaults()
        r.InsertionPoint = New gPoint(X, Y)

        r.Width = Math.Abs(vX - X)
        r.Height = vY - Y


        r.PenColor.SystemColor = System.Drawing.Color.FromArgb(Color)
        If File.Exists(hatch) Then
            Dim imgdef As New vdImageDef(Vdraw)
            imgdef.FileName = hatch
            Vdraw.Images.Add(imgdef)
            r.HatchProperties = New vdHatchProperties
            r.HatchProperties.FillMode = VdConstFill.VdFillModeImage
            r.HatchProperties.HatchImage = imgdef
            r.HatchProperties.HatchScale = Vdraw.ActiveRender.PixelSize

            Dim TMP As Double = Vdraw.ViewSize

        ElseIf Not Color = 0 Then
            r.HatchProperties = New vdHatchProperties
            r.HatchProperties.FillMode = VdConstFill.VdFillModeSolid
            r.HatchProperties.FillColor.AlphaBlending = 100
            r.HatchProperties.FillColor.SystemColor = System.Drawing.ColorTranslator.FromOle(Color)
        End If
        a.Entities.AddItem(r)
        Return r
    End Function
    ''' <summary>
    ''' Inserts a block at (X, Y) in the active layout. A non-empty blo looks the block up by name
    ''' in the document; an empty one uses blk.
    ''' </summary>
    Sub BlockInsert(ByVal X As Double, ByVal Y As Double, ByVal blo As String, blk As vdPrimaries.vdBlock)

        Dim templateBlock As New vdFigures.vdInsert
        With templateBlock
            .SetUnRegisterDocument(Vdraw)
            .setDocumentDefaults()
            If blo.Length > 0 Then
                .Block = Vdraw.Blocks.FindName(blo)
            Else
                .Block = blk
            End If

            .InsertionPoint = New gPoint(X, Y)
            .PenColor.ColorIndex = 55

            Vdraw.ActiveLayOut.Entities.AddItem(templateBlock)
            templateBlock.Dispose()
        End With
    End Sub
    ''' <summary>
    ''' Tracks whether a free 3D rotation was started: set by Rotate and by ViewCommand.VRot,
    ''' cleared by VTop and its aliases, and left unchanged by every other view command.
    ''' </summary>
    Private IsView3D As Boolean
    Sub Rotate()
        IsView3D = True
        vdCommandAction.View3D_Vrot(Vdraw)
    End Sub
    Function Getview3D() As Boolean
        Return IsView3D

    End Function
    ''' <summary>
    ''' Values 0 to 19 select the library view command that View3D runs.
    ''' </summary>
    Public Enum ViewCommand
        Cancel = 0
        Render = 1
        Shade = 2
        ShadeOn = 3
        Hide = 4
        Wire = 5
        Wire2d = 6
        VRot = 7
        VWorld = 8
        VBack = 9
        VTop = 10
        VBottom = 11
        VFront = 12
        VLeft = 13
        VRight = 14
        Reserved = 15
        VINE = 16
        VINW = 17
        VISE = 18
        VISW = 19
        ' Names the callers use. The last four have no case in View3D.
        Isometric = VISW
        Isometric_SW = VISW
        Top_Left_Iso = VINW
        Right_Iso = VINE
        Top = VTop
        Plan = VTop
        View2D = VTop
        Shaded = Shade
        ''' <summary>
        ''' Toggle shares the value of Cancel, so passing it cancels the running command.
        ''' </summary>
        Toggle = Cancel
        Pan = 20
        Refresh = 21
        ZoomAll = 22
        ZoomExtents = 23
    End Enum
    ''' <summary>
    ''' Runs the library view command for codice and redraws with a regeneration afterwards, even
    ''' when no case matched.
    ''' </summary>
    Sub View3D(ByVal codice As ViewCommand)

        Select Case codice
            Case ViewCommand.Cancel
                Vdraw.CommandAction.Cancel()

            Case ViewCommand.Render
                vdCommandAction.View3D_Render(Vdraw)

            Case ViewCommand.Shade
                vdCommandAction.View3D_Shade(Vdraw)

            Case ViewCommand.ShadeOn
                vdCommandAction.View3D_ShadeOn(Vdraw)

            Case ViewCommand.Hide
                vdCommandAction.View3D_Hide(Vdraw)

            Case ViewCommand.Wire
                vdCommandAction.View3D_Wire(Vdraw)

            Case ViewCommand.Wire2d
                vdCommandAction.View3D_Wire2d(Vdraw)

            Case ViewCommand.VRot
                vdCommandAction.View3D_Vrot(Vdraw)
                IsView3D = True

            Case ViewCommand.VWorld
                vdCommandAction.View3D_VWorld(Vdraw)

            Case ViewCommand.VBack
                vdCommandAction.View3D_VBack(Vdraw)

            Case ViewCommand.VTop
                vdCommandAction.View3D_VTop(Vdraw)
                IsView3D = False

            Case ViewCommand.VBottom
                vdCommandAction.View3D_VBottom(Vdraw)

            Case ViewCommand.VFront
                vdCommandAction.View3D_VFront(Vdraw)

            Case ViewCommand.VLeft
                vdCommandAction.View3D_VLeft(Vdraw)

            Case ViewCommand.VRight
                vdCommandAction.View3D_VRight(Vdraw)

            Case ViewCommand.VINE
                vdCommandAction.View3D_VINE(Vdraw)

            Case ViewCommand.VINW
                vdCommandAction.View3D_VINW(Vdraw)

            Case ViewCommand.VISE
                vdCommandAction.View3D_VISE(Vdraw)

            Case ViewCommand.VISW
                vdCommandAction.View3D_VISW(Vdraw)


        End Select
        Vdraw.Redraw(True)
    End Sub
    ''' <summary>
    ''' PrintVD variant that uses altezza as the insertion Z and adds the text to the active layout
    ''' instead of Vl.
    ''' </summary>
    Function PrintVD(ByRef txt As String, ByRef Left As Single, ByRef Top As Single, ByVal altezza As Single, ByVal Height As Single, ByRef Rotation As Single, ByRef FontColor As Integer) As vdFigures.vdMText
        Dim mText As New vdFigures.vdMText
        mText.SetUnRegisterDocument(vd.ActiveDocument)
        mText.setDocumentDefaults()
        mText.TextString = txt
        If FlipY Then
            mText.InsertionPoint = New gPoint(Left, -Top, altezza)
        Else
            mText.InsertionPoint = New gPoint(Left, Top, altezza)
        End If

        mText.PenColor.SystemColor = System.Drawing.Color.FromArgb(FontColor)
        mText.Height = Height
        mText.VerJustify = VdConstVerJust.VdBaseLine
        mText.Rotation = Rotation
        Vdraw.TextStyles.Standard.FontFile = FontName
        Vdraw.ActiveLayOut.Entities.AddItem(mText)
        Return mText
    End Function
    ''' <summary>
    ''' Adds a 3D line to the active layout with an OLE pen colour, negating only the Y values when
    ''' FlipY is set.
    ''' </summary>
    Public Function DwLine(ByRef p1x As Double, ByRef p1y As Double, ByVal z1 As Double, _
                           ByRef p2x As Double, ByRef p2y As Double, ByVal z2 As Double, _
                           Optional ByRef Color As Integer = 0) As vdFigures.vdLine
        Dim s, e As gPoint
        Dim l As vdFigures.vdLine
        If FlipY Then
            s = New gPoint(p1x, -p1y, z1)
            e = New gPoint(p2x, -p2y, z2)
            l = New vdFigures.vdLine(s, e)
        Else
            s = New gPoint(p1x, p1y, z1)
            e = New gPoint(p2x, p2y, z2)
            l = New vdFigures.vdLine(s, e)
        End If
        s.Dispose()
        e.Dispose()
        l.SetUnRegisterDocument(vd.ActiveDocument)
        l.setDocumentDefaults()
        l.PenColor.SystemColor = System.Drawing.ColorTranslator.FromOle(Color)

        Vdraw.ActiveLayOut.Entities.AddItem(l)
        Return l
    End Function

    ''' <summary>
    ''' Same placement as the 2D DwDimension but with Z values, a chosen decimal precision, and Vl
    ''' as the target.
    ''' </summary>
    Function DwDimension(ByVal x1_dim As Double, _
                         ByVal y1_dim As Double, _
                         ByVal z1_dim As Double, _
                         ByVal x2_dim As Double, _
                         ByVal y2_dim As Double, _
                         ByVal z2_dim As Double, _
                         ByVal Color As Integer, _
                         ByVal hTextDim As Double, _
                         ByVal ArrowDim As Double, _
                         ByVal Offsetdim As Double, Optional decprec As Short = 2) As vdFigures.vdDimension
        Dim MyDimension As New vdFigures.vdDimension
        With MyDimension

            .SetUnRegisterDocument(vd.ActiveDocument)
            .setDocumentDefaults()
            .PenColor.SystemColor = System.Drawing.Color.FromArgb(Color)
            .dimType = VdConstDimType.dimAligned
            .DefPoint1 = New gPoint(x1_dim, y1_dim, z1_dim)
            .DefPoint2 = New gPoint(x2_dim, y2_dim, z2_dim)
            Dim p As gPoint = New gPoint(x1_dim, y1_dim, z1_dim)
            .LinePosition = gPoint.Polar(p, -0.7853981633974, Offsetdim)
            .Rotation = 1.5707963267948
            .ArrowSize = ArrowDim
            .TextHeight = hTextDim
            .DecimalPrecision = decprec
            Vl.Entities.AddItem(MyDimension)
            p.Dispose()
            MyDimension.Dispose()
            Return MyDimension

        End With
    End Function


    ''' <summary>
    ''' Adds a circle with a Z centre to Vl using OLE colours. A non-zero thk sets its thickness and
    ''' a non-zero Bcolor adds a solid fill.
    ''' </summary>
    Public Function dwCircle(ByRef X As Double, _
                             ByRef y As Double, ByVal z As Double, _
                             ByRef R As Double, _
                             ByVal thk As Double, ByRef Color As Integer, ByVal Bcolor As Integer) As vdFigures.vdCircle
        Dim C As New vdFigures.vdCircle
        C.SetUnRegisterDocument(vd.ActiveDocument)
        C.setDocumentDefaults()
        If FlipY Then
            C.Center = New gPoint(X, -y, z)
        Else
            C.Center = New gPoint(X, y, z)
        End If

        C.Radius = R
        C.PenColor.SystemColor = System.Drawing.ColorTranslator.FromOle(Color)
        If Not thk = 0 Then C.Thickness = thk
        If Not Bcolor = 0 Then
            C.HatchProperties = New vdHatchProperties
            C.HatchProperties.FillMode = VdConstFill.VdFillModeSolid
            C.HatchProperties.FillColor.SystemColor = System.Drawing.ColorTranslator.FromOle(Bcolor)
        End If
        Vl.Entities.AddItem(C)
        Return C
    End Function
    ''' <summary>
    ''' Adds a 3D polyline to the active layout without FlipY. X sets the loop bounds, so y and z
    ''' need at least those bounds, and errors are skipped as in the block overload.
    ''' </summary>
    Function dwPolyLine(ByRef X() As Double, _
                        ByRef y() As Double, ByVal z() As Double, _
                        ByRef Color As Integer, Optional ChiusuraPoliLinea As Boolean = False) As vdFigures.vdPolyline
        On Error Resume Next
        Dim p As New vdFigures.vdPolyline
        p.SetUnRegisterDocument(vd.ActiveDocument)
        p.setDocumentDefaults()
        For i As Integer = X.GetLowerBound(0) To X.GetUpperBound(0)
            p.VertexList.Add(New gPoint(X(i), y(i), z(i)))
        Next
        If ChiusuraPoliLinea = True Then
            p.Flag = VdConstPlineFlag.PlFlagCLOSE
        Else
            p.Flag = VdConstPlineFlag.PlFlagOPEN
        End If
        p.PenColor.SystemColor = System.Drawing.ColorTranslator.FromOle(Color)
        Vdraw.ActiveLayOut.Entities.AddItem(p)
        Return p
    End Function
    ''' <summary>
    ''' Adds a rectangle with its corner at (x1, y1, z1) and the given signed size and thickness to
    ''' the active layout without FlipY. Color is the pen as OLE and the solid fill as ARGB, and 0
    ''' means no fill.
    ''' </summary>
    Function DwRect(ByVal x1 As Single, _
                    ByVal y1 As Single, _
                           ByVal z1 As Single, _
                 ByVal W As Single, _
                            ByVal H As Single, _
                             ByVal thk As Single, _
                            ByRef Color As Integer, Optional ByRef hatch As String = "", Optional ByRef dim_scalaHatcho As Single = 0) As vdFigures.vdRect
        Dim r As New vdFigures.vdRect
        r.SetUnRegisterDocument(vd.ActiveDocument)
        r.setDocumentDefaults()
        r.InsertionPoint = New gPoint(x1, y1, z1)
        r.Width = W
        r.Height = H
        r.PenColor.SystemColor = System.Drawing.ColorTranslator.FromOle(Color)

        r.Thickness = thk

        If File.Exists(hatch) Then
            Dim imgdef As New vdImageDef(Vdraw)
            imgdef.FileName = hatch
            Vdraw.Images.Add(imgdef)
            r.HatchProperties = New vdHatchProperties
            r.HatchProperties.FillMode = VdConstFill.VdFillModeImage
            r.HatchProperties.HatchImage = imgdef
            r.HatchProperties.HatchScale = Vdraw.ActiveRender.PixelSize
            Dim TMP As Double = Vdraw.ViewSize

        ElseIf Not Color = 0 Then
            r.HatchProperties = New vdHatchProperties

            r.HatchProperties.FillMode = VdConstFill.VdFillModeSolid
            r.HatchProperties.FillColor.AlphaBlending = 100
            r.HatchProperties.FillColor.SystemColor = System.Drawing.Color.FromArgb(Color)
        End If
        Vdraw.ActiveLayOut.Entities.AddItem(r)
        Return r
    End Function

    ''' <summary>
    ''' Adds a 3D polygon to Vl, filled in turn by a named pattern, an image file or a solid colour.
    ''' VN is both the pattern background and the solid fill colour. A positive dia_z sets the
    ''' thickness.
    ''' </summary>
    Function dwPolyGon(ByRef X() As Double, ByRef Y() As Double, ByRef Z() As Double, ByVal dia_z As Double, ByRef Color As Integer, ByRef VN As Integer, Optional ByRef imagehatch As String = "", Optional NameHachPattern As String = "", Optional ScaleHatch As Single = 1, Optional ColorHatch As Integer = -1) As vdFigures.vdPolyline
        Dim p As New vdFigures.vdPolyline
        ' A zero or negative scale falls back to 1, so the pattern and image scales below stay
        ' positive.
        If ScaleHatch <= 0 Then
            ScaleHatch = 1
        End If
        p.SetUnRegisterDocument(vd.ActiveDocument)
        p.setDocumentDefaults()
        Dim pt As gPoint
        If FlipY Then
            For i As Integer = X.GetLowerBound(0) To X.GetUpperBound(0)
                pt = New gPoint(X(i), -Y(i), Z(i))
                p.VertexList.Add(pt)
                pt.Dispose()
            Next
        Else
            For i As Integer = X.GetLowerBound(0) To X.GetUpperBound(0)
                pt = New gPoint(X(i), Y(i), Z(i))
                p.VertexList.Add(pt)
                pt.Dispose()
            Next
        End If
        If dia_z > 0 Then p.Thickness = dia_z
        p.PenColor.SystemColor = System.Drawing.Color.FromArgb(Color)
        If NameHachPattern.Length > 0 Then
            p.HatchProperties = New vdHatchProperties
            p.HatchProperties.FillMode = VdConstFill.VdFillModePattern
            ' -1 means keep the default colour for ColorHatch and VN. As ARGB, -1 is opaque white
            ' (&HFFFFFFFF), which therefore cannot be chosen this way.
            If ColorHatch <> -1 Then
                p.HatchProperties.FillColor.SystemColor = System.Drawing.Color.FromArgb(ColorHatch)
            End If
            If VN <> -1 Then
                p.HatchProperties.FillBkColor.SystemColor = System.Drawing.Color.FromArgb(VN)
            End If
            p.HatchProperties.HatchPattern = Vdraw.HatchPatterns.FindName(NameHachPattern)
            p.HatchProperties.HatchScale = ScaleHatch
        ElseIf File.Exists(imagehatch) Then
            Dim img As New vdImageDef(Vdraw)
            img.FileName = imagehatch
            Vdraw.Images.Add(img)
            p.HatchProperties = New vdHatchProperties
            p.HatchProperties.FillMode = VdConstFill.VdFillModeImage
            p.HatchProperties.HatchImage = img
            ' The image tiles at its pixel size times ScaleHatch; e.g. PixelSize 0.02 and
            ' ScaleHatch 2 give 0.04.
            p.HatchProperties.HatchScale = Vdraw.ActiveRender.PixelSize * ScaleHatch
            Dim TMP As Double = Vdraw.ViewSize

        ElseIf Not VN = 0 Then
            p.HatchProperties = New vdHatchProperties
            p.HatchProperties.FillMode = VdConstFill.VdFillModeSolid
            p.HatchProperties.FillColor.AlphaBlending = 100
            p.HatchProperties.FillColor.SystemColor = System.Drawing.Color.FromArgb(VN)
        End If
        Vl.Entities.AddItem(p)
        Return p
    End Function
End Class
