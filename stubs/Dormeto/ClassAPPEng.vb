' Stand-in for the maker's product-constants table (ClassAPPEng.COSTANTE). Its data are not in the repository:
' every id gives the placeholder "[" & id & "]".
Public NotInheritable Class ClassAPPEng

    Public Shared Function COSTANTE(id As String) As String
        Return "[" & id & "]"
    End Function

End Class
