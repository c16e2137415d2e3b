' Reads the entries of a text file in the application folder into the shared Options array, each
' trimmed and marked enabled. Layout holds a shared record that this code does not touch.
Imports System.IO

Module OptionsLoader

    Structure LayoutRecord
        Dim clp As Single
        Dim clq As Single
        Dim clr As Single
        Dim cls As Single
        Dim clt As Integer
        Dim clu As Integer
        Dim clv As Short
        Dim clw As Short
        Dim clx As String
        Dim nmtt1 As String
        Dim ShowIndex As Short
        Dim ShowLogo As Short
        Dim msupsx As Single
        Dim msupsy As Single
        Dim mintsx As Single
        Dim mintsy As Single
        Dim TabIndex As Short
        Dim GroupIndex As Short
        Dim cKeyUMisInt As String
        Dim cdef As String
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

        ' Because cont starts at -1, the first field read lands at index 0. A missing or empty
        ' file leaves Options as one blank element.
        cont = -1
        ReDim Options(0)
        If File.Exists(My.Application.Info.DirectoryPath & StringTable.erp(29881)) Then
            FileOpen(1, My.Application.Info.DirectoryPath & StringTable.erp(29881), OpenMode.Input)
            Do Until EOF(1)
                Input(1, testo)
                ' Under On Error Resume Next a failed Input sets Err instead of throwing, so the
                ' loop stops without adding an entry.
                If Err.Number <> 0 Then Exit Do
                cont = cont + 1
                ReDim Preserve Options(cont)
                Options(cont).Text = Trim(testo)
                Options(cont).Enabled = True
            Loop
            FileClose(1)
        End If
    End Sub

End Module
