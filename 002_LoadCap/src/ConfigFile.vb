''' <summary>
''' Loads and saves the project configuration as one binary file with three records back to back:
''' Settings, then ProjectState.SoilMaterials, then OptionsLoader.Layout. Apri_config fills those
''' shared variables in place with FileGet, and Salva_config writes them with FilePut. Both must
''' keep the same record order, and the structures' field layout defines the file format. Each
''' routine takes a free file number, and its Finally closes the file even when a read or write
''' raises.
''' </summary>
Module ConfigFile
    Public Scale As Single
    Public [Option] As Short
    Public Settings As ProjectSettings

    Public Function Apri_config(ByRef fileName As Object) As Short
        Dim fileNumber As Short
        fileNumber = CShort(FreeFile())
        ' FreeFile returns the next unused file number. Because the file is opened read-only
        ' before the Try, a missing file raises here and goes straight to the caller.
        FileOpen(fileNumber, CStr(fileName), OpenMode.Binary, OpenAccess.Read)
        Try
            FileGet(fileNumber, Settings)
            FileGet(fileNumber, ProjectState.SoilMaterials)
            FileGet(fileNumber, OptionsLoader.Layout)
        Finally
            FileClose(fileNumber)
        End Try
    End Function

    Public Function Salva_config(ByRef fileName As Object) As Short
        ' Any error in the open or a write raises to the caller; the file is closed either way.
        Dim fileNumber As Short
        fileNumber = CShort(FreeFile())
        FileOpen(fileNumber, CStr(fileName), OpenMode.Binary, OpenAccess.Write)
        Try
            FilePut(fileNumber, Settings)
            FilePut(fileNumber, ProjectState.SoilMaterials)
            FilePut(fileNumber, OptionsLoader.Layout)
        Finally
            FileClose(fileNumber)
        End Try
    End Function

    Public Structure GridIndex
        Public Row As Integer
        Public Column As Integer
        Public Layer As Integer
    End Structure

    ''' <summary>
    ''' FileGet and FilePut move these fields in declaration order, nested GridDimensions included.
    ''' Adding, removing, retyping or reordering a field changes the bytes on disk, and files
    ''' written earlier then read wrongly.
    ''' </summary>
    Public Structure ProjectSettings
        Public IsDrained As Boolean
        Public ShowDimensions As Boolean
        Public brv As Boolean
        Public Thickness As Single
        Public MaterialA As Byte
        Public MaterialB As Byte
        Public MaterialC As Byte
        Public MaterialD As Byte
        Public MaterialE As Byte
        Public LayerCount As Integer
        Public UnitWeight As Single
        Public Cohesion As Single
        Public FrictionAngle As Single
        Public Porosity As Single
        Public Modulus As Single
        Public Iterations As Integer
        Public DepthStep As Single
        Public WidthStep As Single
        Public bsl As Single
        Public Mode As Byte
        Public GridDimensions As GridIndex
        Public NodeCount As Integer
        Public ElementCount As Integer
        Public Code As Short
        Public GridMargin As Single
        Public bss As Integer
        Public DimensionOffset As Single
    End Structure
End Module
