' Lets a status-bar text box act as a command line: the constructor finds programs whose paths are
' stored in VB registry settings, and the key-press handler turns typed text into an arithmetic
' result, a message, a help lookup, a shell launch or a start of one of those programs. Arithmetic
' goes through EvaluateExpression, which splits the text recursively at its loosest top-level
' operator. Program launches go through BarraStato_ExcuteProgramm, which searches the list the
' constructor built, so the constructor must have run first. The change handler maps typed text to
' a hint string by substring matching.
Imports System.Diagnostics.Process
Imports System.Text.RegularExpressions
Public Class ClassBarraNavigazione
    ''' <summary>
    ''' Application names under which the constructor looks for a stored program path; only indexes
    ''' 0 to 29 are read.
    ''' </summary>
    Private appNames() As String
    ''' <summary>
    ''' Boxed FileEntry values, one per stored path that pointed to an existing file when the
    ''' constructor ran.
    ''' </summary>
    Private programs As ArrayList
    Private programTable As Hashtable

    Public Sub New()
        appNames = New String() {StringTable.erp(56076), StringTable.erp(56124), StringTable.erp(56275), StringTable.erp(56259), StringTable.erp(56305), StringTable.erp(56296), StringTable.erp(56212), StringTable.erp(56196), StringTable.erp(56249), StringTable.erp(56238), StringTable.erp(55385), StringTable.erp(55369), StringTable.erp(55416), StringTable.erp(55405), StringTable.erp(55351), StringTable.erp(55356), StringTable.erp(55336), StringTable.erp(55493), StringTable.erp(55541), StringTable.erp(55454), StringTable.erp(55469), StringTable.erp(55620), StringTable.erp(55674), StringTable.erp(55656), StringTable.erp(55572), StringTable.erp(55558), StringTable.erp(55567), StringTable.erp(55585), StringTable.erp(55760), StringTable.erp(55751), StringTable.erp(55787), StringTable.erp(55682), StringTable.erp(50206), StringTable.erp(50222), StringTable.erp(50315), StringTable.erp(50601), StringTable.erp(49763)}
        Dim settingSection As String = StringTable.erp(49679)
        Dim settingKey As String = StringTable.erp(49914)
        programs = New ArrayList
        Dim filePath As String
        Dim displayName As String
        Dim index As Integer
        index = 0
        ' GetSetting returns the empty default when the name, section or key is missing, and
        ' File.Exists is false for that, so absent settings add nothing.
        Do
            filePath = GetSetting(appNames(index), settingSection, settingKey, "")
            If IO.File.Exists(filePath) Then
                ' The display name is the file name without extension; BarraStato_ExcuteProgramm
                ' matches typed commands against it, so two programs with the same base name
                ' resolve to the first one added.
                displayName = IO.Path.GetFileNameWithoutExtension(filePath)

                Dim entry As FileEntry
                ' Starts from the default structure, whose fields are Nothing until the next two
                ' lines set them.
                entry = CType(Nothing, FileEntry)
                entry.DisplayName = displayName
                entry.path = filePath
                programs.Add(entry)
            End If
            index += 1
        Loop Until index = 30
    End Sub

    ''' <summary>
    ''' Lowercases the text and tests the substrings in order, so the first one found picks the
    ''' result and later tests never run; with no match it returns an empty string.
    ''' </summary>
    Public Function BarraStato_TxtInfo_Change(ByVal A As String) As String
        Dim B As String = ""
        A = LCase(A)
        If InStr(A, StringTable.erp(49811)) > 0 Then
            B = StringTable.erp(49817)
        ElseIf InStr(A, StringTable.erp(52853)) > 0 Then
            B = StringTable.erp(52860)
        ElseIf InStr(A, StringTable.erp(52845)) > 0 Then
            B = StringTable.erp(52753)
        ElseIf InStr(A, StringTable.erp(52736)) > 0 Then
            B = StringTable.erp(52665)
        ElseIf InStr(A, StringTable.erp(51942)) > 0 Then
            B = StringTable.erp(52072)
        ElseIf InStr(A, StringTable.erp(51973)) > 0 Then
            B = StringTable.erp(51977)
        ElseIf InStr(A, StringTable.erp(51557)) > 0 Then
            B = StringTable.erp(51565)
        ElseIf InStr(A, StringTable.erp(61555)) > 0 Then
            B = StringTable.erp(61552)
        ElseIf InStr(A, StringTable.erp(61556)) > 0 Then
            B = StringTable.erp(61542)
        ElseIf InStr(A, StringTable.erp(61462)) > 0 Then
            B = StringTable.erp(61466)
        ElseIf InStr(A, StringTable.erp(61470)) > 0 Then
            B = StringTable.erp(61448)
        ElseIf InStr(A, StringTable.erp(61491)) > 0 Then
            B = StringTable.erp(65099)
        ElseIf InStr(A, StringTable.erp(65120)) > 0 Then
            B = StringTable.erp(65242)
        ElseIf InStr(A, StringTable.erp(65268)) > 0 Then
            B = StringTable.erp(65273)
        ElseIf InStr(A, StringTable.erp(65250)) > 0 Then
            B = StringTable.erp(58917)
        End If
        Return B
    End Function

    Public Function BarraStato_TxtInfo_KeyPress(ByVal A As String, ByVal MdiForm1 As Form) As String
        ' With Resume Next, any failing statement is skipped and execution goes on with the next
        ' one, so errors never leave this method.
        On Error Resume Next
        Dim B As String
        A = Replace(A, Environment.NewLine, "")
        A = Trim(A)


        ' Text starting with this prefix is ignored and yields an empty result.
        If A.StartsWith(StringTable.erp(59121)) Then
            Return ""
        End If
        B = Replace(A, StringTable.erp(59124), "")
        B = Replace(B, StringTable.erp(58057), "")
        B = Trim(B)
        B = Replace(B, StringTable.erp(58063), "")
        ' The cleaned text is uppercased, so every Case value below is compared against uppercase
        ' input.
        B = UCase(B)



        Dim M As String = StringTable.erp(61322)
        Dim Ex As New Regex(M)
        Dim BM As Match = Ex.Match(B)
        ' When the pattern matches, the result is the evaluated number as text; if evaluation
        ' throws, Resume Next skips the Return and the text falls through to the command matching
        ' below.
        If BM.Success Then
            Return CStr(ClassPub.BarraNavigazione.EvaluateExpression(B))
        End If


        Select Case B
            Case StringTable.erp(61360), StringTable.erp(59570)
                MessageBox.Show(B & StringTable.erp(71782) & ClassRegistrazione.LicenzaGPA_WP.NameUser)
            Case StringTable.erp(73084), StringTable.erp(72366), StringTable.erp(72540), StringTable.erp(72461), StringTable.erp(72501), StringTable.erp(72490)
                Process.Start(New ProcessStartInfo(B) With {.UseShellExecute = True})
            Case StringTable.erp(72658), StringTable.erp(72661)
                Help.ShowHelp(MdiForm1, ClassPub.HelpFile)
            ' This command is matched but does nothing.
            Case StringTable.erp(72671)
            Case StringTable.erp(72640)
                SendKeys.Send(StringTable.erp(71785))
            Case StringTable.erp(72645), StringTable.erp(72599)
                Dim url As String = StringTable.erp(71788)
                Process.Start(New ProcessStartInfo(url) With {.UseShellExecute = True})
            Case StringTable.erp(72604), StringTable.erp(72613), StringTable.erp(71761)
                Dim url As String = StringTable.erp(71691)
                Process.Start(New ProcessStartInfo(url) With {.UseShellExecute = True})
            Case StringTable.erp(71746)
                Dim url As String = StringTable.erp(71902)
                Process.Start(New ProcessStartInfo(url) With {.UseShellExecute = True})
            Case StringTable.erp(71793)
                Dim url As String = StringTable.erp(71907)
                Process.Start(New ProcessStartInfo(url) With {.UseShellExecute = True})
            Case StringTable.erp(71806)
                Dim url As String = StringTable.erp(71813)
                Process.Start(New ProcessStartInfo(url) With {.UseShellExecute = True})
            ' Unmatched text is tried in turn as a shell target with a prefix added, then as a
            ' help keyword search, then as the display name of a stored program.
            Case Else
                If B.Contains(StringTable.erp(71870)) Then
                    Dim V As String = StringTable.erp(58063) & B
                    Process.Start(New ProcessStartInfo(V) With {.UseShellExecute = True})
                Else
                    If B.Contains(StringTable.erp(71842)) Then
                        ' The keyword is taken from A, the trimmed text before removals and
                        ' uppercasing, so the help search keeps the original casing.
                        Help.ShowHelp(MdiForm1, ClassPub.HelpFile, HelpNavigator.KeywordIndex, Replace(A, StringTable.erp(71842), ""))
                    Else
                        If BarraStato_ExcuteProgramm(B) = 1 Then
                            B = ""
                        End If
                    End If
                End If

        End Select
        Return ""
    End Function

    ''' <summary>
    ''' Blanks are removed first, then the text is scanned once to find the top-level operator that
    ''' binds loosest; the expression is split there and both sides are evaluated recursively. Among
    ''' operators of equal rank the later one wins, so chains group from the left: with 8, 2 and 1
    ''' joined by the subtraction operator, the split falls at the second one, giving (8 - 2) - 1 =
    ''' 5.
    ''' </summary>
    Private Function EvaluateExpression(ByVal expression As String) As Double
        Dim expr As String = expression.Replace(StringTable.erp(72013), "")
        Dim exprLength As Integer = Len(expr)
        If exprLength = 0 Then Return 0.0
        ' Starting as True means a sign at the very start, or right after another operator or an
        ' opening parenthesis, is not taken as a split point; such signs are handled below as
        ' prefixes.
        Dim previousIsOperator As Boolean = True
        Dim index As Integer
        Dim character As String
        Dim depth As Integer
        Dim currentIsOperator As Boolean
        Dim precedence As OperatorPrecedence = OperatorPrecedence.Initial
        Dim operatorIndex As Integer
        Dim leftPart As String
        Dim rightPart As String
        For index = 0 To exprLength - 1
            character = expr.Substring(index, 1)
            currentIsOperator = False
            ' Depth counts open parentheses; operators inside parentheses never become split
            ' points.
            If character <> StringTable.erp(72013) Then
                If character = StringTable.erp(72062) Then
                    depth += 1
                    currentIsOperator = True
                ElseIf character = StringTable.erp(71970) Then
                    depth -= 1
                    currentIsOperator = False
                    ' A closing parenthesis with no matching opener fails at once, before the scan
                    ' ends.
                    If depth < 0 Then Throw New System.FormatException(StringTable.erp(67271) + expression + StringTable.erp(78348))
                Else
                    If depth = 0 AndAlso (character = StringTable.erp(78386) Or character = StringTable.erp(78384) Or character = StringTable.erp(78390) Or character = StringTable.erp(78388) Or character = StringTable.erp(78394) Or character = StringTable.erp(78392) Or character = StringTable.erp(78369)) Then
                        currentIsOperator = True
                        Select Case character
                            Case StringTable.erp(78386) : If precedence >= OperatorPrecedence.Power Then precedence = OperatorPrecedence.Power : operatorIndex = index
                            Case StringTable.erp(78384), StringTable.erp(78390) : If precedence >= OperatorPrecedence.Multiply Then precedence = OperatorPrecedence.Multiply : operatorIndex = index
                            Case StringTable.erp(78388) : If precedence >= OperatorPrecedence.Modulo Then precedence = OperatorPrecedence.Modulo : operatorIndex = index
                            Case StringTable.erp(78394) : If precedence >= OperatorPrecedence.Divide Then precedence = OperatorPrecedence.Divide : operatorIndex = index
                            Case StringTable.erp(78392), StringTable.erp(78369) : If Not previousIsOperator And precedence >= OperatorPrecedence.Additive Then precedence = OperatorPrecedence.Additive : operatorIndex = index
                        End Select
                    End If
                End If
            End If
            previousIsOperator = currentIsOperator
        Next
        If depth <> 0 Then Throw New System.FormatException(StringTable.erp(78375) + expression + StringTable.erp(78348))
        ' Precedence leaves Initial only when a top-level split operator was found.
        If precedence < OperatorPrecedence.Initial Then
            leftPart = expr.Substring(0, operatorIndex)
            rightPart = expr.Substring(operatorIndex + 1)
            Select Case expr.Substring(operatorIndex, 1)
                Case StringTable.erp(78386) : Return Math.Pow(EvaluateExpression(leftPart), EvaluateExpression(rightPart))
                Case StringTable.erp(78384) : Return EvaluateExpression(leftPart) * EvaluateExpression(rightPart)
                Case StringTable.erp(78390) : Return EvaluateExpression(leftPart) / EvaluateExpression(rightPart)
                ' This operator converts both sides to Long and does integer division, so
                ' fractions are rounded before dividing.
                Case StringTable.erp(78388) : Return CLng(EvaluateExpression(leftPart)) \ CLng(EvaluateExpression(rightPart))
                Case StringTable.erp(78394) : Return EvaluateExpression(leftPart) Mod EvaluateExpression(rightPart)
                Case StringTable.erp(78392) : Return EvaluateExpression(leftPart) + EvaluateExpression(rightPart)
                Case StringTable.erp(78369) : Return EvaluateExpression(leftPart) - EvaluateExpression(rightPart)
                Case Else
            End Select
        End If
        ' With no top-level operator, the text is either fully parenthesized, signed, a function
        ' call, or a plain number, tried in that order.
        If expr.StartsWith(StringTable.erp(72062)) And expr.EndsWith(StringTable.erp(71970)) Then
            Return EvaluateExpression(expr.Substring(1, exprLength - 2))
        ElseIf expr.StartsWith(StringTable.erp(78369)) Then
            Return -EvaluateExpression(expr.Substring(1))
        ElseIf expr.StartsWith(StringTable.erp(78392)) Then
            Return EvaluateExpression(expr.Substring(1))
        ElseIf exprLength > 5 And expr.EndsWith(StringTable.erp(71970)) Then
            Dim openIndex As Integer = expr.IndexOf(StringTable.erp(72062))
            If openIndex > 0 Then
                leftPart = expr.Substring(0, openIndex)
                rightPart = expr.Substring(openIndex + 1, exprLength - openIndex - 2)
                Select Case leftPart.ToLower
                    Case StringTable.erp(77956) : Return Math.Sin(EvaluateExpression(rightPart))
                    Case StringTable.erp(77999) : Return Math.Cos(EvaluateExpression(rightPart))
                    Case StringTable.erp(78163) : Return Math.Tan(EvaluateExpression(rightPart))
                    Case StringTable.erp(78157) : Return Math.Sqrt(EvaluateExpression(rightPart))
                    Case StringTable.erp(78196) : Return Factorial(EvaluateExpression(rightPart))
                End Select
            End If
        End If
        Try
            ' Parsing uses the current culture; any failure is rethrown as a FormatException that
            ' includes the whole expression.
            EvaluateExpression = Double.Parse(expr)
        Catch ex As Exception
            Throw New FormatException(StringTable.erp(78178) + expression + StringTable.erp(78142))
        End Try
    End Function

    ''' <summary>
    ''' Rejects values that change when converted to Long, so only whole numbers pass; anything at
    ''' or below 1 returns 1, and 4 gives 4 * 3 * 2 = 24.
    ''' </summary>
    Private Shared Function Factorial(ByVal value As Double) As Double
        If CLng(value) <> value Then Throw New ArgumentException(StringTable.erp(81534) & Format(value, "") & StringTable.erp(81631))
        Dim result As Double = 1
        While value > 1
            result *= value
            value -= 1
        End While
        Return result
    End Function

    ''' <summary>
    ''' Returns 1 when a stored program whose display name equals A, ignoring case, exists on disk
    ''' and was started, and 0 otherwise; the first matching entry is used.
    ''' </summary>
    Public Function BarraStato_ExcuteProgramm(ByVal A As String) As Integer
        On Error Resume Next
        Dim B As Integer
        Dim C As String = ""
        Dim D As Integer
        For D = 0 To programs.Count - 1
            If CType(programs(D), FileEntry).DisplayName.ToUpper = A.ToUpper Then
                C = CType(programs(D), FileEntry).path
                Exit For
            End If
        Next

        ' The file is checked again because it may have been removed since the constructor ran; an
        ' empty path also fails this test.
        If IO.File.Exists(C) Then
            Start(New ProcessStartInfo(C) With {.UseShellExecute = True})
            B = 1
        End If
        Return B
    End Function

    Private Structure FileEntry
        Dim DisplayName As String
        Dim path As String
    End Structure

    ''' <summary>
    ''' A lower value binds more loosely; EvaluateExpression splits at the operator with the lowest
    ''' value, so additive operators are split before the others and are evaluated last.
    ''' </summary>
    Private Enum OperatorPrecedence As Integer
        Initial = 11
        Prefix = 10
        Power = 9
        Multiply = 8
        Unassigned = 7
        Modulo = 6
        Divide = 5
        Additive = 4
    End Enum

End Class
