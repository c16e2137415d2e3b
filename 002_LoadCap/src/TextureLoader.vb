' Fills a ListView with PNG thumbnails from the texture folder stored under the "Pathes" settings,
' with a fallback to an AddImg folder inside the parent of the startup folder. LoadRetiniHatch
' lists every PNG under Dek and its subfolders, captioned by file name. LoadRetini reads numbered
' captions from a teks-<SUFFIX>.txt list, then lists Dek\Rtn_*.png and captions each file through
' GoSub_GetDex by the number after "Rtn_". Both loaders set targetView and clear the shared
' ImageList before AddImg adds items, so AddImg must run after a loader.
Imports System.IO

Module TextureLoader
    ''' <summary>
    ''' Filled by LoadRetini and read by index in GoSub_GetDex, so that routine depends on a prior
    ''' LoadRetini call.
    ''' </summary>
    Private textureFiles() As String
    ''' <summary>
    ''' Shared by both loaders and every target view; each load clears and resizes it.
    ''' </summary>
    Private thumbnails As New ImageList
    Private targetView As ListView
    Private previewBox As New PictureBox

    Public Sub LoadRetiniHatch(ByVal view As ListView, ByVal category As String, Optional ByVal appName As String = "DORMETO TEXTURES")
        Dim Fls() As String
        Dim i As Integer
        Dim texturePath As String
        Dim basePath As String


        basePath = System.IO.Directory.GetParent(System.Windows.Forms.Application.StartupPath).FullName
        texturePath = GetSetting(appName, "Pathes", "Retini", basePath + "\AddImg")

        view.Items.Clear()
        targetView = view
        thumbnails.Images.Clear()
        ' Width and height are set in two steps, giving 64 by 64 thumbnails.
        thumbnails.ImageSize = New Size(64, thumbnails.ImageSize.Height)
        thumbnails.ImageSize = New Size(thumbnails.ImageSize.Width, 64)
        If IO.Directory.Exists(texturePath & "\Dek") Then


            ' UBound of an empty result is -1, so the loop then adds nothing.
            Fls = IO.Directory.GetFiles(texturePath & "\Dek", "*.png", IO.SearchOption.AllDirectories)

            For i = 0 To UBound(Fls)
                Dim FileNameNoExt As String = IO.Path.GetFileNameWithoutExtension(Fls(i))
                AddImg(Fls(i), FileNameNoExt)
            Next

        End If
    End Sub

    Public Function LoadRetini(ByRef kind As String, ByVal view As ListView, ByVal suffix As String, Optional ByVal appName As String = "DORMETO TEXTURES") As Boolean
        Dim idx As Integer

        Dim esf As String = ""
        Dim caption As String = ""
        Dim lineText As String = ""
        Dim dex As Double
        Dim hd() As String = Nothing
        targetView = view
        targetView.LargeImageList = Nothing
        Dim fila, numric, lx As Integer
        Dim listFile As String
        Dim nmfl As String
        Dim basePath As String
        Dim tr As Integer

        ' For example, suffix " ab " gives "\teks-AB.txt".
        nmfl = "\teks-" & UCase(Trim(suffix)) & ".txt"
        basePath = System.IO.Directory.GetParent(System.Windows.Forms.Application.StartupPath).FullName

        ' Every listed kind reads the same "Macro" setting, and the listFile set here is replaced
        ' below. Any other kind leaves esf empty, so the Directory.Exists check further down
        ' returns False.
        Select Case kind
            Case "Normals"
                esf = GetSetting(appName, "Pathes", "Macro", basePath + "\AddImg")
                listFile = esf & "\Dek\Normals"
            Case "Tangent"
                esf = GetSetting(appName, "Pathes", "Macro", basePath + "\AddImg")
                listFile = esf & "\Dek\Tangent"
            Case "FlatTill"
                esf = GetSetting(appName, "Pathes", "Macro", basePath + "\AddImg")
                listFile = esf & "\Dek\FlatTill"
            Case "Cannings"
                esf = GetSetting(appName, "Pathes", "Macro", basePath + "\AddImg")
                listFile = esf & "\Dek\Cannings"
        End Select

        listFile = esf & "\Dek" & nmfl

        If IO.File.Exists(listFile) Then


            ' apre il file contenente gli eks dei tipi
            fila = FreeFile()
            FileOpen(fila, listFile, OpenMode.Input)
            Do While EOF(fila) = False
                lineText = LineInput(fila)
                ' A line without "=" replaces the pending caption and text before "=" is appended
                ' to it, so "Red" followed by " brick=5" gives "Red brick" at index 5.
                tr = InStr(lineText, "=")
                If tr > 0 Then
                    caption = caption + Mid(lineText, 1, tr - 1)
                    dex = Val(Mid(lineText, tr + 1, 1000))
                Else
                    caption = lineText
                    dex = 0
                End If

                ' A caption is stored only when its number exceeds every earlier one: "Oak=3"
                ' after "Pine=1" grows hd to four slots and sets hd(3) to "Oak". An equal or lower
                ' number keeps its text pending for the next entry.
                If dex <> 0 Then
                    If dex > numric Then
                        numric = CInt(dex)
                        ReDim Preserve hd(numric)
                        hd(numric) = caption
                        caption = ""
                    End If
                End If
            Loop
            FileClose(fila)
        End If
        On Error Resume Next

        nmfl = CurDir()
        ChDir(nmfl)
        On Error GoTo 0

        targetView.Items.Clear()
        targetView.BackColor = Color.White
        thumbnails.Images.Clear()
        thumbnails.ImageSize = New Size(72, thumbnails.ImageSize.Height)
        thumbnails.ImageSize = New Size(thumbnails.ImageSize.Width, 72)
        If Directory.Exists(esf) = False Then Return False

        textureFiles = Directory.GetFiles(esf & "\Dek", "Rtn_*.png")

        lx = UBound(textureFiles)

        ' No matching file leaves the function with its default False.
        If lx < 0 Then

            Exit Function

        End If
        For idx = 0 To UBound(textureFiles)

            GoSub_GetDex(lineText, numric, hd, idx)
            AddImg(textureFiles(idx), lineText)

        Next

        ' True needs at least two files; a single file gives UBound 0 and so False.
        Return UBound(textureFiles) > 0

    End Function

    ''' <summary>
    ''' Val reads the number that follows the Rtn_ prefix of the file name. Zero, or a value above maxIndex, leaves
    ''' caption empty.
    ''' </summary>
    Public Sub GoSub_GetDex(ByRef caption As String, ByVal maxIndex As Integer, ByVal names() As String, ByVal index As Integer)
        caption = ""
        ' Mid from position 5 skips "Rtn_"; for "Rtn_12_oak.png" Val reads 12 and stops at the
        ' underscore.
        Dim dex As Double = Val(Mid(System.IO.Path.GetFileName(textureFiles(index)), 5))
        If dex <> 0 And dex <= maxIndex Then
            caption = names(CInt(dex))
        End If
    End Sub

    Public Sub AddImg(ByRef fileName As String, ByRef caption As String)
        If Not fileName Is Nothing Then
            ' Copying into a new Bitmap lets the Using dispose the file-backed image and release
            ' the file.
            Using img As Image = Image.FromFile(fileName)
                previewBox.Image() = New Bitmap(img)
            End Using
            Dim tx As String = System.IO.Path.GetFileName(fileName)
            ' The item added below finds its image by this key, the file name without folder.
            thumbnails.Images.Add(tx, previewBox.Image)

            targetView.LargeImageList = thumbnails
            targetView.SmallImageList = thumbnails

            ' caption is ByRef, so this fallback also changes the caller's variable.
            If Len(caption) = 0 Then caption = tx

            Dim itm = targetView.Items.Add(caption, tx)
            itm.Tag = fileName
            itm.ToolTipText = tx


        End If
    End Sub
    Public Sub AddImg(ByRef fileName As String, ByVal angle As String, ByRef caption As String)
        ' ex: immagine, alfa di inclinazione per aggiungere alla immagine se  si è scelto
        ' immagine più inclinazione
        If Not fileName Is Nothing Then

            Using img As Image = Image.FromFile(fileName)
                previewBox.Image() = New Bitmap(img)
            End Using
            Dim tx As String
            tx = System.IO.Path.GetFileName(fileName)
            thumbnails.Images.Add(tx, previewBox.Image)

            targetView.LargeImageList = thumbnails

            If Len(caption) = 0 Then caption = tx
            Dim itm As ListViewItem
            itm = targetView.Items.Add(caption, tx)
            ' Tag joins path and angle with a comma, e.g. "C:\t\a.png,45"; unlike the other
            ' overload, only the large image list is set.
            itm.Tag = fileName + "," + angle
            itm.ToolTipText = tx + " , alf: " + angle


        End If
    End Sub

    Public Structure TextureInfo
        Public Title As String
        Public Path As String
        Public Tip As String
    End Structure

End Module
