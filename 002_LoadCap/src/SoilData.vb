Namespace Global
    ''' <summary>
    ''' The soil model of the project: the layers in use, the layer under the footing, the
    ''' stratigraphies and the legend of the layer hatches. Every value here is written to the
    ''' project file and read back field by field (ProjectState.Scrive_Dati, Legge_Dati), so the
    ''' order and the types of the fields fix the file layout.
    ''' </summary>
    Public Module SoilData

        ''' <summary>
        ''' One soil layer. Layer, FoundationLayer and the Layers of a stratigraphy all hold this
        ''' record, so Array.Copy moves layers between them.
        ''' </summary>
        Public Structure SoilLayer
            Public OedometricModulus As Single
            Public CreepCoefficient As Single
            Public SoilId As Integer
            Public LayerColor As Integer
            Public FrictionAngle As Single
            Public UnitWeight As Single
            Public SaturatedUnitWeight As Single
            Public Cohesion As Single
            Public UndrainedCohesion As Single
            Public ElasticModulus As Single
            Public WaterDepth As Single
            Public Thickness As Single
            Public RecompressionRatio As Single
            Public TexturePath As String
            Public FormationName As String
            Public SptBlows As Short
            Public SoilType As Short
            Public ConsolidationCoefficient As Single
            Public AdhesionFactor As Single
            Public CompressionRatio As Single
            Public CompressibilityMode As Short
            Public PoissonRatio As Single
            Public Description As String
        End Structure

        ''' <summary>
        ''' A stratigraphy: its name, its number, its layer count and its layers from index 1.
        ''' </summary>
        Public Structure Stratigraphy
            Public Name As String
            Public Number As Short
            Public LayerCount As Short
            Public Layers() As SoilLayer
        End Structure

        ''' <summary>
        ''' The hatch legend: one colour per layer from index 1 and the hatch scale.
        ''' </summary>
        Public Structure LayerLegend
            Public HatchColors() As Integer
            Public dkk As Single
            Public PatternScale As Single
            Public dkm As Single
            Public dkn As Single
        End Structure

        Public HatchLegend As LayerLegend
        Public FoundationLayer As SoilLayer
        Public Layer() As SoilLayer
        ''' <summary>
        ''' One-based index of the stratigraphy in use.
        ''' </summary>
        Public CurrentIndex As Short
        Public Stratigraphies() As Stratigraphy
    End Module
End Namespace
