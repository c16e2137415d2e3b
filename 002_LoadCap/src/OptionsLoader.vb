Imports System.IO

''' <summary>
''' Only RelazioneTeoriaOpzioni fills Options; until it runs, the array is Nothing.
''' </summary>
Module OptionsLoader

    Structure LayoutRecord
        Dim PosX As Single
        Dim PosY As Single
        Dim Width As Single
        Dim Height As Single
        Dim MinWidth As Integer
        Dim MinHeight As Integer
        Dim Columns As Short
        Dim Rows As Short
        Dim Title As String
        Dim Caption As String
        Dim Left As Short
        Dim Top As Short
        Dim ScaleX As Single
        Dim ScaleY As Single
        Dim PesoTubo As Single
        Dim PaddingY As Single
        Dim TabIndex As Short
        Dim GroupIndex As Short
        Dim Hint As String
        Dim Tooltip As String
        Dim MinValue As Integer
        Dim MaxValue As Integer
    End Structure
    Structure OptionLine
        Dim Text As String
        Dim Enabled As Boolean
    End Structure

    Public Layout As LayoutRecord
    Public Options() As OptionLine

    Public Sub RelazioneTeoriaOpzioni()
        On Error Resume Next
        Dim testo As String = ""
        Dim cont As Short

        ' The count starts at -1 so that the first field read lands in index 0, replacing the
        ' blank slot.
        cont = -1
        ' When the file is missing, one blank, disabled entry remains, so Options is never Nothing
        ' after this call.
        ReDim Options(0)
        If File.Exists(My.Application.Info.DirectoryPath & StringTable.erp(29881)) Then
            FileOpen(1, My.Application.Info.DirectoryPath & StringTable.erp(29881), OpenMode.Input)
            Do Until EOF(1)
                ' Input reads one comma-delimited field, not a whole line, so a line with commas
                ' yields several entries.
                Input(1, testo)
                cont = cont + 1
                ReDim Preserve Options(cont)
                Options(cont).Text = Trim(testo)
                Options(cont).Enabled = True
            Loop
            FileClose(1)
        End If
    End Sub

End Module
