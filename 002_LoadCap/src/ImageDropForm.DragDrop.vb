' Lets a list view item be dragged onto the picture box to set a soil's texture. ItemDrag starts a
' copy drag that carries the item. DragEnter on the picture reads the item's Tag as an image path
' and shows that image. It then writes the path and the item's text into the ItemStore.Soils slot
' picked by the selected LandTree node. All of this happens as soon as the drag enters the
' picture.
Imports System.IO


Partial Friend Class ImageDropForm
    Inherits System.Windows.Forms.Form

    Private Sub LV_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles RetiniList.ItemDrag
        'Start the drag

        DoDragDrop(e.Item, DragDropEffects.Copy)

    End Sub

    Private Sub Pic_DragEnter(ByVal sender As Object, ByVal e As DragEventArgs) Handles DropPicture.DragEnter
        If (e.Data.GetDataPresent(GetType(ListViewItem))) Then
            Dim clc As ListViewItem
            clc = e.Data.GetData(GetType(ListViewItem))

            Dim im As Object = clc.Tag

            ' With no selected node there is no Soils slot to write to, so an error is shown on
            ' the picture and the drop is not accepted.
            If LandTree.SelectedNode Is Nothing Then
                _errorProvider.Clear()
                _errorProvider.SetError(DropPicture, StringTable.erp(42728))
                Return
            End If


            If Not System.IO.File.Exists(im) Then
                Return
            End If

            Dim oldImage As Image = DropPicture.Image
            DropPicture.Image = Image.FromFile(im)
            ' The old image is disposed only after the new one is assigned, so the picture never
            ' shows a disposed image.
            If oldImage IsNot Nothing Then oldImage.Dispose()
            e.Effect = DragDropEffects.Copy


            ' The node name minus its first two characters, read by Val, is the ItemStore.Soils
            ' index.
            Dim CR As Double = Val(Microsoft.VisualBasic.Strings.Right(LandTree.SelectedNode.Name, Len(LandTree.SelectedNode.Name) - 2))

            ItemStore.Soils(CInt(CR)).TexturePath = im


            DescriptionTextBox.Text = clc.Text

            ItemStore.Soils(CInt(CR)).SoilDescription = Me.DescriptionTextBox.Text
            ' The code box shows the image key with every "imgMat" removed, so "imgMat7" gives
            ' "7".
            CodeTextBox.Text = Replace(clc.ImageKey, "imgMat", "", 1, -1, CompareMethod.Binary)
        End If

    End Sub

End Class
