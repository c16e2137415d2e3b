' Stand-in for VectorDraw's collections (VectorDraw.Professional.vdCollections): a layout's or block's figures, a
' polyline's vertices and the document's named tables (layouts, text styles, images, hatch patterns, line types,
' layers, blocks, selections).
Imports System.Drawing.Drawing2D
Imports VectorDraw.Geometry
Imports VectorDraw.Professional.vdPrimaries

Namespace VectorDraw.Professional.vdCollections

    ''' <summary>A list of document objects, found by name.</summary>
    Public Class vdGenericCollection(Of T As vdPrimary)
        Inherits System.Collections.ObjectModel.Collection(Of T)

        Public Function AddItem(item As T) As Boolean
            Add(item)
            Return True
        End Function

        Public Function RemoveItem(item As T) As Boolean
            Return Remove(item)
        End Function

        Public Function FindName(name As String) As T
            For Each item As T In Me
                If String.Equals(item.Name, name, StringComparison.OrdinalIgnoreCase) Then Return item
            Next
            Return Nothing
        End Function

        ''' <summary>The item of that name, made and added when missing.</summary>
        Friend Function Ensure(name As String, make As Func(Of T)) As T
            Dim item As T = FindName(name)
            If item Is Nothing Then
                item = make()
                item.Name = name
                Add(item)
            End If
            Return item
        End Function
    End Class

    Public Class vdEntities
        Inherits vdGenericCollection(Of vdFigure)

        Public Sub EraseAll()
            Clear()
        End Sub

        Public Sub RemoveAll()
            Clear()
        End Sub
    End Class

    Public Class Vertexes
        Inherits System.Collections.ObjectModel.Collection(Of gPoint)
    End Class

    Public Class vdLayouts
        Inherits vdGenericCollection(Of vdLayout)
    End Class

    Public Class vdTextstyles
        Inherits vdGenericCollection(Of vdTextstyle)

        Public Overloads Function Add(name As String) As vdTextstyle
            Return Ensure(name, Function() New vdTextstyle)
        End Function

        Public ReadOnly Property Standard As vdTextstyle
            Get
                Return Add("Standard")
            End Get
        End Property
    End Class

    Public Class vdImages
        Inherits vdGenericCollection(Of vdImageDef)

        ''' <summary>A definition of the picture in that file.</summary>
        Public Overloads Function Add(fileName As String) As vdImageDef
            Dim def As New vdImageDef With {.Name = fileName, .FileName = fileName}
            Add(def)
            Return def
        End Function
    End Class

    Public Class vdHatchPatterns
        Inherits vdGenericCollection(Of vdHatchPattern)

        Public ReadOnly Property Solid As vdHatchPattern
            Get
                Return Ensure("SOLID", Function() New vdHatchPattern)
            End Get
        End Property

        ''' <summary>Adds the patterns named in an AutoCAD pattern file (lines "*NAME, description").</summary>
        Public Function Load(fileName As String, replace As Boolean) As Boolean
            If Not IO.File.Exists(fileName) Then Return False
            ' Only each pattern's name is read here and replace has no effect; the lines under
            ' each "*NAME" header that define the hatch strokes are skipped, so every loaded
            ' pattern is an empty vdHatchPattern.
            For Each line As String In IO.File.ReadAllLines(fileName)
                If line.StartsWith("*") Then Ensure(line.Substring(1).Split(","c)(0).Trim(), Function() New vdHatchPattern)
            Next
            Return True
        End Function
    End Class

    Public Class vdLineTypes
        Inherits vdGenericCollection(Of vdLineType)

        Public ReadOnly Property DPIDash As vdLineType
            Get
                Return Define("DPIDASH", DashStyle.Dash)
            End Get
        End Property

        Public ReadOnly Property DPIDashDot As vdLineType
            Get
                Return Define("DPIDASHDOT", DashStyle.DashDot)
            End Get
        End Property

        Friend Function Define(name As String, dash As DashStyle) As vdLineType
            Return Ensure(name, Function() New vdLineType With {.Dash = dash})
        End Function
    End Class

    Public Class vdLayers
        Inherits vdGenericCollection(Of vdLayer)

        Public Overloads Function Add(name As String) As vdLayer
            Return Ensure(name, Function() New vdLayer)
        End Function
    End Class

    Public Class vdBlocks
        Inherits vdGenericCollection(Of vdBlock)

        Public Overloads Function Add(name As String) As vdBlock
            Return Ensure(name, Function() New vdBlock)
        End Function
    End Class

    Public Class vdSelections
        Inherits vdGenericCollection(Of vdSelection)

        Public Overloads Function Add(name As String) As vdSelection
            Return Ensure(name, Function() New vdSelection)
        End Function
    End Class

End Namespace
