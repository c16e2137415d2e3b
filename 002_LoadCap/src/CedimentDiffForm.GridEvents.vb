' Handles the events of the form's footprint grid, area grid and related controls. Clicking a cell
' in either grid splits its text on a separator from StringTable and loads the parts into three
' text boxes, whose labels depend on the column. The footprint button joins the boxes back into
' whichever cell is currently selected. It then saves, redraws and zooms the viewer, the same
' sequence the two caption click handlers run. The copy and paste menu items reach their grid
' through the sender's Owner.Flex.
Imports C1.Win.FlexGrid

Partial Friend Class CedimentDiffForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the edited parts back as one delimited string, adding the combo index as a fourth
    ''' part in column 3. For example, name "A", value "10", depth "2" and index 1 give the parts
    ''' "A", "10", "2", "1".
    ''' </summary>
    Private Sub PushButton1_Click_2(a As Object, b As EventArgs) Handles ImpronteButton.Click

        Dim h1, h2
        Dim ss As String


        ' The target is the grid's current Row and Col, so if the selection moved after MouseDown
        ' loaded the boxes, the text lands in the new cell.
        h1 = ImpronteGrid.Row
        h2 = ImpronteGrid.Col
        ss = ImpronteNameTextBox.Text & StringTable.GetString(51787) & ImpronteValueTextBox.Text & StringTable.GetString(51787) & ImpronteDepthTextBox.Text
        If h2 = 3 Then ss = ss & StringTable.GetString(51787) & ImpronteComboBox.SelectedIndex


        ImpronteGrid.Item(h1, h2) = ss

        SalvaAreeImpronte()

        Redraw()

        _viewer.Zoom(StringTable.GetString(51839), 0, 0, 0, 0)
    End Sub

    Private Sub SplitContainer1_Panel1_Paint(a As Object, b As PaintEventArgs)

    End Sub

    Private Sub FGIMPRONTE_MouseDown(a As Object, b As MouseEventArgs) Handles ImpronteGrid.MouseDown
        ' With Resume Next, a failing statement is skipped. If a cell splits into fewer parts than
        ' a branch reads, the missing box simply stays blank.
        On Error Resume Next


        ' The combo is hidden on every click and shown again only for column 3.
        ImpronteComboBox.Visible = False


        ComandoSceltaVeloce(True)

        Dim r As Integer, c As Integer


        r = ImpronteGrid.Row
        c = ImpronteGrid.Col

        Dim arr As Object

        ' A cell without the separator, empty or not, gets a blank four-slot array, so all boxes
        ' stay empty.
        If InStr(ImpronteGrid.Item(r, c), StringTable.GetString(51814)) = 0 Then
            arr = New Object(3) {}
        Else
            arr = Split(ImpronteGrid.Item(r, c), StringTable.GetString(51814))
        End If


        ImpronteNameTextBox.Text = ""
        ImpronteValueTextBox.Text = ""
        ImpronteDepthTextBox.Text = ""

        ' Columns 2 and 3 each get their own label texts. Any other column undoes the
        ' ComandoSceltaVeloce(True) call made above.
        Select Case c
            Case 2
                ImpronteDepthLabel.Text = StringTable.GetString(51816)
                ImpronteValueLabel.Text = StringTable.GetString(51822)
                ImpronteNameLabel.Text = StringTable.GetString(51820)
                ImpronteNameTextBox.Text = arr(0)
                ImpronteValueTextBox.Text = arr(1)
                ImpronteDepthTextBox.Text = arr(2)
            Case 3
                ImpronteDepthLabel.Text = StringTable.GetString(51744)
                ImpronteValueLabel.Text = StringTable.GetString(51355)
                ImpronteNameLabel.Text = StringTable.GetString(51359)
                ImpronteNameTextBox.Text = arr(0)
                ImpronteValueTextBox.Text = arr(1)
                ImpronteDepthTextBox.Text = arr(2)
                ImpronteComboBox.Visible = True
                ImpronteComboBox.SelectedIndex = 0
                ' Only a fourth part equal to 1 selects index 1. A missing or different fourth
                ' part leaves index 0.
                If UBound(arr) >= 3 Then
                    If arr(3) = 1 Then ImpronteComboBox.SelectedIndex = 1
                End If
            Case Else
                ComandoSceltaVeloce(False)
        End Select

    End Sub

    'CONTENITORE CON LE AREE
    Private Sub FGAREE_MouseDown(a As Object, b As MouseEventArgs) Handles AreeGrid.MouseDown
        ' Follows the footprint handler but uses its own separator and three parts.
        On Error Resume Next


        ComandoSceltaVeloce(True)

        Dim r As Integer, c As Integer


        r = AreeGrid.Row
        c = AreeGrid.Col

        Dim arr As Object

        If InStr(AreeGrid.Item(r, c), StringTable.GetString(58080)) = 0 Then
            arr = New Object(2) {}
        Else
            arr = Split(AreeGrid.Item(r, c), StringTable.GetString(58080))
        End If

        AreeNameTextBox.Text = ""
        AreeValueTextBox.Text = ""
        AreeExtraTextBox.Text = ""
        ' The name label and the extra box are made visible again here because a column 3 click
        ' hides them.
        AreeNameLabel.Visible = True
        AreeExtraTextBox.Visible = True

        Select Case c
            Case 2
                AreeValueLabel.Text = StringTable.GetString(58001)
                AreeExtraLabel.Text = StringTable.GetString(58020)
                AreeNameLabel.Text = StringTable.GetString(58026)
                AreeNameTextBox.Text = arr(0)
                AreeValueTextBox.Text = arr(1)
                AreeExtraTextBox.Text = arr(2)
            Case 3
                AreeValueLabel.Text = StringTable.GetString(58024)
                AreeExtraLabel.Text = StringTable.GetString(58030)
                AreeNameLabel.Visible = False
                AreeNameTextBox.Text = arr(0)
                AreeValueTextBox.Text = arr(1)
                AreeExtraTextBox.Visible = False
            Case Else
                ComandoSceltaVeloce(False)
        End Select

    End Sub

    Private Sub Label16_Click(a As Object, b As EventArgs) Handles MeshCaptionLabel2.Click, MeshIconPictureBox2.Click

        SalvaAreeImpronte()

        Redraw()

        _viewer.Zoom(StringTable.GetString(58028), 0, 0, 0, 0)
    End Sub

    Private Sub Label17_Click(a As Object, b As EventArgs) Handles CurveCaptionLabel2.Click, CurveIconPictureBox2.Click

        SalvaAreeImpronte()

        Redraw()

        _viewer.Zoom(StringTable.GetString(58203), 0, 0, 0, 0)

    End Sub

    Private Sub LblCancellaSezione_Click(a As Object, b As EventArgs) Handles CancelSectionLabel2.Click


        ' Resizing to (0) drops all stored elements and leaves one default element.
        ReDim MeshGeometry.CurrentState.Fondo(0)

        Redraw()

    End Sub

    Private Sub LblCreaSezione_MouseEnter(a As Object, b As EventArgs) Handles CreateSectionLabel.MouseEnter

        CreateSectionLabel.Cursor = Cursors.Hand

    End Sub

    Private Sub LblCreaSezione_MouseLeave(a As Object, b As EventArgs) Handles CreateSectionLabel.MouseLeave

        CreateSectionLabel.Cursor = Cursors.Default

    End Sub

    Private Sub ChKVisualizzaTabellaSezione_CheckedChanged(a As Object, b As EventArgs) Handles ShowSectionTableCheckBox.CheckedChanged

        If ShowSectionTableCheckBox.Checked = True Then
            MeshGeometry.CurrentState.Input.Category = 1
        Else
            MeshGeometry.CurrentState.Input.Category = 0
        End If

        Redraw()

    End Sub

    Private Sub mnucopy_Click(a As Object, b As EventArgs) Handles CopyMenuItem2.Click

        ' The sender is late-bound: its Owner must expose a Flex property holding the grid to copy
        ' from.
        Dim hh2 As Object = a.Owner

        GridHelpers.Flex_Copia_Incolla_Seleziona(hh2.Flex, GridHelpers.EditAction.Copia_Colonne, False)

    End Sub

    Private Sub mnupaste_Click(a As Object, b As EventArgs) Handles PasteMenuItem2.Click
        Dim hh As C1FlexGrid
        Dim c As Integer
        Dim hh3 As Object
        Try
            hh3 = a.Owner

            hh = hh3.Flex
            GridHelpers.Flex_Copia_Incolla_Seleziona(hh, GridHelpers.EditAction.Incolla_Colonne, False)
            Dim r As Integer
            ' Counts the leading rows whose column 1 is filled. For example, if rows 1–5 are
            ' filled and row 6 is empty, c is 5 and only rows 1–5 get a random color in column 4.
            ' If row 1 is empty, c is 0 and no row is colored.
            c = hh.Rows.Count - 1
            For r = 1 To hh.Rows.Count - 1
                If hh.Item(r, 1) Is Nothing OrElse hh.Item(r, 1).ToString.Length = 0 Then
                    c = r - 1
                    Exit For
                End If
            Next
            For r = 1 To c
                GridHelpers.Flex_AssegnaColore(hh, r, 4, AppUtilities.RandomColor())
            Next
            ' Selection returns to the first data cell. Any exception ends the handler silently.
            hh.Select(1, 1)
        Catch ex As Exception
        End Try

    End Sub

    Private Sub VD_Load(a As Object, b As EventArgs) Handles DrawingControl.Load


    End Sub

End Class
