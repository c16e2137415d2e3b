' Stand-in for VectorDraw's document objects (VectorDraw.Professional.vdObjects): the document (its model layout,
' tables, grid, cursor position, saving), colours, fill properties and the grid's measure labels.
Imports VectorDraw.Geometry
Imports VectorDraw.Professional.ActionUtilities
Imports VectorDraw.Professional.Constants
Imports VectorDraw.Professional.Control
Imports VectorDraw.Professional.vdCollections
Imports VectorDraw.Professional.vdPrimaries
Imports VectorDraw.Render
Imports VectorDraw.Serialize

Namespace VectorDraw.Professional.vdObjects

    Public Class vdDocument
        Public Enum LockLayerMethodEnum
            None = 0
        End Enum

        Friend Control As VectorDrawBaseControl
        ''' <summary>Set by CommandAction.Pan: the next drag with the left button moves the view.</summary>
        Friend Panning As Boolean
        Private mCursor As New gPoint
        Private mActive As vdLayout
        Private mFileName As String = ""

        Public ReadOnly Property Model As New vdLayout With {.Name = "Model"}
        Public ReadOnly Property LayOuts As New vdLayouts
        Public ReadOnly Property TextStyles As New vdTextstyles
        Public ReadOnly Property Images As New vdImages
        Public ReadOnly Property HatchPatterns As New vdHatchPatterns
        Public ReadOnly Property LineTypes As New vdLineTypes
        Public ReadOnly Property Layers As New vdLayers
        Public ReadOnly Property Blocks As New vdBlocks
        Public ReadOnly Property Selections As New vdSelections
        Public ReadOnly Property GlobalRenderProperties As New vdRenderGlobalProperties
        Public ReadOnly Property CommandAction As vdCommandAction

        ''' <summary>The grid: drawn when GridMode is on, inside Limits (else the extents), every GridSpaceX/Y.</summary>
        Public Property Limits As Box
        Public Property GridMode As Boolean
        Public Property GridSpaceX As Double
        Public Property GridSpaceY As Double
        Public Property GridStyle As vdRender.GridDrawingStyle
        Public Property ShowUCSAxis As Boolean = True
        Public Property EnableAutoGripOn As Boolean
        ''' <summary>When on, the control shows ToolTipText beside the cursor.</summary>
        Public Property EnableToolTips As Boolean
        Public Property ToolTipText As String = ""

        Public Sub New()
            Model.SetUnRegisterDocument(Me)
            mActive = Model
            CommandAction = New vdCommandAction(Me)
            EnsureDefaults()
        End Sub

        Public ReadOnly Property ActiveLayOut As vdLayout
            Get
                Return mActive
            End Get
        End Property

        Public ReadOnly Property ActiveRender As vdRender
            Get
                Return mActive.ActiveActionRender
            End Get
        End Property

        ''' <summary>The height of the drawing shown, in world units.</summary>
        Public ReadOnly Property ViewSize As Double
            Get
                Return mActive.ViewSize
            End Get
        End Property

        ''' <summary>The file last saved with SaveAs.</summary>
        Public ReadOnly Property FileName As String
            Get
                Return mFileName
            End Get
        End Property

        ''' <summary>The cursor's last position on the control, in world coordinates.</summary>
        Public Function CCS_CursorPos() As gPoint
            Return New gPoint(mCursor.x, mCursor.y, mCursor.z)
        End Function

        Friend Sub SetCursor(p As gPoint)
            mCursor = p
            mActive.OverAllActiveAction.MouseLocation = p
        End Sub

        Friend Sub Invalidate()
            Control?.Invalidate()
        End Sub

        Public Sub Redraw(Optional regen As Boolean = False)
            Invalidate()
        End Sub

        ''' <summary>Writes the active layout by the file's extension: .dxf a DXF, .png/.bmp/.jpg/.gif/.tif a picture of the view.</summary>
        Public Function SaveAs(fileName As String) As Boolean
            If Not vdFileWriter.Save(mActive, fileName) Then Return False
            mFileName = fileName
            Return True
        End Function

        Public Function ExportToFile(fileName As String) As Boolean
            Return vdFileWriter.Save(mActive, fileName)
        End Function

        ''' <summary>Asks for a file to save to; Nothing when cancelled.</summary>
        Public Function GetSaveFileNameDlg(fileName As String, title As String) As String
            Using dlg As New SaveFileDialog With {.Filter = vdFileWriter.Filter, .FileName = IO.Path.GetFileNameWithoutExtension(If(fileName, ""))}
                If Not String.IsNullOrEmpty(title) Then dlg.Title = title
                If dlg.ShowDialog() = DialogResult.OK Then Return dlg.FileName
            End Using
            Return Nothing
        End Function

        ''' <summary>Adds the standard text style, line types, layer and solid pattern when missing.</summary>
        Public Sub EnsureDefaults()
            TextStyles.Add("Standard")
            LineTypes.Define("CONTINUOUS", Drawing2D.DashStyle.Solid)
            LineTypes.Define("DASH", Drawing2D.DashStyle.Dash)
            LineTypes.Define("DASHDOT", Drawing2D.DashStyle.DashDot)
            Layers.Add("0")
            HatchPatterns.Ensure("SOLID", Function() New vdHatchPattern)
        End Sub

        ''' <summary>Starts an empty drawing: no figures, layouts, blocks, images or grid; the view reset.</summary>
        Public Sub [New]()
            Model.Entities.Clear()
            Model.View = Matrix.Identity()
            Model.ViewCenter = New gPoint
            Model.ViewSize = 10
            mActive = Model
            LayOuts.Clear() : Blocks.Clear() : Images.Clear() : TextStyles.Clear() : Layers.Clear() : Selections.Clear()
            Limits = Nothing
            GridMode = False
            mFileName = ""
            EnsureDefaults()
            Invalidate()
        End Sub
    End Class

    ''' <summary>A colour: RGB from SystemColor, opacity from AlphaBlending (255 opaque).</summary>
    Public Class vdColor
        Private mColor As Color = Color.Black
        ''' <summary>False until a colour is given; an unset fill colour takes the pen colour, an unset background none.</summary>
        Friend IsSet As Boolean

        Public Sub New()
        End Sub

        Public Sub New(c As Color)
            SystemColor = c
        End Sub

        Public Property SystemColor As Color
            Get
                Return mColor
            End Get
            Set(value As Color)
                mColor = Color.FromArgb(value.R, value.G, value.B)
                IsSet = True
            End Set
        End Property

        Public Property AlphaBlending As Byte = 255
        ''' <summary>An AutoCAD colour number; kept, while figures draw with SystemColor.</summary>
        Public Property ColorIndex As Short

        Friend ReadOnly Property Value As Color
            Get
                Return Color.FromArgb(AlphaBlending, mColor)
            End Get
        End Property
    End Class

    Public Class vdHatchProperties
        Public Property FillMode As VdConstFill
        Public ReadOnly Property FillColor As New vdColor
        Public ReadOnly Property FillBkColor As New vdColor
        Public Property HatchImage As vdImageDef
        ''' <summary>For an image fill: world units per picture pixel.</summary>
        Public Property HatchScale As Double = 1
        Public Property HatchPattern As vdHatchPattern
    End Class

    ''' <summary>The coordinate labels along the grid lines.</summary>
    Public Class GridMeasured
        Public Enum GridMeasuredValuesPlacementFlag
            None = 0
            Beside = 1
        End Enum

        Public Property TextColor As New vdColor
        Public Property LineWeight As VdConstLineWeight
        Public Property Placement As GridMeasuredValuesPlacementFlag
    End Class

End Namespace
