Imports System.IO

''' <summary>
''' Stand-in for the obfuscator's stream helper that StringResources calls: it hands on the stream it is
''' given, and an empty stream when there is none. It decodes nothing.
''' </summary>
Friend NotInheritable Class q

    Public Shared Function ao(ByVal stream As Stream) As Stream
        If stream Is Nothing Then Return New MemoryStream()
        Return stream
    End Function
End Class
