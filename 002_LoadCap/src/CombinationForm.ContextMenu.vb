' Builds one right-click menu for the combination form and attaches that same instance to its four
' grids. Every item is wired to the single mnuClick handler and carries a numeric Tag and a Name,
' and one item is kept in the ExtraMenuItem field.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports C1.Win.Ribbon
Imports C1.Win.Themes
Imports Dormeto.Licensing
Imports LoadcapCore
Imports TXTextControl
Imports VectorDraw.Geometry

Partial Friend Class CombinationForm
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

#Region " Procedure dei menu di tipo contesto "

    ''' <summary>
    ''' Each call makes a fresh strip and a new ExtraMenuItem, replacing the field and each grid's
    ''' previous menu.
    ''' </summary>
    Sub CreateContextmenu()
        Dim ctm As New ContextMenuStrip
        Dim mnu01, mnu02, mnu03 As ToolStripMenuItem

        mnu01 = New ToolStripMenuItem
        With mnu01
            .Text = CStr(LookupTranslation(215, ""))
            .Name = StringTable.GetString(48639)
            .Tag = 215
        End With
        AddHandler mnu01.Click, AddressOf mnuClick

        mnu02 = New ToolStripMenuItem
        With mnu02
            .Text = CStr(LookupTranslation(216, ""))
            .Name = StringTable.GetString(48543)
            ' The Tag need not match the translation id used for Text: here 216 is looked up while
            ' 158 is stored.
            .Tag = 158
        End With
        AddHandler mnu02.Click, AddressOf mnuClick

        With Me
            ' Kept in a form field rather than a local, so it stays reachable after this method
            ' returns.
            .ExtraMenuItem = New ToolStripMenuItem
            With .ExtraMenuItem
                .Text = LookupTranslation(1123, StringTable.GetString(48518))
                .Name = StringTable.GetString(48567)
                .Tag = 1121
            End With
            AddHandler .ExtraMenuItem.Click, AddressOf mnuClick
        End With

        mnu03 = New ToolStripMenuItem
        With mnu03
            .Text = LookupTranslation(595, StringTable.GetString(48548))
            .Name = StringTable.GetString(47184)
            .Tag = 352
        End With
        AddHandler mnu03.Click, AddressOf mnuClick

        ctm.Items.Add(mnu01)
        ctm.Items.Add(mnu02)
        ctm.Items.Add(New ToolStripSeparator)
        ctm.Items.Add(Me.ExtraMenuItem)
        ctm.Items.Add(New ToolStripSeparator)
        ctm.Items.Add(mnu03)

        ' All four grids share one instance, so any later change to its items shows on every grid.
        Me.SecondGrid.ContextMenuStrip = ctm
        Me.DetailGrid.ContextMenuStrip = ctm
        Me.QlimOutGrid.ContextMenuStrip = ctm
        Me.MainGrid.ContextMenuStrip = ctm

    End Sub

#End Region

End Class
