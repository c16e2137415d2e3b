''' <summary>
''' Keeps one shared HatchFile in CurrentData and writes or reads it as a single binary record with
''' the Visual Basic FilePut and FileGet functions. DataExcangeSave writes CurrentData.
''' DataExcangeOpen reads into a temporary and assigns it to CurrentData only after the read and the
''' close finish, so a failed read leaves CurrentData unchanged. Both use file number 1, so that
''' number must not be open elsewhere during either call.
''' </summary>
Module DataExchangeModule
    Public CurrentData As HatchFile
    Public Structure HatchEntry
        Public Flags As Short
        Public OffsetX As Single
        Public OffsetY As Single
        Public Spacing As Single
        Public Angle As Single
        Public Weight As Single
        Public Scale As Single
        Public Width As Single
        Public Height As Single
        Public StartX As Single
        Public StartY As Single
        Public Length As Single
        Public Color As Integer
        Public Name As String
        Public Description As String
    End Structure

    Public Structure HatchFile
        Public WaterTableDepth As Single
        Public B As Single
        Public D As Single
        Public LeftSlopeLength As Single
        Public RightSlopeLength As Single
        Public LayerEntries() As HatchEntry
    End Structure

    Public Sub DataExcangeSave(ByRef fileName As String)

        FileOpen(1, fileName, OpenMode.Binary, OpenAccess.Write)
        Try
            FilePut(1, CurrentData)
        Finally
            FileClose(1)
        End Try

    End Sub
    Public Sub DataExcangeOpen(ByRef fileName As String)
        ' Boxed as ValueType to match the FileGet overload that fills a structure by reference.
        Dim data As ValueType = New HatchFile
        FileOpen(1, fileName, OpenMode.Binary, OpenAccess.Read)
        Try
            FileGet(1, data)
        Finally
            FileClose(1)
        End Try
        CurrentData = CType(data, HatchFile)
    End Sub
End Module
