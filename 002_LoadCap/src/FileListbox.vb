Imports System.IO

''' <summary>
''' ListBox that shows the bare names of the files in one folder that match a wildcard filter such
''' as "*.txt". Setting Path, Filter or Pattern reloads the list at once.
''' </summary>
Public Class FileListBox
    Inherits ListBox

    Private _path As String
    Private _filter As String

    Public Sub New(ByVal Path As String, ByVal Filter As String)
        _path = Path
        _filter = Filter
        UpdateList()
    End Sub

    ''' <summary>
    ''' A folder that does not exist leaves the list empty instead of raising. When the folder
    ''' exists, the filter must not be Nothing, because GetFiles rejects it. EndUpdate in Finally
    ''' resumes redrawing even if the listing throws.
    ''' </summary>
    Private Sub UpdateList()
        If Not Directory.Exists(_path) Then
            Items.Clear()
            Return
        End If
        BeginUpdate()
        Try
            Items.Clear()

            Dim files As String() = Directory.GetFiles(_path, _filter)
            For Each file As String In files
                Me.Items.Add(System.IO.Path.GetFileName(file))
            Next
        Finally
            EndUpdate()
        End Try
    End Sub

    Public Property Path As String
        Get
            Return _path
        End Get
        Set(ByVal value As String)
            _path = value
            UpdateList()
        End Set
    End Property

    Public Property Filter As String
        Get
            Return _filter
        End Get
        Set(ByVal value As String)
            _filter = value
            UpdateList()
        End Set
    End Property

    ''' <summary>
    ''' Pattern and Filter share the same field, so setting either one changes both and reloads the
    ''' list.
    ''' </summary>
    Public Property Pattern As String
        Get
            Return _filter
        End Get
        Set(ByVal value As String)
            _filter = value
            UpdateList()
        End Set
    End Property

    ''' <summary>
    ''' Hides the inherited Refresh with a rescan of the folder. Unlike UpdateList, it clears the
    ''' items inside the update block even when the folder is missing.
    ''' </summary>
    Public Overloads Sub Refresh()
        BeginUpdate()
        Try
            Items.Clear()

            If Directory.Exists(_path) Then
                Dim files As String() = Directory.GetFiles(_path, _filter)
                For Each file As String In files
                    Me.Items.Add(System.IO.Path.GetFileName(file))
                Next
            End If
        Finally
            EndUpdate()
        End Try
    End Sub
End Class
