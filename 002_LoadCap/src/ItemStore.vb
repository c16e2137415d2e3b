''' <summary>
''' The soil database: the soil records edited in the soil list and copied into the layers. The
''' database file holds a Short upper bound followed by the whole array tu, entry 0 included,
''' written with FilePut, so the order and the types of the record's fields fix its layout.
''' </summary>
Module ItemStore

    Public Structure SoilRecord
        Public SoilId As Integer
        Public Consolidation As Short
        Public SoilCode As String
        Public SoilType As Short
        Public SoilDescription As String
        Public NaturalUnitWeight As Single
        Public SatUnitWeight As Single
        Public InternalFrictionAngle As Single
        Public DrainedCohesion As Single
        Public UndrainedStrength As Single
        Public YoungModulus As Single
        Public OedometricModulus As Single
        Public RecompressionRatio As Single
        Public CompressionRatio As Single
        Public Param8 As Single
        Public Poisson As Single
        Public Rqd As Single
        Public CreepCoefficient As Single
        Public ConsolidationCoefficient As Single
        Public CompressibilityMode As Short
        Public TexturePath As String
        Public SoilColor As Integer
        Public InitialVoidRatio As Single
        Public Ipl As Single
        Public ShearModulus As Single
        Public uv As Single
        Public uw As Single
        Public ux As Single
        Public uy As Single
        Public uz As Single
        Public Cc As String
        Public AlphaFactor As String
        Public Ocr As String
    End Structure

    Public Soils() As SoilRecord
    ''' <summary>
    ''' Path of the database file in use.
    ''' </summary>
    Public DatabasePath As String
End Module
