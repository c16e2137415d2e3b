' Looks up text by integer key in a table read from an embedded assembly resource. The table is
' built in the nested class's shared constructor, so the first Lookup loads every entry and later
' calls only read the dictionary.
Imports System.IO
Imports System.Reflection

Friend NotInheritable Class StringResources

    ''' <summary>
    ''' An unknown key gives the placeholder "[key]".
    ''' </summary>
    Public Shared Function Lookup(ByVal key As Integer) As String
        Return ResourceTable.Instance.Get(key)
    End Function

    Public Shared Function DecodeString(ByVal key As Integer) As String
        Dim chars As Char() = "èÎüËÌ".ToCharArray()
        Dim index As Integer = chars.Length - 1
        While index >= 0
            chars(index) = ChrW((AscW(chars(index)) Xor 141 Xor key) And &HFFFF)
            index -= 1
        End While
        Return New String(chars)
    End Function

    Private NotInheritable Class ResourceTable
        Private Shared ReadOnly Decoder As StringLookup

        Public Shared ReadOnly Instance As ResourceTable

        Private _entries As Dictionary(Of Integer, String)

        Shared Sub New()
            Decoder = New StringLookup(AddressOf StringResources.DecodeString)
            Instance = New ResourceTable()
        End Sub

        Private Sub New()
            Dim length As Long
            Dim reader As BinaryReader
            Dim stream As Stream = q.ao(Assembly.GetExecutingAssembly().GetManifestResourceStream(Decoder.Invoke(0)))
            length = stream.Length
            reader = New BinaryReader(stream)
            _entries = New Dictionary(Of Integer, String)
            While stream.Position < length
                ' Each key is the entry's starting byte offset plus 65, XORed with 23328. Example:
                ' the entry at offset 0 gets key 23393. Offsets strictly increase, so keys never
                ' repeat.
                _entries.Add((CInt(stream.Position) + 65) Xor 23328, reader.ReadString())
            End While
        End Sub

        Public Function [Get](ByVal key As Integer) As String
            Dim text As String = Nothing
            If _entries.TryGetValue(key, text) Then Return text
            Return "[" & key & "]"
        End Function
    End Class

    Private Delegate Function StringLookup(ByVal key As Integer) As String
End Class
