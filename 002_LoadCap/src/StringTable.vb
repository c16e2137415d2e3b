''' <summary>
''' The program's string table. Its texts are not in the repository, so every lookup returns the
''' placeholder "[" &amp; key &amp; "]": the same key always gives the same text, and nothing is
''' decoded. The four id accessors are one table under four names. It is a Module so that bare
''' erp(...) resolves.
''' </summary>
Public Module StringTable

    ''' <summary>
    ''' Format for an invalid constructor argument; {0} is the parameter name.
    ''' </summary>
    Public ReadOnly InvalidParameterFormat As String = Placeholder("InvalidParameterFormat") & " {0}"

    Public Function erp(ByVal id As Integer) As String
        Return Placeholder(CStr(id))
    End Function

    Public Function GetString(ByVal id As Integer) As String
        Return Placeholder(CStr(id))
    End Function

    Public Function GetText(ByVal id As Integer) As String
        Return Placeholder(CStr(id))
    End Function

    Public Function AppoggioLngStr(ByVal id As Integer) As String
        Return Placeholder(CStr(id))
    End Function

    ''' <summary>
    ''' The first argument is an encoded text and the second its length; neither is read. The key
    ''' is the third argument.
    ''' </summary>
    Public Function Instance(ByVal encoded As String, ByVal length As Integer, ByVal key As String) As String
        Return Placeholder(key)
    End Function

    Private Function Placeholder(ByVal key As String) As String
        Return "[" & key & "]"
    End Function

End Module
