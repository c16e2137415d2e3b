Imports C1.Win.Ribbon
Imports System.IO

''' <summary>
''' Ribbon list entry for one recent file, made of a name label and a pin toggle. Clicking the entry
''' hands the full path to the load delegate.
''' </summary>
Public Class RecentDocumentItem
    Inherits RibbonListItem
    Private ReadOnly label0 As RibbonLabel
    Private WithEvents pin As RibbonToggleButton
    Private ReadOnly _fullFileName As String
    Private ReadOnly _loadDocument As RecentDocument.LoadDocumentDelegate
    Public Sub New(ByVal fullFileName_Renamed As String, ByVal pinned As Boolean, ByVal loadDocument As RecentDocument.LoadDocumentDelegate)
        _fullFileName = fullFileName_Renamed
        _loadDocument = loadDocument
        ' gets the name without the full path
        Dim fname As String = (New FileInfo(fullFileName_Renamed)).Name
        ' "C:\Docs\plan.xml" is shown as "plan.xml"; the full path stays available as the tooltip
        ' and as FullFileName.
        label0 = New RibbonLabel(fname)
        pin = New RibbonToggleButton
        ' Pinned reads this toggle's state directly, so it follows the user's presses with no copy
        ' to keep in sync.
        pin.Pressed = pinned
        SetPinImage()
        Me.Items.Add(label0)
        Me.Items.Add(pin)
        Me.ToolTip = fullFileName_Renamed
    End Sub

    Private Sub Pin_PressedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles pin.PressedChanged
        SetPinImage()
    End Sub

    ''' <summary>
    ''' Passes the stored full path and False to the delegate given to the constructor.
    ''' </summary>
    Private Sub Me_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Click
        ' load this file when the user clicks this item
        _loadDocument(FullFileName, False)
    End Sub

    Private Sub SetPinImage()
    End Sub

    Public ReadOnly Property FullFileName As String
        Get
            Return _fullFileName
        End Get
    End Property

    Public ReadOnly Property Pinned As Boolean
        Get
            Return pin.Pressed
        End Get
    End Property

End Class
