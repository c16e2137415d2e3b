' Stand-in for VectorDraw's control and commands: VectorDrawBaseControl (a UserControl that owns a document, paints
' it, tracks the cursor in world coordinates and pans), the document's command actions (zoom, pan, 3D views as
' plain projections, paste), the current action's mouse location and the hatch pattern picker.
Imports VectorDraw.Geometry
Imports VectorDraw.Professional.vdFigures
Imports VectorDraw.Professional.vdObjects
Imports VectorDraw.Professional.vdPrimaries

Namespace VectorDraw.Professional.Control

    Public Class VectorDrawBaseControl
        Inherits UserControl

        Private mMouse As Drawing.Point
        Private mPanFrom As Drawing.Point?

        Public ReadOnly Property ActiveDocument As vdDocument

        ''' <summary>The same document; the code also reaches it as Canvas.Document.</summary>
        Public ReadOnly Property Document As vdDocument
            Get
                Return ActiveDocument
            End Get
        End Property

        Public Sub New()
            DoubleBuffered = True
            SetStyle(ControlStyles.ResizeRedraw, True)
            ActiveDocument = New vdDocument With {.Control = Me}
        End Sub

        Public Sub Redraw()
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            ActiveDocument.ActiveRender.Paint(e.Graphics)
            Dim tip As String = ActiveDocument.ToolTipText
            If ActiveDocument.EnableToolTips AndAlso Not String.IsNullOrEmpty(tip) Then
                Dim s As SizeF = e.Graphics.MeasureString(tip, Font)
                Dim r As New RectangleF(mMouse.X + 14, mMouse.Y + 14, s.Width + 4, s.Height + 2)
                e.Graphics.FillRectangle(SystemBrushes.Info, r)
                e.Graphics.DrawRectangle(Pens.Gray, r.X, r.Y, r.Width, r.Height)
                e.Graphics.DrawString(tip, Font, SystemBrushes.InfoText, r.X + 2, r.Y + 1)
            End If
            MyBase.OnPaint(e)
        End Sub

        ' The cursor position is stored before the mouse events are raised, so that handlers read it with CCS_CursorPos.
        Private Sub Track(e As MouseEventArgs)
            mMouse = e.Location
            ActiveDocument.SetCursor(ActiveDocument.ActiveRender.ToWorld(e.X, e.Y))
        End Sub

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            Track(e)
            If ActiveDocument.Panning AndAlso e.Button = MouseButtons.Left Then mPanFrom = e.Location
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            If mPanFrom.HasValue Then
                Dim ps As Double = ActiveDocument.ActiveRender.PixelSize, l As vdLayout = ActiveDocument.ActiveLayOut
                l.ViewCenter = l.ViewCenter.Plus(-(e.X - mPanFrom.Value.X) * ps, (e.Y - mPanFrom.Value.Y) * ps)
                mPanFrom = e.Location
                Invalidate()
            End If
            Track(e)
            MyBase.OnMouseMove(e)
        End Sub

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            If mPanFrom.HasValue Then mPanFrom = Nothing : ActiveDocument.Panning = False
            Track(e)
            ' Windows gives the mouse back once its button is up, even when a handler throws; Mono keeps it for the
            ' control unless it is released here.
            Try
                MyBase.OnMouseUp(e)
            Finally
                Capture = False
            End Try
        End Sub
    End Class

End Namespace

Namespace VectorDraw.Professional.ActionUtilities

    ''' <summary>The commands of a document.</summary>
    Public Class vdCommandAction
        Private ReadOnly mDocument As vdDocument

        Friend Sub New(doc As vdDocument)
            mDocument = doc
        End Sub

        ' VectorDraw chooses the zoom by a mode letter. Here a mode alone zooms to the extents, a mode with a factor
        ' scales the view (above 1 enlarges), and a mode with two points shows that window.
        Public Sub Zoom(mode As String)
            mDocument.ActiveLayOut.ZoomExtents()
        End Sub

        Public Sub Zoom(mode As String, factor As Double)
            mDocument.ActiveLayOut.ZoomScale(factor)
        End Sub

        Public Sub Zoom(mode As String, p1 As gPoint, p2 As gPoint)
            mDocument.ActiveLayOut.ZoomWindow(p1, p2)
        End Sub

        ''' <summary>The next drag with the left button moves the view.</summary>
        Public Sub Pan()
            mDocument.Panning = True
        End Sub

        Public Sub Cancel()
            mDocument.Panning = False
        End Sub

        ''' <summary>Places the picture the clipboard hands back at pt, one picture pixel per screen pixel.</summary>
        Public Sub CmdClipPaste(pt As gPoint)
            Dim picture As Image = Clipboard.GetImage()
            If picture Is Nothing Then Return
            Dim def As New vdImageDef(mDocument)
            def.Image.SelectImage(New Bitmap(picture))
            mDocument.Images.Add(def)
            Dim img As New vdImage With {.ImageDefinition = def, .InsertionPoint = New gPoint(pt.x, pt.y, pt.z)}
            img.SetUnRegisterDocument(mDocument)
            mDocument.ActiveLayOut.Entities.AddItem(img)
            mDocument.Invalidate()
        End Sub

        ' Views: the drawing seen from a direction, as a parallel projection fitted to the control. The render modes
        ' (render, shade, hide, wire) all draw the figures' outlines and fills.
        Private Shared Sub Look(doc As vdDocument, ex As Double, ey As Double, ez As Double)
            doc.ActiveLayOut.SetView(ex, ey, ez)
        End Sub

        Public Shared Sub View3D_VTop(doc As vdDocument)
            Look(doc, 0, 0, 1)
        End Sub
        Public Shared Sub View3D_VWorld(doc As vdDocument)
            Look(doc, 0, 0, 1)
        End Sub
        Public Shared Sub View3D_VBottom(doc As vdDocument)
            Look(doc, 0, 0, -1)
        End Sub
        Public Shared Sub View3D_VFront(doc As vdDocument)
            Look(doc, 0, -1, 0)
        End Sub
        Public Shared Sub View3D_VBack(doc As vdDocument)
            Look(doc, 0, 1, 0)
        End Sub
        Public Shared Sub View3D_VLeft(doc As vdDocument)
            Look(doc, -1, 0, 0)
        End Sub
        Public Shared Sub View3D_VRight(doc As vdDocument)
            Look(doc, 1, 0, 0)
        End Sub
        Public Shared Sub View3D_VINE(doc As vdDocument)
            Look(doc, 1, 1, 1)
        End Sub
        Public Shared Sub View3D_VINW(doc As vdDocument)
            Look(doc, -1, 1, 1)
        End Sub
        Public Shared Sub View3D_VISE(doc As vdDocument)
            Look(doc, 1, -1, 1)
        End Sub
        Public Shared Sub View3D_VISW(doc As vdDocument)
            Look(doc, -1, -1, 1)
        End Sub
        ''' <summary>VectorDraw turns the view with the mouse; here it turns to the south-west isometric view.</summary>
        Public Shared Sub View3D_Vrot(doc As vdDocument)
            Look(doc, -1, -1, 1)
        End Sub
        Public Shared Sub View3D_Render(doc As vdDocument)
            doc.Invalidate()
        End Sub
        Public Shared Sub View3D_Shade(doc As vdDocument)
            doc.Invalidate()
        End Sub
        Public Shared Sub View3D_ShadeOn(doc As vdDocument)
            doc.Invalidate()
        End Sub
        Public Shared Sub View3D_Hide(doc As vdDocument)
            doc.Invalidate()
        End Sub
        Public Shared Sub View3D_Wire(doc As vdDocument)
            doc.Invalidate()
        End Sub
        Public Shared Sub View3D_Wire2d(doc As vdDocument)
            doc.Invalidate()
        End Sub
    End Class

    ''' <summary>Named by an Imports alias only.</summary>
    Public Class ActionTool
    End Class

End Namespace

Namespace VectorDraw.Actions

    ''' <summary>The action running on a layout; MouseLocation is the cursor's world position.</summary>
    Public Class BaseAction
        Public Property MouseLocation As New gPoint
    End Class

End Namespace

Namespace VectorDraw.Professional.Dialogs

    ''' <summary>A list of the document's hatch patterns to choose from.</summary>
    Public Class GetHatchPatternsDialog
        Public Property finalSelected As vdHatchPattern

        ''' <summary>Shows the list (selected preselected); finalSelected is the choice, Nothing when cancelled.</summary>
        Public Shared Function Show(doc As vdDocument, owner As System.Windows.Forms.Control, selected As vdHatchPattern) As GetHatchPatternsDialog
            Dim result As New GetHatchPatternsDialog
            Using f As New Form With {.Text = "Hatch patterns", .StartPosition = FormStartPosition.CenterParent, .ClientSize = New Size(260, 320), .MinimizeBox = False, .MaximizeBox = False},
                  list As New ListBox With {.Dock = DockStyle.Fill, .DisplayMember = "Name"},
                  ok As New Button With {.Text = "OK", .Dock = DockStyle.Bottom, .DialogResult = DialogResult.OK}
                list.Items.AddRange(doc.HatchPatterns.ToArray())
                list.SelectedItem = selected
                f.Controls.Add(list)
                f.Controls.Add(ok)
                f.AcceptButton = ok
                If f.ShowDialog(owner) = DialogResult.OK Then result.finalSelected = TryCast(list.SelectedItem, vdHatchPattern)
            End Using
            Return result
        End Function
    End Class

End Namespace
