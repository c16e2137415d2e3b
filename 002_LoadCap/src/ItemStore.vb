''' <summary>
''' The soil database: the soil records edited in the soil list and copied into the layers. The
''' database file holds a Short upper bound followed by the whole array tu, entry 0 included,
''' written with FilePut, so the order and the types of the record's fields fix its layout.
''' </summary>
Module ItemStore

    Public Structure SoilRecord
        Public tw As Integer
        Public Consolidation As Short
        Public ty As String
        Public tz As Short
        Public ua As String
        Public ub As Single
        Public uc As Single
        Public ud As Single
        Public ue As Single
        Public uf As Single
        Public ug As Single
        Public uh As Single
        Public ui As Single
        Public uj As Single
        Public Param8 As Single
        Public ul As Single
        Public um As Single
        Public un As Single
        Public uo As Single
        Public up As Short
        Public uq As String
        Public ur As Integer
        Public us As Single
        Public Ipl As Single
        Public uu As Single
        Public uv As Single
        Public uw As Single
        Public ux As Single
        Public uy As Single
        Public uz As Single
        Public Cc As String
        Public vb As String
        Public Ocr As String
    End Structure

    Public tu() As SoilRecord
    ''' <summary>
    ''' Path of the database file in use.
    ''' </summary>
    Public DatabasePath As String
End Module
