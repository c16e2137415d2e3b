' Stand-in for VectorDraw's constants (VectorDraw.Professional.Constants): the enumerations the program passes
' to figures, with the member names it writes. Also the namespaces the program only imports.
Namespace VectorDraw.Professional.Constants

    Public Enum VdConstFill
        VdFillModeNone = 0
        VdFillModeSolid = 1
        VdFillModePattern = 2
        VdFillModeHatchBDiagonal = 3
        VdFillModeImage = 4
    End Enum

    ''' <summary>Horizontal text justification; the program writes several names for "left".</summary>
    Public Enum VdConstHorJust
        VdTextHorLeft = 0
        VdLeft = 0
        VdHorJustLeft = 0
        VdTextHorRight = 2
    End Enum

    ''' <summary>Vertical text justification; the program writes several names for "baseline".</summary>
    Public Enum VdConstVerJust
        VdTextVerBaseLine = 0
        VdBaseLine = 0
        VdVerJustBaseline = 0
    End Enum

    Public Enum VdConstPlineFlag
        PlFlagOPEN = 0
        PlFlagCLOSE = 1
    End Enum

    Public Enum VdConstImg
        VdConstImg_Scaled = 0
    End Enum

    ''' <summary>Line weights in hundredths of a millimetre; 0 draws a hairline.</summary>
    Public Enum VdConstLineWeight
        vdLineWeight_100 = 100
        LW_120 = 120
    End Enum

    Public Enum VdConstDimType
        dimAligned = 0
    End Enum

End Namespace

' Namespaces the program imports but takes nothing from: one empty type in each lets the Imports resolve.
Namespace VectorDraw.Professional.PrimitivesArray
    Public NotInheritable Class vdNamespace
        Private Sub New()
        End Sub
    End Class
End Namespace

Namespace VectorDraw.Professional.Utilities
    Public NotInheritable Class vdNamespace
        Private Sub New()
        End Sub
    End Class
End Namespace

Namespace VectorDraw.Professional.MathExp
    Public NotInheritable Class vdNamespace
        Private Sub New()
        End Sub
    End Class
End Namespace

Namespace VectorDraw.Professional.ComponentModel
    Public NotInheritable Class vdNamespace
        Private Sub New()
        End Sub
    End Class
End Namespace
