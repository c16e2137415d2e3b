' Stand-in for ComponentOne FlexGrid (C1.Win.FlexGrid, C1.Win.FlexGrid.Util.BaseControls): the enums, event arguments,
' cell styles, rows, columns and cell ranges of the grid that LoadCap uses. The grid control is in FlexGrid.vb.

Namespace C1.Win.FlexGrid.Util.BaseControls

    Public Enum BorderStyleEnum
        None = 0
        FixedSingle = 1
        Fixed3D = 2
        Light3D = 3
        XpThemes = 4
        [Single] = 5
    End Enum

End Namespace

Namespace C1.Win.FlexGrid

    Public Enum AllowDraggingEnum
        None = 0
        Columns = 1
        Rows = 2
        Both = 3
    End Enum

    Public Enum AllowResizingEnum
        None = 0
        Columns = 1
        Rows = 2
        Both = 3
        ColumnsUniform = 5
        RowsUniform = 6
        BothUniform = 7
    End Enum

    Public Enum AllowSortingEnum
        None = 0
        Free = 1
        SingleColumn = 2
        MultiColumn = 3
    End Enum

    ''' <summary>The check box of a cell; the numbers are C1's, and the program stores them.</summary>
    Public Enum CheckEnum
        None = 0
        Checked = 1
        Unchecked = 2
        TSChecked = 3
        TSUnchecked = 4
        TSGrayed = 5
        Grayed = 6
    End Enum

    Public Enum DropModeEnum
        None = 0
        Automatic = 1
        Manual = 2
    End Enum

    Public Enum ShowButtonsEnum
        WhenEditing = 0
        WithFocus = 1
        Always = 2
    End Enum

    ''' <summary>General aligns numbers right and text left.</summary>
    Public Enum TextAlignEnum
        LeftTop = 0
        LeftCenter = 1
        LeftBottom = 2
        CenterTop = 3
        CenterCenter = 4
        CenterBottom = 5
        RightTop = 6
        RightCenter = 7
        RightBottom = 8
        GeneralTop = 9
        GeneralCenter = 10
        GeneralBottom = 11
    End Enum

    Public Delegate Sub RowColEventHandler(sender As Object, e As RowColEventArgs)

    Public Class RowColEventArgs
        Inherits EventArgs

        Public Sub New(row As Integer, col As Integer)
            Me.Row = row
            Me.Col = col
        End Sub

        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Col As Integer
    End Class

    ''' <summary>
    ''' A cell style. A property never set is taken from the grid: its BackColor/ForeColor for body cells, the grey of
    ''' the fixed cells for those, GeneralCenter alignment, no wrapping.
    ''' </summary>
    Public Class CellStyle
        Friend ReadOnly Grid As C1FlexGrid
        Friend Back As Color?
        Friend Fore As Color?
        Friend Align As TextAlignEnum?
        Friend Wrap As Boolean?
        Private _image As Image

        Friend Sub New(grid As C1FlexGrid, name As String)
            Me.Grid = grid
            Me.Name = name
        End Sub

        Public ReadOnly Property Name As String

        Public Property BackColor As Color
            Get
                Return If(Back, If(Grid Is Nothing, SystemColors.Window, Grid.BackColor))
            End Get
            Set(value As Color)
                Back = value
                Changed()
            End Set
        End Property

        Public Property ForeColor As Color
            Get
                Return If(Fore, If(Grid Is Nothing, SystemColors.WindowText, Grid.ForeColor))
            End Get
            Set(value As Color)
                Fore = value
                Changed()
            End Set
        End Property

        Public Property TextAlign As TextAlignEnum
            Get
                Return If(Align, TextAlignEnum.GeneralCenter)
            End Get
            Set(value As TextAlignEnum)
                Align = value
                Changed()
            End Set
        End Property

        Public Property WordWrap As Boolean
            Get
                Return If(Wrap, False)
            End Get
            Set(value As Boolean)
                Wrap = value
                Changed()
            End Set
        End Property

        ''' <summary>Tiled behind the cell's text.</summary>
        Public Property BackgroundImage As Image
            Get
                Return _image
            End Get
            Set(value As Image)
                _image = value
                Changed()
            End Set
        End Property

        Friend Function Copy() As CellStyle
            Dim s As New CellStyle(Grid, "")
            s.Back = Back : s.Fore = Fore : s.Align = Align : s.Wrap = Wrap : s._image = _image
            Return s
        End Function

        Private Sub Changed()
            If Grid IsNot Nothing Then Grid.Invalidate()
        End Sub
    End Class

    ''' <summary>The grid's named styles. Add and Item give the style of that name, made on first use.</summary>
    Public Class CellStyleCollection
        Private ReadOnly _grid As C1FlexGrid
        Private ReadOnly _styles As New Dictionary(Of String, CellStyle)(StringComparer.OrdinalIgnoreCase)

        Friend Sub New(grid As C1FlexGrid)
            _grid = grid
            EmptyArea = Add("EmptyArea")
        End Sub

        Default Public ReadOnly Property Item(name As String) As CellStyle
            Get
                Return Add(name)
            End Get
        End Property

        Public Function Add(name As String) As CellStyle
            If name Is Nothing Then name = ""
            Dim s As CellStyle = Nothing
            If Not _styles.TryGetValue(name, s) Then
                s = New CellStyle(_grid, name)
                _styles.Add(name, s)
            End If
            Return s
        End Function

        ''' <summary>The area right of and below the last cells.</summary>
        Public ReadOnly Property EmptyArea As CellStyle
    End Class

    Public Class GridTree
        Public Property LineColor As Color = Color.DarkGray
    End Class

    Public MustInherit Class RowCol
        Friend ReadOnly Grid As C1FlexGrid
        Friend Style As CellStyle
        Private _visible As Boolean = True

        Friend Sub New(grid As C1FlexGrid)
            Me.Grid = grid
        End Sub

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value
                Grid.LayoutChanged()
            End Set
        End Property

        ''' <summary>The style of the whole row or column, made on first use.</summary>
        Public ReadOnly Property StyleNew As CellStyle
            Get
                If Style Is Nothing Then Style = New CellStyle(Grid, "")
                Return Style
            End Get
        End Property
    End Class

    Public Class Row
        Inherits RowCol
        Private _height As Integer = -1
        ''' <summary>Cells by column index, made when a cell first gets something.</summary>
        Friend Cells As Dictionary(Of Integer, GridCell)

        Friend Sub New(grid As C1FlexGrid)
            MyBase.New(grid)
        End Sub

        ''' <summary>-1 means Rows.DefaultSize.</summary>
        Public Property Height As Integer
            Get
                Return _height
            End Get
            Set(value As Integer)
                _height = value
                Grid.LayoutChanged()
            End Set
        End Property
    End Class

    Public Class Column
        Inherits RowCol
        Private _width As Integer = -1
        Private _comboList As String
        Private _dataMap As IDictionary

        Friend Sub New(grid As C1FlexGrid)
            MyBase.New(grid)
        End Sub

        ''' <summary>-1 means Cols.DefaultSize.</summary>
        Public Property Width As Integer
            Get
                Return _width
            End Get
            Set(value As Integer)
                _width = value
                Grid.LayoutChanged()
            End Set
        End Property

        ''' <summary>"a|b|c" edits with a drop-down list ("|a|b" lets the user type as well); "..." shows a cell button
        ''' that raises CellButtonClick ("|..." with text editing).</summary>
        Public Property ComboList As String
            Get
                Return _comboList
            End Get
            Set(value As String)
                _comboList = value
                Grid.Invalidate()
            End Set
        End Property

        ''' <summary>The cells hold the keys and show the values; the editor lists the values.</summary>
        Public Property DataMap As IDictionary
            Get
                Return _dataMap
            End Get
            Set(value As IDictionary)
                _dataMap = value
                Grid.Invalidate()
            End Set
        End Property
    End Class

    ''' <summary>What rows and columns share: their count, the fixed ones at the start and the default size.</summary>
    Public MustInherit Class RowColCollection(Of T)
        Protected ReadOnly Grid As C1FlexGrid
        Friend ReadOnly List As New List(Of T)
        Private _fixed As Integer = 1
        Private _defaultSize As Integer

        Friend Sub New(grid As C1FlexGrid, defaultSize As Integer)
            Me.Grid = grid
            _defaultSize = defaultSize
        End Sub

        Protected MustOverride Function NewItem() As T

        ''' <summary>Called after the items from index on were removed.</summary>
        Protected Overridable Sub Dropped(index As Integer)
        End Sub

        Public Property Count As Integer
            Get
                Return List.Count
            End Get
            Set(value As Integer)
                If value < 0 Then Throw New ArgumentOutOfRangeException(NameOf(Count))
                If value < List.Count Then
                    List.RemoveRange(value, List.Count - value)
                    Dropped(value)
                End If
                Do While List.Count < value
                    List.Add(NewItem())
                Loop
                Grid.CountsChanged()
            End Set
        End Property

        Public Property Fixed As Integer
            Get
                Return _fixed
            End Get
            Set(value As Integer)
                _fixed = Math.Max(0, value)
                If List.Count < _fixed Then Count = _fixed Else Grid.CountsChanged()
            End Set
        End Property

        Public Property DefaultSize As Integer
            Get
                Return _defaultSize
            End Get
            Set(value As Integer)
                _defaultSize = value
                Grid.LayoutChanged()
            End Set
        End Property

        Default Public ReadOnly Property Item(index As Integer) As T
            Get
                Return List(index)
            End Get
        End Property
    End Class

    Public Class RowCollection
        Inherits RowColCollection(Of Row)

        Friend Sub New(grid As C1FlexGrid)
            MyBase.New(grid, 19)
        End Sub

        Protected Overrides Function NewItem() As Row
            Return New Row(Grid)
        End Function
    End Class

    Public Class ColumnCollection
        Inherits RowColCollection(Of Column)

        Friend Sub New(grid As C1FlexGrid)
            MyBase.New(grid, 75)
        End Sub

        Protected Overrides Function NewItem() As Column
            Return New Column(Grid)
        End Function

        Protected Overrides Sub Dropped(index As Integer)
            Grid.DropCellsFrom(index)
        End Sub
    End Class

    Friend Class GridCell
        Public Data As Object
        Public Style As CellStyle
        Public Image As Image
        Public Check As CheckEnum
    End Class

    ''' <summary>A block of cells from (r1, c1) to (r2, c2), in either order.</summary>
    Public Structure CellRange
        Private ReadOnly _grid As C1FlexGrid
        Friend ReadOnly r1, c1, r2, c2 As Integer

        Friend Sub New(grid As C1FlexGrid, row1 As Integer, col1 As Integer, row2 As Integer, col2 As Integer)
            _grid = grid
            r1 = row1 : c1 = col1 : r2 = row2 : c2 = col2
        End Sub

        Friend ReadOnly Property TopRow As Integer
            Get
                Return Math.Min(r1, r2)
            End Get
        End Property
        Friend ReadOnly Property BottomRow As Integer
            Get
                Return Math.Max(r1, r2)
            End Get
        End Property
        Friend ReadOnly Property LeftCol As Integer
            Get
                Return Math.Min(c1, c2)
            End Get
        End Property
        Friend ReadOnly Property RightCol As Integer
            Get
                Return Math.Max(c1, c2)
            End Get
        End Property

        ''' <summary>Reads the first cell; writing sets every cell of the range.</summary>
        Public Property Data As Object
            Get
                Return _grid.GetData(r1, c1)
            End Get
            Set(value As Object)
                For r = TopRow To BottomRow
                    For c = LeftCol To RightCol
                        _grid.SetData(r, c, value)
                    Next
                Next
            End Set
        End Property

        Public ReadOnly Property DataDisplay As String
            Get
                Return _grid.GetDataDisplay(r1, c1)
            End Get
        End Property

        ''' <summary>
        ''' Only readable in this stub, unlike C1FlexGrid, where setting a range's Checkbox changes
        ''' the check box of its cells.
        ''' </summary>
        Public ReadOnly Property Checkbox As CheckEnum
            Get
                Return _grid.GetCellCheck(r1, c1)
            End Get
        End Property

        ''' <summary>A new style, copied from the first cell's, given to every cell of the range.</summary>
        Public ReadOnly Property StyleNew As CellStyle
            Get
                Dim old As CellStyle = _grid.GetCellStyle(r1, c1)
                Dim s As CellStyle = If(old Is Nothing, New CellStyle(_grid, ""), old.Copy())
                For r = TopRow To BottomRow
                    For c = LeftCol To RightCol
                        _grid.SetCellStyle(r, c, s)
                    Next
                Next
                Return s
            End Get
        End Property

        ''' <summary>The cells' text, columns and rows parted by the grid's ClipSeparators.</summary>
        Public ReadOnly Property Clip As String
            Get
                ' Clip can only be read in this stub, unlike C1FlexGrid, where assigning a range's
                ' Clip spreads the text over its cells by the same separators.
                Dim colSep As String = _grid.ClipColSeparator, rowSep As String = _grid.ClipRowSeparator
                Dim sb As New System.Text.StringBuilder()
                For r = TopRow To BottomRow
                    If r > TopRow Then sb.Append(rowSep)
                    For c = LeftCol To RightCol
                        If c > LeftCol Then sb.Append(colSep)
                        sb.Append(_grid.GetDataDisplay(r, c))
                    Next
                Next
                Return sb.ToString()
            End Get
        End Property
    End Structure

End Namespace
