' Keeps a most-recent-files list in a ribbon pane and persists it through the VB registry settings
' functions under the KeyReg/KeySectionSettings keys. InitializeRecentDocumentList must run first:
' it stores the keys, reads the saved paths into the shared RecentFile collection, then builds the
' shared recentDocuments instance over that same collection. Update then reorders the pane items
' and that collection in step, so a later WriteRecentFile saves the edited order.
Imports C1.Win.Ribbon
Imports System.Collections.Specialized
Imports Microsoft.VisualBasic.CompilerServices
Imports System.IO
Imports System.Runtime.InteropServices

Public Class RecentDocument

#Region "Fields"

    Private ReadOnly items As RibbonItemCollection
    Private ReadOnly files As StringCollection
    Private ReadOnly loadDocument As LoadDocumentDelegate
    ''' <summary>
    ''' Pane item count after the header and separator are added, used as the offset where document
    ''' entries begin; any items already in the pane before construction are counted too.
    ''' </summary>
    Private ReadOnly numRecentDocumentFiles As Integer
    Public Shared recentDocuments As RecentDocument
    Public Shared RecentFile As StringCollection
    Private Shared KeyReg As String
    Private Shared KeySectionSettings As String

#End Region

    ''' <summary>
    ''' The id is ignored and the text comes back unchanged.
    ''' </summary>
    Public Function Localize(ByVal id As Integer, ByVal text As String) As String
        Return text
    End Function

    Public Sub New(ByVal rightPaneItems As RibbonItemCollection, ByVal files As StringCollection, ByVal loadDocument As LoadDocumentDelegate)
        items = rightPaneItems
        Me.files = files
        Me.loadDocument = loadDocument
        Dim header As New RibbonListItem(New RibbonLabel(Localize(31189, StringTable.erp(52100))))
        header.AllowSelection = False
        rightPaneItems.Add(header)
        rightPaneItems.Add(New RibbonListItem(New RibbonSeparator()))
        ' Items added below this offset map one-to-one onto the files collection.
        numRecentDocumentFiles = rightPaneItems.Count
        For Each fileName As String In Me.files
            Dim item As New RecentDocumentItem(fileName, False, loadDocument)
            rightPaneItems.Add(item)
        Next
    End Sub

    ''' <summary>
    ''' Overwrites slots 0 to Count-1, then deletes stale higher slots. Example: 5 saved before and
    ''' 3 now writes slots 0-2, deletes 3 and 4, and stops at empty slot 5.
    ''' </summary>
    Public Shared Sub WriteRecentFile()
        If RecentFile IsNot Nothing Then
            Dim index As Integer
            Dim value As String
            For i As Integer = 0 To RecentFile.Count - 1
                SaveSetting(KeyReg, KeySectionSettings, StringTable.erp(52135) & CStr(i), RecentFile(i))
            Next
            index = RecentFile.Count
            value = GetSetting(KeyReg, KeySectionSettings, StringTable.erp(52135) & CStr(index), "")
            ' The index cap of 20 stops the cleanup even if non-empty slots remain.
            While value.Trim().Length > 0 AndAlso index <= 20
                DeleteSetting(KeyReg, KeySectionSettings, StringTable.erp(52135) & CStr(index))
                index += 1
                value = GetSetting(KeyReg, KeySectionSettings, StringTable.erp(52135) & CStr(index), "")
            End While
        End If
    End Sub

    Public Shared Sub InitializeRecentDocumentList(ByVal RibbonItemCollection As C1.Win.Ribbon.RibbonItemCollection, ByVal LoadRecentDocumentDelegate As LoadDocumentDelegate, ByVal KeyReg As String, ByVal KeySectionSettings As String)
        RecentDocument.KeyReg = KeyReg
        RecentDocument.KeySectionSettings = KeySectionSettings
        ReadRecentFile()
        recentDocuments = New RecentDocument(RibbonItemCollection, RecentFile, LoadRecentDocumentDelegate)
    End Sub

    ''' <summary>
    ''' Reads slots 0, 1, 2 and so on until one is empty or the index passes 10, so at most 11 are
    ''' read. Paths whose file no longer exists are skipped, but reading continues past them.
    ''' </summary>
    Private Shared Sub ReadRecentFile()
        RecentFile = New StringCollection()
        Dim fileName As String
        Dim index As Integer = 0
        fileName = GetSetting(KeyReg, KeySectionSettings, StringTable.erp(52143) & CStr(index), "")
        While fileName.Trim().Length > 0 And index <= 10
            If File.Exists(fileName) Then
                RecentFile.Add(fileName)
            End If
            index += 1
            fileName = GetSetting(KeyReg, KeySectionSettings, StringTable.erp(52143) & CStr(index), "")
        End While
    End Sub

    ''' <summary>
    ''' Moves the path to the top. Example: a, b, c and Update(c) gives c, a, b. A pinned entry
    ''' stays where it is, and an empty name does nothing.
    ''' </summary>
    Public Sub Update(ByVal filename As String)
        If filename.Length <> 0 Then
            Dim fullName As String = New FileInfo(filename).FullName
            Dim index As Integer = IndexOf(fullName)
            If index >= 0 Then
                If Me(index).Pinned Then
                    Return
                End If
                RemoveAt(index)
            End If
            Insert(0, New RecentDocumentItem(fullName, False, loadDocument))
        End If
    End Sub

    Private ReadOnly Property Count() As Integer
        Get
            Return items.Count - numRecentDocumentFiles
        End Get
    End Property

    ''' <summary>
    ''' Index 0 is the first document entry, not the header; the cast fails if that slot is not a
    ''' RecentDocumentItem.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal i As Integer) As RecentDocumentItem
        Get
            Return CType(items(numRecentDocumentFiles + i), RecentDocumentItem)
        End Get
    End Property

    Private Function IndexOf(ByVal fileName As String) As Integer
        For i As Integer = 0 To Count - 1
            If Me(i).FullFileName = fileName Then
                Return i
            End If
        Next
        Return -1
    End Function

    ''' <summary>
    ''' Removes from both the pane and files so they stay parallel; any exception is swallowed
    ''' without notice.
    ''' </summary>
    Private Sub RemoveAt(ByVal index As Integer)
        Try
            items.RemoveAt(numRecentDocumentFiles + index)
            files.RemoveAt(index)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Insert(ByVal index As Integer, ByVal item As RecentDocumentItem)
        Try
            items.Insert(numRecentDocumentFiles + index, item)
            files.Insert(index, item.FullFileName)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Each RecentDocumentItem is given this callback.
    ''' </summary>
    Public Delegate Sub LoadDocumentDelegate(ByVal filename As String, ByVal mainfolder As Boolean)

End Class
