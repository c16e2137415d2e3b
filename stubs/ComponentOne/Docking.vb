' Stand-in for ComponentOne C1.Win.Command docking tabs: C1DockingTab is a TabControl whose pages are C1DockingTabPages
' (TabPages). With CanCloseTabs the selected tab shows a close box; clicking it raises TabPageClosing and, unless the
' handler cancels, removes the page.
Imports System.ComponentModel

Namespace C1.Win.Command

    Public Enum CloseBoxPositionEnum
        [Default]
        ActivePage
        AllPages
    End Enum

    Public Enum TabShape
        Rectangle
        Rounded
    End Enum

    Public Enum TabSizeModeEnum
        Normal
        FillToEnd
    End Enum

    Public Class TabPageCancelEventArgs
        Inherits CancelEventArgs

        Public Sub New(page As C1DockingTabPage)
            TabPage = page
        End Sub

        Public ReadOnly Property TabPage As C1DockingTabPage
    End Class

    Public Delegate Sub TabPageCancelEventHandler(sender As Object, e As TabPageCancelEventArgs)

    Public Class C1DockingTabPage
        Inherits TabPage
    End Class

    Public Class C1DockingTab
        Inherits TabControl
        Implements ISupportInitialize

        Private _canCloseTabs As Boolean

        Public Event TabPageClosing As TabPageCancelEventHandler

        Public Property AutoHiding As Boolean
        Public Property BorderStyle As BorderStyle
        Public Property CanAutoHide As Boolean
        ''' <summary>
        ''' Default puts the close box on the selected tab, as ActivePage does; in C1 Default gives
        ''' a single close button at the right end of the tab row.
        ''' </summary>
        Public Property CloseBox As CloseBoxPositionEnum = CloseBoxPositionEnum.Default
        ''' <summary>
        ''' Bold text is only drawn in OnDrawItem, which runs only after CanCloseTabs has turned on
        ''' owner drawing; in C1 the selected tab is bold whether or not tabs can close.
        ''' </summary>
        Public Property SelectedTabBold As Boolean
        ''' <summary>
        ''' ShowTabList, TabShape, TabSizeMode, TabsSpacing and the auto-hide settings are only
        ''' stored in this stub; in C1 they change how the tab strip looks and behaves.
        ''' </summary>
        Public Property ShowTabList As Boolean
        Public Property TabShape As TabShape
        Public Property TabSizeMode As TabSizeModeEnum
        Public Property TabsSpacing As Integer

        Public Property CanCloseTabs As Boolean
            Get
                Return _canCloseTabs
            End Get
            Set(value As Boolean)
                _canCloseTabs = value
                ' The close box is drawn by hand, after the text, on a tab widened to hold it.
                DrawMode = If(value, TabDrawMode.OwnerDrawFixed, TabDrawMode.Normal)
                Padding = New Point(If(value, 16, 6), 3)
            End Set
        End Property

        Public Shadows Property SelectedTab As C1DockingTabPage
            Get
                Return TryCast(MyBase.SelectedTab, C1DockingTabPage)
            End Get
            Set(value As C1DockingTabPage)
                MyBase.SelectedTab = value
            End Set
        End Property

        Private Function HasCloseBox(index As Integer) As Boolean
            Return _canCloseTabs AndAlso (CloseBox = CloseBoxPositionEnum.AllPages OrElse index = SelectedIndex)
        End Function

        Private Function CloseBoxRect(index As Integer) As Rectangle
            Dim r As Rectangle = GetTabRect(index)
            Return New Rectangle(r.Right - 16, r.Top + (r.Height - 12) \ 2, 12, 12)
        End Function

        Protected Overrides Sub OnDrawItem(e As DrawItemEventArgs)
            Dim selected As Boolean = e.Index = SelectedIndex
            Dim f As Font = If(selected AndAlso SelectedTabBold, New Font(Font, FontStyle.Bold), Font)
            Dim r As Rectangle = e.Bounds
            If HasCloseBox(e.Index) Then r.Width -= 14
            TextRenderer.DrawText(e.Graphics, TabPages(e.Index).Text, f, r, ForeColor, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
            If HasCloseBox(e.Index) Then
                Dim b As Rectangle = CloseBoxRect(e.Index)
                Using p As New Pen(ForeColor, 1.5F)
                    e.Graphics.DrawLine(p, b.Left + 3, b.Top + 3, b.Right - 3, b.Bottom - 3)
                    e.Graphics.DrawLine(p, b.Right - 3, b.Top + 3, b.Left + 3, b.Bottom - 3)
                End Using
            End If
            If f IsNot Font Then f.Dispose()
            MyBase.OnDrawItem(e)
        End Sub

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            If e.Button <> MouseButtons.Left Then Return
            For i As Integer = 0 To TabCount - 1
                If HasCloseBox(i) AndAlso CloseBoxRect(i).Contains(e.Location) Then
                    CloseTab(TryCast(TabPages(i), C1DockingTabPage))
                    Return
                End If
            Next
        End Sub

        Private Sub CloseTab(page As C1DockingTabPage)
            If page Is Nothing Then Return
            Dim e As New TabPageCancelEventArgs(page)
            RaiseEvent TabPageClosing(Me, e)
            If e.Cancel OrElse page.IsDisposed Then Return
            TabPages.Remove(page)
            page.Dispose()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

    End Class

End Namespace
