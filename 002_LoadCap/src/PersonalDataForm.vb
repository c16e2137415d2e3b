' Edits a block of customer details kept in the PrintLabel1 to PrintLabel20 properties of
' GraphPrintSettings, plus a logo image whose file path is kept in PrintLabel20. On load the form
' picks a language column, fills the resource table, translates tagged labels, sets its caption
' and then copies the settings into the input fields. OK and Print write every field back through
' Salva, and Print also shows a text summary in PrintOutputBox. Cancel closes without writing the
' fields, but a logo picked with the image dialog has already been stored in the settings.
Imports Dormeto.Translation

Friend Class PersonalDataForm
    ''' <summary>
    ''' Resource rows are filled only in slots 1 to 23; the lookup loop starts at 1, so slot 0 is
    ''' never read.
    ''' </summary>
    Private arFrmRes(23) As Object
    ''' <summary>
    ''' This is the index of the "|"-separated segment that LookupResource returns; it must be set
    ''' before LoadRes or LookupResource runs.
    ''' </summary>
    Private numlingua As Short

    Public Sub FRM_ANAGRAFICA_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Italian selects segment 1, English selects segment 3, and any other language selects
        ' segment 2.
        Select Case ClassTranslate.Translate.CurrentLanguage
            Case "it"
                numlingua = 1

            Case "en"
                numlingua = 3

            Case Else
                numlingua = 2
        End Select
        Call LoadRes()
        ' The caption is looked up with numlingua itself as the key, with an empty string as the
        ' fallback; the table must already be filled by LoadRes.
        Me.Text = LookupResource(numlingua, "")
        Call LoadDati()
    End Sub

    Public Sub LoadDati()
        ' The fields map to the settings in an interleaved order: 01 to PrintLabel10, 02 to
        ' PrintLabel11, 03 to PrintLabel9, and so on outward from 9 and 10. Salva and
        ' DatiAnagraficiStampa follow the same pairing.
        InputField01.Text = GraphPrintSettings.PrintLabel10
        InputField02.Text = GraphPrintSettings.PrintLabel11
        InputField03.Text = GraphPrintSettings.PrintLabel9
        InputField04.Text = GraphPrintSettings.PrintLabel12
        InputField05.Text = GraphPrintSettings.PrintLabel8
        InputField06.Text = GraphPrintSettings.PrintLabel13
        InputField07.Text = GraphPrintSettings.PrintLabel7
        InputField08.Text = GraphPrintSettings.PrintLabel14
        InputField09.Text = GraphPrintSettings.PrintLabel6
        InputField10.Text = GraphPrintSettings.PrintLabel15
        InputField11.Text = GraphPrintSettings.PrintLabel5
        InputField12.Text = GraphPrintSettings.PrintLabel16
        InputField13.Text = GraphPrintSettings.PrintLabel4
        InputField14.Text = GraphPrintSettings.PrintLabel17
        InputField15.Text = GraphPrintSettings.PrintLabel3
        InputField16.Text = GraphPrintSettings.PrintLabel18
        InputField17.Text = GraphPrintSettings.PrintLabel2
        InputField18.Text = GraphPrintSettings.PrintLabel19
        InputField19.Text = GraphPrintSettings.PrintLabel1

        ' The picture is loaded only when the stored path exists. Otherwise PhotoPicture keeps its
        ' current image and Tag, and Salva writes that Tag back.
        If (System.IO.File.Exists(GraphPrintSettings.PrintLabel20)) Then
            PhotoPicture.Image = System.Drawing.Image.FromFile(GraphPrintSettings.PrintLabel20)
            Tooltips.SetToolTip(PhotoPicture, GraphPrintSettings.PrintLabel20)
            PhotoPicture.Tag = GraphPrintSettings.PrintLabel20
        End If

    End Sub
    Public Sub InizializzaDatiDormeto()
    End Sub
    Public Sub Salva()
        GraphPrintSettings.PrintLabel10 = InputField01.Text
        GraphPrintSettings.PrintLabel11 = InputField02.Text
        GraphPrintSettings.PrintLabel9 = InputField03.Text
        GraphPrintSettings.PrintLabel12 = InputField04.Text
        GraphPrintSettings.PrintLabel8 = InputField05.Text
        GraphPrintSettings.PrintLabel13 = InputField06.Text
        GraphPrintSettings.PrintLabel7 = InputField07.Text
        GraphPrintSettings.PrintLabel14 = InputField08.Text
        ' Whatever PhotoPicture.Tag holds becomes the logo path, so an image that was never loaded
        ' leaves the designer's Tag value in PrintLabel20.
        GraphPrintSettings.PrintLabel20 = PhotoPicture.Tag
        GraphPrintSettings.PrintLabel6 = InputField09.Text
        GraphPrintSettings.PrintLabel15 = InputField10.Text
        GraphPrintSettings.PrintLabel5 = InputField11.Text
        GraphPrintSettings.PrintLabel16 = InputField12.Text
        GraphPrintSettings.PrintLabel4 = InputField13.Text
        GraphPrintSettings.PrintLabel17 = InputField14.Text
        GraphPrintSettings.PrintLabel3 = InputField15.Text
        GraphPrintSettings.PrintLabel18 = InputField16.Text
        GraphPrintSettings.PrintLabel2 = InputField17.Text
        GraphPrintSettings.PrintLabel19 = InputField18.Text
        GraphPrintSettings.PrintLabel1 = InputField19.Text
    End Sub
    Public Sub LoadRes()
        '// Array costanti per la lingua del Form

        arFrmRes(1) = "Legenda|Legend|Legende"
        arFrmRes(2) = "Voce|Element|Voce"
        arFrmRes(3) = "placet|placet|placet"
        arFrmRes(4) = "drenante|drenante|drenante"
        arFrmRes(5) = "Assenza di deflusso dovuto alla pendenza|No superficial run-off|Assenza di deflusso dovuto alla pendenza"
        arFrmRes(6) = "impermeabili|impermeabili|impermeabili"
        arFrmRes(7) = "inevidenza|inevidenza|inevidenza"
        arFrmRes(8) = "inostra|in nostra|inostra"
        arFrmRes(9) = "In Evidenza|In Evidenza|In Evidenza"
        arFrmRes(10) = "Liquidazione anticipata delle acque|Early water elimination|Liquidazione anticipata delle acque"
        arFrmRes(11) = "ValueEMax:|ValueEMax:|ValueEMax:"
        arFrmRes(12) = "Vincoli per la Liquifazione|Restraints for Liquifazione|Vincoli per la Liquifazione"
        arFrmRes(13) = "Sovrapezzo|+Value|Sovrapezzo"
        arFrmRes(14) = "ValueEMin:|ValueEMin:|ValueEMin:"
        arFrmRes(15) = "Valore Minimo|Minimum value|Valore Minimo"
        arFrmRes(16) = "Valore Massimo|Maximum value|Valore Massimo"
        arFrmRes(17) = "Incidenza Max [%]|Max.Incidence [%]|Incidenza Max [%]"
        arFrmRes(18) = "m.l.|m.l.|m.l."
        arFrmRes(19) = "m.|m.|m."
        arFrmRes(20) = "m.l.|m.l.|m.l."
        arFrmRes(21) = "m.l.|m.l.|m.l."
        arFrmRes(22) = "Pz.|Pz.|Pz."
        arFrmRes(23) = ""


        Dim objNextControl As System.Windows.Forms.Control
        Dim intI
        Dim strTipo

        ' Only the form's direct child controls are visited. A Label or GroupBox is retitled when
        ' AppUtilities.ValR of its Tag is above zero, and it keeps its current text when no row
        ' matches.
        For Each objNextControl In Me.Controls
            intI = AppUtilities.ValR(objNextControl.Tag)
            strTipo = TypeName(objNextControl)
            If (strTipo = "Label" Or strTipo = "GroupBox") AndAlso intI > 0 Then
                objNextControl.Text = LookupResource(intI, objNextControl.Text)
            End If
        Next

    End Sub
    ''' <summary>
    ''' The method scans rows 1 to the array's upper bound and splits each on "|". It compares key
    ''' with the leading numeric value of the first segment, which Val reads up to the first
    ''' non-digit, and returns segment numlingua of the first match. If no row matches, it returns
    ''' defaultText.
    ''' </summary>
    Public Function LookupResource(ByRef key As Object, ByRef defaultText As String) As Object
        '//In base alla lingua selezionata Legge la riga di Dati Maschera
        '//Ritorna la stringa di posizione numlingua
        Dim arValori
        Dim intY As Short

        For intY = 1 To UBound(arFrmRes)
            arValori = Split(arFrmRes(intY), "|")
            ' The comparison is late-bound because key is an Object.
            If (key = Val(arValori(0))) Then
                LookupResource = arValori(numlingua)
                Exit Function
            End If
        Next

        LookupResource = defaultText
    End Function

    Public Function DatiAnagraficiStampa() As String

        Dim STrBin As String

        ' The array has 21 slots, but only 0 to 19 are filled and joined.
        Dim DataUscita(20) As String
        STrBin = ""

        ' The logo path comes first, and then the nineteen text fields follow in the same order as
        ' InputField01 to InputField19.
        DataUscita(0) = "Logo: " & GraphPrintSettings.PrintLabel20
        DataUscita(1) = "Denominazione cliente: " & GraphPrintSettings.PrintLabel10
        DataUscita(2) = "Denominazione locailitá: " & GraphPrintSettings.PrintLabel11
        DataUscita(3) = "Codice fiscale: " & GraphPrintSettings.PrintLabel9
        DataUscita(4) = "Indrizzo: " & GraphPrintSettings.PrintLabel12
        DataUscita(5) = "Codice comune: " & GraphPrintSettings.PrintLabel8
        DataUscita(6) = "Provincia: " & GraphPrintSettings.PrintLabel13
        DataUscita(7) = "Regione: " & GraphPrintSettings.PrintLabel7
        DataUscita(8) = "Nazione: " & GraphPrintSettings.PrintLabel14
        DataUscita(9) = "Codice fiscale: " & GraphPrintSettings.PrintLabel6
        DataUscita(10) = "Partita I.V.A.: " & GraphPrintSettings.PrintLabel15
        DataUscita(11) = "Telefono: " & GraphPrintSettings.PrintLabel5
        DataUscita(12) = "W.Phone: " & GraphPrintSettings.PrintLabel16
        DataUscita(13) = "Tel.Address: " & GraphPrintSettings.PrintLabel4
        DataUscita(14) = "Tel/Fax Address: " & GraphPrintSettings.PrintLabel17
        DataUscita(15) = "Note: " & GraphPrintSettings.PrintLabel3
        DataUscita(16) = "Numero di iscrizione agli albi: " & GraphPrintSettings.PrintLabel18
        DataUscita(17) = "E-Mail: " & GraphPrintSettings.PrintLabel2
        DataUscita(18) = "WebSite: " & GraphPrintSettings.PrintLabel19
        DataUscita(19) = "FaX: " & GraphPrintSettings.PrintLabel1

        Dim I As Short

        For I = 0 To 19
            ' Each entry is indented by four spaces and ends with CR+LF. For example, if
            ' PrintLabel10 is "X", the second line is "    Denominazione cliente: X" followed by
            ' vbCrLf.
            STrBin = STrBin & Space(4) & DataUscita(I) & vbCrLf
        Next I

        DatiAnagraficiStampa = STrBin

    End Function
    Private Sub ImageLogo_Click(sender As System.Object, e As System.EventArgs) Handles PhotoPicture.Click
        ' From here on, any failing statement is skipped and execution moves to the next one.
        On Error Resume Next

        ImageDialog.Filter = "Immagini (*.bmp;*.ico)|*.bmp;*.ico|--- All Files (*.*)|*.*"
        ImageDialog.ShowDialog()
        ' The chosen path is stored in the settings before the image is read. If FromFile fails,
        ' the error is skipped, img stays Nothing, and the picture is cleared while the path is
        ' kept.
        If System.IO.File.Exists(ImageDialog.FileName) Then
            GraphPrintSettings.PrintLabel20 = ImageDialog.FileName
            Dim img As System.Drawing.Image = System.Drawing.Image.FromFile(GraphPrintSettings.PrintLabel20)
            PhotoPicture.Image = img
            PhotoPicture.Tag = ImageDialog.FileName
        End If

    End Sub
    Private Sub PushButtonAnnulla_Click(sender As System.Object, e As System.EventArgs) Handles CancelButton.Click
        ' Closing here skips Salva, so edited text fields are not written back.
        Me.Close()
    End Sub
    Private Sub PushButtonOK_Click(sender As System.Object, e As System.EventArgs) Handles OkButton.Click
        ' Both this handler and PushButtonOk_Click_1 are attached to OkButton.Click, so one click
        ' runs Salva twice.
        Call Salva()
        Me.Close()
    End Sub
    Private Sub PushButtonStampa_Click(sender As System.Object, e As System.EventArgs) Handles PrintButton.Click
        ' Saving first makes the summary reflect what is currently typed in the fields rather than
        ' the previously stored values.
        Call Salva()
        PrintOutputBox.Text = ""
        PrintOutputBox.Text = DatiAnagraficiStampa()
    End Sub
    Private Sub PushButtonOk_Click_1(sender As System.Object, e As System.EventArgs) Handles OkButton.Click
        ' This is a second OkButton.Click handler; it saves without closing the form.
        Call Salva()
    End Sub

End Class
