' Wraps VB6-style drawing calls as calls on a DrawingHelper instance and builds a few VectorDraw
' entities directly in a vdDocument. The wrapper routines pass coordinates and colors through
' while filling in fixed rotation, justification or extra arguments. VDLine, VDRerect and
' VDPolyline bind each new entity to the document and add it to the active layout, so it is drawn
' without further calls.
Imports System.IO
Imports System.Security.Policy
Imports System.Windows.Forms
Imports C1.Win.Ribbon
Imports VectorDraw.Professional
Imports VectorDraw.Professional.Constants
Imports VectorDraw.Professional.vdCollections
Imports VectorDraw.Professional.vdFigures
Imports VectorDraw.Professional.vdObjects

Module DrawingHelpers
''' <summary>
''' Solid and DefaultPattern share the values of Filled and Hatched.
''' </summary>
Public Enum PolyFillStyle
Outline = 0
Filled = 1
Hatched = 2
Solid = Filled
DefaultPattern = Hatched
End Enum

Public Function DrawCircle(ByRef app As DrawingHelper, ByVal X As Single, ByVal Y As Single, ByVal R As Single,
                               ByVal Color As Single) As VectorDraw.Professional.vdFigures.vdCircle

    With app

        DrawCircle = .dwCircle(X, Y, R, Color, 0, 0, 0)

    End With

End Function

Public Sub DrawPoly(ByRef app As DrawingHelper, ByRef x() As Double, ByRef y() As Double, ByRef n As Integer, ByVal Color As Integer, Optional ByRef Riempimento As PolyFillStyle = 0,
    Optional ByRef PatternFill As String = "", Optional ByRef Pitch As Integer = 0, Optional ByRef Closed As Boolean = True, Optional scala As Integer = -1, Optional Linewidth As Single = 1.0)
    'DISEGNA POLIGONALE
    Dim altezzatesto As Double

    ' One zero rotation per x element, passed with the coordinates to dwPolyGon.
    Dim rot(x.GetUpperBound(0)) As Double

    For I As Integer = 0 To x.GetUpperBound(0)
        rot(I) = 0
    Next

    ' Falls back to a text height of 5 when the project's TextHeight is zero or negative.
    altezzatesto = IIf(FoundationAnalysis.Project.TextHeight > 0, FoundationAnalysis.Project.TextHeight, 5)

    Dim nomefile As String
    nomefile = ""

    ' Only an extension of exactly ".jpg", compared as returned by GetExtension, sets nomefile to
    ' the file name without folder or extension; any other pattern passes an empty name.
    If Path.GetExtension(PatternFill) = ".jpg" Then
        If PatternFill.Contains("\") Then
            nomefile = Path.GetFileNameWithoutExtension(PatternFill)
        Else
            nomefile = Path.GetFileNameWithoutExtension(PatternFill)
        End If

    End If

    app.dwPolyGon(x, y, rot, altezzatesto, Color, n, PatternFill, nomefile, Linewidth, scala)

End Sub


''' <summary>
''' Splits a value laid out as blue*65536 + green*256 + red, truncating with Fix. For 197121
''' (3*65536 + 2*256 + 1), blu is 3, verde 2 and rosso 1.
''' </summary>
Public Sub GetRGB(ByRef int_colors As Integer, ByRef rosso As Integer, ByRef verde As Integer, ByRef blu As Integer)

    blu = Fix(int_colors / 65536)

    verde = Fix((int_colors - 65536 * blu) / 256)

    rosso = Fix(int_colors - (blu * 65536 + verde * 256))

End Sub

Public Sub DrawLine(ByRef app As DrawingHelper, ByVal x1 As Double, ByRef y1 As Double, ByVal x2 As Double, ByRef x3 As Double, ByRef y2 As Double, ByVal Spessore As Double, Optional ByRef COLOR As Integer = 0)

    app.DwLine(x1, y1, x2, x3, y2, Spessore, COLOR)

End Sub
Public Sub DrawLine(ByRef app As DrawingHelper, ByRef x1 As Single, ByRef y1 As Single, ByRef x2 As Single, ByRef y2 As Single, Optional ByRef Color As Integer = 0, Optional ByRef Type As String = "", Optional ByRef Width As Single = 1.0F)
    ' Type is ByRef, so the caller's variable is left upper-cased. BACKGROUND draws a rectangle
    ' with TransparencyMethod 2, FILL2D a plain rectangle between the corners, and any other value
    ' a line.
    Type = UCase(Type)

    Select Case Type
        Case "BACKGROUND"


            app.DwRect(x1, y1, x2, y2, 0, Color, "", 0).TransparencyMethod = 2


        Case "FILL2D"

            app.DwRect(x1, y1, x2, y2, 0, Color, "", 0)
        Case Else

            app.DwLine(x1, y1, x2, y2, Color)
    End Select

End Sub

Public Sub DrawPrint(ByRef app As DrawingHelper, ByRef txt As String, ByRef x1 As Single, ByRef y1 As Single, ByRef h As Single, Optional ByRef colore As Integer = 0)

    ' Text is placed on its baseline, left-justified and unrotated; the second overload takes a
    ' rotation instead.
    app.PrintVD(txt, x1, y1, h, 0, colore, VdConstVerJust.VdTextVerBaseLine, VdConstHorJust.VdTextHorLeft)

End Sub
Public Sub DrawPrint(ByVal app As DrawingHelper, ByRef txt As String, ByRef x1 As Double, ByRef y1 As Double, ByVal altezzatesto As Double, ByRef rotazione As Double, Optional ByRef colore As Integer = 0)

    app.PrintVD(txt, x1, y1, altezzatesto, rotazione, 0, FontColor:=colore)

End Sub
Public Sub Text_Rect(ByRef app As DrawingHelper, ByRef txt As String, ByRef left As Single, ByRef Top As Single, ByRef width As Single, ByRef height As Single, ByRef txtheight As Single, ByRef justification As Integer, Optional ByRef Color As Integer = 4096)

    app.dwPrintToRect(txt, left, Top, width, height, txtheight, 0, justification, 0)

End Sub
Public Sub Quotag(ByRef app As DrawingHelper, x1 As Single, y1 As Single, x2 As Single, y2 As Single, offset As Single, ByRef txtheight As Single, ByRef txt As String, ByRef decimals As Byte, ByVal color As Integer, ByRef dist As Single, Optional ByRef nskipzero As Short = 2)

    ' Dimension between the two points; dist fills both of its distance arguments, and offset is
    ' passed with its sign reversed.
    app.DwDimension(x1, y1, x2, y2, color, dist, dist, -offset)

End Sub

Public Function VDLine(ByVal doc As vdDocument, ByRef xa As Single, ByRef ya As Single, ByRef xb As Single, ByVal yb As Single) As vdFigures.vdLine

    VDLine = New VectorDraw.Professional.vdFigures.vdLine(New VectorDraw.Geometry.gPoint(xa, ya), New VectorDraw.Geometry.gPoint(xb, yb))
    With VDLine

        ' The entity is bound to doc before setDocumentDefaults, so the defaults come from that
        ' document, and only then is it added to the active layout.
        .SetUnRegisterDocument(doc)
        .setDocumentDefaults()
        doc.ActiveLayOut.Entities.AddItem(VDLine)

    End With

End Function

Public Function VDRerect(ByVal doc As vdDocument, ByVal x1 As Single, ByVal y1 As Single, ByVal x2 As Single, ByVal y2 As Single) As vdFigures.vdRect
    VDRerect = New vdFigures.vdRect
    With VDRerect

        .SetUnRegisterDocument(doc)
        .setDocumentDefaults()
        .InsertionPoint = New VectorDraw.Geometry.gPoint(x1, y1)
        ' Width is an absolute difference, but Height keeps the sign of y2 - y1, so a second
        ' corner below the first gives a negative height.
        .Width = Math.Abs(x2 - x1)
        .Height = y2 - y1
        doc.ActiveLayOut.Entities.AddItem(VDRerect)
    End With
End Function

Public Function VDPolyline(ByVal doc As vdDocument, ByRef x() As Double, ByRef y() As Double) As vdFigures.vdPolyline

    ' Errors are skipped line by line, so if y is shorter than x the vertices past y's end are
    ' left out and the rest still runs.
    On Error Resume Next
    VDPolyline = New VectorDraw.Professional.vdFigures.vdPolyline
    With VDPolyline
        .SetUnRegisterDocument(doc)
        .setDocumentDefaults()
        For I As Integer = x.GetLowerBound(0) To x.GetUpperBound(0)
            .VertexList.Add(New VectorDraw.Geometry.gPoint(x(I), y(I)))
        Next
        ' Marked open, so no segment joins the last vertex back to the first.
        .Flag = VdConstPlineFlag.PlFlagOPEN
        doc.ActiveLayOut.Entities.AddItem(VDPolyline)
    End With

End Function


End Module
