' Wraps a C1FlexGrid so callers can colour or fill cell ranges, read and write cell text, and set
' column widths, all by index. Colouring and images go through GridHelpers. Text and width writes
' are dropped when the column index is beyond the grid's current column count.
Imports C1.Win.FlexGrid

Public Class Class_Flexgrid
    Dim grid As C1FlexGrid
    Public rows As Integer
    Public cols As Integer
    Public redraw As Integer
    Public Sub New(ByVal f As C1FlexGrid)
        Me.grid = f
        ' rows and cols are read once here and are never refreshed, so they go stale if the grid
        ' is later resized.
        rows = grid.Rows.Count
        cols = grid.Cols.Count
    End Sub
    Public Sub let_Cell(ByVal b As Object, ByVal r As Integer, ByVal c As Integer, ByVal r1 As Integer, ByVal c1 As Integer, ByVal ColE As Integer)
        Call GridHelpers.Flex_AssegnaColore(grid, r, c, r1, c1, Color.FromArgb(ColE))
    End Sub
    Public Sub let_Cell(ByVal b As Object, ByVal r As Integer, ByVal c As Integer, ByVal r1 As Integer, ByVal c1 As Integer, ByVal img As Image)
        Call GridHelpers.Flex_AssegnaRetino(grid, r, c, img)
    End Sub
    Public WriteOnly Property Cell(ByVal b As Object, ByVal r As Integer, ByVal c As Integer, ByVal r1 As Integer, ByVal c1 As Integer) As Object
        Set(ByVal value As Object)
            ' An Image value goes to the image overload. Any other value is converted with CInt to
            ' an ARGB integer and goes to the colour overload, so a value that cannot convert
            ' throws at CInt.
            If TypeOf value Is Image Then let_Cell(b, r, c, r1, c1, DirectCast(value, Image)) Else let_Cell(b, r, c, r1, c1, CInt(value))
        End Set
    End Property
    Public Property TextMatrix(ByVal r As Int32, ByVal c As Int32) As String

        Set(ByVal value As String)

            ' Only the column index is checked. An out-of-range row still reaches the grid
            ' indexer.
            If c < grid.Cols.Count Then
                grid(r, c) = value
            End If

        End Set

        Get
            Return grid(r, c)
        End Get

    End Property

    Public WriteOnly Property ColWidth(ByVal c As Int32) As Int32
        Set(ByVal w As Int32)
            If c < grid.Cols.Count Then
                grid.Cols(c).Width = w
            End If


        End Set

    End Property

End Class
