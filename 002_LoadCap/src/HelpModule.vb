' Forwards form and text translation to ClassTranslate.Translate and opens help for a control from
' the path in ClassPub.HelpFile. HTMLHelpContextual picks the action from that path. A web address
' opens in the default browser, and .HTM shows the topic for contextid. For .CHM, .PDF or .HLP it
' shows a topic when contextid is positive, otherwise an index at an anchor built from contextid2.
Imports Dormeto.Translation


Module HelpModule

    Public Sub Translate_TranslateForm(ByVal frm As Form)
        ClassTranslate.Translate.translateForm(frm)
    End Sub
    Public Function LookupTranslation(ByRef id As Integer, Optional ByRef defaultText As String = "") As String
        Dim text As String
        text = ClassTranslate.Translate.Lr(id, defaultText)

        Return text

    End Function
    Public Function HTMLHelpContextual(control As Control, contextid As Long, Optional contextid2 As String = "") As Integer

        Dim strfin As String

        Dim strPath As String = ClassPub.HelpFile


        ' This check runs before the extension test, so any web address opens in the browser
        ' whatever it ends with.
        If strPath.StartsWith("http", StringComparison.OrdinalIgnoreCase) Then
            ' Apri il link web nel browser predefinito
            Process.Start(New ProcessStartInfo(strPath) With {.UseShellExecute = True})
            Return 0
        End If


        Dim ext As String = System.IO.Path.GetExtension(strPath).ToUpper

        ' Extensions other than these show nothing, and the function returns its default 0.
        Select Case ext
            Case ".HTM"

                Help.ShowHelp(control, strPath, HelpNavigator.TopicId, CStr(contextid))

            Case ".CHM", ".PDF", ".HLP"

                If contextid > 0 Then
                    ' contextid takes priority over contextid2. For example, contextid 120 opens
                    ' the topic with id 120.
                    Help.ShowHelp(control, strPath, HelpNavigator.TopicId, CStr(contextid))
                    Return 0
                ElseIf Len(contextid2) > 0 Then
                    ' For example, contextid2 "Setup" gives "<help path>#Setup_Top".
                    strfin = strPath + "#" + contextid2 + "_Top"
                Else
                    strfin = strPath
                End If
                Help.ShowHelpIndex(control, strfin)

        End Select

    End Function

End Module
