' Interprets text typed into a status-bar box as commands and maps message text from the same box.
' BarraStato_TxtInfo_KeyPress normalizes the input and then either launches a program read from
' the registry with an argument, or dispatches the command through a Select Case. Its branches can
' close the main MDI form, open targets through the shell, prompt for values into the module's
' shared Single fields, or hand off to BarraStato_ExcuteProgramm. BarraStato_TxtInfo_Change maps
' the lowercased text to a message by the first matching substring. GraphPrintSettings only holds
' twenty shared strings and an empty routine.
Imports System.IO
Imports System.Drawing.Printing
Imports System.Net.Mail

Friend Module GraphPrintSettings

    ''' <summary>
    ''' Has an empty body, so calling it does nothing.
    ''' </summary>
    Public Sub AnaGraficaStampa()
    End Sub

    ''' <summary>
    ''' Module-level fields live for the whole run and are shared by every caller; no code here
    ''' reads or writes them.
    ''' </summary>
    Public PrintLabel1 As String
    Public PrintLabel2 As String
    Public PrintLabel3 As String
    Public PrintLabel4 As String
    Public PrintLabel5 As String
    Public PrintLabel6 As String
    Public PrintLabel7 As String
    Public PrintLabel8 As String
    Public PrintLabel9 As String
    Public PrintLabel10 As String
    Public PrintLabel11 As String
    Public PrintLabel12 As String
    Public PrintLabel13 As String
    Public PrintLabel14 As String
    Public PrintLabel15 As String
    Public PrintLabel16 As String
    Public PrintLabel17 As String
    Public PrintLabel18 As String
    Public PrintLabel19 As String
    Public PrintLabel20 As String
End Module
Friend Module StatusBarHandlers

    ''' <summary>
    ''' ScaleFactor, OriginX and OffsetFactor are filled together by the coordinate command in
    ''' BarraStato_TxtInfo_KeyPress, from one entry split into three parts.
    ''' </summary>
    Public ScaleFactor As Single
    Public OriginX As Single
    Public OffsetFactor As Single
    ''' <summary>
    ''' Set by the numeric prompt branch in BarraStato_TxtInfo_KeyPress; it keeps its old value if
    ''' that entry is not a number.
    ''' </summary>
    Public InputValue As Single

#Region "METHODS"

    ''' <summary>
    ''' Runs one status-bar command and always returns an empty string. KeyAscii is ByRef, so the
    ''' caller's text comes back with one substring removed and trimmed.
    ''' </summary>
    Function BarraStato_TxtInfo_KeyPress(ByRef KeyAscii As String) As String
        ' Static, so the coordinate prompt offers the last entry again on the next call; the
        ' default from the string table is used only while it is still empty.
        Static CoordinateText As String
        ' Errors are skipped. For example, a cancelled InputBox makes CSng fail, and the target
        ' field simply keeps its old value.
        On Error Resume Next
        Dim KeyUpper As String
        Dim bik() As String
        Dim KeyString As String
        Dim CmdLine As String

        BarraStato_TxtInfo_KeyPress = ""
        KeyAscii = Replace(KeyAscii, StringTable.erp(75932), "")
        KeyAscii = Trim(KeyAscii)
        ' KeyUpper is the caller's text with three more substrings removed, trimmed and
        ' uppercased; the Select Case and all later tests use this form.
        KeyUpper = Replace(KeyAscii, StringTable.erp(75959), "")
        KeyUpper = Replace(KeyUpper, StringTable.erp(75957), "")
        KeyUpper = Trim(KeyUpper)
        KeyUpper = Replace(KeyUpper, StringTable.erp(75963), "")
        KeyUpper = UCase(KeyUpper)
        ' A command containing this marker is split on a separator. The part after the first
        ' separator becomes the argument, and it stays empty when there is no separator.
        If InStr(UCase(KeyUpper), StringTable.erp(75945)) Then
            bik = Split(KeyUpper, StringTable.erp(75949))
            CmdLine = ""
            If UBound(bik) > 0 Then CmdLine = bik(1)
            KeyString = GetSetting(StringTable.erp(76115), StringTable.erp(76121), StringTable.erp(76096), "")
            ' Only if the registry path points to an existing file does the program start and the
            ' function end. Otherwise the same KeyUpper falls through to the Select Case.
            If File.Exists(KeyString) Then
                Shell(KeyString & StringTable.erp(75949) & CmdLine, vbNormalFocus)
                Exit Function
            End If
        End If

        Select Case KeyUpper
            'CHIUDE APPLICAZIONE
            Case StringTable.erp(76107)
                My.Forms.MDIForm1.Close()
            Case StringTable.erp(76111)
                ' INUTILE... L'UTENTE NON è ANCORA LOGGATO CON E-MAIL ALFA
            Case StringTable.erp(76145)
                ' The registry value is compared with a default. If it still equals the default, a
                ' fixed target is opened; otherwise the target is built from the lowercased and
                ' uppercased value.
                KeyString = GetSetting(LoadCap.ClassPub.Aggiornamenti.KeyReg, StringTable.erp(76121), StringTable.erp(87357), StringTable.erp(87332))
                If KeyString = StringTable.erp(87332) Then
                    KeyString = StringTable.erp(87337)
                Else
                    KeyString = StringTable.erp(87526) & LCase(KeyString) & StringTable.erp(87480) & UCase(KeyString)
                End If

                Process.Start(New ProcessStartInfo(KeyString) With {.UseShellExecute = True})
            Case StringTable.erp(76149), StringTable.erp(76159), StringTable.erp(76135), StringTable.erp(76138), StringTable.erp(76050), StringTable.erp(76058), StringTable.erp(76041)
                If KeyUpper = StringTable.erp(76041) Then KeyUpper = StringTable.erp(76058)
                ' Clearing KeyUpper here stops the fallback after the Select Case from acting on
                ' this command.
                KeyUpper = ""
            Case StringTable.erp(76083), StringTable.erp(76066)
                KeyUpper = ""
            Case StringTable.erp(76068), StringTable.erp(76244), StringTable.erp(76248)
            Case StringTable.erp(76253)
                SendKeys.Send(StringTable.erp(87486))
                KeyUpper = ""
            Case StringTable.erp(76177), StringTable.erp(76186)

                KeyString = StringTable.erp(87457)
                Process.Start(New ProcessStartInfo(KeyString) With {.UseShellExecute = True})
            Case StringTable.erp(76166), StringTable.erp(76211), StringTable.erp(76214), StringTable.erp(76199), StringTable.erp(76203), StringTable.erp(87635)
                KeyString = StringTable.erp(86623)
                Process.Start(New ProcessStartInfo(KeyString) With {.UseShellExecute = True})
                KeyUpper = ""
            Case StringTable.erp(87644), StringTable.erp(87620), StringTable.erp(87630), StringTable.erp(87678), StringTable.erp(87650), StringTable.erp(87657),
                 StringTable.erp(87660), StringTable.erp(87558), StringTable.erp(87561), StringTable.erp(87566), StringTable.erp(87614), StringTable.erp(87591),
                 StringTable.erp(87595), StringTable.erp(87763), StringTable.erp(87769), StringTable.erp(87745), StringTable.erp(87794), StringTable.erp(87797)
                ' KeyUpper is cleared only when BarraStato_ExcuteProgramm reports a successful
                ' launch (1). Otherwise the text still reaches the fallback.
                If BarraStato_ExcuteProgramm(KeyUpper) = 1 Then KeyUpper = ""
            Case StringTable.erp(87776), StringTable.erp(87791), StringTable.erp(87701), StringTable.erp(87685)
                ' The prompt is pre-filled with 1.
                InputValue = CSng(InputBox(StringTable.erp(86653), My.Application.Info.Title, 1))
            Case StringTable.erp(87231)
                If Len(CoordinateText) <= 0 Then CoordinateText = StringTable.erp(86633)
                CoordinateText = InputBox(StringTable.erp(87231), My.Application.Info.Title, CoordinateText)
                ' The entry must have at least three parts. If there are fewer, the index error is
                ' skipped and the remaining fields stay unchanged.
                bik = Split(CoordinateText, StringTable.erp(86553))
                OriginX = CSng(bik(0))
                ScaleFactor = CSng(bik(1))
                OffsetFactor = CSng(bik(2))
            Case StringTable.erp(87200)
                KeyString = StringTable.erp(86534)
                Process.Start(New ProcessStartInfo(KeyString) With {.UseShellExecute = True})
            Case StringTable.erp(87387), StringTable.erp(87390), StringTable.erp(87394), StringTable.erp(87407), StringTable.erp(87317)
                ' Reads a program path from another registry application name and starts it
                ' without an argument, but only if the file exists.
                KeyString = GetSetting(StringTable.erp(86574), StringTable.erp(76121), StringTable.erp(76096), "")
                If File.Exists(KeyString) Then
                    Shell(KeyString, vbNormalFocus)
                End If
            Case StringTable.erp(87324), StringTable.erp(87302), StringTable.erp(87305), StringTable.erp(87345), StringTable.erp(87355)
        End Select

        ' Fallback for any command text left over. A matching three-character prefix ends the
        ' call, a matching last character opens the help file's index, and any other single
        ' character is sent as a keystroke with a fixed prefix.
        If KeyUpper <> "" Then
            If Left(KeyUpper, 3) = StringTable.erp(86730) Then Exit Function
            If Right(KeyUpper, 1) = StringTable.erp(86775) Then
                Help.ShowHelp(Nothing, LoadCap.ClassPub.HelpFile, HelpNavigator.Index, "")
            Else
                If Len(KeyUpper) = 1 Then SendKeys.Send(StringTable.erp(86773) & LCase(KeyUpper))
            End If
        End If
    End Function

#End Region

    ''' <summary>
    ''' Returns 1 after starting the file whose path is stored in the registry for the given
    ''' command. It returns 0 when no case matches or the stored path is not an existing file.
    ''' </summary>
    Public Function BarraStato_ExcuteProgramm(ByRef KeyAscii As String) As Short
        Dim ShowMessage As String = ""

        Select Case KeyAscii

                'PASSO A DISEGNO
            Case StringTable.erp(86827)
                ' Every case reads the same section and key and differs only in the application
                ' name, so adding a command needs only a new case and application name.
                ShowMessage = GetSetting(StringTable.erp(89814), StringTable.erp(89807), StringTable.erp(89829), "")
                'RECUPERO MAPS
            Case StringTable.erp(87007), StringTable.erp(86028), StringTable.erp(86231)
                ShowMessage = GetSetting(StringTable.erp(89730), StringTable.erp(89807), StringTable.erp(89829), "")
            Case StringTable.erp(86215)
                ShowMessage = GetSetting(StringTable.erp(89768), StringTable.erp(89807), StringTable.erp(89829), "")
            Case StringTable.erp(86263)
                ShowMessage = GetSetting("", StringTable.erp(89807), StringTable.erp(89829), "")
            Case StringTable.erp(86183)
                ShowMessage = GetSetting(StringTable.erp(89925), StringTable.erp(89807), StringTable.erp(89829), "")
            Case StringTable.erp(86366)
                ShowMessage = GetSetting(StringTable.erp(89881), StringTable.erp(89807), StringTable.erp(89829), "")
            Case StringTable.erp(86341)
                ShowMessage = GetSetting(StringTable.erp(89891), StringTable.erp(89807), StringTable.erp(89829), "")
            Case StringTable.erp(86379), StringTable.erp(89617)
                ShowMessage = GetSetting(StringTable.erp(89901), StringTable.erp(89807), StringTable.erp(89829), "")
            Case StringTable.erp(89621)
                ShowMessage = GetSetting(StringTable.erp(90073), StringTable.erp(89807), StringTable.erp(89829), "")
            Case StringTable.erp(89651), StringTable.erp(89638)
                ShowMessage = GetSetting(StringTable.erp(90097), StringTable.erp(89807), StringTable.erp(89829), "")
        End Select

        ' With no matching case, ShowMessage is still empty here, so nothing is started.
        If File.Exists(ShowMessage) Then
            Dim Shw1 As String = ShowMessage
            Process.Start(New ProcessStartInfo(Shw1) With {.UseShellExecute = True})
            BarraStato_ExcuteProgramm = 1
            Exit Function
        End If

    End Function

    ''' <summary>
    ''' Returns the message for the first substring found in the text, or an empty string when none
    ''' is found. Because it has no declared type, the early exit returns Nothing instead.
    ''' </summary>
    Public Function BarraStato_TxtInfo_Change(ByRef KeyAscii As String)
        On Error Resume Next
        Dim ShowMessage As String = ""

        ' The caller's text is lowercased in place, and the tests that follow are case-sensitive
        ' against this form.
        KeyAscii = LCase(KeyAscii)

        ' The tests run in order and the first hit wins, so text containing several keys gets the
        ' earliest one's message.
        If InStr(KeyAscii, StringTable.erp(90007)) <> 0 Then
            ShowMessage = StringTable.erp(90034)
        ElseIf InStr(KeyAscii, StringTable.erp(90027)) <> 0 Then
            ShowMessage = StringTable.erp(89170)
        ElseIf InStr(KeyAscii, StringTable.erp(89159)) <> 0 Then
            ShowMessage = StringTable.erp(89163)
        ElseIf InStr(KeyAscii, StringTable.erp(89201)) <> 0 Then
            ShowMessage = StringTable.erp(89207)
        ElseIf InStr(KeyAscii, StringTable.erp(89194)) <> 0 Then
            ShowMessage = StringTable.erp(89091)
        ElseIf InStr(KeyAscii, StringTable.erp(89096)) <> 0 Then
            ' Here the function leaves before the assignment at the end, so the result is Nothing
            ' rather than a string.
            Exit Function
        ElseIf InStr(KeyAscii, StringTable.erp(89136)) <> 0 Then
            ShowMessage = StringTable.erp(89147)
        ElseIf InStr(KeyAscii, StringTable.erp(89123)) <> 0 Then
            ShowMessage = StringTable.erp(89134)
        ElseIf InStr(KeyAscii, StringTable.erp(89280)) <> 0 Then
            ShowMessage = StringTable.erp(89285)
        ElseIf InStr(KeyAscii, StringTable.erp(89295)) <> 0 Then
            ShowMessage = StringTable.erp(89338)
        ElseIf InStr(KeyAscii, StringTable.erp(89342)) <> 0 Then
            ShowMessage = StringTable.erp(89314)
        ElseIf InStr(KeyAscii, StringTable.erp(89317)) <> 0 Then
            ShowMessage = StringTable.erp(89244)
        ElseIf InStr(KeyAscii, StringTable.erp(89251)) <> 0 Then
            ShowMessage = StringTable.erp(89425)
        ElseIf InStr(KeyAscii, StringTable.erp(89437)) <> 0 Then
            ShowMessage = StringTable.erp(83546)
        End If
        BarraStato_TxtInfo_Change = ShowMessage
    End Function

End Module
